' Stand-in for the Telerik UI for ASP.NET AJAX control suite, which no registry here serves. It
' holds only the three controls and the member that the upgrade-check page uses, with no AJAX:
' the page renders and posts back as plain Web Forms.

Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace Telerik.Web.UI

    ''' <summary>Carries the partial postback timeout, in seconds, and renders nothing.</summary>
    Public Class RadScriptManager
        Inherits Control

        Public Property AsyncPostBackTimeout As Integer
    End Class

    ''' <summary>Takes string attributes, as any WebControl does, and renders nothing.</summary>
    Public Class RadAjaxManager
        Inherits WebControl

        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        End Sub
    End Class

    ''' <summary>Renders its children in a div with its Width, Height and CssClass.</summary>
    Public Class RadAjaxPanel
        Inherits Panel
    End Class

End Namespace
