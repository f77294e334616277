' The page class that the site's pages inherit: helper functions, database access, and the
' classes that the pages use for their tables, fields, language, rights, options and pager.
Public Class AspNetMaker9_Travel_System_Centralized
    Inherits Page

    ' The user level of a visitor who has not logged in; this part of the program has no login page
    Public Const EW_USER_LEVEL_ANONYMOUS As Integer = -2

    Public Language As cLanguage

    Public Security As cSecurity

    ' Nothing, DBNull or blank text
    Public Shared Function ew_Empty(value As Object) As Boolean
        Return IsNothing(value) OrElse IsDBNull(value) OrElse Convert.ToString(value).Trim() = ""
    End Function

    Public Shared Function ew_NotEmpty(value As Object) As Boolean
        Return Not ew_Empty(value)
    End Function

    ' The value as an integer, 0 when it is not one
    Public Shared Function ew_ConvertToInt(value As Object) As Integer
        Dim result As Integer
        Integer.TryParse(Convert.ToString(value), result)
        Return result
    End Function

    ' Sets each name and value pair of the array in the attributes
    Public Shared Sub ew_SetAttr(attrs As Dictionary(Of String, String), values As String(,))
        For i As Integer = 0 To values.GetUpperBound(0)
            attrs(values(i, 0)) = values(i, 1)
        Next
    End Sub

    ' The attributes as they stand in a tag: a space before each name="value"
    Public Shared Function ew_AttrsToString(attrs As Dictionary(Of String, String)) As String
        Dim sb As New StringBuilder()
        For Each attr In attrs
            sb.Append(" " & attr.Key & "=""" & HttpUtility.HtmlAttributeEncode(attr.Value) & """")
        Next
        Return sb.ToString()
    End Function

    ' Opens a reader on the site's SQLite database (APP_DB, else App_Data/app.db), the values given as
    ' the parameters @p0, @p1 and so on; closing the reader closes its connection.
    Public Shared Function ew_ExecuteReader(sql As String, ParamArray values() As Object) As DbDataReader
        Dim path As String = Environment.GetEnvironmentVariable("APP_DB")
        If ew_Empty(path) Then path = HttpContext.Current.Server.MapPath("~/App_Data/app.db")
        Dim conn As New SqliteConnection("Data Source=" & path)
        conn.Open()
        Dim cmd As SqliteCommand = conn.CreateCommand()
        cmd.CommandText = sql
        For i As Integer = 0 To values.Length - 1
            cmd.Parameters.AddWithValue("@p" & i, values(i))
        Next
        Return cmd.ExecuteReader(CommandBehavior.CloseConnection)
    End Function

    ' The first column of the first row, Nothing when there is no row
    Public Shared Function ew_ExecuteScalar(sql As String, ParamArray values() As Object) As Object
        Using rs As DbDataReader = ew_ExecuteReader(sql, values)
            Return If(rs.Read(), rs(0), Nothing)
        End Using
    End Function

    ' Phrases read from the language file that ships with the site
    Public Class cLanguage
        Private Phrases As New Dictionary(Of String, String)

        Public Sub New()
            Dim doc As New XmlDocument()
            doc.Load(HttpContext.Current.Server.MapPath("~/admin/aspxlang/english.xml"))
            For Each node As XmlElement In doc.SelectNodes("//phrase")
                Phrases(node.GetAttribute("id")) = node.GetAttribute("value")
            Next
        End Sub

        Public Function Phrase(id As String) As String
            Return Phrases(id)
        End Function
    End Class

    ' The rights of the current user level on one table, read from UserLevelPermissions
    Public Class cSecurity
        Public Const ALLOW_ADD As Integer = 1, ALLOW_DELETE As Integer = 2, ALLOW_EDIT As Integer = 4, ALLOW_LIST As Integer = 8

        Private Permission As Integer

        Public Sub New(tableName As String)
            Permission = ew_ConvertToInt(ew_ExecuteScalar("SELECT Permission FROM UserLevelPermissions WHERE UserLevelID = @p0 AND TableName = @p1", EW_USER_LEVEL_ANONYMOUS, tableName))
        End Sub

        Public ReadOnly Property CanAdd As Boolean
            Get
                Return (Permission And ALLOW_ADD) <> 0
            End Get
        End Property

        Public ReadOnly Property CanDelete As Boolean
            Get
                Return (Permission And ALLOW_DELETE) <> 0
            End Get
        End Property

        Public ReadOnly Property CanEdit As Boolean
            Get
                Return (Permission And ALLOW_EDIT) <> 0
            End Get
        End Property

        Public ReadOnly Property CanList As Boolean
            Get
                Return (Permission And ALLOW_LIST) <> 0
            End Get
        End Property
    End Class

    ' A table: every cField member of a table class is made here, named after the member, which
    ' is the column's name. Export comes from ?export= ("print" for the printer-friendly page).
    Public Class cTable
        Public TableVar As String
        Public TableCaption As String
        Public Export As String = Convert.ToString(HttpContext.Current.Request.QueryString("export"))
        Public ExportAll As Boolean = True
        Public CurrentAction As String = ""
        Public TableCustomInnerHtml As String = ""
        Public AllowAddDeleteRow As Boolean = False
        Public GridAddRowCount As Integer = 0
        Public RowType As Integer
        Public CssClass As String = ""
        Public RowAttrs As New Dictionary(Of String, String)
        Public Fields As New List(Of cField)

        Public Sub New(tableVar As String)
            Me.TableVar = tableVar
            TableCaption = tableVar
            For Each member In Me.GetType().GetFields()
                If member.FieldType Is GetType(cField) Then
                    Dim fld As New cField(member.Name)
                    Fields.Add(fld)
                    member.SetValue(Me, fld)
                End If
            Next
        End Sub

        Public Sub ResetAttrs()
            RowAttrs.Clear()
            For Each fld In Fields
                fld.CellAttrs.Clear()
                fld.ViewAttrs.Clear()
                fld.LinkAttrs.Clear()
            Next
        End Sub

        Public Function RowAttributes() As String
            Return If(CssClass = "", "", " class=""" & CssClass & """") & ew_AttrsToString(RowAttrs)
        End Function

        ' The list page sorted by the field, empty when the page is exported
        Public Function SortUrl(fld As cField) As String
            Return If(ew_Empty(Export), TableVar & "list.aspx?order=" & HttpUtility.UrlEncode(fld.Name), "")
        End Function
    End Class

    Public Class cField
        Public Name As String
        Public FldCaption As String
        Public Visible As Boolean = True
        Public CurrentValue As Object
        Public ViewValue As Object
        Public Sort As String = ""
        Public CellAttrs As New Dictionary(Of String, String)
        Public ViewAttrs As New Dictionary(Of String, String)
        Public LinkAttrs As New Dictionary(Of String, String)
        Public Upload As New cUpload()

        Public Sub New(name As String)
            Me.Name = name
            FldCaption = name.Replace("_", " ")
        End Sub

        Public Function CellAttributes() As String
            Return ew_AttrsToString(CellAttrs)
        End Function

        Public Function ViewAttributes() As String
            Return ew_AttrsToString(ViewAttrs)
        End Function

        Public Function LinkAttributes() As String
            Return ew_AttrsToString(LinkAttrs)
        End Function

        ' The view value in a list cell, a blank cell keeping its height
        Public Function ListViewValue() As String
            Return If(ew_Empty(ViewValue), "&nbsp;", Convert.ToString(ViewValue))
        End Function
    End Class

    ' The stored value of an upload field, DBNull when there is no file
    Public Class cUpload
        Public DbValue As Object = DBNull.Value
    End Class

    ' Links shown beside a page's title (export options) or in a list's rows (list options)
    Public Class cListOptions
        Public Items As New List(Of String)

        Public Sub Render(part As String, Optional pos As String = "")
            If pos = "right" Then Return ' row options all stand on the left
            For Each item In Items
                HttpContext.Current.Response.Write(If(pos = "", item & "&nbsp;&nbsp;", "<td>" & If(part = "header", "&nbsp;", item) & "</td>"))
            Next
        End Sub
    End Class

    ' What the page objects share: their message, export options, header and footer
    Public Class cPageObj
        Public PageObjName As String
        Public Message As String = ""
        Public ExportOptions As New cListOptions()
        Protected Page As AspNetMaker9_Travel_System_Centralized

        Public Sub New(page As AspNetMaker9_Travel_System_Centralized, pageObjName As String)
            Me.Page = page
            Me.PageObjName = pageObjName
        End Sub

        ' The printer-friendly link, offered when the page is not exported; url ends in ? or &amp;
        Protected Sub SetupExportOptions(table As cTable, url As String)
            If ew_Empty(table.Export) Then ExportOptions.Items.Add("<a href=""" & url & "export=print"">" & Page.Language.Phrase("PrinterFriendly") & "</a>")
        End Sub

        Public Sub ShowMessage()
            If Message <> "" Then Page.Response.Write("<p class=""ewMessage"">" & Message & "</p>")
        End Sub

        ' Custom text above and below the page's content; this site has none
        Public Sub ShowPageHeader()
        End Sub

        Public Sub ShowPageFooter()
        End Sub
    End Class

    ' Moves through the records a page at a time; start counts from 1
    Public Class cPrevNextPager
        Public RecordCount, FromIndex, ToIndex, CurrentPage, PageCount As Integer
        Public FirstButton, PrevButton, NextButton, LastButton As cPagerItem

        Public Sub New(start As Integer, pageSize As Integer, total As Integer)
            RecordCount = total
            FromIndex = start
            ToIndex = Math.Min(start + pageSize - 1, total)
            CurrentPage = (start - 1) \ pageSize + 1
            PageCount = (total - 1) \ pageSize + 1
            Dim lastStart As Integer = (PageCount - 1) * pageSize + 1
            FirstButton = New cPagerItem(1, start > 1)
            PrevButton = New cPagerItem(Math.Max(start - pageSize, 1), start > 1)
            NextButton = New cPagerItem(start + pageSize, start + pageSize <= total)
            LastButton = New cPagerItem(lastStart, start < lastStart)
        End Sub
    End Class

    Public Class cPagerItem
        Public Start As Integer
        Public Enabled As Boolean

        Public Sub New(start As Integer, enabled As Boolean)
            Me.Start = start
            Me.Enabled = enabled
        End Sub
    End Class
End Class
