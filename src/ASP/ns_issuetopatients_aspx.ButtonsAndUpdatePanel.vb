Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Builds the hidden delete control as a plain HTML input rather than a WebControl, so it gets
    ''' no theme skin and no TemplateControl assignment. Because its type is "button", it does not
    ''' submit the form by itself, and this builder attaches no ServerClick handler, so anything it
    ''' does has to start from client script that finds it by its ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtDeleteBillDetl() As HtmlInputButton
        Dim result As HtmlInputButton
        Dim ctrl As New HtmlInputButton()
        ' The page field is assigned before ID and attributes are set, so page code that reads
        ' btDeleteBillDetl gets the same instance that is added to the control tree, not a copy.
        btDeleteBillDetl = ctrl
        ctrl.ID = "btDeleteBillDetl"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
        ' Value becomes the rendered value attribute, which a browser would show as the caption.
        ' While the style below keeps it at display:none, the caption is never seen.
        ctrl.Value = "button"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Visible "View Previous" button. It is the pattern the other Button builders in this file
    ''' follow: page field first, then skin, then ID, text, CSS class and inline size.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnView() As Button
        Dim result As Button
        Dim ctrl As New Button()
        BtnView = ctrl
        ' ApplyStyleSheetSkin runs before any property is assigned, so stylesheet-theme skin
        ' values act only as defaults and each property set below overrides them. Moving this call
        ' after the assignments would let the skin overwrite them instead.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BtnView"
        ctrl.Text = "View Previous"
        ctrl.CssClass = "NewButton"
        ' The size goes through the raw attribute collection under the key "Style", not through
        ' the Height and Width properties. Those properties therefore read back empty unless a
        ' skin supplied them, and the 30px by 100px size exists only in the rendered attribute.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Save button. It differs from the other buttons in that it posts back through script and runs
    ''' a client function first, so saving always passes through the browser-side SaveIssue before
    ''' the server sees a click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtSave() As Button
        Dim result As Button
        Dim ctrl As New Button()
        btSave = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btSave"
        ctrl.Text = "Save[Alt+S]"
        ctrl.CssClass = "NewButton"
        ' The vbCrLf and spaces inside this style value are only whitespace between CSS
        ' declarations, so the rendered button is still 30px high and 100px wide.
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;" & vbCrLf & "                            width: 100px;")
        ' With UseSubmitBehavior False the button renders as an input of type "button" and posts
        ' back through the page's __doPostBack script instead of native form submission. As a
        ' result, the browser never picks it as the form's default submit button when Enter is
        ' pressed.
        ctrl.UseSubmitBehavior = False
        ' In the rendered onclick this text comes first, and the postback script that ASP.NET
        ' generates is appended after it. SaveIssue therefore runs in the browser before anything
        ' reaches the server, and its return value is what the handler hands back for the click.
        ctrl.OnClientClick = "return SaveIssue();"
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' btndummy has the same " View Previous " caption as BtnView but is hidden with display:none,
    ''' so the two can be told apart only by ID. A hidden Button is still rendered into the page, so
    ''' script can find it and call its click.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtndummy() As Button
        Dim result As Button
        Dim ctrl As New Button()
        btndummy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btndummy"
        ctrl.Text = " View Previous "
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' btnCopayDummy is one of the two buttons named as async triggers of UpdatePanel1 further
    ''' down. A click on it, which in practice comes from script since it is hidden, produces a
    ''' partial postback that refreshes the panel instead of the whole page.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlbtnCopayDummy() As Button
        Dim result As Button
        Dim ctrl As New Button()
        btnCopayDummy = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "btnCopayDummy"
        ctrl.Text = " View Previous "
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden Calculate button. It is rendered with display:none, so a user cannot click it on
    ''' screen and its Click can come only from script, or from code that first changes its style.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnCalculate() As Button
        Dim result As Button
        Dim ctrl As New Button()
        BtnCalculate = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BtnCalculate"
        ctrl.Text = " Calculate "
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' BtnRedraw and LoadPatient below carry the same " Redraw " caption, and both are hidden. Any
    ''' code that tells them apart must use the ID, never the text.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlBtnRedraw() As Button
        Dim result As Button
        Dim ctrl As New Button()
        BtnRedraw = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "BtnRedraw"
        ctrl.Text = " Redraw "
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;" & vbCrLf & "                            width: 100px; display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' LoadPatient is named as an AsyncPostBackTrigger of UpdatePanel1 by its ID string. Changing
    ''' ctrl.ID here without also changing the trigger's ControlID makes the panel fail to find the
    ''' control when it resolves its triggers.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlLoadPatient() As Button
        Dim result As Button
        Dim ctrl As New Button()
        LoadPatient = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LoadPatient"
        ctrl.Text = " Redraw "
        ctrl.CssClass = "NewButton"
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px; width: 100px; display: none;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' MsgButton has empty text and is hidden, so it has no visible presence and exists only as a
    ''' target that can be reached by ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlMsgButton() As Button
        Dim result As Button
        Dim ctrl As New Button()
        MsgButton = ctrl
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "MsgButton"
        ctrl.Text = ""
        ' The class is set as a raw attribute instead of through CssClass, unlike the other
        ' buttons. CssClass therefore reads back empty unless a skin set it, and the "NewButton"
        ' class exists only in the attribute collection.
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
        CType(ctrl, IAttributeAccessor).SetAttribute("Style", "height: 30px;" & vbCrLf & "                            width: 100px; display: none")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the whole panel body as one div. Children are appended in order through
    ''' IParserAccessor, and that order is the render order: a long run of hidden inputs, the
    ''' patient header table of value divs between literal captions, then hidData, a second group of
    ''' hidden inputs, the RptMasterData repeater and the ToolDiv toolbar. All of it lives inside
    ''' UpdatePanel1's content template, so a partial postback that updates the panel renders all of
    ''' it again, hidden fields included.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlSummaryDiv() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("div")
        SummaryDiv = ctrl
        ctrl.TemplateControl = Me
        ctrl.ID = "SummaryDiv"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 100%; box-sizing: border-box; margin-top: 38px;" & vbCrLf & "                padding: 2px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' Hidden inputs are built and appended one at a time, each followed by a whitespace
        ' literal. A new hidden field needs both its build call and its AddParsedSubObject, placed
        ' where it should appear in the output.
        Dim hidPatNumCtrl As HtmlInputHidden = __BuildControlhidPatNum()
        parser.AddParsedSubObject(hidPatNumCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidTaxReqCtrl As HtmlInputHidden = __BuildControlhidTaxReq()
        parser.AddParsedSubObject(hidTaxReqCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidMhcGstCtrl As HtmlInputHidden = __BuildControlhidMhcGst()
        parser.AddParsedSubObject(hidMhcGstCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidTaxOnNetCtrl As HtmlInputHidden = __BuildControlhidTaxOnNet()
        parser.AddParsedSubObject(hidTaxOnNetCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim taxCalInpatientCtrl As HtmlInputHidden = __BuildControlTaxCalInpatient()
        parser.AddParsedSubObject(taxCalInpatientCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidGstInCtrl As HtmlInputHidden = __BuildControlhidGstIn()
        parser.AddParsedSubObject(hidGstInCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidAllowTaxCtrl As HtmlInputHidden = __BuildControlhidAllowTax()
        parser.AddParsedSubObject(hidAllowTaxCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hfreasonCtrl As HtmlInputHidden = __BuildControlhfreason()
        parser.AddParsedSubObject(hfreasonCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidScStatusCtrl As HtmlInputHidden = __BuildControlhidScStatus()
        parser.AddParsedSubObject(hidScStatusCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hfmhcodeCtrl As HtmlInputHidden = __BuildControlhfmhcode()
        parser.AddParsedSubObject(hfmhcodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidSchemeCtrl As HtmlInputHidden = __BuildControlhidScheme()
        parser.AddParsedSubObject(hidSchemeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnActionStateCtrl As HtmlInputHidden = __BuildControlhdnActionState()
        parser.AddParsedSubObject(hdnActionStateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdndecimalcountCtrl As HtmlInputHidden = __BuildControlhdndecimalcount()
        parser.AddParsedSubObject(hdndecimalcountCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidInvdecimalcountCtrl As HtmlInputHidden = __BuildControlhidInvdecimalcount()
        parser.AddParsedSubObject(hidInvdecimalcountCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidRemovedModeCtrl As HtmlInputHidden = __BuildControlhidRemovedMode()
        parser.AddParsedSubObject(hidRemovedModeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPatDoCodeCtrl As HtmlInputHidden = __BuildControlhidPatDoCode()
        parser.AddParsedSubObject(hidPatDoCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPatBedCodeCtrl As HtmlInputHidden = __BuildControlhidPatBedCode()
        parser.AddParsedSubObject(hidPatBedCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnModeCtrl As HtmlInputHidden = __BuildControlhdnMode()
        parser.AddParsedSubObject(hdnModeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidIpNoCtrl As HtmlInputHidden = __BuildControlhidIpNo()
        parser.AddParsedSubObject(hidIpNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidSaCodeCtrl As HtmlInputHidden = __BuildControlhidSaCode()
        parser.AddParsedSubObject(hidSaCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidInhouseCtrl As HtmlInputHidden = __BuildControlhidInhouse()
        parser.AddParsedSubObject(hidInhouseCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPtCodeCtrl As HtmlInputHidden = __BuildControlhidPtCode()
        parser.AddParsedSubObject(hidPtCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPtcSexCtrl As HtmlInputHidden = __BuildControlhidPtcSex()
        parser.AddParsedSubObject(hidPtcSexCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidAddress1Ctrl As HtmlInputHidden = __BuildControlhidAddress1()
        parser.AddParsedSubObject(hidAddress1Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidAddress2Ctrl As HtmlInputHidden = __BuildControlhidAddress2()
        parser.AddParsedSubObject(hidAddress2Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidpatNameCtrl As HtmlInputHidden = __BuildControlhidpatName()
        parser.AddParsedSubObject(hidpatNameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidCuCodeCtrl As HtmlInputHidden = __BuildControlhidCuCode()
        parser.AddParsedSubObject(hidCuCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidScCodeCtrl As HtmlInputHidden = __BuildControlhidScCode()
        parser.AddParsedSubObject(hidScCodeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidcopaybasedonCtrl As HtmlInputHidden = __BuildControlhidcopaybasedon()
        parser.AddParsedSubObject(hidcopaybasedonCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidCoparPerCtrl As HtmlInputHidden = __BuildControlhidCoparPer()
        parser.AddParsedSubObject(hidCoparPerCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidITCODECtrl As HtmlInputHidden = __BuildControlhidITCODE()
        parser.AddParsedSubObject(hidITCODECtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidins_slnoCtrl As HtmlInputHidden = __BuildControlhidins_slno()
        parser.AddParsedSubObject(hidins_slnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPC_CNTRCODECtrl As HtmlInputHidden = __BuildControlhidPC_CNTRCODE()
        parser.AddParsedSubObject(hidPC_CNTRCODECtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidCrLmtPntNoCtrl As HtmlInputHidden = __BuildControlHidCrLmtPntNo()
        parser.AddParsedSubObject(hidCrLmtPntNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnouIpnoCtrl As HtmlInputHidden = __BuildControlhdnouIpno()
        parser.AddParsedSubObject(hdnouIpnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnQtyLseCtrl As HtmlInputHidden = __BuildControlhdnQtyLse()
        parser.AddParsedSubObject(hdnQtyLseCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnOutletContinueCtrl As HtmlInputHidden = __BuildControlhdnOutletContinue()
        parser.AddParsedSubObject(hdnOutletContinueCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAuthorMandCtrl As HtmlInputHidden = __BuildControlhdnAuthorMand()
        parser.AddParsedSubObject(hdnAuthorMandCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnCategMandCtrl As HtmlInputHidden = __BuildControlhdnCategMand()
        parser.AddParsedSubObject(hdnCategMandCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnCancelRightCtrl As HtmlInputHidden = __BuildControlhdnCancelRight()
        parser.AddParsedSubObject(hdnCancelRightCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAdmitDaysCtrl As HtmlInputHidden = __BuildControlhdnAdmitDays()
        parser.AddParsedSubObject(hdnAdmitDaysCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAdmitTimeCtrl As HtmlInputHidden = __BuildControlhdnAdmitTime()
        parser.AddParsedSubObject(hdnAdmitTimeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnAdmitdateCtrl As HtmlInputHidden = __BuildControlhdnAdmitdate()
        parser.AddParsedSubObject(hdnAdmitdateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnMaxViewCtrl As HtmlInputHidden = __BuildControlhdnMaxView()
        parser.AddParsedSubObject(hdnMaxViewCtrl)
        ' The extra leading spaces in this literal and the next are output whitespace only. Hidden
        ' inputs take no space on screen, so they do not change the layout.
        parser.AddParsedSubObject(New LiteralControl("  " & vbCrLf & "                "))
        Dim hdntaxChangedCtrl As HtmlInputHidden = __BuildControlhdntaxChanged()
        parser.AddParsedSubObject(hdntaxChangedCtrl)
        parser.AddParsedSubObject(New LiteralControl(" " & vbCrLf & "                "))
        Dim hidVscSlnoCtrl As HtmlInputHidden = __BuildControlhidVscSlno()
        parser.AddParsedSubObject(hidVscSlnoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hdnLooseQtyOnlyCtrl As HtmlInputHidden = __BuildControlhdnLooseQtyOnly()
        parser.AddParsedSubObject(hdnLooseQtyOnlyCtrl)
        ' CreateResourceBasedLiteralControl takes an offset and a length into the page's static
        ' string resource and emits that slice as a literal. The slices in this method follow one
        ' another with no gap: 96394 plus 463 is 96857, where the next call starts, and so on up
        ' to 100633 plus 968. The markup in those slices is interleaved with the inline literals,
        ' so the two together form the table structure.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96394, 463, True))
        Dim divPatientIdCtrl As HtmlGenericControl = __BuildControlDiv_Patient_ID()
        parser.AddParsedSubObject(divPatientIdCtrl)
        ' Each inline literal like this one closes the cell holding the previous value div, writes
        ' a caption cell such as "Patient Name", and opens the cell for the next value div. A
        ' control inserted here must go between a matching opening and closing td, or the row
        ' structure breaks.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Patient Name" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divPatientNameCtrl As HtmlGenericControl = __BuildControlDiv_Patient_Name()
        parser.AddParsedSubObject(divPatientNameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                IP #" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblIpNoCtrl As HtmlGenericControl = __BuildControldivLbl_IpNo()
        parser.AddParsedSubObject(divLblIpNoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(96857, 274, True))
        Dim divIssueNumberCtrl As HtmlGenericControl = __BuildControlDiv_Issue_Number()
        parser.AddParsedSubObject(divIssueNumberCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Admission Date" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblAdmitDateCtrl As HtmlGenericControl = __BuildControldivLbl_AdmitDate()
        parser.AddParsedSubObject(divLblAdmitDateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Nursing Station" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblNursingStationCtrl As HtmlGenericControl = __BuildControldivLbl_NursingStation()
        parser.AddParsedSubObject(divLblNursingStationCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97131, 276, True))
        Dim divLblRoomTypeCtrl As HtmlGenericControl = __BuildControldivLbl_RoomType()
        parser.AddParsedSubObject(divLblRoomTypeCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Room" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divRoomCtrl As HtmlGenericControl = __BuildControlDiv_Room()
        parser.AddParsedSubObject(divRoomCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Bed" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divLblBedNoCtrl As HtmlGenericControl = __BuildControldivLbl_BedNo()
        parser.AddParsedSubObject(divLblBedNoCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(97407, 766, True))
        Dim pOutletAlertMessageCtrl As HtmlGenericControl = __BuildControlpOutletAlertMessage()
        parser.AddParsedSubObject(pOutletAlertMessageCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(98173, 1115, True))
        Dim divAdmissionDateCtrl As HtmlGenericControl = __BuildControlDiv_Admission_Date()
        parser.AddParsedSubObject(divAdmissionDateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Discount Authority" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divRoomTypeCtrl As HtmlGenericControl = __BuildControlDiv_Room_Type()
        parser.AddParsedSubObject(divRoomTypeCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99288, 273, True))
        Dim divNursingStationCtrl As HtmlGenericControl = __BuildControlDiv_Nursing_Station()
        parser.AddParsedSubObject(divNursingStationCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Discount Category" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim divCategoryCtrl As HtmlGenericControl = __BuildControldivCategory()
        parser.AddParsedSubObject(divCategoryCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99561, 276, True))
        Dim divDoctorNameCtrl As HtmlGenericControl = __BuildControlDiv_Doctor_Name()
        parser.AddParsedSubObject(divDoctorNameCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                <div>" & vbCrLf & "                                    "))
        ' ChkInsurance is a server-side HtmlInputCheckBox, unlike the header values around it,
        ' which are divs. The literal just before it opens a div for it inside the cell.
        Dim chkInsuranceCtrl As HtmlInputCheckBox = __BuildControlChkInsurance()
        parser.AddParsedSubObject(chkInsuranceCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(99837, 266, True))
        Dim divBedNumberCtrl As HtmlGenericControl = __BuildControlDiv_Bed_Number()
        parser.AddParsedSubObject(divBedNumberCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100103, 271, True))
        Dim div1Ctrl As HtmlGenericControl = __BuildControlDiv1()
        parser.AddParsedSubObject(div1Ctrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                Customer" & vbCrLf & "                            </td>" & vbCrLf & "                            <td>" & vbCrLf & "                                "))
        Dim div2Ctrl As HtmlGenericControl = __BuildControlDiv2()
        parser.AddParsedSubObject(div2Ctrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100374, 259, True))
        Dim lblschemeCtrl As HtmlGenericControl = __BuildControllblscheme()
        parser.AddParsedSubObject(lblschemeCtrl)
        ' This literal starts by closing a b element that is not opened in any inline literal
        ' shown here. Keep it paired with the markup that comes before lblscheme when editing
        ' either side.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                </b>" & vbCrLf & "                            </td>" & vbCrLf & "                            <td colspan=""2"">" & vbCrLf & "                                "))
        Dim creditLimtMsgCtrl As HtmlGenericControl = __BuildControlCreditLimtMsg()
        parser.AddParsedSubObject(creditLimtMsgCtrl)
        ' This literal closes the header table and the div that wraps it. Everything appended
        ' after it, namely hidData, the second group of hidden inputs, the repeater and the
        ' toolbar, sits outside that table but still inside SummaryDiv.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            </td>" & vbCrLf & "                        </tr>" & vbCrLf & "                    </table>" & vbCrLf & "                </div>" & vbCrLf & "                "))
        Dim hidDataCtrl As HtmlGenericControl = __BuildControlhidData()
        parser.AddParsedSubObject(hidDataCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidprevReqNoCtrl As HtmlInputHidden = __BuildControlhidprevReqNo()
        parser.AddParsedSubObject(hidprevReqNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidPrevBmNoCtrl As HtmlInputHidden = __BuildControlhidPrevBmNo()
        parser.AddParsedSubObject(hidPrevBmNoCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidEditTaxCtrl As HtmlInputHidden = __BuildControlhidEditTax()
        parser.AddParsedSubObject(hidEditTaxCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        Dim hidEditCessCtrl As HtmlInputHidden = __BuildControlhidEditCess()
        parser.AddParsedSubObject(hidEditCessCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                "))
        ' RptMasterData renders at this point, between the hidden-field group above and the
        ' ToolDiv toolbar that the next literal opens.
        Dim rptMasterDataCtrl As Repeater = __BuildControlRptMasterData()
        parser.AddParsedSubObject(rptMasterDataCtrl)
        ' ToolDiv is plain markup, not a server control, so server code cannot find it by ID. It
        ' wraps the credit-limit labels and every button after it, and the literal that follows
        ' MsgButton closes it.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                <div class=""Clear"">" & vbCrLf & "                    </div>" & vbCrLf & "                <div id=""ToolDiv"">" & vbCrLf & "                    <div class=""bedshift_lin"">" & vbCrLf & "                        <b>" & vbCrLf & "                            "))
        Dim lblCreditLimtCtrl As HtmlGenericControl = __BuildControllblCreditLimt()
        parser.AddParsedSubObject(lblCreditLimtCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </b><b>" & vbCrLf & "                            "))
        Dim lblCreditLimtBalCtrl As HtmlGenericControl = __BuildControllblCreditLimtBal()
        parser.AddParsedSubObject(lblCreditLimtBalCtrl)
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(100633, 968, True))
        Dim btDeleteBillDetlCtrl As HtmlInputButton = __BuildControlbtDeleteBillDetl()
        parser.AddParsedSubObject(btDeleteBillDetlCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & " " & vbCrLf & "                        "))
        Dim btnViewCtrl As Button = __BuildControlBtnView()
        parser.AddParsedSubObject(btnViewCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim btSaveCtrl As Button = __BuildControlbtSave()
        parser.AddParsedSubObject(btSaveCtrl)
        ' CloseButton is written as raw HTML inside a literal, so it has no server-side control
        ' and no server click event. Only client script can react to it. Its accesskey "O" matches
        ' the "[Alt+O]" in its caption.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        <input name=""CloseButton"" type=""button"" class=""NewButton"" id=""CloseButton"" value="" Close[Alt+O]""" & vbCrLf & "                            style=""height: 30px; width: 100px;"" accesskey=""O"" title=""Close"" />" & vbCrLf & vbCrLf & "                        "))
        Dim btndummyCtrl As Button = __BuildControlbtndummy()
        parser.AddParsedSubObject(btndummyCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim btnCopayDummyCtrl As Button = __BuildControlbtnCopayDummy()
        parser.AddParsedSubObject(btnCopayDummyCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim btnCalculateCtrl As Button = __BuildControlBtnCalculate()
        parser.AddParsedSubObject(btnCalculateCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim btnRedrawCtrl As Button = __BuildControlBtnRedraw()
        parser.AddParsedSubObject(btnRedrawCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim loadPatientCtrl As Button = __BuildControlLoadPatient()
        parser.AddParsedSubObject(loadPatientCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "                        "))
        Dim msgButtonCtrl As Button = __BuildControlMsgButton()
        parser.AddParsedSubObject(msgButtonCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        </div>" & vbCrLf & "                </div>" & vbCrLf & "            "))
        ' The div is returned to the template method below, which adds it to the panel's content
        ' container.
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Template build method for UpdatePanel1's ContentTemplate. It is called with the container
    ''' each time the template is instantiated, and it appends SummaryDiv between two whitespace
    ''' literals. Every call runs __BuildControlSummaryDiv again, which creates new child controls
    ''' and reassigns each page field that the builders set, so those fields refer to the latest
    ''' instantiation.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control11(ByVal __ctrl As Control)
        Dim summaryDivCtrl As HtmlGenericControl
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "            "))
        summaryDivCtrl = __BuildControlSummaryDiv()
        parser.AddParsedSubObject(summaryDivCtrl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
    End Sub

    ''' <summary>
    ''' Builds the async trigger for LoadPatient. ControlID is a plain ID string that UpdatePanel1
    ''' resolves when it sets up its triggers, and EventName must name an event of that control.
    ''' Button exposes Click, so a Click on LoadPatient becomes an asynchronous postback instead of
    ''' a full page load.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control204() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "LoadPatient"
        trigger.EventName = "Click"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Same trigger form for btnCopayDummy. Both trigger buttons are hidden with display:none, so
    ''' in practice their Click is raised from script.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control205() As AsyncPostBackTrigger
        Dim result As AsyncPostBackTrigger
        Dim trigger As New AsyncPostBackTrigger()
        trigger.ControlID = "btnCopayDummy"
        trigger.EventName = "Click"
        result = trigger
        Return result
    End Function

    ''' <summary>
    ''' Fills the panel's trigger collection. The Add order only fixes each trigger's position in
    ''' the collection, and each trigger is matched on its own ControlID and EventName.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control203(ByVal __ctrl As UpdatePanelTriggerCollection)
        Dim loadPatientTrigger As AsyncPostBackTrigger = __BuildControl__control204()
        __ctrl.Add(loadPatientTrigger)
        Dim copayTrigger As AsyncPostBackTrigger = __BuildControl__control205()
        __ctrl.Add(copayTrigger)
    End Sub

    ''' <summary>
    ''' Builds UpdatePanel1. The ContentTemplate wraps __BuildControl__control11 in a
    ''' CompiledTemplateBuilder, so SummaryDiv and everything in it are not created here but later,
    ''' when the panel instantiates its template. UpdateMode and ChildrenAsTriggers are not set, so
    ''' they keep their defaults.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlUpdatePanel1() As UpdatePanel
        Dim result As UpdatePanel
        Dim ctrl As New UpdatePanel()
        UpdatePanel1 = ctrl
        ctrl.ContentTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control11))
        ctrl.ID = "UpdatePanel1"
        ' The panel's own Triggers collection is passed in and filled in place. The ControlIDs it
        ' holds are looked up by the panel, so they must match IDs the panel can find.
        __BuildControl__control203(ctrl.Triggers)
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Standalone hidden input with no DataBinding handler attached. Its Value comes only from what
    ''' page code assigns or from the posted form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhfGSTTIpPatient() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hfGSTTIpPatient = ctrl
        ctrl.ID = "hfGSTTIpPatient"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Built like the input above. Its ID spells "mhc" in lower case while the next one uses "Mhc",
    ''' and client-side lookups by id are case-sensitive, so each must be referenced exactly as
    ''' written.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnmhcNillTaxCode() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnmhcNillTaxCode = ctrl
        ctrl.ID = "hdnmhcNillTaxCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Hidden input that pairs by name with the one above. Neither builder attaches a DataBinding
    ''' handler, so neither gets a value from data binding.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlhdnMhcNillTaxDesc() As HtmlInputHidden
        Dim result As HtmlInputHidden
        Dim ctrl As New HtmlInputHidden()
        hdnMhcNillTaxDesc = ctrl
        ctrl.ID = "hdnMhcNillTaxDesc"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds a bold element with ID "name" whose only child is the caption literal added below.
    ''' Setting InnerText or InnerHtml on it replaces that child, so the "Reason for cancellation :
    ''' " caption would be lost.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlname() As HtmlGenericControl
        Dim result As HtmlGenericControl
        Dim ctrl As New HtmlGenericControl("b")
        name = ctrl
        ctrl.ID = "name"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "padding: 10px")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl("Reason for cancellation : "))
        result = ctrl
        Return result
    End Function
End Class
End Namespace
