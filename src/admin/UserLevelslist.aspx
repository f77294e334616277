<%@ Page Language="vb" AutoEventWireup="false" CodeFile="UserLevelslist.aspx.vb" Inherits="UserLevelslist" masterpagefile="masterpage.master" CodePage="65001" %>
<asp:Content ID="Content" ContentPlaceHolderID="Content" Runat="Server">
<% If ew_Empty(UserLevels.Export) Then %>
<script type="text/javascript">
var UserLevels_list = new ew_Page("UserLevels_list"); // create page object
UserLevels_list.PageID = "list"; // page ID
var EW_PAGE_ID = UserLevels_list.PageID; // for backward compatibility
// form object
var fUserLevelslist = new ew_Form("fUserLevelslist");
// form_CustomValidate event
fUserLevelslist.Form_CustomValidate = 
	function(fobj) { // DO NOT CHANGE THIS LINE!

	// Your custom validation code here, return false if invalid. 
	return true;
	}
// Use JavaScript validation or not
UserLevels_list.ValidateRequired = true; // uses JavaScript validation
</script>
<% End If %>
<%
	If ((Not ew_Empty(UserLevels.Export)) AndAlso (UserLevels.Export = "print")) Then
	End If
%>
<% UserLevels_list.Recordset = UserLevels_list.LoadRecordset() %>
<% UserLevels_list.StartRec = 1 %>
<% If UserLevels_list.DisplayRecs <= 0 Then ' Display all records %>
<% UserLevels_list.DisplayRecs = UserLevels_list.TotalRecs %>
<% End If %>
<% If Not (UserLevels.ExportAll) OrElse Not ew_NotEmpty(UserLevels.Export) Then %>
<% UserLevels_list.SetUpStartRec() ' Set up start record position %>
<% End If %>
<p class="aspnetmaker ewTitle" style="white-space: nowrap;"><%= Language.Phrase("TblTypeTABLE") %><%= UserLevels.TableCaption %>
&nbsp;&nbsp;<% UserLevels_list.ExportOptions.Render("body") %>
</p>
<% UserLevels_list.ShowPageHeader() %>
<% UserLevels_list.ShowMessage() %>
<br />
<table cellspacing="0" class="ewGrid"><tr><td class="ewGridContent">
<% If ew_Empty(UserLevels.Export) Then %>
<div class="ewGridUpperPanel">
<% If UserLevels.CurrentAction <> "gridadd" AndAlso UserLevels.CurrentAction <> "gridedit" Then %>
<form name="ewpagerform" id="ewpagerform" class="ewForm">
<table border="0" cellspacing="0" cellpadding="0" class="ewPager">
	<tr>
		<td>
<% If UserLevels_list.Pager Is Nothing Then UserLevels_list.Pager = New cPrevNextPager(UserLevels_list.StartRec, UserLevels_list.DisplayRecs, UserLevels_list.TotalRecs) %>
<% If UserLevels_list.Pager.RecordCount > 0 Then %>
	<table border="0" cellspacing="0" cellpadding="0"><tr><td><span class="aspnetmaker"><%= Language.Phrase("Page") %>&nbsp;</span></td>
<!--first page button-->
	<% If UserLevels_list.Pager.FirstButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.FirstButton.Start %>"><img src="aspximages/first.gif" alt="<%= Language.Phrase("PagerFirst") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/firstdisab.gif" alt="<%= Language.Phrase("PagerFirst") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--previous page button-->
	<% If UserLevels_list.Pager.PrevButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.PrevButton.Start %>"><img src="aspximages/prev.gif" alt="<%= Language.Phrase("PagerPrevious") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/prevdisab.gif" alt="<%= Language.Phrase("PagerPrevious") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--current page number-->
	<td><input type="text" name="pageno" id="pageno" value="<%= UserLevels_list.Pager.CurrentPage %>" size="4" /></td>
<!--next page button-->
	<% If UserLevels_list.Pager.NextButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.NextButton.Start %>"><img src="aspximages/next.gif" alt="<%= Language.Phrase("PagerNext") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/nextdisab.gif" alt="<%= Language.Phrase("PagerNext") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--last page button-->
	<% If UserLevels_list.Pager.LastButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.LastButton.Start %>"><img src="aspximages/last.gif" alt="<%= Language.Phrase("PagerLast") %>" width="16" height="16" border="0"></a></td>	
	<% Else %>
	<td><img src="aspximages/lastdisab.gif" alt="<%= Language.Phrase("PagerLast") %>" width="16" height="16" border="0"></td>
	<% End If %>
	<td><span class="aspnetmaker">&nbsp;<%= Language.Phrase("Of") %>&nbsp;<%= UserLevels_list.Pager.PageCount %></span></td>
	</tr></table>
	</td>	
	<td>&nbsp;&nbsp;&nbsp;&nbsp;</td>
	<td>
	<span class="aspnetmaker"><%= Language.Phrase("Record") %>&nbsp;<%= UserLevels_list.Pager.FromIndex %>&nbsp;<%= Language.Phrase("To") %>&nbsp;<%= UserLevels_list.Pager.ToIndex %>&nbsp;<%= Language.Phrase("Of") %>&nbsp;<%= UserLevels_list.Pager.RecordCount %></span>
