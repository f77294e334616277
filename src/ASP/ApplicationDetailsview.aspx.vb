' Renders a read-only detail view of an ApplicationDetails record inside the "Content" placeholder
' of masterpage.master: a title bar, navigation links and a two-column table with one row per
' visible field. The first construction loads a shared string resource and a dependency list.
' FrameworkInitialize then gives both to the base page and builds the control tree. That tree's
' content template installs __RenderContent as the render delegate. At render time __RenderContent
' only reads state on ApplicationDetails, ApplicationDetails_view, Language and Security, and sets
' none of it; when ApplicationDetails.Export is empty it also writes script blocks and the
' Back/Add/Edit/Delete links.
Option Strict On
Option Explicit On

Namespace ASP

''' <summary>
''' Extends the global ApplicationDetailsview class, and the members used without qualification
''' below resolve through that base class.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class ApplicationDetailsview
    Inherits Global.ApplicationDetailsview

    ''' <summary>
    ''' Becomes True only after the first constructor has filled the two shared fields below; later
    ''' instances skip that work and reuse the same objects.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds what ReadStringResource returned. FrameworkInitialize points each instance at it, so
    ''' WriteUTF8ResourceString in __RenderContent has something to copy slices from.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped form of the six paths listed in the constructor, built once and registered again by
    ''' FrameworkInitialize on every instance.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Set before the one-time setup, and matches dependencies(0), so the page's own path is
        ' both its identity and its first dependency.
        Me.AppRelativeVirtualPath = "~/admin/ApplicationDetailsview.aspx"
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' A VB array declared with upper bound 5 has six slots, indices 0 through 5, which is
            ' exactly the six paths assigned next.
            Dim dependencies(5) As String
            dependencies(0) = "~/admin/ApplicationDetailsview.aspx"
            dependencies(1) = "~/admin/ewmenu.ascx"
            dependencies(2) = "~/admin/ewmenu.ascx.vb"
            dependencies(3) = "~/admin/masterpage.master"
            dependencies(4) = "~/admin/masterpage.master.vb"
            dependencies(5) = "~/admin/ApplicationDetailsview.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' Set only after both shared fields are assigned, so if ReadStringResource or
            ' GetWrappedFileDependencies throws, the flag stays False and the next construction
            ' tries again.
            __initialized = True
        End If
        ' ScriptTimeout is measured in seconds, and this line runs on every construction, not only
        ' the first.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent(ByVal __ctrl As System.Web.UI.Control)
        ' Runs when the "Content" template is instantiated. Instead of adding child controls, it
        ' makes the container call __RenderContent when it renders.
        __ctrl.SetRenderMethodDelegate(New System.Web.UI.RenderMethod(AddressOf __RenderContent))
    End Sub

    ''' <summary>
    ''' Writes the whole content area straight to __w in a fixed order: script, title, links, header
    ''' and message, field table, footer, closing script. parameterContainer is never read.
    ''' </summary>
    Private Sub __RenderContent(ByVal __w As System.Web.UI.HtmlTextWriter, ByVal parameterContainer As System.Web.UI.Control)
        __w.Write(vbCrLf)
        ' An empty Export marks the normal on-screen view. The script blocks, navigation links and
        ' closing script are all skipped when Export holds a value.
        If AspNetMaker9_Travel_System_Centralized.ew_Empty(ApplicationDetails.Export) Then
            ' The two resource slices are contiguous. This one covers offsets 0 to 592, and the
            ' next starts at 593 and runs 356 more, ending before offset 949.
            Me.WriteUTF8ResourceString(__w, 0, 593, True)
            ' This line is written between the two slices, so where it ends up in the page depends
            ' on the resource being split at 593.
            __w.Write(vbCrLf & "ApplicationDetails_view.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
            Me.WriteUTF8ResourceString(__w, 593, 356, True)
        End If
        ' The title is the "View" phrase, a non-breaking space, the "TblTypeTABLE" phrase and then
        ' the table caption, all written with no separator between the last two.
        __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"">")
        __w.Write(Language.Phrase("View"))
        __w.Write("&nbsp;")
        __w.Write(Language.Phrase("TblTypeTABLE"))
        __w.Write(ApplicationDetails.TableCaption)
        __w.Write(vbCrLf & "&nbsp;&nbsp;")
        ' Render receives only "body" and not __w, so anything it outputs does not pass through
        ' this writer here.
        ApplicationDetails_view.ExportOptions.Render("body")
        __w.Write(vbCrLf & "</p>" & vbCrLf)
        ' The link paragraph and its links are written only for the on-screen view.
        If AspNetMaker9_Travel_System_Centralized.ew_Empty(ApplicationDetails.Export) Then
            __w.Write(vbCrLf & "<p class=""aspnetmaker"">" & vbCrLf & "<a href=""")
            __w.Write(ApplicationDetails_view.ListUrl)
            __w.Write(""">")
            __w.Write(Language.Phrase("BackToList"))
            __w.Write("</a>&nbsp;" & vbCrLf)
            ' Each action link appears only when the matching Security permission is set. With all
            ' three False, only the "BackToList" link is written.
            If Security.CanAdd Then
                __w.Write(vbCrLf & "<a href=""")
                __w.Write(ApplicationDetails_view.AddUrl)
                __w.Write(""">")
                __w.Write(Language.Phrase("ViewPageAddLink"))
                __w.Write("</a>&nbsp;" & vbCrLf)
            End If
            If Security.CanEdit Then
                __w.Write(vbCrLf & "<a href=""")
                __w.Write(ApplicationDetails_view.EditUrl)
                __w.Write(""">")
                __w.Write(Language.Phrase("ViewPageEditLink"))
                __w.Write("</a>&nbsp;" & vbCrLf)
            End If
            If Security.CanDelete Then
                __w.Write(vbCrLf & "<a href=""")
                __w.Write(ApplicationDetails_view.DeleteUrl)
                __w.Write(""">")
                __w.Write(Language.Phrase("ViewPageDeleteLink"))
                __w.Write("</a>&nbsp;" & vbCrLf)
            End If
        End If
        ' This closing paragraph tag is written whether or not Export is empty.
        __w.Write(vbCrLf & "</p>" & vbCrLf)
        ' Called at this point so that whatever the header and message emit falls between the link
        ' bar and the field table.
        ApplicationDetails_view.ShowPageHeader()
        ApplicationDetails_view.ShowMessage()
        ' Opens the outer grid table, the middle panel div and the inner table; all three are
        ' closed together after the last field row.
        __w.Write(vbCrLf & "<p />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf & "<div class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" class=""ewTable"">" & vbCrLf)
        ' Every plain field row follows the same pattern: a row id "r_" plus the field name, the
        ' shared RowAttributes, a caption cell, then a cell with ViewValue inside a div. The
        ' attribute strings are inserted verbatim right after a tag name, so a non-empty one must
        ' supply its own leading space.
        If ApplicationDetails.ApplicationID.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_ApplicationID""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.ApplicationID.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.ApplicationID.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.ApplicationID.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.ApplicationID.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' Same row pattern as ApplicationID; a row is skipped entirely when its field's Visible is
        ' False.
        If ApplicationDetails.Tittle_AR.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Tittle_AR""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Tittle_AR.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Tittle_AR.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Tittle_AR.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Tittle_AR.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Tittle_EN.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Tittle_EN""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Tittle_EN.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Tittle_EN.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Tittle_EN.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Tittle_EN.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.TabName_AR.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_TabName_AR""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.TabName_AR.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.TabName_AR.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.TabName_AR.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.TabName_AR.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.TabName_EN.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_TabName_EN""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.TabName_EN.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.TabName_EN.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.TabName_EN.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.TabName_EN.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' The Photo row is built differently from the plain rows: there is no div and no
        ' ViewAttributes wrapper, and the cell body depends on LinkAttributes and on whether the
        ' stored value is DBNull.
        If ApplicationDetails.Photo.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Photo""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Photo.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Photo.CellAttributes)
            __w.Write(">" & vbCrLf)
            ' A non-empty LinkAttributes wraps ViewValue in an anchor that carries those
            ' attributes; otherwise ViewValue is written bare.
            If AspNetMaker9_Travel_System_Centralized.ew_NotEmpty(ApplicationDetails.Photo.LinkAttributes) Then
                ' In both branches a DBNull upload value writes nothing, leaving the cell empty
                ' but still closed by the line after the branch.
                If Not IsDBNull(ApplicationDetails.Photo.Upload.DbValue) Then
                    __w.Write(vbCrLf & "<a")
                    __w.Write(ApplicationDetails.Photo.LinkAttributes)
                    __w.Write(">")
                    __w.Write(ApplicationDetails.Photo.ViewValue)
                    __w.Write("</a>" & vbCrLf)
                End If
            Else
                If Not IsDBNull(ApplicationDetails.Photo.Upload.DbValue) Then
                    __w.Write(ApplicationDetails.Photo.ViewValue)
                    __w.Write(vbCrLf)
                End If
            End If
            __w.Write(vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.PhotoCaption_AR.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_PhotoCaption_AR""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.PhotoCaption_AR.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.PhotoCaption_AR.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.PhotoCaption_AR.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.PhotoCaption_AR.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.PhotoCaption_EN.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_PhotoCaption_EN""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.PhotoCaption_EN.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.PhotoCaption_EN.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.PhotoCaption_EN.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.PhotoCaption_EN.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Description_AR.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Description_AR""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Description_AR.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Description_AR.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Description_AR.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Description_AR.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Description_EN.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Description_EN""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Description_EN.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Description_EN.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Description_EN.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Description_EN.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Sort.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Sort""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Sort.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Sort.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Sort.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Sort.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' The Show row renders a disabled checkbox in place of the div used by plain rows, and it
        ' still writes ViewValue as the checkbox's value attribute.
        If ApplicationDetails.Show.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Show""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Show.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Show.CellAttributes)
            __w.Write(">" & vbCrLf)
            ' The check compares text. CurrentValue 1 or "1" gives "1" and a checked box, while
            ' True gives "True", and 0, Nothing or DBNull give other text, so those render
            ' unchecked.
            If Convert.ToString(ApplicationDetails.Show.CurrentValue) = "1" Then
                __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                __w.Write(ApplicationDetails.Show.ViewValue)
                ' The box is disabled, and its onclick resets the form, so the displayed state
                ' cannot be changed from the page.
                __w.Write(""" checked onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
            Else
                __w.Write(vbCrLf & "<input type=""checkbox"" value=""")
                __w.Write(ApplicationDetails.Show.ViewValue)
                __w.Write(""" onclick=""this.form.reset();"" disabled=""disabled"" />" & vbCrLf)
            End If
            __w.Write("</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' The audit rows for add and edit user and date follow the same plain row pattern as the
        ' fields above.
        If ApplicationDetails.UserID_Add.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_UserID_Add""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.UserID_Add.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.UserID_Add.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.UserID_Add.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.UserID_Add.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Date_Add.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Date_Add""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Date_Add.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Date_Add.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Date_Add.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Date_Add.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.UserID_Edit.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_UserID_Edit""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.UserID_Edit.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.UserID_Edit.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.UserID_Edit.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.UserID_Edit.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        If ApplicationDetails.Date_Edit.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_Date_Edit""")
            __w.Write(ApplicationDetails.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(ApplicationDetails.Date_Edit.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(ApplicationDetails.Date_Edit.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(ApplicationDetails.Date_Edit.ViewAttributes)
            __w.Write(">")
            __w.Write(ApplicationDetails.Date_Edit.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        ' Closes the inner table, the middle panel div and the outer grid table opened before the
        ' first row.
        __w.Write(vbCrLf & "</table>" & vbCrLf & "</div>" & vbCrLf & "</td></tr></table>" & vbCrLf & "<p />" & vbCrLf)
        ' Called after the table is closed, so anything the footer emits appears below the grid.
        ApplicationDetails_view.ShowPageFooter()
        ' The closing script block, like the opening one, is written only when Export is empty;
        ' its body holds nothing but comments.
        If AspNetMaker9_Travel_System_Centralized.ew_Empty(ApplicationDetails.Export) Then __w.Write(vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "// Write your table-specific startup script here" & vbCrLf & "// document.write(""page loaded"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ApplicationDetailsview)
        ' 65001 is the Windows code page number for UTF-8, consistent with the UTF-8 resource
        ' writes in __RenderContent.
        __ctrl.CodePage = 65001
        ' Set here during FrameworkInitialize, before the page's PreInit stage, which is when
        ' ASP.NET still allows a master page to be assigned.
        __ctrl.MasterPageFile = "masterpage.master"
        Me.InitializeCulture()
        ' Registers the "Content" template; building it calls __BuildControlContent, which in turn
        ' hooks up __RenderContent.
        Me.AddContentTemplate("Content", New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf __BuildControlContent)))
        Dim parser As System.Web.UI.IParserAccessor = __ctrl
        ' Adds a bare line break as a literal child of the page itself, outside the content
        ' template.
        parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        ' Uses the shared resource loaded in the constructor, at offset 0, so the offsets passed
        ' to WriteUTF8ResourceString count from the start of that resource.
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        ' Registers the same wrapped dependency list, built once, on every instance.
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' Returns a fixed constant rather than computing a hash from the instance.
        Return -320245332
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
        ' Adds nothing of its own; request handling is done entirely by the base page.
        MyBase.ProcessRequest(context)
    End Sub

End Class
End Namespace
