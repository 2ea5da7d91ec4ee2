Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Shared across every instance of the page in the app domain, so the resource read and
    ''' dependency registration in the constructor run once for the first instance, not once per
    ''' request; it is never reset.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds whatever ReadStringResource returned. The WriteUTF8ResourceString calls in the head
    ''' renderer read offset and length slices of the page's string resource.
    ''' </summary>
    Private Shared __stringResource As Object
    ''' <summary>
    ''' Wrapped list of the files this page depends on, built once in the constructor from the
    ''' markup and code-behind paths; later instances reuse it.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Set on every instance, outside the shared guard, because each page object needs its own
        ' virtual path even when the shared state is already loaded.
        Me.AppRelativeVirtualPath = "~/NS/IssuetoPatients.aspx"
        ' The first construction loads the string resource and registers dependencies, then flips
        ' the flag; later constructions skip straight past, reusing the shared fields.
        If Not __initialized Then
            __stringResource = Me.ReadStringResource()
            ' New String(1) declares the upper bound, so the array has two slots, indices 0 and 1,
            ' filled by the next two lines.
            Dim dependencies As String() = New String(1) {}
            dependencies(0) = "~/NS/IssuetoPatients.aspx"
            dependencies(1) = "~/NS/IssuetoPatients.aspx.vb"
            ' Lists both the markup file and its code-behind, so a change to either one marks the
            ' compiled page as out of date.
            __fileDependencies = GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    ''' <summary>
    ''' Returning False turns off name-based wiring of page events, so handlers such as Page_Load
    ''' run only if they are attached explicitly.
    ''' </summary>
    Protected Overrides ReadOnly Property SupportAutoEvents As Boolean
        Get
            Return False
        End Get
    End Property

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control3() As HtmlTitle
        Dim ctrl As New HtmlTitle()
        Dim parser As IParserAccessor = ctrl
        ' The title text is added as a literal child, so HtmlTitle renders it between its tags.
        parser.AddParsedSubObject(New LiteralControl("Issued To Patient"))
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control4() As HtmlLink
        Dim ctrl As New HtmlLink()
        ' The href is relative to the page's own folder (~/NS), so "../css" climbs to the
        ' site-root css folder in the browser.
        ctrl.Href = "../css/EMRStyle.css"
        ' rel and type have no typed properties here, so they are written as plain attributes
        ' through IAttributeAccessor and render exactly as given.
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control5() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/EMRPatientRecord.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control6() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../css/NSStyle.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control7() As HtmlLink
        Dim ctrl As New HtmlLink()
        ' Path is relative to ~/NS like the other stylesheets; this is the jQuery UI theme the
        ' date and dialog widgets in the page script rely on.
        ctrl.Href = "../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control8() As HtmlLink
        Dim ctrl As New HtmlLink()
        ' This and the next link use an upper-case "../CSS" folder while the earlier ones use
        ' "../css"; the paths are passed through unchanged.
        ctrl.Href = "../CSS/jquery.datetimepicker.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control9() As HtmlLink
        Dim ctrl As New HtmlLink()
        ctrl.Href = "../CSS/jquery-DT-pagination.css"
        CType(ctrl, IAttributeAccessor).SetAttribute("rel", "stylesheet")
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text/css")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control2() As HtmlHead
        ' The tag name "head" is what the control renders as its element name.
        Dim ctrl As New HtmlHead("head")
        Dim title As HtmlTitle = __BuildControl__control3()
        ' The order of the AddParsedSubObject calls below fixes each child's index (title 0, then
        ' links 1 to 6), and __Render__control2 renders by those indexes, so reordering here
        ' shifts every stylesheet in the output.
        Dim link1, link2, link3, link4, link5, link6 As HtmlLink
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(title)
        link1 = __BuildControl__control4()
        parser.AddParsedSubObject(link1)
        link2 = __BuildControl__control5()
        parser.AddParsedSubObject(link2)
        link3 = __BuildControl__control6()
        parser.AddParsedSubObject(link3)
        link4 = __BuildControl__control7()
        parser.AddParsedSubObject(link4)
        link5 = __BuildControl__control8()
        parser.AddParsedSubObject(link5)
        link6 = __BuildControl__control9()
        parser.AddParsedSubObject(link6)
        ' A render delegate replaces the default child rendering, letting static markup and
        ' request values be interleaved between the children instead of only emitting the children
        ' in order.
        ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control2))
        Return ctrl
    End Function

    ''' <summary>
    ''' parameterContainer is the head built above; Controls(0) is the title, 1 to 3 the site
    ''' stylesheets, 4 the jQuery UI theme, and 5 and 6 the datetimepicker and pagination
    ''' stylesheets.
    ''' </summary>
    Private Sub __Render__control2(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
        parameterContainer.Controls(0).RenderControl(__w)
        parameterContainer.Controls(1).RenderControl(__w)
        parameterContainer.Controls(2).RenderControl(__w)
        parameterContainer.Controls(3).RenderControl(__w)
        ' Writes the first 528 characters of the page's string resource between the third site
        ' stylesheet and the jQuery UI theme. Each later slice starts where the previous one
        ' ended, so offsets and lengths must stay in step.
        Me.WriteUTF8ResourceString(__w, 0, 528, True)
        parameterContainer.Controls(4).RenderControl(__w)
        ' The date.js and datetimepicker script tags are placed after the jQuery UI theme and
        ' before the last two stylesheets, giving the plugin its script before any page code that
        ' calls it.
        __w.Write(vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/date.js""></script>" & vbCrLf & "    <script type=""text/javascript"" src=""../jqueryui/js/jquery.datetimepicker.js"" charset=""utf-8""></script>" & vbCrLf & "    ")
        parameterContainer.Controls(5).RenderControl(__w)
        parameterContainer.Controls(6).RenderControl(__w)
        ' Opens the inline script. pageLoad is the function the ASP.NET AJAX client runtime calls
        ' after the first load and after each partial postback, so its setup runs again on every
        ' UpdatePanel refresh.
        __w.Write(vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & vbCrLf & "        function pageLoad(sender, args) {" & vbCrLf & "            if ('")
        ' The query value lands inside a single-quoted JavaScript literal; JavaScriptStringEncode
        ' escapes quotes and backslashes so it cannot end the literal early. A missing parameter
        ' encodes to an empty string, so the comparison sees ''.
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("MenuFrom")))
        ' Next slice starts at 528 (0 + 528) and runs 6445 characters, ending at 6973, where the
        ' slice after the pharmacy code begins.
        Me.WriteUTF8ResourceString(__w, 528, 6445, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("EntryFrom")))
        ' On the client, an EntryFrom value of exactly 'CA' selects the CAPHOuCode session value
        ' for PharmacyCode; any other value, including empty, takes the else branch with
        ' OutletCode.
        __w.Write("' == 'CA') {" & vbCrLf & "                        PharmacyCode = '")
        ' Written through the object overload, so the session value appears as its string form; if
        ' the key is absent nothing is written and the script gets ''.
        __w.Write(Session("CAPHOuCode"))
        __w.Write("';" & vbCrLf & "                    }" & vbCrLf & "                    else {" & vbCrLf & "                        PharmacyCode = '")
        __w.Write(Session("OutletCode"))
        ' 6973 + 57694 = 64667, the largest slice, reaching up to where the button's client ID is
        ' inserted.
        Me.WriteUTF8ResourceString(__w, 6973, 57694, True)
        ' ClientID is the rendered element id after naming-container prefixes, so script can find
        ' the server button even if it sits inside another container.
        __w.Write(MsgButton.ClientID)
        Me.WriteUTF8ResourceString(__w, 64667, 1678, True)
        ' AdmitDate is inserted three times with the same encoding; each copy is placed between
        ' consecutive slices (64667 + 1678 = 66345 for this one).
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        Me.WriteUTF8ResourceString(__w, 66345, 496, True)
        ' The server's current time is written as the writer formats a DateTime object, so its
        ' text follows the server's culture settings rather than a fixed pattern the script could
        ' assume.
        __w.Write(CObj(DateTime.Now))
        Me.WriteUTF8ResourceString(__w, 66841, 705, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        Me.WriteUTF8ResourceString(__w, 67546, 1295, True)
        __w.Write(HttpUtility.JavaScriptStringEncode(Request("AdmitDate")))
        ' Last slice: 68841 + 5427 = 74268 closes the head content; changing any earlier length
        ' without shifting later offsets would cut or repeat markup.
        Me.WriteUTF8ResourceString(__w, 68841, 5427, True)
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControlScriptManager1() As ScriptManager
        Dim ctrl As New ScriptManager()
        ' The typed page field is assigned as soon as the control exists, so code-behind can reach
        ' the manager through ScriptManager1.
        ScriptManager1 = ctrl
        ctrl.ID = "ScriptManager1"
        ' Release mode makes the manager serve the release form of its client scripts whatever the
        ' debug setting is.
        ctrl.ScriptMode = ScriptMode.Release
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control10(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        ' The template body is static markup; each time the template is instantiated a fresh
        ' LiteralControl with the "Processing.. Please Wait..." box is added to the given
        ' container.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            <div class=""divLoadStatus"">" & vbCrLf & "                Processing.. Please Wait..." & vbCrLf & "            </div>" & vbCrLf & "        "))
    End Sub

    <DebuggerNonUserCode()>
    Private Function __BuildControldivLoadMessage() As UpdateProgress
        Dim ctrl As New UpdateProgress()
        divLoadMessage = ctrl
        ' CompiledTemplateBuilder defers __BuildControl__control10 until UpdateProgress
        ' instantiates its template, so the progress markup is created inside the progress
        ' control's own container.
        ctrl.ProgressTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control10))
        ctrl.ID = "divLoadMessage"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatNum() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Each hidden-field builder assigns the page field first, giving code-behind a typed
        ' handle, then sets the ID that the posted value is matched against on postback.
        hidPatNum = ctrl
        ctrl.ID = "hidPatNum"
        ' type is also written as a literal attribute; HtmlInputHidden already renders as
        ' type="hidden", so this only repeats it in the output.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTaxReq() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTaxReq = ctrl
        ctrl.ID = "hidTaxReq"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidMhcGst() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidMhcGst = ctrl
        ' Here type is set before ID; neither step depends on the other, so the order differs
        ' between builders without effect.
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidMhcGst"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidTaxOnNet() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidTaxOnNet = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxOnNet"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlTaxCalInpatient() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        TaxCalInpatient = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "TaxCalInpatient"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidGstIn() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidGstIn = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidGstIn"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidAllowTax() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidAllowTax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAllowTax"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfreason() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfreason = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfreason"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidScStatus() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidScStatus = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScStatus"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhfmhcode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfmhcode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hfmhcode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidScheme() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidScheme = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScheme"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnActionState() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnActionState = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnActionState"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdndecimalcount() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdndecimalcount = ctrl
        ctrl.ID = "hdndecimalcount"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInvdecimalcount() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInvdecimalcount = ctrl
        ctrl.ID = "hidInvdecimalcount"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidRemovedMode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidRemovedMode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidRemovedMode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatDoCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPatDoCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatDoCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPatBedCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPatBedCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPatBedCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnMode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnMode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidIpNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidIpNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidIpNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidSaCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidSaCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidSaCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidInhouse() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidInhouse = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidInhouse"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPtCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPtCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPtCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPtcSex() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPtcSex = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPtcSex"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidAddress1() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidAddress1 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAddress1"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidAddress2() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidAddress2 = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAddress2"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidpatName() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidpatName = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidpatName"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCuCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCuCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCuCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidScCode() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidScCode = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidScCode"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidcopaybasedon() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidcopaybasedon = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidcopaybasedon"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidCoparPer() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidCoparPer = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCoparPer"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidITCODE() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidITCODE = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidITCODE"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidins_slno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidins_slno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidins_slno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhidPC_CNTRCODE() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hidPC_CNTRCODE = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPC_CNTRCODE"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlHidCrLmtPntNo() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        HidCrLmtPntNo = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "HidCrLmtPntNo"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnouIpno() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnouIpno = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnouIpno"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnQtyLse() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnQtyLse = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnQtyLse"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnOutletContinue() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnOutletContinue = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnOutletContinue"
        ' The only hidden field given a default: it renders "N" on first load, and on postback the
        ' posted value replaces it, so client script must write a different value for code-behind
        ' to see one.
        ctrl.Value = "N"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnAuthorMand() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnAuthorMand = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnAuthorMand"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnCategMand() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnCategMand = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnCategMand"
        Return ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnCancelRight() As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        ' Like the other hidden fields besides hdnOutletContinue, this starts empty and holds only
        ' what code-behind or client script puts into it before the next postback.
        hdnCancelRight = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hdnCancelRight"
        Return ctrl
    End Function
End Class
End Namespace
