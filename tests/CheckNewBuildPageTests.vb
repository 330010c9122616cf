Imports System.IO
Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports System.Web
Imports Microsoft.Data.Sqlite
Imports Xunit

''' <summary>
''' Drives the upgrade-check page through nginx, on the site that tests/run starts: each test sets
''' the SystemSettings row and the XML that the update-server stand-ins serve, opens the page with no
''' session cookie, so that the session is loaded from the row, and reads back the page and the row.
''' </summary>
Public Class CheckNewBuildPageTests

    ''' <summary>
    ''' The site is reached through nginx at this base, and every page request in these tests goes
    ''' here.
    ''' </summary>
    Private Const Site As String = "http://127.0.0.1:8080"
    ''' <summary>
    ''' Plain update server: the default ProxyServer that SetRow writes into the row when a test
    ''' gives none.
    ''' </summary>
    Private Const UpdateServer As String = "http://127.0.0.1:8081"
    ''' <summary>
    ''' Used only by the credentials test, which pairs it with a proxy user name and password in the
    ''' row.
    ''' </summary>
    Private Const AuthenticatingUpdateServer As String = "http://127.0.0.1:8082"
    ''' <summary>
    ''' Walks four folders up from the test assembly's output folder to reach
    ''' src/App_Data/Settings.db, the database whose SystemSettings row SetRow and ReadRow change.
    ''' </summary>
    Private Shared ReadOnly Database As String = Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "src", "App_Data", "Settings.db"))
    ''' <summary>
    ''' With redirects off, the test sees the 302 to the error page itself. With cookies off, no
    ''' session cookie is sent, so each request starts a new session and Session_Start reloads the
    ''' row.
    ''' </summary>
    Private Shared ReadOnly Client As New HttpClient(New HttpClientHandler() With {.AllowAutoRedirect = False, .UseCookies = False})

    Private Shared Sub SetRow(version As String, buildNo As String, Optional proxyServer As String = UpdateServer, Optional userName As String = "", Optional password As String = "")
        Using conn As New SqliteConnection("Data Source=" & Database)
            conn.Open()
            Dim command As SqliteCommand = conn.CreateCommand()
            ' There is no WHERE, so every row is updated. The three New/Last columns are cleared,
            ' so ReadRow later shows only what the page wrote.
            command.CommandText = "UPDATE SystemSettings SET Version = $version, BuildNo = $buildNo, NewVersionNo = '', NewBuildNo = '', LastUpdateCheck = NULL, ProxyServer = $proxyServer, ProxyUserName = $userName, ProxyPassword = $password"
            command.Parameters.AddWithValue("$version", version)
            command.Parameters.AddWithValue("$buildNo", buildNo)
            command.Parameters.AddWithValue("$proxyServer", proxyServer)
            command.Parameters.AddWithValue("$userName", userName)
            command.Parameters.AddWithValue("$password", password)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>NewVersionNo, NewBuildNo and LastUpdateCheck of the settings row.</summary>
    Private Shared Function ReadRow() As Object()
        Using conn As New SqliteConnection("Data Source=" & Database)
            conn.Open()
            Dim command As SqliteCommand = conn.CreateCommand()
            command.CommandText = "SELECT NewVersionNo, NewBuildNo, LastUpdateCheck FROM SystemSettings"
            Using reader As SqliteDataReader = command.ExecuteReader()
                ' Reads only the first row, with values as stored; a NULL LastUpdateCheck comes
                ' back as DBNull.Value.
                reader.Read()
                Return {reader(0), reader(1), reader(2)}
            End Using
        End Using
    End Function

    Private Shared Sub Serve(versionNo As String, buildNo As String)
        ' Passing Nothing leaves out the BuildNo element. For example, Serve("9.9", Nothing)
        ' writes <NewBuildInfo><VersionNo>9.9</VersionNo></NewBuildInfo>.
        Dim build As String = If(buildNo Is Nothing, "", "<BuildNo>" & buildNo & "</BuildNo>")
        ' UPDATE_XML names the file the update server reads again for each request, so a write
        ' here changes the next answer.
        File.WriteAllText(Environment.GetEnvironmentVariable("UPDATE_XML"), "<NewBuildInfo><VersionNo>" & versionNo & "</VersionNo>" & build & "</NewBuildInfo>")
    End Sub

    Private Shared Async Function OpenPage() As Task(Of HttpResponseMessage)
        Return Await Client.GetAsync(Site & "/upgrades/checknewbuild.aspx")
    End Function

    Private Shared Async Function OpenPageHtml() As Task(Of String)
        Dim response As HttpResponseMessage = Await OpenPage()
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return Await response.Content.ReadAsStringAsync()
    End Function

    Private Shared Function Label(html As String, id As String) As String
        ' Captures the text from the end of the tag carrying the id up to the next '<'. For
        ' example, <span id="X" class="c">V9.8 Build 9800</span> gives "V9.8 Build 9800"; no match
        ' gives "".
        Return Regex.Match(html, "id=""" & id & """[^>]*>([^<]*)<").Groups(1).Value
    End Function

    <Fact>
    Public Async Function PageShowsTheCurrentBuildFromTheSettingsRow() As Task
        SetRow("9.8", "9800")
        ' The served build differs from the row's, so the label can only come from Version and
        ' BuildNo in the row.
        Serve("9.8", "9810")
        Assert.Equal("V9.8 Build 9800", Label(Await OpenPageHtml(), "CurrentBuildLabel"))
    End Function

    <Fact>
    Public Async Function CheckRecordsTheServedBuildInTheSettingsRow() As Task
        SetRow("9.8", "9800")
        Serve("9.9", "9900")
        Await OpenPageHtml()
        Dim row As Object() = ReadRow()
        Assert.Equal(Of Object)("9.9", row(0))
        Assert.Equal(Of Object)("9900", row(1))
        ' SetRow set LastUpdateCheck to NULL, so a string here shows that the check stamped it.
        Assert.IsType(Of String)(row(2))
    End Function

    <Fact>
    Public Async Function NewerBuildNumberShowsTheNewBuildMessage() As Task
        SetRow("9.8", "9")
        ' As strings "10" sorts before "9", so this passes only if the builds are compared as
        ' numbers.
        Serve("9.9", "10")
        Dim html As String = Await OpenPageHtml()
        Assert.Equal("V9.9 Build 10", Label(html, "AvailableBuildLabel"))
        Assert.Contains("id=""NewBuildFoundDiv""", html)
        Assert.DoesNotContain("id=""LatestBuildDiv""", html)
    End Function

    <Fact>
    Public Async Function EqualBuildNumbersShowTheLatestBuildMessage() As Task
        SetRow("9.8", "9800")
        Serve("9.8", "9800")
        Dim html As String = Await OpenPageHtml()
        Assert.Contains("id=""LatestBuildDiv""", html)
        Assert.DoesNotContain("id=""NewBuildFoundDiv""", html)
    End Function

    <Fact>
    Public Async Function ServedXmlWithoutBuildNoShowsUnknownAndKeepsTheRow() As Task
        SetRow("9.8", "9800")
        Serve("9.9", Nothing)
        Dim html As String = Await OpenPageHtml()
        Assert.Equal("Unknown", Label(html, "AvailableBuildLabel"))
        Assert.DoesNotContain("id=""LatestBuildDiv""", html)
        ' The row keeps exactly what SetRow cleared: two empty strings and a NULL LastUpdateCheck.
        Assert.Equal(New Object() {"", "", DBNull.Value}, ReadRow())
    End Function

    <Fact>
    Public Async Function UnreachableUpdateServerRedirectsToTheErrorPageWithItsMessage() As Task
        ' Points the proxy at a port the test expects nothing to answer on.
        SetRow("9.8", "9800", "http://127.0.0.1:8089")
        Dim response As HttpResponseMessage = Await OpenPage()
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Dim location As String = response.Headers.Location.OriginalString
        Assert.StartsWith("/error/httprequesttimeout.aspx?ErrorCode=", location)

        ' The substring keeps the leading '?', which ParseQueryString skips; it also URL-decodes
        ' the message.
        Dim message As String = HttpUtility.ParseQueryString(location.Substring(location.IndexOf("?"c)))("ErrorCode")
        Assert.NotEmpty(message)
        ' The error page HTML-encodes the message, so it is encoded the same way before searching.
        Assert.Contains(WebUtility.HtmlEncode(message), Await Client.GetStringAsync(Site & location))
    End Function

    <Fact>
    Public Async Function ProxyCredentialsFromTheRowReachAnAuthenticatingUpdateServer() As Task
        ' The label matches only if the page sends these row credentials in Proxy-Authorization;
        ' otherwise the server answers 407.
        SetRow("9.8", "9800", AuthenticatingUpdateServer, "proxyuser", "proxypass")
        Serve("9.9", "9900")
        Assert.Equal("V9.9 Build 9900", Label(Await OpenPageHtml(), "AvailableBuildLabel"))
    End Function

End Class
