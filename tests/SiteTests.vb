' Starts the site as the README does, on a port and a database of its own, and checks its pages over HTTP.
Public Class Site
    Implements IDisposable

    Public Const Url As String = "http://127.0.0.1:18080/admin/"
    ''' <summary>
    ''' The file is named by the process ID under the temp folder, so separate runs don't share
    ''' data; Dispose deletes it.
    ''' </summary>
    Public ReadOnly Db As String = Path.Combine(Path.GetTempPath(), "app-tests-" & Environment.ProcessId & ".db")
    Private ReadOnly Server As Process

    Public Sub New()
        ' Four levels above the test binaries, where start.sh is expected.
        Dim root As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "../../../.."))
        Server = Process.Start(New ProcessStartInfo(Path.Combine(root, "start.sh"), {"18080", Db}))
        ' Polls once a second, up to 60 times, until a static script of the site answers with
        ' success; connection errors while the server starts are swallowed.
        For i As Integer = 1 To 60
            Try
                If New HttpClient().GetAsync(Url & "aspxjs/ewp.js").Result.IsSuccessStatusCode Then Exit For
            Catch
            End Try
            Thread.Sleep(1000)
        Next
        ' 25 more user levels than the schema's 5: two pages of 20
        For i As Integer = 1 To 25
            ' Two-digit numbers keep the names in order as text, Level 09 before Level 10.
            Sql($"INSERT INTO UserLevels (UserLevelName) VALUES ('Level {i:00}')")
        Next
    End Sub

    Public Sub Sql(command As String)
        ' Waits for sqlite3 to exit so that the next request sees the change in the same file the
        ' server reads.
        Process.Start("sqlite3", {Db, command}).WaitForExit()
    End Sub

    ' The anonymous user level's rights on a table
    Public Sub SetRights(table As String, permission As Integer)
        ' -2 is EW_USER_LEVEL_ANONYMOUS; the bits are 1 add, 2 delete, 4 edit and 8 list, so 15
        ' grants all four. Only an existing row is changed.
        Sql($"UPDATE UserLevelPermissions SET Permission = {permission} WHERE UserLevelID = -2 AND TableName = '{table}'")
    End Sub

    ' Each client has a session of its own
    Public Function Client() As HttpClient
        ' Tests reuse one client across requests when they need the session's start, page size or
        ' sort kept.
        Return New HttpClient() With {.BaseAddress = New Uri(Url)}
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kill(True) ends the whole process tree, taking anything start.sh launched with it.
        Server.Kill(True)
        File.Delete(Db)
    End Sub
End Class

''' <summary>
''' One Site is made for every class in the site collection, and xUnit runs those classes one at a
''' time, so one test's rights changes never overlap another's requests.
''' </summary>
<CollectionDefinition("site")>
Public Class SiteCollection
    Implements ICollectionFixture(Of Site)
End Class

<Collection("site")>
Public Class ViewPageTests
    Private ReadOnly Site As Site

    Public Sub New(site As Site)
        Me.Site = site
        ' xUnit builds the class anew for each test, so every test starts with all four rights,
        ' whatever the previous test left.
        site.SetRights("ApplicationDetails", 15)
    End Sub

    Private Function View(query As String) As String
        Return Site.Client().GetStringAsync("ApplicationDetailsview.aspx?" & query).Result
    End Function

    <Fact>
    Public Sub ShowsTheRowsValuesAndCaptions()
        Dim html As String = View("ApplicationID=1")
        ' The caption comes from the field name Tittle_EN, with its underscore made a space.
        Assert.Contains("<td class=""ewTableHeader"">Tittle EN</td>", html)
        Assert.Contains("<div>Travel Request</div>", html)
        Assert.Contains("<div>طلب سفر</div>", html)
        Assert.Contains("<img src=""images/travel.png""", html)
        Assert.Contains("value=""1"" checked", html)
        Assert.Contains("ApplicationDetails_view.ValidateRequired = true;", html)
        Assert.Contains("fApplicationDetailsview.Lists = {};", html)
        Assert.Contains("<a href=""ApplicationDetailsview.aspx?ApplicationID=1&amp;export=print"">Printer Friendly</a>", html)
        Dim other As String = View("ApplicationID=2")
        Assert.Contains("<div>Visa</div>", other)
        Assert.DoesNotContain("<img", other)
        Assert.DoesNotContain(" checked", other)
    End Sub

    <Fact>
    Public Sub ShowsTheLinksThatTheRightsAllow()
        ' 1 grants add only; the 6 below grants delete (2) and edit (4).
        Site.SetRights("ApplicationDetails", 1)
        Dim html As String = View("ApplicationID=1")
        Assert.Contains("<a href=""ApplicationDetailsadd.aspx"">Add</a>", html)
        Assert.DoesNotContain("ApplicationDetailsedit.aspx", html)
        Assert.DoesNotContain("ApplicationDetailsdelete.aspx", html)
        Site.SetRights("ApplicationDetails", 6)
        html = View("ApplicationID=1")
        Assert.DoesNotContain("ApplicationDetailsadd.aspx", html)
        Assert.Contains("<a href=""ApplicationDetailsedit.aspx?ApplicationID=1"">Edit</a>", html)
        Assert.Contains("<a href=""ApplicationDetailsdelete.aspx?ApplicationID=1"">Delete</a>", html)
    End Sub

    <Fact>
    Public Sub PrintsWithoutLinksOrScript()
        Dim html As String = View("ApplicationID=1&export=print")
        Assert.Contains("<div>Travel Request</div>", html)
        Assert.DoesNotContain("<a ", html)
        Assert.DoesNotContain("ValidateRequired", html)
        Assert.DoesNotContain("startup script", html)
    End Sub

    <Fact>
    Public Sub SaysSoWhenTheKeyFindsNoRow()
        ' An empty query, a non-integer key and an unknown ID all reach the NoRecord message.
        For Each query In {"", "ApplicationID=abc", "ApplicationID=99"}
            Dim html As String = View(query)
            Assert.Contains("<p class=""ewMessage"">No records found</p>", html)
            Assert.DoesNotContain("<div>Travel Request</div>", html)
        Next
    End Sub
