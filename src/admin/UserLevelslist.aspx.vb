' Code-behind of the UserLevels list page; its markup draws the list from UserLevels_list.
Partial Class UserLevelslist
    Inherits AspNetMaker9_Travel_System_Centralized

    Public UserLevels As cUserLevels

    Public UserLevels_list As cUserLevels_list

    Private Sub Page_Init(sender As Object, e As EventArgs) Handles Me.Init
        Language = New cLanguage()
        Security = New cSecurity("UserLevels")
        UserLevels = New cUserLevels()
        ' UserLevels must be set first, since the list object's constructor takes its table from
        ' this page.
        UserLevels_list = New cUserLevels_list(Me)
    End Sub

    Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        UserLevels_list.Page_Main()
    End Sub

    Public Class cUserLevels
        Inherits cTable

        Public UserLevelName As cField

        Public Sub New()
            MyBase.New("UserLevels")
        End Sub
    End Class

    Public Class cUserLevels_list
        Inherits cPageObj

        Public Recordset As DbDataReader
        Public TotalRecs, StartRec, DisplayRecs, StopRec, RecCnt, RowCnt, KeyCount, RowIndex As Integer
        Public Pager As cPrevNextPager
        Public SearchWhere As String = ""
        Public AddUrl As String = "UserLevelsadd.aspx"
        Public ListOptions As New cListOptions()
        Private Table As cUserLevels

        Public Sub New(page As UserLevelslist)
            MyBase.New(page, "UserLevels_list")
            Table = page.UserLevels
        End Sub

        Public Function PageUrl() As String
            Return "UserLevelslist.aspx?"
        End Function

        ' Records per page (RecPerPage=) and the sort (order=) are kept in the session
        Public Sub Page_Main()
            Dim query As NameValueCollection = Page.Request.QueryString
            ' Only 20, 50 or 100 are taken; choosing a new page size sends the list back to its
            ' first record.
            If {"20", "50", "100"}.Contains(query("RecPerPage")) Then
                Page.Session("UserLevels_RecPerPage") = CInt(query("RecPerPage"))
                Page.Session("UserLevels_start") = 1
            End If
            ' With no choice stored in the session yet, the page shows 20 records.
            DisplayRecs = If(Page.Session("UserLevels_RecPerPage"), 20)
            Dim fld As cField = Table.UserLevelName
            ' Each order=UserLevelName flips the stored sort: none or DESC becomes ASC and ASC
            ' becomes DESC, so the first click sorts ascending.
            If query("order") = fld.Name Then Page.Session("UserLevels_Sort") = If(Convert.ToString(Page.Session("UserLevels_Sort")) = "ASC", "DESC", "ASC")
            fld.Sort = Convert.ToString(Page.Session("UserLevels_Sort"))
            SetupExportOptions(Table, PageUrl())
        End Sub

        ' A reader over UserLevels in the current sort order; no records without the list right
        Public Function LoadRecordset() As DbDataReader
            ' Without the list right, TotalRecs stays 0 and no reader is opened.
            If Not Page.Security.CanList Then Return Nothing
            TotalRecs = ew_ConvertToInt(ew_ExecuteScalar("SELECT COUNT(*) FROM UserLevels"))
            Dim sort As String = Table.UserLevelName.Sort
            ' The sort text is only empty, ASC or DESC, as Page_Main sets it; empty leaves out the
            ' ORDER BY.
            Return ew_ExecuteReader("SELECT * FROM UserLevels" & If(sort = "", "", " ORDER BY UserLevelName " & sort))
        End Function

        ' The first record shown, from start= or pageno=, else the session; kept within the records
        Public Sub SetUpStartRec()
            ' Needs DisplayRecs from Page_Main and TotalRecs from LoadRecordset, so it runs after
            ' both; a DisplayRecs of 0 would make the division below fail.
            Dim query As NameValueCollection = Page.Request.QueryString
            If query("start") IsNot Nothing Then
                StartRec = ew_ConvertToInt(query("start"))
            ElseIf query("pageno") IsNot Nothing Then
                ' Page 2 at 20 per page gives (2 - 1) * 20 + 1 = 21.
                StartRec = (ew_ConvertToInt(query("pageno")) - 1) * DisplayRecs + 1
            ElseIf Page.Session("UserLevels_start") IsNot Nothing Then
                StartRec = Page.Session("UserLevels_start")
            End If
            ' A start past the end moves to the last page's first record: with 30 records and 20
            ' per page, 999 becomes (29 \ 20) * 20 + 1 = 21.
            If StartRec > TotalRecs Then StartRec = ((TotalRecs - 1) \ DisplayRecs) * DisplayRecs + 1
            ' Catches 0 from a non-numeric start, and the values below 1 that a pageno of 0 or
            ' less gives.
            If StartRec < 1 Then StartRec = 1
            ' Saved so a later request without start or pageno stays on the same page.
            Page.Session("UserLevels_start") = StartRec
        End Sub

        ' The rows' options: this part has no UserLevels view, edit or delete page to link to
        Public Sub RenderListOptions()
        End Sub

        Public Sub LoadRowValues(rs As DbDataReader)
            Table.UserLevelName.CurrentValue = rs("UserLevelName")
        End Sub

        Public Sub RenderRow()
            Table.UserLevelName.ViewValue = HttpUtility.HtmlEncode(Convert.ToString(Table.UserLevelName.CurrentValue))
        End Sub
    End Class
End Class
