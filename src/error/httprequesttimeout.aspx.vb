Option Explicit On

''' <summary>
''' The page that a failed request to the update server redirects to. It shows the ErrorCode
''' message, HTML-encoded. Its class is compiled into App.dll and mapped in web.config.
''' </summary>
Partial Class error_httprequesttimeout
    Inherits System.Web.UI.Page

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Response.Write("<!DOCTYPE html>" & Environment.NewLine & "<html><head><title>Update check failed</title></head><body>" & Environment.NewLine &
            "<p>The check for a new build failed:</p>" & Environment.NewLine &
            "<p id=""ErrorCode"">" & Server.HtmlEncode(Request.QueryString("ErrorCode")) & "</p>" & Environment.NewLine &
            "</body></html>")
    End Sub

End Class
