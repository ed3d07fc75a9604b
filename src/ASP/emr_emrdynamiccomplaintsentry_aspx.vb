Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    ''' <summary>
    ''' Builds and renders a data-entry page. The constructor loads a shared string resource and
    ''' dependency list once per type. FrameworkInitialize then builds the control tree top-down
    ''' through the __BuildControl functions. The head's render method writes a long inline script
    ''' from resource slices, with request values escaped for JavaScript placed between them. The
    ''' form holds a ScriptManager, a progress message and one UpdatePanel; its template carries two
    ''' repeaters, a placeholder, many hidden inputs and a fixed button footer. Two hidden buttons
    ''' are the panel's asynchronous triggers, and DataBinding handlers fill each repeater row from
    ''' named columns of the bound item.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class emr_emrdynamiccomplaintsentry_aspx
        Inherits Global.EMR_EMRIPDynamicPageGeneration

        ''' <summary>
        ''' Shared flag that guards one-time setup in the constructor. The first instance of this
        ''' type fills __stringResource and __fileDependencies; every later instance, one per
        ''' request, sees True and reuses them. Because these fields are Shared, they live as long
        ''' as the loaded type, not per request.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' Holds the page's string resource. Every WriteUTF8ResourceString and
        ''' CreateResourceBasedLiteralControl call below passes an offset and a length into this one
        ''' block. FrameworkInitialize makes the block current through SetStringResourcePointer
        ''' before any of those calls run.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Dependency list wrapped from the .aspx and .aspx.vb paths. FrameworkInitialize hands it
        ''' to AddWrappedFileDependencies on every request, so each response is tied to those two
        ''' files.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Runs once per request, because each request gets a new page instance. It fixes the
        ''' app-relative path, performs the shared one-time setup if it has not happened yet, and
        ''' raises the script timeout for the current request.
        ''' </summary>
        <DebuggerNonUserCode()> Public Sub New()
            MyBase.New()
            ' Set before anything resolves URLs. Relative hrefs such as ../css/EMRStyle.css are
            ' read against the ~/EMR/ folder this path implies.
            Me.AppRelativeVirtualPath = "~/EMR/EMRDynamicComplaintsEntry.aspx"
            If Not __initialized Then
                ' ReadStringResource runs only on the first construction. Later instances reuse
                ' the same object instead of reading the resource again.
                __stringResource = Me.ReadStringResource()
                ' VB declares the upper bound, so dependencies(1) gives two slots: index 0 for the
                ' markup file and index 1 for the code file. Adding a third path means raising the
                ' bound to 2.
                Dim dependencies(1) As String
                dependencies(0) = "~/EMR/EMRDynamicComplaintsEntry.aspx"
                dependencies(1) = "~/EMR/EMRDynamicComplaintsEntry.aspx.vb"
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set last, after both shared fields are filled, so it turns True only
                ' once setup has finished.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds, so 30,000,000 is about 347 days (30,000,000 / 86,400).
            ' In practice the timeout never cuts the request off. ASP.NET enforces this timeout
            ' only when debug compilation is off, and the value applies to the current request.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' Returning False means handlers such as Page_Load are not wired up by method
                ' name. Any page event handling must be attached explicitly, for example with
                ' Handles clauses.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' The title element is created empty. Any title the browser shows must come from assigning
        ''' Page.Title at runtime. The head's render method outputs this control as child 0.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control3() As HtmlTitle
            Dim __ctrl As HtmlTitle
            __ctrl = New HtmlTitle()
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control4() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            ' The href is relative to the page URL. For a page served at
            ' /app/EMR/EMRDynamicComplaintsEntry.aspx, the browser requests /app/css/EMRStyle.css.
            __ctrl.Href = "../css/EMRStyle.css"
            ' Rel and type are set through IAttributeAccessor, so they are stored as plain
            ' attributes and written into the link tag exactly as given.
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control5() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/EMRPatientRecord.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control6() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../css/NSStyle.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' The head adds these links in a fixed sequence, and for rules of equal specificity the
        ''' later stylesheet wins. Moving this theme link earlier or later can change how page
        ''' styles and jQuery UI widgets look.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control7() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            __ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control8() As HtmlLink
            Dim __ctrl As HtmlLink
            __ctrl = New HtmlLink()
            ' Becomes child 5 of the head. It is the only link rendered after the 542-character
            ' resource slice in the head's render method.
            __ctrl.Href = "../CSS/jquery.datetimepicker.css"
            CType(__ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the head element and its six children in a fixed order: the title at index 0,
        ''' then the five stylesheet links at indexes 1 to 5. The render delegate set at the end
        ''' refers to the children by these indexes.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control2() As HtmlHead
            Dim __ctrl As HtmlHead
            ' The string passed to the constructor is the tag name, so this control renders as a
            ' head element.
            __ctrl = New HtmlHead("head")
            Dim titleControl As HtmlTitle = Me.__BuildControl__control3()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(titleControl)
            __parser.AddParsedSubObject(Me.__BuildControl__control4())
            __parser.AddParsedSubObject(Me.__BuildControl__control5())
            __parser.AddParsedSubObject(Me.__BuildControl__control6())
            __parser.AddParsedSubObject(Me.__BuildControl__control7())
            __parser.AddParsedSubObject(Me.__BuildControl__control8())
            ' Replaces the head's normal child rendering with __Render__control2, which writes the
            ' children by index and injects resource text and the inline script between them.
            ' Inserting or removing a child above shifts the indexes that method uses, and the
            ' wrong controls would render in each place.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf Me.__Render__control2))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Writes the head content in order: children 0 to 4, a resource slice, child 5, and then
        ''' the whole inline script. The script alternates literal text, resource slices and request
        ''' values. Each WriteUTF8ResourceString offset equals the previous offset plus its length
        ''' (0 + 542 = 542, 542 + 8267 = 8809), so the slices read the resource block front to back
        ''' without gaps.
        ''' </summary>
        Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            parameterContainer.Controls(1).RenderControl(__w)
            parameterContainer.Controls(2).RenderControl(__w)
            parameterContainer.Controls(3).RenderControl(__w)
            parameterContainer.Controls(4).RenderControl(__w)
            ' Writes 542 characters from offset 0 of the resource block. The slice falls between
            ' the jQuery UI theme link and the datetime-picker link. The final True argument flags
            ' the slice as ASCII-only.
            Me.WriteUTF8ResourceString(__w, 0, 542, True)
            parameterContainer.Controls(5).RenderControl(__w)
            ' Opens the document-ready handler. DefaultRestore is called first whenever the
            ' document becomes ready. The text ends inside an open single-quoted JavaScript
            ' literal, which the next write fills with the Goto value.
            __w.Write(vbCrLf & "    <script>" & vbCrLf & "        $(document).ready(function () {" & vbCrLf & "            //Previous List Jquery Event------------------------------------>" & vbCrLf & "            // LoadDiagnosis();" & vbCrLf & "            DefaultRestore();" & vbCrLf & "            if ('")
            ' JavaScriptStringEncode escapes quotes, backslashes and control characters, so the
            ' request value stays inside the surrounding single-quoted literal. A missing
            ' parameter makes Request return Nothing, which encodes to an empty string. With no
            ' Goto, the test becomes '' == "Y", which is false, so #Divgotosettings is hidden;
            ' with Goto=Y it is shown.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Goto")))
            __w.Write("' == ""Y"") {" & vbCrLf & "                $(""#Divgotosettings"").show();" & vbCrLf & "            } else {" & vbCrLf & "                $(""#Divgotosettings"").hide();" & vbCrLf & "            }" & vbCrLf & vbCrLf & "            if ('")
            ' Every request value below follows the same pattern. The text before it ends with an
            ' opening quote, the text after it starts with the closing quote, and the value is
            ' always encoded. Removing the encoding call or one of the quotes would let the value
            ' break out of the string and be read as script.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' Slice of 8267 characters from offset 542, so the next slice starts at 8809. It ends
            ' with an open literal that the DoCode value fills.
            Me.WriteUTF8ResourceString(__w, 542, 8267, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            ' The request values are fixed into the script text on the server. sCurWord, favourite
            ' and allergyDisp are browser variables, evaluated each time this code runs. escape()
            ' URL-encodes the typed word; the server-side values are only JavaScript-escaped, not
            ' URL-encoded.
            __w.Write("' + ""&Filter="" + escape(sCurWord) + ""&Mode=MEDICINE&Favourite="" + favourite + ""&Pt_no="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pt_no")))
            __w.Write("' + ""&AllergyDisp="" + allergyDisp + ""&ConsultType=O&PharmacyCode="";" & vbCrLf & vbCrLf & vbCrLf & "                 //   RequestUrl = ""../AjaxRequest.aspx?ReqType=EMR-GetMedicine&DoCode="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + ""&Favourite="" + favourite + ""&Filter="" + escape(sCurWord) + ""&Mode=MEDICINE&Pt_no="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pt_no")))
            ' Assigns RequestUrl to the EMR-GetExternalMedicine request on AjaxRequest.aspx. The
            ' URL is built from the DoCode and Pt_no request values, the browser-side search word
            ' and the favourite flag, with Mode=MEDICINE fixed.
            __w.Write("' + ""&PharmacyCode=&ConsultType=O&AnyWhereSearch="" + favourite + """";" & vbCrLf & vbCrLf & "                    RequestUrl = ""../AjaxRequest.aspx?ReqType=EMR-GetExternalMedicine&DoCode="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("' + ""&Filter="" + escape(sCurWord) + ""&Mode=MEDICINE&Favourite="" + favourite + ""&Pt_no="" + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pt_no")))
            ' Slice of 1664 characters from offset 8809, ending at 10473. It leaves an open
            ' literal for the Maximise value.
            Me.WriteUTF8ResourceString(__w, 8809, 1664, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Maximise")))
            ' Only the exact value N skips CallDefault. Maximise=N gives 'N' != "N", which is
            ' false, so CallDefault is not called; an absent Maximise gives '' != "N", which is
            ' true, so it is. CheckTemplate runs in both cases, and nTemplate then receives the
            ' Template value.
            __w.Write("';" & vbCrLf & "            if (reqMaximise != ""N"" || reqMaximise == undefined) {" & vbCrLf & "                CallDefault();" & vbCrLf & "            }" & vbCrLf & vbCrLf & "            CheckTemplate();" & vbCrLf & "            var nTemplate = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Template")))
            Me.WriteUTF8ResourceString(__w, 10473, 2864, True)
            ' IpNo and PageType are written as two consecutive string assignments, the second one
            ' into EDNType. Both are JavaScript-escaped like every other request value.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("IpNo")))
            __w.Write("';" & vbCrLf & "                    var EDNType = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("PageType")))
            ' The largest head-script slice: 19847 characters from offset 13337, running up to
            ' 33184, where the next CallFrom value is written.
            Me.WriteUTF8ResourceString(__w, 13337, 19847, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 33184, 1155, True)
            ' ASP.NET looks up Request keys case-insensitively, so Pt_No here, Pt_no above and
            ' pt_no further down all read the same parameter; DoCode and Docode behave the same
            ' way. Request also searches QueryString, Form, Cookies and server variables in that
            ' order. A form field or cookie with the same name can therefore supply the value when
            ' the query string lacks it.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Pt_No")))
            ' Sets paramData's Pt_No, VisitNo, DoCode and CallFrom properties one after another,
            ' each to the matching request value as a string literal.
            __w.Write("';" & vbCrLf & "                        paramData.VisitNo = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("';" & vbCrLf & "                        paramData.DoCode = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("DoCode")))
            __w.Write("';" & vbCrLf & "                        paramData.CallFrom = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' Slice of 63972 characters from offset 34339, ending at 98311. Two 344-character
            ' slices follow, each separated by another CallFrom value.
            Me.WriteUTF8ResourceString(__w, 34339, 63972, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 98311, 344, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 98655, 344, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' Each 'CallFrom' != "Follow" block re-enables the element whose id is the number
            ' after chkForTextBox_, but only when that checkbox is checked. With CallFrom=Follow,
            ' every such block is skipped and those inputs keep their disabled state. With any
            ' other value, including none, a checked box re-enables its input.
            __w.Write("' != ""Follow"") {" & vbCrLf & "                if ($(""#chkForTextBox_10133"").is(':checked')) {" & vbCrLf & "                    $(""#10133"").removeAttr('disabled', 'disabled');" & vbCrLf & "                }" & vbCrLf & "            }" & vbCrLf & vbCrLf & "            if ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' The reverse case: when CallFrom is exactly Follow, the element with id 10403 is
            ' disabled whatever its checkbox shows. The JavaScript comparison is case-sensitive,
            ' so follow in lower case does not match.
            __w.Write("' == ""Follow"") {" & vbCrLf & "                $(""#10403"").attr('disabled', 'disabled');" & vbCrLf & "            }" & vbCrLf & vbCrLf & "            if ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            Me.WriteUTF8ResourceString(__w, 98999, 1057, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("' != ""Follow"") {" & vbCrLf & "                if ($(""#chkForTextBox_10338"").is(':checked')) {" & vbCrLf & "                    $(""#10338"").removeAttr('disabled', 'disabled');" & vbCrLf & "                }" & vbCrLf & "            }" & vbCrLf & vbCrLf & "            if ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            __w.Write("' != ""Follow"") {" & vbCrLf & "                if ($(""#chkForTextBox_10355"").is(':checked')) {" & vbCrLf & "                    $(""#10355"").removeAttr('disabled', 'disabled');" & vbCrLf & "                }" & vbCrLf & "            }" & vbCrLf & "            if ('")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("CallFrom")))
            ' Slice of 31939 characters from offset 100056, ending at 131995. After it, Maximise
            ' is written again, then Template three times, with short slices and literals in
            ' between; this feeds variables such as sMaximise.
            Me.WriteUTF8ResourceString(__w, 100056, 31939, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Maximise")))
            Me.WriteUTF8ResourceString(__w, 131995, 460, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Template")))
            Me.WriteUTF8ResourceString(__w, 132455, 1516, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Template")))
            ' sMaximise receives the same encoded Maximise value as reqMaximise earlier, so both
            ' see identical text for any given request.
            __w.Write("';" & vbCrLf & "                var sMaximise = '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Maximise")))
            Me.WriteUTF8ResourceString(__w, 133971, 4372, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Template")))
            Me.WriteUTF8ResourceString(__w, 138343, 2953, True)
            ' Four query-string tails follow, each built from pt_no, VisitNo, Docode and VisitDate
            ' joined by '&VisitNo=', '&DoCode=' and '&VisitDate=' pieces. The joining is
            ' JavaScript string concatenation. With pt_no=P1, VisitNo=2, Docode=D3 and
            ' VisitDate=X, each tail evaluates to P1&VisitNo=2&DoCode=D3&VisitDate=X in the
            ' browser.
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            ' Slices at 141296 (428 characters), 141724 (411) and 142135 (393) separate the four
            ' copies, so each copy sits in a different piece of script that uses the same four
            ' parameters.
            Me.WriteUTF8ResourceString(__w, 141296, 428, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 141724, 411, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            Me.WriteUTF8ResourceString(__w, 142135, 393, True)
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("pt_no")))
            __w.Write("' + '&VisitNo=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitNo")))
            __w.Write("' + '&DoCode=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("Docode")))
            __w.Write("' + '&VisitDate=' + '")
            __w.Write(System.Web.HttpUtility.JavaScriptStringEncode(Request("VisitDate")))
            ' The last head-script slice: 18745 characters from offset 142528, ending at 161273.
            ' That is exactly where the repeater header slice created further down begins.
            Me.WriteUTF8ResourceString(__w, 142528, 18745, True)
        End Sub

        ''' <summary>
        ''' div_pageTitle is kept in a field so page code can set its content. It starts with only a
        ''' line-break literal, and the TitleDisplay class styles it.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControldiv_pageTitle() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_pageTitle = __ctrl
            __ctrl.ID = "div_pageTitle"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "TitleDisplay")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' UpdatePanel1 and UpdateProgress1 both need a ScriptManager on the page. This one is
        ''' added to the form before either of them.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControlScriptManager1() As ScriptManager
            Dim __ctrl As ScriptManager
            __ctrl = New ScriptManager()
            ScriptManager1 = __ctrl
            __ctrl.ID = "ScriptManager1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Builds the UpdateProgress content each time the template is instantiated. The content is
        ''' one literal holding the divNormalMessage div with the Processing.. Please Wait... text.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control9(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""divNormalMessage"">" & vbCrLf & "                    Processing.. Please Wait...</div>" & vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlUpdateProgress1() As UpdateProgress
            Dim __ctrl As UpdateProgress
            __ctrl = New UpdateProgress()
            UpdateProgress1 = __ctrl
            ' No associated panel is set, so the progress template shows during any asynchronous
            ' postback on the page, including those from UpdatePanel1's triggers.
            __ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control9))
            __ctrl.ID = "UpdateProgress1"
            Return __ctrl
        End Function

        ''' <summary>
        ''' divGoto starts hidden through an inline display: none, so showing it takes client script
        ''' or a server-side style change. Setting TemplateControl to the page lets the control
        ''' resolve URLs and resources against this page.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControldivGoto() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            divGoto = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divGoto"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' hdnChanged and the five state inputs after it are plain hidden inputs. Their values post
        ''' back with the form and are loaded into these controls before postback event handlers
        ''' run.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControlhdnChanged() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnChanged = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnChanged"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnOpnKey() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnOpnKey = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnOpnKey"
            ' hdnOpnKey renders as 0 on the first request. On a postback, the posted value
            ' replaces it, so 0 holds only until script or page code changes it.
            __ctrl.Value = "0"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnIcnSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnIcnSlno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnIcnSlno"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPageType() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPageType = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPageType"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnLogPageCall() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnLogPageCall = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnLogPageCall"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnLogSlno() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnLogSlno = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnLogSlno"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Shows the label Preceding Data. The MenuList class is shared with the Content Log and
        ''' Log labels built below.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControldiv_btnPrevList() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_btnPrevList = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_btnPrevList"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "MenuList")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Preceding Data"))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldiv_Repeat() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_Repeat = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_Repeat"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "MenuList")
            ' The 26px negative top margin and the 105px left margin pull the Content Log label up
            ' beside the Preceding Data label instead of below it.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-left: 105px; margin-top: -26px;" & vbCrLf & "                                width: auto;")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Content Log"))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Header template for rptrShowPrevListEntry: one literal made from 726 characters of the
        ''' resource at 161273. The footer only writes &lt;/table&gt;, and the item rows are tr
        ''' elements, so the table opens in this slice.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control11(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(161273, 726, True))
        End Sub

        ''' <summary>
        ''' Each item gets its own button with ID ExtrBtnEdit. RepeaterItem is a naming container,
        ''' so the repeated ID yields a distinct client id per row. CommandName GetRowEntry makes a
        ''' click bubble up as the repeater's ItemCommand under that name.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control13() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "GetRowEntry"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "ExtrBtnEdit"
            __ctrl.ToolTip = "Entry Date"
            ' With UseSubmitBehavior False, the button renders as an input of type button whose
            ' click runs a __doPostBack script instead of submitting the form directly. Inside
            ' UpdatePanel1, with the panel's default settings, that postback is sent
            ' asynchronously.
            __ctrl.UseSubmitBehavior = False
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control13
            Return __ctrl
        End Function

        ''' <summary>
        ''' Runs when the row is data-bound, after the item's DataItem is set. The cast assumes the
        ''' button's binding container is a RepeaterItem; anywhere else, CType throws.
        ''' </summary>
        Public Sub __DataBinding__control13(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Button = CType(sender, Button)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Copies the row's opnKey into data-opnkey and its IcnSlno column into data-icdslno,
            ' and the button text shows IcdEntDate. The bound item must expose all three names. A
            ' database null converts to an empty string.
            CType(target, IAttributeAccessor).SetAttribute("data-opnkey", Convert.ToString(container.DataItem("opnKey"), System.Globalization.CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-icdslno", Convert.ToString(container.DataItem("IcnSlno"), System.Globalization.CultureInfo.CurrentCulture))
            target.Text = Convert.ToString(container.DataItem("IcdEntDate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Each row carries four hidden inputs holding opnKey, IcnSlno, IcdEntDate and RowSel, so a
        ''' posted row can be identified from these values as well as from the button's data
        ''' attributes. The hdnPrev IDs repeat in every item but are made unique by the item's
        ''' naming container.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control14() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPrevopnKey"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control14
            Return __ctrl
        End Function

        Public Sub __DataBinding__control14(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("opnKey"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control15() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPrevIcnSlno"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control15
            Return __ctrl
        End Function

        Public Sub __DataBinding__control15(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IcnSlno"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control16() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPrevIcdEntDate"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control16
            Return __ctrl
        End Function

        Public Sub __DataBinding__control16(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(container.DataItem("IcdEntDate"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control17() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPrevSelected"
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control17
            Return __ctrl
        End Function

        Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            container = CType(target.BindingContainer, RepeaterItem)
            ' RowSel is written as text, converted with the current culture. Whatever type the
            ' data source returns ends up as its string form, for example True or False for a
            ' Boolean column.
            target.Value = Convert.ToString(container.DataItem("RowSel"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control18() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            ' Holds two static strings and one bound slot, rendered as static 0, then the bound
            ' value, then static 1. The row ends with a cell reading Data Entry On: followed by
            ' IcdEntDate, then </td></tr>.
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td>" & vbCrLf & "                                                Data Entry On:" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control18
            Return __ctrl
        End Function

        Public Sub __DataBind__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' Fills slot 0 with IcdEntDate converted in the current culture, the same text the
            ' row's button shows.
            target.SetDataBoundString(0, Convert.ToString(container.DataItem("IcdEntDate"), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template for earlier entries. It opens an ItemRowSel row whose first cell is hidden
        ''' by display: none and holds the button and the four hidden inputs; the bound literal
        ''' closes that cell and adds the visible date cell. The literals carry the markup around
        ''' the controls, so reordering these calls breaks the row's HTML.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control12(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr class=""ItemRowSel"">" & vbCrLf & "                                            <td style=""display: none"">" & vbCrLf & "                                                " & vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control13())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control14())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control15())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control16())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control17())
            __parser.AddParsedSubObject(Me.__BuildControl__control18())
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control19(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlrptrShowPrevListEntry() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            rptrShowPrevListEntry = __ctrl
            ' The header, item and footer templates are assigned as builders, so their controls
            ' are created during data binding, not here. No rows appear until page code binds a
            ' data source to rptrShowPrevListEntry.
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control11))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control12))
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control19))
            __ctrl.ID = "rptrShowPrevListEntry"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldiv_prevList() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_prevList = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_prevList"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow MenuDropDown")
            ' The list container starts hidden with display: none and stays hidden until its style
            ' is changed. The LGBorder, LGShadow and MenuDropDown classes give it its border and
            ' shadow.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __parser.AddParsedSubObject(Me.__BuildControlrptrShowPrevListEntry())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldiv_btnPageLog() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_btnPageLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_btnPageLog"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "MenuList")
            ' The Log label starts hidden, unlike the Preceding Data and Content Log labels, which
            ' render visible.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                Log" & vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControl__control20(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Header of the page-log repeater: 719 characters of the resource from offset 161999,
            ' ending at 162718, where the content template's first slice starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(161999, 719, True))
        End Sub

        ''' <summary>
        ''' Uses the same ID and command name as the earlier-entries button. The IDs do not clash
        ''' because each button lives in its own repeater item. Both repeaters raise GetRowEntry, so
        ''' one handler wired to both can tell them apart only by its sender.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControl__control22() As Button
            Dim __ctrl As Button
            __ctrl = New Button()
            __ctrl.TemplateControl = Me
            __ctrl.ApplyStyleSheetSkin(Me)
            CType(__ctrl, IAttributeAccessor).SetAttribute("Style", "padding: 2px")
            __ctrl.CommandName = "GetRowEntry"
            __ctrl.CssClass = "NewButton"
            __ctrl.ID = "ExtrBtnEdit"
            __ctrl.ToolTip = "Entry Date"
            __ctrl.UseSubmitBehavior = False
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control22
            Return __ctrl
        End Function

        Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As Button = CType(sender, Button)
            container = CType(target.BindingContainer, RepeaterItem)
            CType(target, IAttributeAccessor).SetAttribute("data-opnkey", Convert.ToString(container.DataItem("opnKey"), System.Globalization.CultureInfo.CurrentCulture))
            ' Log rows also add data-logslno from LogSlno, next to the opnKey and IcnSlno
            ' attributes that the earlier-entries button carries.
            CType(target, IAttributeAccessor).SetAttribute("data-logslno", Convert.ToString(container.DataItem("LogSlno"), System.Globalization.CultureInfo.CurrentCulture))
            CType(target, IAttributeAccessor).SetAttribute("data-icdslno", Convert.ToString(container.DataItem("IcnSlno"), System.Globalization.CultureInfo.CurrentCulture))
            ' The button text is the raw LOG_DATE converted in the current culture. This is not
            ' the fixed format used by the visible cell, so the two can differ.
            target.Text = Convert.ToString(container.DataItem("LOG_DATE"), System.Globalization.CultureInfo.CurrentCulture)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control23() As DataBoundLiteralControl
            Dim __ctrl As DataBoundLiteralControl
            __ctrl = New DataBoundLiteralControl(2, 1)
            __ctrl.TemplateControl = Me
            __ctrl.SetStaticString(0, vbCrLf & "                                            </td>" & vbCrLf & "                                            <td style=""text-align: center;"">" & vbCrLf & "                                                ")
            __ctrl.SetStaticString(1, vbCrLf & "                                            </td>" & vbCrLf & "                                        </tr>" & vbCrLf & "                                    ")
            AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control23
            Return __ctrl
        End Function

        Public Sub __DataBind__control23(ByVal sender As Object, ByVal e As EventArgs)
            Dim container As RepeaterItem
            Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
            container = CType(target.BindingContainer, RepeaterItem)
            ' LOG_DATE is turned into a Date with CDate, then formatted with the invariant culture
            ' as dd/MM/yyyy hh:mm:ss tt. hh is the 12-hour clock, so 14:05:09 prints as 02:05:09
            ' PM. A null LOG_DATE makes CDate throw, while the button text above would just be
            ' empty.
            target.SetDataBoundString(0, Convert.ToString(CDate(container.DataItem("LOG_DATE")).ToString("dd/MM/yyyy hh:mm:ss tt", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture))
        End Sub

        ''' <summary>
        ''' Item template for log rows: a LogItemRowSel row whose hidden first cell holds the
        ''' button, followed by the centred date cell from the bound literal.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control21(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        <tr class=""LogItemRowSel"">" & vbCrLf & "                                            <td style=""display: none"">" & vbCrLf & "                                                "))
            __parser.AddParsedSubObject(Me.__BuildControl__control22())
            __parser.AddParsedSubObject(Me.__BuildControl__control23())
        End Sub

        <DebuggerNonUserCode()> Private Sub __BuildControl__control24(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        </table>" & vbCrLf & "                                    "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlrptrPageLogList() As Repeater
            Dim __ctrl As Repeater
            __ctrl = New Repeater()
            rptrPageLogList = __ctrl
            __ctrl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control20))
            __ctrl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control21))
            ' Same layout as rptrShowPrevListEntry: the footer only closes the table that the
            ' header slice opens.
            __ctrl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control24))
            __ctrl.ID = "rptrPageLogList"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldiv_PageLog() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            div_PageLog = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "div_PageLog"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow MenuDropDown")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            __parser.AddParsedSubObject(Me.__BuildControlrptrPageLogList())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxt_DateTime() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            txt_DateTime = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_DateTime"
            ' A plain 150px text input with no server-side value. Its text is whatever the browser
            ' or page code puts there.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "width: 150px;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControltxt_doctorName() As HtmlInputText
            Dim __ctrl As HtmlInputText
            __ctrl = New HtmlInputText()
            txt_doctorName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "text")
            __ctrl.ID = "txt_doctorName"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "clsDictList")
            ' Disabled renders the disabled attribute, and browsers do not post disabled inputs,
            ' so the doctor name shown here never comes back on postback. hdnDocName and
            ' hdnDocCode beside it are ordinary hidden inputs whose values do come back.
            __ctrl.Disabled = True
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDocName() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDocName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDocName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDocCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDocCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDocCode"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Empty placeholder, kept in a field so page code can add controls at runtime. It lies
        ''' inside UpdatePanel1, so added controls are re-rendered on each asynchronous postback.
        ''' Like any dynamic control, they must be re-created on every request to keep their state.
        ''' </summary>
        <DebuggerNonUserCode()> Private Function __BuildControlPlsHldrDynamicContent() As PlaceHolder
            Dim __ctrl As PlaceHolder
            __ctrl = New PlaceHolder()
            PlsHldrDynamicContent = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "PlsHldrDynamicContent"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnMedName() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnMedName = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMedName"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnMedCode() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnMedCode = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnMedCode"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlCtrlId() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            CtrlId = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "CtrlId"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnEnterComplaints() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            btnEnterComplaints = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnEnterComplaints"
            ' btnEnterComplaints and btnGetBMI are hidden with display: none, so a user cannot
            ' click them. Their ServerClick events are UpdatePanel1's two asynchronous triggers,
            ' so a click raised from script refreshes the panel without a full page load.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnGetBMI() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            btnGetBMI = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnGetBMI"
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnEnterComplaints() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnEnterComplaints = __ctrl
            __ctrl.TemplateControl = Me
            ' From here on, most fields are hidden inputs that start empty and post back whatever
            ' text they hold.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnEnterComplaints"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnComplaint() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnComplaint = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnComplaint"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCurrentMedi() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnCurrentMedi = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCurrentMedi"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPalpation() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPalpation = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPalpation"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnJointplay() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnJointplay = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnJointplay"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROM() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROM = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROM"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnNeuroMotor() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnNeuroMotor = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNeuroMotor"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnNeuroSensory() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnNeuroSensory = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNeuroSensory"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnNeuroReflexes() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnNeuroReflexes = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNeuroReflexes"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnSpecialTest() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnSpecialTest = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSpecialTest"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPatientEducation() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPatientEducation = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPatientEducation"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidDivText() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidDivText = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDivText"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidDivTxt1() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidDivTxt1 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDivTxt1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidDuration() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidDuration = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDuration"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidAppoint() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidAppoint = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidAppoint"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidDivSystemsReview() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidDivSystemsReview = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidDivSystemsReview"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidChkOnsetValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidChkOnsetValid = __ctrl
            __ctrl.TemplateControl = Me
            ' The hid...Valid inputs start empty. Each postback carries whatever value the browser
            ' or page code last set in them.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidChkOnsetValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidChkCharacterValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidChkCharacterValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidChkCharacterValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidChkReferralValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidChkReferralValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidChkReferralValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidAggFactorsValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidAggFactorsValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidAggFactorsValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRelFactorsValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRelFactorsValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRelFactorsValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidTreatRecValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidTreatRecValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidTreatRecValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPrevEpisodeValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPrevEpisodeValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPrevEpisodeValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidSystemsRevValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidSystemsRevValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidSystemsRevValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidHistoryValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidHistoryValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidHistoryValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidChildbirthValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidChildbirthValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidChildbirthValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidFamilyValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidFamilyValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidFamilyValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPastMediValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPastMediValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPastMediValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidLabValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidLabValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidLabValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPatientRecValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPatientRecValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPatientRecValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPatientFeelValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPatientFeelValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPatientFeelValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPainValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPainValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPainValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidROMValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidROMValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidROMValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPatScheduledValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPatScheduledValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPatScheduledValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidPatTreatValid() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidPatTreatValid = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidPatTreatValid"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal1() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal1 = __ctrl
            __ctrl.TemplateControl = Me
            ' One of nine inputs built alike, hidRationalVal1 to hidRationalVal9, added to the
            ' content template in that numeric order.
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal1"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal2() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal2 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal2"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal3() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal3 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal3"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal4() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal4 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal4"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal5() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal5 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal5"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal6() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal6 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal6"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal7() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal7 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal7"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal8() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal8 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal8"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhidRationalVal9() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hidRationalVal9 = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hidRationalVal9"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnBMI() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnBMI = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnBMI"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnSeverity() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnSeverity = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSeverity"
            ' Unlike most hidden inputs here, hdnSeverity starts with a fixed numeric string. That
            ' value is written on the first render. On postback the posted value replaces it, so
            ' script that rewrites the field changes what the server reads.
            __ctrl.Value = "10035"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnSeverityDet() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnSeverityDet = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSeverityDet"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnComp() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnComp = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnComp"
            ' hdnComp and the fields from hdnAcute through hdnPatRational work the same way: each
            ' gets its own fixed numeric string here. Changing a value changes what the page
            ' renders and posts back for that field.
            __ctrl.Value = "10003"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnSpine() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnSpine = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnSpine"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnUpper() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnUpper = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnUpper"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnLower() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnLower = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnLower"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnAcute() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnAcute = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnAcute"
            __ctrl.Value = "10016"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnChronic() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnChronic = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnChronic"
            __ctrl.Value = "10017"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCompLeft() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnCompLeft = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCompLeft"
            __ctrl.Value = "10008"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCompRight() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnCompRight = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCompRight"
            __ctrl.Value = "10009"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDuration() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDuration = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDuration"
            __ctrl.Value = "10022"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDuratNum() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDuratNum = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDuratNum"
            __ctrl.Value = "10444"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDuratPeriod() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDuratPeriod = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDuratPeriod"
            __ctrl.Value = "10445"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnDuratText() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnDuratText = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnDuratText"
            __ctrl.Value = "10379"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCompDetails() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnCompDetails = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCompDetails"
            __ctrl.Value = "10371"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnCompChektxt() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnCompChektxt = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnCompChektxt"
            __ctrl.Value = "10037"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnNextAppoint() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnNextAppoint = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnNextAppoint"
            __ctrl.Value = "10446"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMActive() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMActive = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMActive"
            __ctrl.Value = "10179"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMPassive() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMPassive = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMPassive"
            __ctrl.Value = "10180"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMLimit() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMLimit = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMLimit"
            __ctrl.Value = "10181"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMPain() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMPain = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMPain"
            __ctrl.Value = "10182"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMLeft() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMLeft = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMLeft"
            __ctrl.Value = "10366"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMRight() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMRight = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMRight"
            __ctrl.Value = "10367"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMInternal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMInternal = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMInternal"
            __ctrl.Value = "10196"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMExternal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMExternal = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMExternal"
            __ctrl.Value = "10197"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMFill() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMFill = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMFill"
            __ctrl.Value = "10172"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMEntry() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMEntry = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMEntry"
            __ctrl.Value = "10461"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnROMDetails() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnROMDetails = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnROMDetails"
            __ctrl.Value = "10194"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPatEducation() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPatEducation = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPatEducation"
            __ctrl.Value = "10321"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPatMain() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPatMain = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPatMain"
            __ctrl.Value = "10323"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPatSub() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPatSub = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPatSub"
            __ctrl.Value = "10380"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnPatRational() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnPatRational = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnPatRational"
            __ctrl.Value = "10324"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlhdnComplaintVal() As HtmlInputHidden
            Dim __ctrl As HtmlInputHidden
            __ctrl = New HtmlInputHidden()
            hdnComplaintVal = __ctrl
            __ctrl.TemplateControl = Me
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            __ctrl.ID = "hdnComplaintVal"
            ' hdnComplaintVal starts empty and is the last hidden input in the content template
            ' before the closing resource slice.
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnFillTemplate() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            btnFillTemplate = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnFillTemplate"
            ' The Fill Up button starts hidden. It is absolutely positioned 92% from the left and
            ' 60px above its place in the footer, with a blue shadow.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none; position: absolute; margin-top: -60px; left: 92%; box-shadow: 2px 3px 3px 3px rgb(143, 218, 247);" & vbCrLf & "                        font-weight: bold;")
            __ctrl.Value = "Fill Up"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlBtnNew() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            BtnNew = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "BtnNew"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton eventNew")
            ' The New [Alt+N] button starts hidden. Its extra eventNew class sets it apart from
            ' the other NewButton-styled buttons.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: normal;" & vbCrLf & "                        margin-right: 40px; display: none;")
            __ctrl.Value = "New[Alt+N]"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtSave() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            btSave = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btSave"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "margin-right: 40px;" & vbCrLf & "                        font-weight: bold;")
            ' Save is the only footer button visible on the first render. The Alt+S in its label
            ' is only text, because this control sets no access key.
            __ctrl.Value = "Save [Alt+S]"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlbtnDummy() As HtmlInputButton
            Dim __ctrl As HtmlInputButton
            __ctrl = New HtmlInputButton()
            btnDummy = __ctrl
            CType(__ctrl, IAttributeAccessor).SetAttribute("type", "button")
            __ctrl.ID = "btnDummy"
            ' A hidden button with no label, placed last in the footer.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControldivFooterTools() As HtmlGenericControl
            Dim __ctrl As HtmlGenericControl
            __ctrl = New HtmlGenericControl("div")
            divFooterTools = __ctrl
            __ctrl.TemplateControl = Me
            __ctrl.ID = "divFooterTools"
            CType(__ctrl, IAttributeAccessor).SetAttribute("class", "LGBorder LGShadow")
            ' The footer is fixed to the bottom of the window across its full width, 4px below the
            ' edge, with its buttons aligned right, so it stays visible whatever the content's
            ' scroll position.
            CType(__ctrl, IAttributeAccessor).SetAttribute("style", "position: fixed;" & vbCrLf & "                    bottom: -4px; left: 0px; background-color: #f1f1f1; width: 100%; padding: 10px;" & vbCrLf & "                    text-align: right")
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlbtnFillTemplate())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlBtnNew())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlbtSave())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlbtnDummy())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            Return __ctrl
        End Function

        ''' <summary>
        ''' Content template of UpdatePanel1, holding nearly the whole form body. Every control
        ''' built here is re-rendered on an asynchronous postback, so the hidden values are
        ''' refreshed in the browser too. The 275-character slice at 162718 comes before divGoto.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control10(ByVal __ctrl As Control)
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(162718, 275, True))
            __parser.AddParsedSubObject(Me.__BuildControldivGoto())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnChanged())
            ' div_pageStateVariable groups five state inputs in one element: hdnOpnKey,
            ' hdnIcnSlno, hdnPageType, hdnLogPageCall and hdnLogSlno.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div id=""div_pageStateVariable"">" & vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnOpnKey())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnIcnSlno())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPageType())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnLogPageCall())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnLogSlno())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                </div>" & vbCrLf & "                <div class=""LeftRedBoxStyle"" style=""margin-top: -35px;"">" & vbCrLf & "                    <div style=""margin-left: -15px;"">" & vbCrLf & "                        <div style=""float: left; display: inline"">" & vbCrLf & "                            "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_btnPrevList())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_Repeat())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_prevList())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                        <div style=""float: left; display: inline"">" & vbCrLf & "                            "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_btnPageLog())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            __parser.AddParsedSubObject(Me.__BuildControldiv_PageLog())
            ' A 356-character slice from offset 162993, placed between the page log and the date
            ' input. With the literal after the date input, it puts txt_DateTime and the Doctor
            ' label into table cells.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(162993, 356, True))
            __parser.AddParsedSubObject(Me.__BuildControltxt_DateTime())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <label for=""txt_doctorName"" style=""padding-right: 5px"">" & vbCrLf & "                                    Doctor</label>" & vbCrLf & "                                "))
            __parser.AddParsedSubObject(Me.__BuildControltxt_doctorName())
            __parser.AddParsedSubObject(Me.__BuildControlhdnDocName())
            __parser.AddParsedSubObject(Me.__BuildControlhdnDocCode())
            ' Slice of 268 characters from offset 163349, ending at 163617, just before the
            ' placeholder. The next slice, 992 characters from 163617, ends at 164609, where the
            ' form's own slice starts.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(163349, 268, True))
            __parser.AddParsedSubObject(Me.__BuildControlPlsHldrDynamicContent())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    " & vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnMedName())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnMedCode())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlCtrlId())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlbtnEnterComplaints())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlbtnGetBMI())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnEnterComplaints())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnComplaint())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnCurrentMedi())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPalpation())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnJointplay())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROM())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnNeuroMotor())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnNeuroSensory())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnNeuroReflexes())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnSpecialTest())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPatientEducation())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidDivText())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidDivTxt1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidDuration())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidAppoint())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidDivSystemsReview())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidChkOnsetValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidChkCharacterValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidChkReferralValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidAggFactorsValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRelFactorsValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidTreatRecValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPrevEpisodeValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidSystemsRevValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidHistoryValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidChildbirthValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidFamilyValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPastMediValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidLabValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPatientRecValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPatientFeelValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPainValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidROMValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPatScheduledValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidPatTreatValid())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal2())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal3())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal4())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal5())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal6())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal7())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal8())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhidRationalVal9())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnBMI())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnSeverity())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnSeverityDet())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnComp())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnSpine())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnUpper())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnLower())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnAcute())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnChronic())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnCompLeft())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnCompRight())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnDuration())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnDuratNum())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnDuratPeriod())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnDuratText())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnCompDetails())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnCompChektxt())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnNextAppoint())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMActive())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMPassive())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMLimit())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMPain())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMLeft())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMRight())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMInternal())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMExternal())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMFill())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMEntry())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnROMDetails())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPatEducation())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPatMain())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPatSub())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnPatRational())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
            __parser.AddParsedSubObject(Me.__BuildControlhdnComplaintVal())
            ' The 992-character slice between hdnComplaintVal and the footer. divFooterTools and a
            ' final line break follow it.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(163617, 992, True))
            __parser.AddParsedSubObject(Me.__BuildControldivFooterTools())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControl__control26() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            ' The trigger finds its control by this ID string. It must match the ID set in
            ' __BuildControlbtnEnterComplaints, or the panel cannot find the button.
            __ctrl.ControlID = "btnEnterComplaints"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControl__control27() As AsyncPostBackTrigger
            Dim __ctrl As AsyncPostBackTrigger
            __ctrl = New AsyncPostBackTrigger()
            __ctrl.ControlID = "btnGetBMI"
            __ctrl.EventName = "ServerClick"
            Return __ctrl
        End Function

        ''' <summary>
        ''' Adds both triggers to the panel's collection. An asynchronous postback from either
        ''' button's ServerClick updates UpdatePanel1.
        ''' </summary>
        <DebuggerNonUserCode()> Private Sub __BuildControl__control25(ByVal __ctrl As UpdatePanelTriggerCollection)
            Dim complaintsTrigger As AsyncPostBackTrigger = Me.__BuildControl__control26()
            __ctrl.Add(complaintsTrigger)
            Dim bmiTrigger As AsyncPostBackTrigger = Me.__BuildControl__control27()
            __ctrl.Add(bmiTrigger)
        End Sub

        <DebuggerNonUserCode()> Private Function __BuildControlUpdatePanel1() As UpdatePanel
            Dim __ctrl As UpdatePanel
            __ctrl = New UpdatePanel()
            UpdatePanel1 = __ctrl
            __ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control10))
            __ctrl.ID = "UpdatePanel1"
            ' The triggers go straight into __ctrl.Triggers as soon as the panel is built. The
            ' content template is only stored as a builder and instantiated later.
            Me.__BuildControl__control25(__ctrl.Triggers)
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Function __BuildControlform1() As HtmlForm
            Dim __ctrl As HtmlForm
            __ctrl = New HtmlForm()
            form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' The form opens with 333 characters of the resource from offset 164609, followed by
            ' the title div, ScriptManager, progress control and update panel. The literal at the
            ' form's end writes a closing </div>, so the matching opening tag is in this first
            ' slice.
            __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(164609, 333, True))
            __parser.AddParsedSubObject(Me.__BuildControldiv_pageTitle())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __parser.AddParsedSubObject(Me.__BuildControlScriptManager1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __parser.AddParsedSubObject(Me.__BuildControlUpdateProgress1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
            __parser.AddParsedSubObject(Me.__BuildControlUpdatePanel1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <DebuggerNonUserCode()> Private Sub __BuildControlTree(ByVal __ctrl As emr_emrdynamiccomplaintsentry_aspx)
            ' With event validation off, postbacks are not checked against the values and events
            ' registered during rendering. Values that script adds or changes are accepted.
            __ctrl.EnableEventValidation = False
            ' InitializeCulture runs before any control is created, so any culture it sets applies
            ' to the rest of the request. That includes the current-culture conversions in the
            ' DataBinding handlers.
            Me.InitializeCulture()
            Dim __parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Writes the XHTML 1.0 Transitional doctype and the html element. The head, body and
            ' form follow in document order, and the body hides overflow.
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & "<html xmlns=""http://www.w3.org/1999/xhtml"">" & vbCrLf))
            __parser.AddParsedSubObject(Me.__BuildControl__control2())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body style=""overflow: hidden;"">" & vbCrLf & "    "))
            __parser.AddParsedSubObject(Me.__BuildControlform1())
            __parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        ''' <summary>
        ''' Called from the base ProcessRequest. The steps run in a fixed order: the resource
        ''' pointer must be set before __BuildControlTree, because building the form already creates
        ''' resource-based literals from __stringResource. The file dependencies are added once the
        ''' tree exists.
        ''' </summary>
        <DebuggerNonUserCode()> Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.SetStringResourcePointer(__stringResource, 0)
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(__fileDependencies)
            ' ValidateInput turns on request validation for later reads of Form, QueryString and
            ' Cookies. The first read of a value that looks like markup, such as one of the
            ' Request reads in the head's render method, raises HttpRequestValidationException.
            Me.Request.ValidateInput()
        End Sub

        ''' <summary>
        ''' Returns a fixed number that identifies this page type. ASP.NET uses it in view state
        ''' handling.
        ''' </summary>
        <DebuggerNonUserCode()> Public Overrides Function GetTypeHashCode() As Integer
            Return -318726108
        End Function

        <DebuggerNonUserCode()> Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            ' Hands the request straight to the base Page. It runs FrameworkInitialize to build
            ' the tree, then the load, postback handling and render stages, which include
            ' __Render__control2.
            MyBase.ProcessRequest(context)
        End Sub

    End Class

End Namespace
