' Code-behind of the ApplicationDetails view page; ASP.ApplicationDetailsview renders it.
Partial Public Class ApplicationDetailsview
    Inherits AspNetMaker9_Travel_System_Centralized

    Public ApplicationDetails As cApplicationDetails

    Public ApplicationDetails_view As cApplicationDetails_view

    Private Sub Page_Init(sender As Object, e As EventArgs)
        Language = New cLanguage()
        Security = New cSecurity("ApplicationDetails")
        ' The table must exist before the view object, whose constructor takes it from this page;
        ' swapping these two lines leaves the view's Table as Nothing.
        ApplicationDetails = New cApplicationDetails()
        ApplicationDetails_view = New cApplicationDetails_view(Me)
    End Sub

    Private Sub Page_Load(sender As Object, e As EventArgs)
        ApplicationDetails_view.Page_Main()
    End Sub

    Public Class cApplicationDetails
        Inherits cTable

        ''' <summary>
        ''' The cTable constructor fills each of these by reflection with a cField named after the
        ''' member, so every name must match a column of ApplicationDetails, which Page_Main reads
        ''' by field name.
        ''' </summary>
        Public ApplicationID, Tittle_AR, Tittle_EN, TabName_AR, TabName_EN, Photo, PhotoCaption_AR, PhotoCaption_EN, Description_AR, Description_EN, Sort, Show, UserID_Add, Date_Add, UserID_Edit, Date_Edit As cField

        Public Sub New()
            MyBase.New("ApplicationDetails")
        End Sub
    End Class

    Public Class cApplicationDetails_view
        Inherits cPageObj

        Public ListUrl As String = "ApplicationDetailslist.aspx"
        Public AddUrl As String = "ApplicationDetailsadd.aspx"
        Public EditUrl As String
        Public DeleteUrl As String
        Private Table As cApplicationDetails

        Public Sub New(page As ApplicationDetailsview)
            MyBase.New(page, "ApplicationDetails_view")
            Table = page.ApplicationDetails
        End Sub

        ' Loads the row whose ApplicationID the query string gives and sets the fields' view values
        Public Sub Page_Main()
            Dim value As String = Page.Request.QueryString("ApplicationID")
            Dim key As String = HttpUtility.UrlEncode(value)
            EditUrl = "ApplicationDetailsedit.aspx?ApplicationID=" & key
            DeleteUrl = "ApplicationDetailsdelete.aspx?ApplicationID=" & key
            ' The url ends in &amp; so that export=print can follow it; for ApplicationID=1 the
            ' link becomes ApplicationDetailsview.aspx?ApplicationID=1&amp;export=print.
            SetupExportOptions(Table, "ApplicationDetailsview.aspx?ApplicationID=" & key & "&amp;")
            Dim id As Integer
            ' A key that is missing or not an integer, such as abc, skips the query and falls
            ' through to the NoRecord message.
            If Integer.TryParse(value, id) Then
                Using rs As DbDataReader = ew_ExecuteReader("SELECT * FROM ApplicationDetails WHERE ApplicationID = @p0", id)
                    If rs.Read() Then
                        For Each fld In Table.Fields
                            fld.CurrentValue = rs(fld.Name)
                            ' Every value is HTML-encoded here, before the photo line below, so
                            ' the image address goes into src already encoded.
                            fld.ViewValue = HttpUtility.HtmlEncode(Convert.ToString(fld.CurrentValue))
                        Next
                        ' The photo's stored value is the image's address
                        Table.Photo.Upload.DbValue = Table.Photo.CurrentValue
                        Table.Photo.ViewValue = "<img src=""" & Table.Photo.ViewValue & """ alt="""" />"
                        ' Returning here is what keeps the NoRecord message off a page whose row
                        ' was found.
                        Return
                    End If
                End Using
            End If
            Message = Page.Language.Phrase("NoRecord")
        End Sub
    End Class
End Class
