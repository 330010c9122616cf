' Builds the full server control tree for the upgrade check page in code. The tree has a document
' head with a stylesheet, scripts, an empty title and a head literal, then a server form holding a
' Telerik script manager, an AJAX manager and an AJAX panel. Each builder method creates one
' control, sets its properties, passes it to the optional trace hook and returns it. Container
' builders call their children's builders in document order and add each result through
' IParserAccessor, so call order is render order. FrameworkInitialize starts the chain once per
' page instance, and shared fields hold the file dependency list and the trace method, each
' resolved once per type.
Imports System.Reflection
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Derives from the page's code-behind type and implements IRequiresSessionState, so each
    ''' request handled by this page gets read/write session state.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class upgrades_checknewbuild_aspx
        Inherits Global.upgrades_checknewbuild
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Set after the first constructor fills __fileDependencies, so later instances reuse that
        ''' shared list instead of rebuilding it.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Wrapped dependency list for the .aspx file and its .vb code file, built by the first
        ''' constructed instance and attached to every instance in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object
        ''' <summary>
        ''' Resolved once when the type is initialised; stays Nothing when the tracing helper type
        ''' or its SetTraceData method cannot be found, which turns every trace call into a no-op.
        ''' </summary>
        Private Shared __PageInspector_SetTraceDataMethod As MethodInfo = __PageInspector_LoadHelper("SetTraceData")

        ''' <summary>
        ''' A new instance is created per request, so only the first pass through the If builds the
        ''' shared dependency array; later instances skip straight to the timeout.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Sub New()
            ' Set on every instance; relative URLs resolved by the page's controls are based on
            ' this path.
            Me.AppRelativeVirtualPath = "~/upgrades/checknewbuild.aspx"
            If Not __initialized Then
                Dim dependencies(1) As String
                dependencies(0) = "~/upgrades/checknewbuild.aspx"
                dependencies(1) = "~/upgrades/checknewbuild.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30000000 is about 347 days (30000000 / 86400 ≈
            ' 347.2), and it is applied on every construction, not only the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False turns off wiring of Page_Load-style handlers by method name, so page
        ''' event handlers in the base class run only if attached explicitly, for example with
        ''' Handles.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Emits the leading blank lines, the doctype and the opening html tag as fixed text; it is
        ''' the first child added to the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf)
            ' In every trace array the trailing flag is True exactly for LiteralControl instances
            ' and False for every other control type; the two numbers are passed through
            ' unchanged.
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 208, 68, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Type.GetType is called with throwOnError False, so a missing or unloadable tracing
        ''' assembly yields Nothing instead of an exception; GetMethod likewise returns Nothing when
        ''' no public method has that name.
        ''' </summary>
        Private Shared Function __PageInspector_LoadHelper(ByVal helperName As String) As MethodInfo
            Dim helperType As Type = Type.GetType("Microsoft.VisualStudio.Web.PageInspector.Runtime.WebForms.TraceHelpers, Microsoft.VisualStudio.Web.PageInspector.Tracing, Version=15.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a", False, False)
            If helperType IsNot Nothing Then
                Return helperType.GetMethod(helperName)
            Else
                Return Nothing
            End If
        End Function

        ''' <summary>
        ''' Every builder funnels through here. The target is a shared method, hence the Nothing
        ''' instance argument, and the array becomes the argument list, so a count mismatch with the
        ''' helper's parameters makes Invoke throw.
        ''' </summary>
        Private Sub __PageInspector_SetTraceData(ByVal parameters As Object())
            If __PageInspector_SetTraceDataMethod IsNot Nothing Then
                __PageInspector_SetTraceDataMethod.Invoke(Nothing, parameters)
            End If
        End Sub

        ''' <summary>
        ''' The ~ in Href is resolved against the application root when the link renders; rel and
        ''' type go through IAttributeAccessor because HtmlLink carries them as plain attributes,
        ''' not typed properties.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim ctrl As New HtmlLink()
            ctrl.Href = "~/App_Themes/stylesheet-8000.css"
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            DirectCast(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 303, 81, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Script tags are static text with paths starting at /, so unlike the ~ paths elsewhere
        ''' they are not adjusted when the application sits under a virtual directory; the tags load
        ''' in the order written, jQuery first.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/jquery-1.12.4.min.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""/App_JScript/cs_library-8537.min.js""></script>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 384, 172, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Created with no text, so the rendered title stays empty unless text is assigned to this
        ''' control or through the page title after construction.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlTitle
            Dim ctrl As New HtmlTitle()
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 556, 15, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Assigns Me.litHead before returning, so the inherited member and the head's last child
        ''' are the same instance.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControllitHead() As Literal
            Dim ctrl As New Literal()
            Me.litHead = ctrl
            ctrl.ID = "litHead"
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 573, 43, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Children are added as link, scripts, title, litHead, which is the order they render
        ''' inside head; moving a call changes the output, for example putting the scripts ahead of
        ''' the stylesheet.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlHead
            Dim ctrl As New HtmlHead("head")
            Dim link As HtmlLink = Me.__BuildControl__control4()
            Dim scripts As LiteralControl
            Dim title As HtmlTitle
            Dim headLiteral As Literal
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(link)
            scripts = Me.__BuildControl__control5()
            parser.AddParsedSubObject(scripts)
            title = Me.__BuildControl__control6()
            parser.AddParsedSubObject(title)
            headLiteral = Me.__BuildControllitHead()
            parser.AddParsedSubObject(headLiteral)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 276, 351, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens body as plain text; the matching close comes from control28, so the body tags sit
        ''' in two literals on either side of the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 627, 14, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 673, 6, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' AsyncPostBackTimeout is in seconds, so 3600 allows one hour per async postback. The
        ''' manager is added before the AJAX manager and panel because ASP.NET AJAX controls look
        ''' for a script manager on the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadScriptManager1() As Telerik.Web.UI.RadScriptManager
            Dim ctrl As New Telerik.Web.UI.RadScriptManager()
            Me.RadScriptManager1 = ctrl
            ctrl.ID = "RadScriptManager1"
            ctrl.AsyncPostBackTimeout = 3600
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 679, 119, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 798, 10, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' ApplyStyleSheetSkin runs before ID and the other settings, so those explicit values
        ''' override anything the stylesheet theme supplies. The timeout goes in as the string
        ''' "3600" through IAttributeAccessor rather than as a typed property as on
        ''' RadScriptManager1.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlRadAjaxManager1() As Telerik.Web.UI.RadAjaxManager
            Dim ctrl As New Telerik.Web.UI.RadAjaxManager()
            Me.RadAjaxManager1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "RadAjaxManager1"
            CType(ctrl, IAttributeAccessor).SetAttribute("AsyncPostBackTimeout", "3600")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 808, 168, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens outerPageContainer; its closing tag is in control27, after MainPanel, so the panel
        ''' renders inside it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control10() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    <div id=""outerPageContainer"" class=""outerPageContainer"">" & vbCrLf & "        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 976, 72, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Opens innerPageContainer, paddingContainer and the title div. All three stay open across
        ''' Image2: control12 closes the title div and control26 closes the two containers.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control11() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "        <div id=""innerPageContainer"" class=""innerPageContainer"" style=""overflow: visible;"">" & vbCrLf & "            <div id=""paddingContainer"" class=""paddingContainer"">" & vbCrLf & "         <div class=""title"">")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1148, 189, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Follows the same skin-then-properties order as the other web controls, so ImageUrl and
        ''' ImageAlign win over any skin values; the ~ URL is resolved at render.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage2() As Image
            Dim ctrl As New Image()
            Me.Image2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image2"
            ctrl.ImageUrl = "~/images/black-upgrade-16.png"
            ctrl.ImageAlign = ImageAlign.Baseline
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1337, 103, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes the title div opened in control11 and draws a fixed 230px divider under it.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control12() As LiteralControl
            Dim ctrl As New LiteralControl("&nbsp;Passwordstate Upgrade</div> " & vbCrLf & "                    <div class=""line"" style=""width: 230px;""></div>" & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1440, 124, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control13() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        Current Build:&nbsp;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1601, 46, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Text starts empty, so the label renders nothing until a build number is assigned through
        ''' CurrentBuildLabel after construction; Bold is set after the skin, so it holds whatever
        ''' the skin says.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlCurrentBuildLabel() As Label
            Dim ctrl As New Label()
            Me.CurrentBuildLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "CurrentBuildLabel"
            ctrl.Text = ""
            ctrl.Font.Bold = True
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1647, 86, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control14() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        &nbsp;&nbsp;&nbsp;" & vbCrLf & "                        Latest Build Available:&nbsp;")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1733, 99, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Mirrors CurrentBuildLabel: empty bold text, reachable through AvailableBuildLabel for
        ''' the second build number.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlAvailableBuildLabel() As Label
            Dim ctrl As New Label()
            Me.AvailableBuildLabel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "AvailableBuildLabel"
            ctrl.Text = ""
            ctrl.Font.Bold = True
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1832, 88, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control15() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    <br /><br />" & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1920, 56, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Children go in as caption, label, caption, label, then two breaks. This renders for
        ''' example "Current Build: &lt;first label&gt;   Latest Build Available: &lt;second
        ''' label&gt;" on one line, followed by the line breaks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlBuildNosDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.BuildNosDiv = ctrl
            ctrl.ID = "BuildNosDiv"
            Dim currentText As LiteralControl = Me.__BuildControl__control13()
            Dim currentLabel As Label
            Dim availableText As LiteralControl
            Dim availableLabel As Label
            Dim trailer As LiteralControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(currentText)
            currentLabel = Me.__BuildControlCurrentBuildLabel()
            parser.AddParsedSubObject(currentLabel)
            availableText = Me.__BuildControl__control14()
            parser.AddParsedSubObject(availableText)
            availableLabel = Me.__BuildControlAvailableBuildLabel()
            parser.AddParsedSubObject(availableLabel)
            trailer = Me.__BuildControl__control15()
            parser.AddParsedSubObject(trailer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1564, 418, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control16() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                    " & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1982, 60, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control17() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2082, 26, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Image1 and Image3 share the same icon URL and alignment; only their IDs and parent divs
        ''' differ.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlImage1() As Image
            Dim ctrl As New Image()
            Me.Image1 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image1"
            ctrl.ImageUrl = "~/images/red-info-16.png"
            ctrl.ImageAlign = ImageAlign.AbsBottom
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2108, 99, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control18() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        &nbsp;Please note you are using the latest build of Passwordstate, so no upgrade is required at this time." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2207, 196, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control19() As LiteralControl
            Dim ctrl As New LiteralControl("Return to Passwordstate")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2533, 23, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The trailing return false stops the LinkButton's postback script, so a click only
        ''' navigates. It sets the location on top.document, so an enclosing frame, if any, is
        ''' replaced by the site root.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlReturnButton() As LinkButton
            Dim ctrl As New LinkButton()
            Me.ReturnButton = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "ReturnButton"
            ctrl.CssClass = "stLink2"
            ctrl.OnClientClick = "top.document.location.href='/'; return false;"
            Dim caption As LiteralControl = Me.__BuildControl__control19()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2403, 170, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control20() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2573, 22, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Holds the no-upgrade-needed message with its icon and return link. It is built and added
        ''' unconditionally, and nothing in this class hides it, so whether it shows depends on what
        ''' is done with LatestBuildDiv after construction.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLatestBuildDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.LatestBuildDiv = ctrl
            ctrl.ID = "LatestBuildDiv"
            Dim leader As LiteralControl = Me.__BuildControl__control17()
            Dim icon As Image
            Dim message As LiteralControl
            Dim button As LinkButton
            Dim trailer As LiteralControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(leader)
            icon = Me.__BuildControlImage1()
            parser.AddParsedSubObject(icon)
            message = Me.__BuildControl__control18()
            parser.AddParsedSubObject(message)
            button = Me.__BuildControlReturnButton()
            parser.AddParsedSubObject(button)
            trailer = Me.__BuildControl__control20()
            parser.AddParsedSubObject(trailer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2042, 559, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control21() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2601, 24, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control22() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2667, 26, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlImage3() As Image
            Dim ctrl As New Image()
            Me.Image3 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "Image3"
            ctrl.ImageUrl = "~/images/red-info-16.png"
            ctrl.ImageAlign = ImageAlign.AbsBottom
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2693, 99, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control23() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                        &nbsp;Please note a new build of Passwordstate has been found, and you can commence upgrading by clicking the button below." & vbCrLf & "                        <br /><br />" & vbCrLf & "                        ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2792, 213, True})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control24() As LiteralControl
            Dim ctrl As New LiteralControl("Start Upgrade")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3141, 13, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Like ReturnButton, a click is handled only in the browser. It changes document rather
        ''' than top.document and uses the relative default.aspx, so it stays in the current frame
        ''' and resolves against the current page's folder.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlLinkButton2() As LinkButton
            Dim ctrl As New LinkButton()
            Me.LinkButton2 = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "LinkButton2"
            ctrl.CssClass = "stLink2"
            ctrl.OnClientClick = "document.location.href='default.aspx'; return false;"
            Dim caption As LiteralControl = Me.__BuildControl__control24()
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(caption)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3005, 166, False})
            Return ctrl
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control25() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3171, 22, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Same shape as LatestBuildDiv, with the new-build message and start link. The two divs
        ''' are siblings in MainPanel, so showing only one relies on the other being hidden through
        ''' its member.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlNewBuildFoundDiv() As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Me.NewBuildFoundDiv = ctrl
            ctrl.ID = "NewBuildFoundDiv"
            Dim leader As LiteralControl = Me.__BuildControl__control22()
            Dim icon As Image
            Dim message As LiteralControl
            Dim button As LinkButton
            Dim trailer As LiteralControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(leader)
            icon = Me.__BuildControlImage3()
            parser.AddParsedSubObject(icon)
            message = Me.__BuildControl__control23()
            parser.AddParsedSubObject(message)
            button = Me.__BuildControlLinkButton2()
            parser.AddParsedSubObject(button)
            trailer = Me.__BuildControl__control25()
            parser.AddParsedSubObject(trailer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 2625, 574, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes paddingContainer and innerPageContainer from control11; the three breaks add
        ''' space below the message divs.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control26() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "                                   " & vbCrLf & "                <br /><br /><br />" & vbCrLf & "       </div>" & vbCrLf & "            </div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3199, 114, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' Receives nine children in fixed order: title start text, Image2, title end, BuildNosDiv,
        ''' a spacer, LatestBuildDiv, a spacer, NewBuildFoundDiv and the closing text. The closing
        ''' tags in that last literal assume this order.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlMainPanel() As Telerik.Web.UI.RadAjaxPanel
            Dim ctrl As New Telerik.Web.UI.RadAjaxPanel()
            Me.MainPanel = ctrl
            ctrl.ApplyStyleSheetSkin(Me)
            ctrl.ID = "MainPanel"
            Dim titleStart As LiteralControl
            Dim titleImage As Image
            Dim titleEnd As LiteralControl
            Dim buildNos As HtmlGenericControl
            Dim spacer1 As LiteralControl
            Dim latestBuild As HtmlGenericControl
            Dim spacer2 As LiteralControl
            Dim newBuildFound As HtmlGenericControl
            Dim trailer As LiteralControl
            Dim parser As IParserAccessor
            ' Width and height are both 100 percent of the containing element.
            ctrl.Width = New Unit(100.0R, UnitType.Percentage)
            ctrl.Height = New Unit(100.0R, UnitType.Percentage)
            ctrl.CssClass = "mainPanel"
            titleStart = Me.__BuildControl__control11()
            parser = ctrl
            parser.AddParsedSubObject(titleStart)
            titleImage = Me.__BuildControlImage2()
            parser.AddParsedSubObject(titleImage)
            titleEnd = Me.__BuildControl__control12()
            parser.AddParsedSubObject(titleEnd)
            buildNos = Me.__BuildControlBuildNosDiv()
            parser.AddParsedSubObject(buildNos)
            spacer1 = Me.__BuildControl__control16()
            parser.AddParsedSubObject(spacer1)
            latestBuild = Me.__BuildControlLatestBuildDiv()
            parser.AddParsedSubObject(latestBuild)
            spacer2 = Me.__BuildControl__control21()
            parser.AddParsedSubObject(spacer2)
            newBuildFound = Me.__BuildControlNewBuildFoundDiv()
            parser.AddParsedSubObject(newBuildFound)
            trailer = Me.__BuildControl__control26()
            parser.AddParsedSubObject(trailer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 1048, 2288, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes outerPageContainer from control10, still inside the form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control27() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    ")
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3336, 18, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' The server form contains every control that posts back or needs AJAX; ASP.NET requires
        ''' controls such as LinkButton to render inside a server form.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            Dim ctrl As New HtmlForm()
            Me.form1 = ctrl
            ctrl.ID = "form1"
            Dim leader As LiteralControl = Me.__BuildControl__control8()
            Dim scriptManager As Telerik.Web.UI.RadScriptManager
            Dim spacer1 As LiteralControl
            Dim ajaxManager As Telerik.Web.UI.RadAjaxManager
            Dim containerStart As LiteralControl
            Dim panel As Telerik.Web.UI.RadAjaxPanel
            Dim trailer As LiteralControl
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(leader)
            ' The script manager is the first real control in the form, ahead of everything that
            ' depends on it.
            scriptManager = Me.__BuildControlRadScriptManager1()
            parser.AddParsedSubObject(scriptManager)
            spacer1 = Me.__BuildControl__control9()
            parser.AddParsedSubObject(spacer1)
            ajaxManager = Me.__BuildControlRadAjaxManager1()
            parser.AddParsedSubObject(ajaxManager)
            containerStart = Me.__BuildControl__control10()
            parser.AddParsedSubObject(containerStart)
            panel = Me.__BuildControlMainPanel()
            parser.AddParsedSubObject(panel)
            trailer = Me.__BuildControl__control27()
            parser.AddParsedSubObject(trailer)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 641, 2720, False})
            Return ctrl
        End Function

        ''' <summary>
        ''' Closes body and html; it is the last child added to the page.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControl__control28() As LiteralControl
            Dim ctrl As New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf)
            Me.__PageInspector_SetTraceData(New Object() {ctrl, Nothing, 3361, 20, True})
            Return ctrl
        End Function

        ''' <summary>
        ''' __ctrl is always Me here, so the parser accessor and the Me-based builders act on the
        ''' same page. The tree gets five top-level children: doctype text, head, body start, form
        ''' and closing text.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As upgrades_checknewbuild_aspx)
            ' Always encrypts the page's view state regardless of what individual controls
            ' request.
            __ctrl.ViewStateEncryptionMode = ViewStateEncryptionMode.Always
            ' Called before any control is built, so culture settings are in place for everything
            ' created afterwards.
            Me.InitializeCulture()
            Dim docStart As LiteralControl = Me.__BuildControl__control2()
            Dim head As HtmlHead
            Dim bodyStart As LiteralControl
            Dim form As HtmlForm
            Dim docEnd As LiteralControl
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(docStart)
            head = Me.__BuildControl__control3()
            parser.AddParsedSubObject(head)
            bodyStart = Me.__BuildControl__control7()
            parser.AddParsedSubObject(bodyStart)
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            docEnd = Me.__BuildControl__control28()
            parser.AddParsedSubObject(docEnd)
        End Sub

        ''' <summary>
        ''' The page lifecycle calls this early in ProcessRequest. The base call runs first, then
        ''' the tree is built, then the shared dependencies are attached, then input validation is
        ''' switched on.
        ''' </summary>
        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Later reads of form, query string and cookie values go through request validation,
            ' so markup-like input raises an exception on access instead of being returned.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed value instead of computing one; ASP.NET uses it to identify the page
        ''' type, including in view state checks.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            Return 1437044476
        End Function

        ''' <summary>
        ''' Adds nothing to the base implementation, which runs the page lifecycle, including
        ''' FrameworkInitialize.
        ''' </summary>
        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
