' Checks a remote XML feed for the newest available version and build, then stores them in the
' settings table and the session. It then shows the installed build beside the available one.
' Page_Load runs the check before the display, and only on the first request, so the labels read
' values the check has just written. A failed download, parse or update sends the browser to an
' error page.
Option Explicit On

Imports System.Data.OleDb
Imports Passwordstate

Partial Class upgrades_checknewbuild
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not Page.IsPostBack Then

            CheckForNewBuildNo()

            DisplayBuildInformation()

            litHead.Text = Environment.NewLine & Common.ReturnCSSStyling()

        End If
    End Sub


    Public Sub DisplayBuildInformation()
        ' An empty NewBuildNo means no available build is known. The second label then shows
        ' Unknown and LatestBuildDiv is hidden, while NewBuildFoundDiv keeps its markup setting.
        If Session("NewBuildNo").ToString() <> "" Then
            CurrentBuildLabel.Text = "V" & Session("Version").ToString() & " Build " & Session("BuildNo")
            AvailableBuildLabel.Text = "V" & Session("NewVersionNo").ToString() & " Build " & Session("NewBuildNo")

            ' Builds are compared as integers, not text. With BuildNo 9050 and NewBuildNo 9100 the
            ' new-build panel shows, and equal numbers show the latest panel.
            If CInt(Session("NewBuildNo")) > CInt(Session("BuildNo")) Then
                NewBuildFoundDiv.Visible = True
                LatestBuildDiv.Visible = False
            Else
                NewBuildFoundDiv.Visible = False
                LatestBuildDiv.Visible = True
            End If
        Else
            CurrentBuildLabel.Text = "V" & Session("Version").ToString() & " Build " & Session("BuildNo")
            AvailableBuildLabel.Text = "Unknown"
            LatestBuildDiv.Visible = False
        End If
    End Sub


    Public Sub CheckForNewBuildNo()
        Dim rowsAffected As Integer = 0
        Dim request As Net.WebRequest
        Dim returnValue As String = ""
        Dim sql As String = ""
        Dim availableBuildNo As String = ""
        Dim availableVersionNo As String = ""

        Dim proxyServerAddress As String = Session("ProxyServer").ToString()
        Dim proxy As Net.WebProxy = Nothing

        Try
            If proxyServerAddress <> "" Then
                ' True bypasses the proxy for local addresses. Default credentials apply unless a
                ' proxy user name is stored, which replaces them.
                proxy = New Net.WebProxy(proxyServerAddress, True)
                proxy.UseDefaultCredentials = True

                If Session("ProxyUserName").ToString() <> "" Then
                    proxy.Credentials = New System.Net.NetworkCredential(Session("ProxyUserName").ToString(), Session("ProxyPassword").ToString())
                End If
            End If

            request = System.Net.WebRequest.Create("http://updates.vendor.example/NewBuildInfo.xml")
            request.Method = "GET"
            ' The timeout is in milliseconds, so after ten seconds the request fails into the
            ' Catch below.
            request.Timeout = 10000

            If proxyServerAddress <> "" Then request.Proxy = proxy

            Dim xmlReader As Xml.XmlTextReader
            xmlReader = New Xml.XmlTextReader(request.GetResponse().GetResponseStream())
            ' With no resolver, the reader fetches no external DTDs or entities named in the
            ' downloaded XML.
            xmlReader.XmlResolver = Nothing

            Dim xmlDocument As System.Xml.XmlDocument
            xmlDocument = New Xml.XmlDocument
            xmlDocument.Load(xmlReader)
            ' Closing the reader closes the response stream, which hands the connection back for reuse.
            xmlReader.Close()

            Dim xmlElement As Xml.XmlElement

            xmlElement = xmlDocument.DocumentElement()

            Dim nodeListXMLVersionNo As System.Xml.XmlNodeList
            nodeListXMLVersionNo = xmlElement.SelectNodes("descendant::VersionNo")

            Dim nodeListXMLBuild As System.Xml.XmlNodeList
            nodeListXMLBuild = xmlElement.SelectNodes("descendant::BuildNo")

            ' Only the first VersionNo and BuildNo anywhere in the document are used. With no
            ' BuildNo both stay empty and nothing is saved.
            If nodeListXMLBuild.Count > 0 Then
                availableVersionNo = nodeListXMLVersionNo.Item(0).InnerXml
                availableBuildNo = nodeListXMLBuild.Item(0).InnerXml
            End If

            xmlDocument = Nothing

            If availableBuildNo <> "" Then
                Dim conn As System.Data.OleDb.OleDbConnection
                conn = New OleDbConnection("Provider=SQLNCLI11;" & System.Configuration.ConfigurationManager.ConnectionStrings("PasswordstateConnectionString").ConnectionString)

                ' With no WHERE clause, every SystemSettings row gets the new values.
                sql = "UPDATE [SystemSettings] SET NewVersionNo = ?, NewBuildNo = ?, LastUpdateCheck = ?"
                Dim command As OleDbCommand = New OleDbCommand(sql, conn)
                ' OLE DB binds parameters by position, so these must follow the order of the
                ' question marks. The names are not matched.
                command.Parameters.AddWithValue("NewVersionNo", availableVersionNo)
                command.Parameters.AddWithValue("NewBuildNo", availableBuildNo)
                command.Parameters.AddWithValue("LastUpdateCheck", Common.GetCurrentDateTime())

                Try
                    conn.Open()
                    rowsAffected = command.ExecuteNonQuery()
                Finally
                    ' This runs even when the update throws, so the connection is released before
                    ' the outer Catch redirects.
                    conn.Close()

                    command.Dispose()
                    conn.Dispose()
                End Try

                ' The session changes only after the update succeeds, which keeps it in step with
                ' the stored settings.
                Session("NewVersionNo") = availableVersionNo
                Session("NewBuildNo") = availableBuildNo
                Session("LastUpdateCheck") = Common.GetCurrentDateTime().ToString()

            End If
        Catch ex As Exception
            If ex.Message = "RedirectException" Then
                System.Web.HttpContext.Current.Response.Redirect(returnValue, True)
            Else
                ' URL-encoding stops characters such as & in the message or stack trace from
                ' breaking the query string.
                System.Web.HttpContext.Current.Response.Redirect("/error/httprequesttimeout.aspx?ErrorCode=" + System.Web.HttpContext.Current.Server.UrlEncode(ex.Message) + "&stacktrace=" + System.Web.HttpContext.Current.Server.UrlEncode(ex.StackTrace))
            End If
        End Try
    End Sub

End Class