<% Else %>
	<% If Security.CanList Then %>
	<% If UserLevels_list.SearchWhere = "0=101" Then %>
	<span class="aspnetmaker"><%= Language.Phrase("EnterSearchCriteria") %></span>
	<% Else %>
	<span class="aspnetmaker"><%= Language.Phrase("NoRecord") %></span>
	<% End If %>
	<% Else %>
	<span class="aspnetmaker"><%= Language.Phrase("NoPermission") %></span>
	<% End If %>
<% End If %>
		</td>
<% If UserLevels_list.TotalRecs > 0 Then %>
		<td>&nbsp;&nbsp;&nbsp;&nbsp;</td>
		<td><table border="0" cellspacing="0" cellpadding="0"><tr><td><%= Language.Phrase("RecordsPerPage") %>&nbsp;</td><td>
<input type="hidden" id="t" name="t" value="UserLevels" />
<select name="RecPerPage" id="RecPerPage" onchange="this.form.submit();" class="aspnetmaker">
<option value="20"<% If UserLevels_list.DisplayRecs = 20 Then %> selected="selected"<% End If %>>20</option>
<option value="50"<% If UserLevels_list.DisplayRecs = 50 Then %> selected="selected"<% End If %>>50</option>
<option value="100"<% If UserLevels_list.DisplayRecs = 100 Then %> selected="selected"<% End If %>>100</option>
</select></td></tr></table>
		</td>
<% End If %>
	</tr>
</table>
</form>
<% End If %>
<div class="aspnetmaker">
<% If Security.CanAdd Then %>
<a class="ewGridLink" href="<%= UserLevels_list.AddUrl %>"><%= Language.Phrase("AddLink") %></a>&nbsp;&nbsp;
<% End If %>
</div>
</div>
<% End If %>
<form name="fUserLevelslist" id="fUserLevelslist" class="ewForm" method="post">
<input type="hidden" name="t" id="t" value="UserLevels" />
<div id="gmp_UserLevels" class="ewGridMiddlePanel">
<% If UserLevels_list.TotalRecs > 0 Then %>
<table cellspacing="0" data-rowhighlightclass="ewTableHighlightRow" data-rowselectclass="ewTableSelectRow" data-roweditclass="ewTableEditRow" class="ewTable ewTableSeparate">
<%= UserLevels.TableCustomInnerHtml %>
<thead><!-- Table header -->
	<tr class="ewTableHeader">
<%  
UserLevels_list.RenderListOptions() ' Render list options
UserLevels_list.ListOptions.Render("header", "left")
%>
<% If UserLevels.UserLevelName.Visible Then ' UserLevelName %>
<% If UserLevels.SortUrl(UserLevels.UserLevelName) = "" Then %>
		<td><%= UserLevels.UserLevelName.FldCaption %></td>
	<% Else %>
		<td><div class="ewPointer" onmousedown="ew_Sort(event,'<%= UserLevels.SortUrl(UserLevels.UserLevelName) %>',1);">
			<table cellspacing="0" class="ewTableHeaderBtn"><thead><tr><td><%= UserLevels.UserLevelName.FldCaption %></td><td style="width: 10px;"><% If UserLevels.UserLevelName.Sort = "ASC" Then %><img src="aspximages/sortup.gif" width="10" height="9" border="0"><% ElseIf UserLevels.UserLevelName.Sort = "DESC" Then %><img src="aspximages/sortdown.gif" width="10" height="9" border="0"><% End If %></td></tr></thead></table>
		</div></td>
	<% End If %>
<% End If %>
<% 
UserLevels_list.ListOptions.Render("header", "right")
%>
	</tr>
</thead>
<tbody><!-- Table body -->
<% 
' Set up stop record
If UserLevels.ExportAll AndAlso ew_NotEmpty(UserLevels.Export) Then
	UserLevels_list.StopRec = UserLevels_list.TotalRecs