End Class

<Collection("site")>
Public Class ListPageTests
    Private ReadOnly Site As Site

    Public Sub New(site As Site)
        Me.Site = site
        site.SetRights("UserLevels", 15)
    End Sub

    Private Shared Function List(client As HttpClient, query As String) As String
        Return client.GetStringAsync("UserLevelslist.aspx?" & query).Result
    End Function

    Private Shared Function Rows(html As String) As Integer
        ' Counts the list's rows by their id attribute.
        Return Regex.Matches(html, "id=""UserLevels_list_row_\d+""").Count
    End Function

    <Fact>
    Public Sub ListsTheRowsWithTheAddLinkByTheRight()
        Dim html As String = List(Site.Client(), "")
        Assert.Contains("<div>Anonymous</div>", html)
        Assert.Contains("<div>Level 15</div>", html)
        Assert.Equal(20, Rows(html))
        ' 30 is the schema's 5 user levels plus the 25 that the fixture adds.
        Assert.Contains("Records&nbsp;1&nbsp;to&nbsp;20&nbsp;of&nbsp;30", html)
        Assert.Contains("<a class=""ewGridLink"" href=""UserLevelsadd.aspx"">Add</a>", html)
        Site.SetRights("UserLevels", 8)
        ' 8 grants list only, so the add link goes.
        Assert.DoesNotContain("UserLevelsadd.aspx", List(Site.Client(), ""))
    End Sub

    <Fact>
    Public Sub PagesThroughTheRecords()
        Dim client As HttpClient = Site.Client()
        Dim html As String = List(client, "start=21")
        Assert.Equal(10, Rows(html))
        ' With the schema's five rows first, the 21st row is Level 16.
        Assert.Contains("<div>Level 16</div>", html)
        Assert.Contains("Records&nbsp;21&nbsp;to&nbsp;30&nbsp;of&nbsp;30", html)
        Assert.Contains("<a href=""UserLevelslist.aspx?start=1"">", html)
        Assert.DoesNotContain("<a href=""UserLevelslist.aspx?start=41"">", html)
        ' The same client keeps its session, so the start stays 21; start=999 clamps to 21, and
        ' pageno=2 gives 21.
        Assert.Contains("Records&nbsp;21&nbsp;to&nbsp;30", List(client, "")) ' the start is kept
        Assert.Contains("Records&nbsp;21&nbsp;to&nbsp;30", List(client, "start=999")) ' and kept within the records
        Assert.Contains("Records&nbsp;21&nbsp;to&nbsp;30", List(client, "pageno=2"))
        ' A new page size resets the start to 1 and all 30 rows fit; the next request keeps 50.
        html = List(client, "RecPerPage=50")
        Assert.Equal(30, Rows(html))
        Assert.Contains("<option value=""50"" selected=""selected"">", html)
        Assert.Equal(30, Rows(List(client, "")))
    End Sub

    <Fact>
    Public Sub SortsByNameOneWayThenTheOther()
        Dim client As HttpClient = Site.Client()
        Dim html As String = List(client, "order=UserLevelName")
        Assert.Contains("sortup.gif", html)
        Assert.Matches("(?s)Administrator.*Anonymous.*Default", html)
        html = List(client, "order=UserLevelName")
        Assert.Contains("sortdown.gif", html)
        ' In descending order, Travel Officer sorts before the Level names, and Level 25 before
        ' Level 24.
        Assert.Matches("(?s)Travel Officer.*Level 25.*Level 24", html)
        Assert.Contains("sortdown.gif", List(client, ""))
        ' A fresh client has no sort in its session, so nothing but ew_Sort mentions sort.
        Assert.DoesNotContain("sort", List(Site.Client(), "").Replace("ew_Sort", ""))
    End Sub

    <Fact>
    Public Sub PrintsEveryRowWithoutPagerOrLinks()
        ' cTable's ExportAll is True, and the printed page is expected to hold all 30 rows.
        Dim html As String = List(Site.Client(), "export=print")
        Assert.Equal(30, Rows(html))
        Assert.DoesNotContain("ewpagerform", html)
        Assert.DoesNotContain("href=", html)
        Assert.DoesNotContain("ew_Sort", html)
        Assert.DoesNotContain("ValidateRequired", html)
    End Sub

    <Fact>
    Public Sub SaysNoPermissionWithoutTheListRight()
        ' Add without list: LoadRecordset returns Nothing.
        Site.SetRights("UserLevels", 1)
        Dim html As String = List(Site.Client(), "")
        Assert.Contains("You do not have permission to access this page", html)
        Assert.Equal(0, Rows(html))
    End Sub
End Class
