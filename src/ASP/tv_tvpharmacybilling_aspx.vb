Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP

    ''' <summary>
    ''' Builds the control tree of ~/TV/TVPharmacyBilling.aspx on top of TV_TVPharmacyBilling. Each
    ''' builder below stores its control in the matching base-class field (Head1, form1, lblphcname,
    ''' hdnPBCount and others) before returning it. IRequiresSessionState gives each request
    ''' read-write session access, which the tests rely on when one client's later requests reuse an
    ''' earlier sign-in.
    ''' </summary>
    Public Class tv_tvpharmacybilling_aspx
        Inherits Global.TV_TVPharmacyBilling
        Implements System.Web.SessionState.IRequiresSessionState

        ''' <summary>
        ''' Shared by every instance in the AppDomain. It is set only after the shared resource and
        ''' dependency list are filled, so later constructions skip that work.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Set once from ReadStringResource. FrameworkInitialize points each instance at it, and
        ''' every CreateResourceBasedLiteralControl call cuts its markup out of it by offset and
        ''' length.
        ''' </summary>
        Private Shared __stringResource As Object

        ''' <summary>
        ''' Wrapped paths of the page markup and its code-behind. FrameworkInitialize adds them to
        ''' every instance, so ASP.NET treats a change to either file as a change to this page.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <DebuggerNonUserCode()>
        Public Sub New()
            MyBase.New()
            ' Set on every instance; only the block below is limited to the first construction.
            Me.AppRelativeVirtualPath = "~/TV/TVPharmacyBilling.aspx"
            ' __initialized becomes True only as the last step. If ReadStringResource or
            ' GetWrappedFileDependencies throws, it stays False and the next construction tries
            ' again.
            If Not __initialized Then
                __stringResource = Me.ReadStringResource()
                ' An upper bound of 1 gives two slots: index 0 for the markup and index 1 for its
                ' code-behind.
                Dim dependencies(1) As String
                dependencies(0) = "~/TV/TVPharmacyBilling.aspx"
                dependencies(1) = "~/TV/TVPharmacyBilling.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Returning False stops ASP.NET from wiring handlers such as Page_Load by name. Base-class
        ''' handlers run only if they are attached explicitly.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control2() As HtmlTitle
            Dim title As New HtmlTitle()
            Dim parser As IParserAccessor = title
            ' The title's text is a literal child, so it renders as <title>TV Full Screen</title>.
            parser.AddParsedSubObject(New LiteralControl("TV Full Screen"))
            Return title
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "css/style.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control4() As HtmlLink
            Dim link As New HtmlLink()
            CType(link, IAttributeAccessor).SetAttribute("rel", "shortcut icon")
            link.Href = "../Img/favicon.ico"
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control5() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control6() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control7() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "../jqueryui/css/ClockStyle.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control8() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "js/style.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control9() As HtmlLink
            Dim link As New HtmlLink()
            link.Href = "js/theme.css"
            CType(link, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(link, IAttributeAccessor).SetAttribute("type", "text/css")
            Return link
        End Function

        ''' <summary>
        ''' Assigns Me.Head1 before adding any children, then appends the title, links, literal
        ''' script tags and two resource slices. AddParsedSubObject calls render in the order they
        ''' are made, so moving a call moves that tag in the output.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlHead1() As HtmlHead
            Dim head As New HtmlHead("head")
            Me.Head1 = head
            head.ID = "Head1"
            Dim titleControl As HtmlTitle = Me.__BuildControl__control2()
            Dim styleLink, iconLink, jqueryUiLink, jqueryUiLink2, clockLink, tickerStyleLink, themeLink As HtmlLink
            Dim parser As IParserAccessor = head
            parser.AddParsedSubObject(titleControl)
            styleLink = Me.__BuildControl__control3()
            parser.AddParsedSubObject(styleLink)
            iconLink = Me.__BuildControl__control4()
            parser.AddParsedSubObject(iconLink)
            jqueryUiLink = Me.__BuildControl__control5()
            parser.AddParsedSubObject(jqueryUiLink)
            ' Takes 93 characters from offset 0 of the string resource. The slices on this page
            ' run back to back: 0+93=93, 93+1400=1493, 1493+210=1703, 1703+15=1718. Each slice
            ' starts where the previous one ends, so changing one length shifts every later
            ' offset.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(0, 93, True))
            jqueryUiLink2 = Me.__BuildControl__control6()
            parser.AddParsedSubObject(jqueryUiLink2)
            ' Script tags go in as plain literals and render exactly as written. The browser
            ' resolves their ../ paths against the page's TV folder, so ../jqueryui/js/... points
            ' one level above it.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.dataTables.js""></script>" & vbCrLf & "    <script src=""../jqueryui/js/Clock_Plug_in.min.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            clockLink = Me.__BuildControl__control7()
            parser.AddParsedSubObject(clockLink)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script src=""js/jquery.tickerNews.min.js"" type=""text/javascript""></script>" & vbCrLf & "    "))
            tickerStyleLink = Me.__BuildControl__control8()
            parser.AddParsedSubObject(tickerStyleLink)
            themeLink = Me.__BuildControl__control9()
            parser.AddParsedSubObject(themeLink)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93, 1400, True))
            Return head
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManger1() As ScriptManager
            ' ScriptManger1 is the first server control in form1. UpdateProgess1 and updPanel1,
            ' added later in the same form, need a ScriptManager on the page.
            Dim manager As New ScriptManager()
            Me.ScriptManger1 = manager
            manager.ID = "ScriptManger1"
            Return manager
        End Function

        ''' <summary>
        ''' Template body for UpdateProgess1. It adds only a line break and spaces, so the progress
        ''' indicator shows nothing visible.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlUpdateProgess1() As UpdateProgress
            Dim progress As New UpdateProgress()
            Me.UpdateProgess1 = progress
            ' CompiledTemplateBuilder only wraps __BuildControl__control10. The UpdateProgress
            ' calls it when it instantiates its template, not at this point.
            progress.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            progress.ID = "UpdateProgess1"
            Return progress
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControllblphcname() As HtmlGenericControl
            Dim label As New HtmlGenericControl("label")
            Me.lblphcname = label
            ' Every control built for updPanel1's template sets TemplateControl to the page,
            ' because the template builder creates them rather than the page tree. The form-level
            ' builders (divData, divScroller, AudioDiv, btnPBCreate) do not set it.
            label.TemplateControl = Me
            label.ID = "lblphcname"
            Dim parser As IParserAccessor = label
            ' Starts with whitespace only. The tests expect the label to render the phcname query
            ' value, as <label id="lblphcname">Main Pharmacy</label>.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            Return label
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlclickdiv() As HtmlGenericControl
            Dim span As New HtmlGenericControl("span")
            Me.clickdiv = span
            span.TemplateControl = Me
            span.ID = "clickdiv"
            CType(span, IAttributeAccessor).SetAttribute("class", "KioskNote")
            Dim parser As IParserAccessor = span
            ' "Click Here" is only the initial content. The tests expect this span to render
            ' "Touch here for token<br />" (or the bolded prompt), so it is replaced before
            ' rendering.
            parser.AddParsedSubObject(New LiteralControl("Click Here<br />" & vbCrLf & "                                            "))
            Return span
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivPBCount() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divPBCount = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "divKioskText")
            div.ID = "divPBCount"
            Dim parser As IParserAccessor = div
            ' "Nil" shows only if nothing replaces the count before rendering.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                            Nil"))
            Return div
        End Function

        ''' <summary>
        ''' Rendered with its value inside the form. The tests copy that value into the postback of
        ''' a touch, so the server reads back the count it rendered.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControlhdnPBCount() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.hdnPBCount = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "hdnPBCount"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivItemSelection() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divItemSelection = div
            div.TemplateControl = Me
            div.ID = "divItemSelection"
            CType(div, IAttributeAccessor).SetAttribute("class", "LGBorder")
            ' The 500px height with overflow:auto keeps the item list scrolling inside the 550px
            ' KioskTablePBDiv instead of growing the page.
            CType(div, IAttributeAccessor).SetAttribute("style", "height: 500px;" & vbCrLf & "                        overflow: auto; margin-right: 10px; margin-left: 5px; margin-top: 1%;" & vbCrLf & "                        border: none;")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnrefreshs() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnrefreshs = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnrefreshs"
            ' Hidden with display: none, so it is never clicked on screen. It can only be fired by
            ' script or by a postback that names it.
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnAddToken() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnAddToken = button
            button.TemplateControl = Me
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            button.ID = "btnAddToken"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtslnos() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.txtslnos = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "txtslnos"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControltxtmsgslno() As HtmlInputHidden
            Dim hidden As New HtmlInputHidden()
            Me.txtmsgslno = hidden
            hidden.TemplateControl = Me
            CType(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
            hidden.ID = "txtmsgslno"
            Return hidden
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlinfodiv() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.infodiv = div
            div.TemplateControl = Me
            CType(div, IAttributeAccessor).SetAttribute("class", "cssNoContent")
            div.ID = "infodiv"
            ' Starts hidden and is shown only if its style is changed at run time.
            CType(div, IAttributeAccessor).SetAttribute("style", "margin-top: 59px; display: none")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        ''' <summary>
        ''' Template body for updPanel1, built in strict order: resource slice 1493–1703, the name
        ''' label, the icon with clickdiv, the count div and hidden field, then the item area, two
        ''' hidden buttons, two hidden fields and infodiv. The literal after hdnPBCount closes div,
        ''' td, tr, tbody and table tags that this method never opens, so its position must not
        ''' change.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim nameLabel, infoDivControl, clickSpan, countDiv As HtmlGenericControl
            Dim countHidden As HtmlInputHidden
            Dim itemSelectionDiv As HtmlGenericControl
            Dim refreshButton, addTokenButton As HtmlInputButton
            Dim slnosHidden, msgSlnoHidden As HtmlInputHidden
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1493, 210, True))
            nameLabel = Me.__BuildControllblphcname()
            parser.AddParsedSubObject(nameLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <div class='divIconScreen'>" & vbCrLf & "                                            <img src='img/NewRegistration.png' style='' /><br />" & vbCrLf & "                                            "))
            clickSpan = Me.__BuildControlclickdiv()
            parser.AddParsedSubObject(clickSpan)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </div>" & vbCrLf & "                                        "))
            countDiv = Me.__BuildControldivPBCount()
            parser.AddParsedSubObject(countDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            countHidden = Me.__BuildControlhdnPBCount()
            parser.AddParsedSubObject(countHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    </div>" & vbCrLf & "                                </td>" & vbCrLf & "                            </tr>" & vbCrLf & "                        </tbody>" & vbCrLf & "                    </table>" & vbCrLf & "                    "))
            itemSelectionDiv = Me.__BuildControldivItemSelection()
            parser.AddParsedSubObject(itemSelectionDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            refreshButton = Me.__BuildControlbtnrefreshs()
            parser.AddParsedSubObject(refreshButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            addTokenButton = Me.__BuildControlbtnAddToken()
            parser.AddParsedSubObject(addTokenButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            slnosHidden = Me.__BuildControltxtslnos()
            parser.AddParsedSubObject(slnosHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            msgSlnoHidden = Me.__BuildControltxtmsgslno()
            parser.AddParsedSubObject(msgSlnoHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            infoDivControl = Me.__BuildControlinfodiv()
            parser.AddParsedSubObject(infoDivControl)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlupdPanel1() As UpdatePanel
            Dim panel As New UpdatePanel()
            Me.updPanel1 = panel
            ' UpdateMode Conditional means an async postback redraws this panel only when one of
            ' its own controls triggers it or server code calls Update on it.
            panel.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            panel.ID = "updPanel1"
            panel.UpdateMode = UpdatePanelUpdateMode.Conditional
            Return panel
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControldivData() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divData = div
            div.ID = "divData"
            ' The leading space in " ti_news" is matched exactly by the tests' divData regex.
            CType(div, IAttributeAccessor).SetAttribute("class", " ti_news")
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            Return div
        End Function

        ''' <summary>
        ''' Wraps divData in the ti_wrapper, ti_slide and ti_content divs. The tests expect
        ''' divScroller to be absent from the output when the notices file holds no messages.
        ''' </summary>
        <DebuggerNonUserCode()>
        Private Function __BuildControldivScroller() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.divScroller = div
            CType(div, IAttributeAccessor).SetAttribute("style", "width: 100%;")
            CType(div, IAttributeAccessor).SetAttribute("class", "TickerNews theme2")
            div.ID = "divScroller"
            Dim dataDiv As HtmlGenericControl
            Dim parser As IParserAccessor = div
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div class=""ti_wrapper"">" & vbCrLf & "            <div class=""ti_slide"">" & vbCrLf & "                <div class=""ti_content"">" & vbCrLf & "                    "))
            dataDiv = Me.__BuildControldivData()
            parser.AddParsedSubObject(dataDiv)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </div>" & vbCrLf & "    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlform1() As HtmlForm
            ' Assigns form1, then appends ScriptManger1, resource slice 1703–1718, UpdateProgess1,
            ' the KioskTablePBDiv literal with its background image, updPanel1 inside that div,
            ' the closing literal and divScroller, in that order.
            Dim form As New HtmlForm()
            Me.form1 = form
            form.ID = "form1"
            Dim manager As ScriptManager
            Dim progress As UpdateProgress
            Dim panel As UpdatePanel
            Dim scroller As HtmlGenericControl
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            manager = Me.__BuildControlScriptManger1()
            parser.AddParsedSubObject(manager)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(1703, 15, True))
            progress = Me.__BuildControlUpdateProgess1()
            parser.AddParsedSubObject(progress)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <div id=""KioskTablePBDiv"" class=""InnTable"" style=""padding: 0px; overflow: hidden;" & vbCrLf & "            height: 550px;"">" & vbCrLf & "            <img src=""img/KioskBackground.png"" id=""KioskBackImg"" />" & vbCrLf & "            "))
            panel = Me.__BuildControlupdPanel1()
            parser.AddParsedSubObject(panel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        </div>" & vbCrLf & "    </div>" & vbCrLf & "    "))
            scroller = Me.__BuildControldivScroller()
            parser.AddParsedSubObject(scroller)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            Return form
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlAudioDiv() As HtmlGenericControl
            Dim div As New HtmlGenericControl("div")
            Me.AudioDiv = div
            div.ID = "AudioDiv"
            Dim parser As IParserAccessor = div
            ' autoplay plays Alert.wav on each load where the browser allows it. The PageReload
            ' function in the inline script replays it by selecting the audioDemo class, so that
            ' class name and the script must stay in step.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <audio class=""audioDemo"" autoplay>" & vbCrLf & "      <source src=""Audio/Alert.wav"" type=""audio/wav"">" & vbCrLf & "    Your browser does not support the audio element." & vbCrLf & "    </audio>" & vbCrLf & "    "))
            Return div
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlbtnPBCreate() As HtmlInputButton
            Dim button As New HtmlInputButton()
            Me.btnPBCreate = button
            CType(button, IAttributeAccessor).SetAttribute("type", "button")
            ' The tests post __EVENTTARGET=btnPBCreate to take a token, so this ID is part of the
            ' touch postback.
            button.ID = "btnPBCreate"
            CType(button, IAttributeAccessor).SetAttribute("style", "display: none")
            Return button
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As tv_tvpharmacybilling_aspx)
            ' With event validation off, a postback naming btnPBCreate is accepted even though it
            ' carries no __EVENTVALIDATION field, which is how the tests post a touch.
            __ctrl.EnableEventValidation = False
            ' Runs before any control is built, so the culture it sets applies from the start of
            ' construction.
            Me.InitializeCulture()
            Dim head As HtmlHead
            Dim form As HtmlForm
            Dim audio As HtmlGenericControl
            Dim createButton As HtmlInputButton
            Dim parser As IParserAccessor = __ctrl
            ' Renders the doctype and <html>, then the head, <body onload="TriggerClick();">,
            ' form1, AudioDiv, the inline script, btnPBCreate, the hidden CallingPageDiv iframe
            ' and the closing tags, all in call order.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            head = Me.__BuildControlHead1()
            parser.AddParsedSubObject(head)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body onload=""TriggerClick();"">" & vbCrLf & "    "))
            form = Me.__BuildControlform1()
            parser.AddParsedSubObject(form)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
            audio = Me.__BuildControlAudioDiv()
            parser.AddParsedSubObject(audio)
            ' Uses jQuery's $ to call soundDisp once the DOM is ready. It defines PageReload,
            ' which plays every .audioDemo element.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        $(document).ready(function (e) {" & vbCrLf & "            soundDisp();" & vbCrLf & "        });" & vbCrLf & vbCrLf & "        function PageReload() {" & vbCrLf & "            $('.audioDemo').trigger('play');" & vbCrLf & "        }" & vbCrLf & "    " & vbCrLf & "    </script>" & vbCrLf & "    "))
            createButton = Me.__BuildControlbtnPBCreate()
            parser.AddParsedSubObject(createButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <iframe id=""CallingPageDiv"" style=""width: 600px; height: 500px; border: 0px; display: none"">" & vbCrLf & "    </iframe>" & vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The base call must come first. The resource pointer must then be set before
            ' __BuildControlTree, because the resource slices built there read from it.
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' Marks the request's form, query string and cookies for request validation, which
            ' ASP.NET applies when those collections are read.
            Me.Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' The same constant is returned on every call. ASP.NET uses the page's type hash when
            ' checking posted view state.
            Return -1401667977
        End Function

        <DebuggerNonUserCode()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Forwards unchanged to the base pipeline.
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