Else
	If UserLevels_list.TotalRecs > UserLevels_list.StartRec + UserLevels_list.DisplayRecs - 1 Then
		UserLevels_list.StopRec = UserLevels_list.StartRec + UserLevels_list.DisplayRecs - 1
	Else
		UserLevels_list.StopRec = UserLevels_list.TotalRecs
	End If
End If

' Move to first record
If Not (UserLevels_list.Recordset Is Nothing) AndAlso (UserLevels_list.Recordset.HasRows) Then
	Dim i As Integer
	For i = 1 To UserLevels_list.StartRec - 1
		If UserLevels_list.Recordset.Read() Then
			UserLevels_list.RecCnt = UserLevels_list.RecCnt + 1
		End If
	Next
ElseIf Not UserLevels.AllowAddDeleteRow AndAlso UserLevels_list.StopRec = 0 Then
	UserLevels_list.StopRec = UserLevels.GridAddRowCount
End If

' Initialize aggregate
UserLevels.RowType = 6
UserLevels.ResetAttrs()
UserLevels_list.RenderRow()

UserLevels_list.RowCnt = 0
Dim bEof As Boolean = False
Do While UserLevels_list.RecCnt < UserLevels_list.StopRec
 If UserLevels.CurrentAction <> "gridadd" AndAlso Not bEof Then bEof = Not UserLevels_list.Recordset.Read()
	UserLevels_list.RecCnt = UserLevels_list.RecCnt + 1
	If UserLevels_list.RecCnt >= UserLevels_list.StartRec Then
		UserLevels_list.RowCnt = UserLevels_list.RowCnt + 1

		' Set up key count
		UserLevels_list.KeyCount = ew_ConvertToInt(UserLevels_list.RowIndex)

		' Init row class and style
		UserLevels.ResetAttrs()
		UserLevels.CssClass = ""
		If UserLevels.CurrentAction = "gridadd" Then ' grid add
		Else
			UserLevels_list.LoadRowValues(UserLevels_list.Recordset) ' Load row values
		End If
		UserLevels.RowType = 1 ' Render view

		' Set up row attributes
		ew_SetAttr(UserLevels.RowAttrs, New String(,) {{"onmouseover", "ew_MouseOver(event, this);"}, {"onmouseout", "ew_MouseOut(event, this);"}, {"onclick", "ew_Click(event, this);"}})

		' Render row
		UserLevels_list.RenderRow()

		' Render list options
		UserLevels_list.RenderListOptions()
%>
	<tr<%= UserLevels.RowAttributes() %>>
<%

' Render list options (body, left)
UserLevels_list.ListOptions.Render("body", "left")
%>
	<% If UserLevels.UserLevelName.Visible Then ' UserLevelName %>
		<td<%= UserLevels.UserLevelName.CellAttributes() %>>
<div<%= UserLevels.UserLevelName.ViewAttributes() %>><%= UserLevels.UserLevelName.ListViewValue() %></div>
<a name="<%= UserLevels_list.PageObjName & "_row_" & UserLevels_list.RowCnt %>" id="<%= UserLevels_list.PageObjName & "_row_" & UserLevels_list.RowCnt %>"></a></td>
	<% End If %>
<%

' Render list options (body, right)
UserLevels_list.ListOptions.Render("body", "right")
%>
	</tr>
<%
	End If
	
Loop
%>
</tbody>
</table>
<% End If %>
</div>
</form>
<%
' Close recordset
If Not (UserLevels_list.Recordset Is Nothing) Then
	UserLevels_list.Recordset.Close()
	UserLevels_list.Recordset.Dispose()
End If
%>
<% If UserLevels_list.TotalRecs > 0 Then %>
<% If ew_Empty(UserLevels.Export) Then %>
<div class="ewGridLowerPanel">
<% If UserLevels.CurrentAction <> "gridadd" AndAlso UserLevels.CurrentAction <> "gridedit" Then %>
<form name="ewpagerform" id="ewpagerform" class="ewForm">
<table border="0" cellspacing="0" cellpadding="0" class="ewPager">
	<tr>
		<td>
<% If UserLevels_list.Pager Is Nothing Then UserLevels_list.Pager = New cPrevNextPager(UserLevels_list.StartRec, UserLevels_list.DisplayRecs, UserLevels_list.TotalRecs) %>
<% If UserLevels_list.Pager.RecordCount > 0 Then %>
	<table border="0" cellspacing="0" cellpadding="0"><tr><td><span class="aspnetmaker"><%= Language.Phrase("Page") %>&nbsp;</span></td>
<!--first page button-->
	<% If UserLevels_list.Pager.FirstButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.FirstButton.Start %>"><img src="aspximages/first.gif" alt="<%= Language.Phrase("PagerFirst") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/firstdisab.gif" alt="<%= Language.Phrase("PagerFirst") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--previous page button-->
	<% If UserLevels_list.Pager.PrevButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.PrevButton.Start %>"><img src="aspximages/prev.gif" alt="<%= Language.Phrase("PagerPrevious") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/prevdisab.gif" alt="<%= Language.Phrase("PagerPrevious") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--current page number-->
	<td><input type="text" name="pageno" id="pageno" value="<%= UserLevels_list.Pager.CurrentPage %>" size="4" /></td>
<!--next page button-->
	<% If UserLevels_list.Pager.NextButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.NextButton.Start %>"><img src="aspximages/next.gif" alt="<%= Language.Phrase("PagerNext") %>" width="16" height="16" border="0"></a></td>
	<% Else %>
	<td><img src="aspximages/nextdisab.gif" alt="<%= Language.Phrase("PagerNext") %>" width="16" height="16" border="0"></td>
	<% End If %>
<!--last page button-->
	<% If UserLevels_list.Pager.LastButton.Enabled Then %>
	<td><a href="<%= UserLevels_list.PageUrl() %>start=<%= UserLevels_list.Pager.LastButton.Start %>"><img src="aspximages/last.gif" alt="<%= Language.Phrase("PagerLast") %>" width="16" height="16" border="0"></a></td>	
	<% Else %>
	<td><img src="aspximages/lastdisab.gif" alt="<%= Language.Phrase("PagerLast") %>" width="16" height="16" border="0"></td>
	<% End If %>
	<td><span class="aspnetmaker">&nbsp;<%= Language.Phrase("Of") %>&nbsp;<%= UserLevels_list.Pager.PageCount %></span></td>
	</tr></table>
	</td>	
	<td>&nbsp;&nbsp;&nbsp;&nbsp;</td>
	<td>
	<span class="aspnetmaker"><%= Language.Phrase("Record") %>&nbsp;<%= UserLevels_list.Pager.FromIndex %>&nbsp;<%= Language.Phrase("To") %>&nbsp;<%= UserLevels_list.Pager.ToIndex %>&nbsp;<%= Language.Phrase("Of") %>&nbsp;<%= UserLevels_list.Pager.RecordCount %></span>
<% Else %>
	<% If Security.CanList Then %>
	<% If UserLevels_list.SearchWhere = "0=101" Then %>
	<span class="aspnetmaker"><%= Language.Phrase("EnterSearchCriteria") %></span>
	<% Else %>
	<span class="aspnetmaker"><%= Language.Phrase("NoRecord") %></span>
	<% End If %>
	<% Else %>
	<span class="aspnetmaker"><%= Language.Phrase("NoPermission") %></span>
	<% End If %>
<% End If %>
		</td>
<% If UserLevels_list.TotalRecs > 0 Then %>
		<td>&nbsp;&nbsp;&nbsp;&nbsp;</td>
		<td><table border="0" cellspacing="0" cellpadding="0"><tr><td><%= Language.Phrase("RecordsPerPage") %>&nbsp;</td><td>
<input type="hidden" id="t" name="t" value="UserLevels" />
<select name="RecPerPage" id="RecPerPage" onchange="this.form.submit();" class="aspnetmaker">
<option value="20"<% If UserLevels_list.DisplayRecs = 20 Then %> selected="selected"<% End If %>>20</option>
<option value="50"<% If UserLevels_list.DisplayRecs = 50 Then %> selected="selected"<% End If %>>50</option>
<option value="100"<% If UserLevels_list.DisplayRecs = 100 Then %> selected="selected"<% End If %>>100</option>
</select></td></tr></table>
		</td>
<% End If %>
	</tr>
</table>
</form>
<% End If %>
<div class="aspnetmaker">
<% If Security.CanAdd Then %>
<a class="ewGridLink" href="<%= UserLevels_list.AddUrl %>"><%= Language.Phrase("AddLink") %></a>&nbsp;&nbsp;
<% End If %>
</div>
</div>
<% End If %>
<% End If %>
</td></tr></table>
<% 
If UserLevels.Export = "" AndAlso UserLevels.CurrentAction = "" Then
%>
<% End If %>
<% UserLevels_list.ShowPageFooter() %>
<% If ew_Empty(UserLevels.Export) Then %>
<script language="JavaScript" type="text/javascript">
<!--
// Write your table-specific startup script here
// document.write("page loaded");
//-->
</script>
<% End If %>
</asp:Content>
