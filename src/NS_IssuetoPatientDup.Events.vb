' Server-side event handlers for a nurse-station page that issues items to an admitted patient. A
' patient search loads the admission and the next issue number, then fills the repeaters. Rows in
' RptMasterData can be deleted, which only flags and hides them, or viewed, which loads that
' earlier entry into the detail repeaters through FillData. The copay handler fills the
' scheme-dependent inputs in the RptMedicine footer. State is carried between postbacks in hidden
' inputs such as hidScCode, hidCoparPer, hidScheme, hidRemovedMode, hidprevReqNo and hidPrevBmNo.
' The current outlet is Session("CAPHOuCode") when Request("EntryFrom") is "CA", and
' Session("OutletCode") otherwise.
#Region "Imports"
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web
Imports System.Globalization
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
#End Region

Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>
    ''' The hospital decimal setting; Page_Load sets it on every request.
    ''' </summary>
    Dim decimalCount As Integer

    ''' <summary>
    ''' Holds the scheme's sc_status, or "N" when there is no scheme or no copay row; each copay
    ''' path copies it into the footer's hidFootScheme.
    ''' </summary>
    Protected WithEvents hidScheme As HtmlInputHidden
    ''' <summary>
    ''' MsgButton_Click replays the save only when the client has set this to "ContinueSave".
    ''' </summary>
    Protected WithEvents hdnActionState As HtmlInputHidden
    ''' <summary>
    ''' Mirrors decimalCount to the client after a patient search.
    ''' </summary>
    Protected WithEvents hdndecimalcount As HtmlInputHidden
    Protected WithEvents RptBatchDet As Repeater
    Protected WithEvents hidData As HtmlGenericControl
    ''' <summary>
    ''' hidprevReqNo and hidPrevBmNo take the data-req and data-imno attributes of the row button
    ''' last used to delete or view an entry.
    ''' </summary>
    Protected WithEvents hidprevReqNo As HtmlInputHidden
    Protected WithEvents hidPrevBmNo As HtmlInputHidden
    ''' <summary>
    ''' Receives the fourth comma-separated field of the credit-limit result in CheckIPCreditLimit.
    ''' </summary>
    Protected WithEvents lblCreditLimt As HtmlGenericControl
    Protected WithEvents lblCreditLimtBal As HtmlGenericControl
    Protected WithEvents BtnView As Button
    Protected WithEvents btSave As Button

    ''' <summary>
    ''' Handles the two row commands of the list of earlier entries: "DeleteEntry" flags a row as
    ''' removed, and "ViewEntry" switches the page to the detail view of that entry.
    ''' </summary>
    Protected Sub RptMasterData_ItemCommand(source As Object, e As RepeaterCommandEventArgs) Handles RptMasterData.ItemCommand
        Dim bdate As DateTime
        Dim dt As New DataTable
        Dim IpBLL As New IPConsultBLL
        Select Case e.CommandName
            Case "DeleteEntry"
                ' The command argument must equal the row's hidden serial number; on a mismatch
                ' the command does nothing.
                If e.CommandArgument = CType(e.Item.FindControl("HidItSlno"), HtmlInputHidden).Value Then
                    ' A refunded bill is never removed; the error is shown on the client and the
                    ' handler stops.
                    If (CType(e.Item.FindControl("hidBillRefund"), HtmlInputHidden)).Value = "Y" Then
                        _genFun.RunScript(Me, "ShowError('Error','Bill cannot be deleted , Bill is refunded');", True)
                        Exit Sub
                    End If
                    ' The row's bill date is read in this format so it can be compared with the
                    ' verified-upto date below.
                    _genFun.ConvertToDate(CType(e.Item.FindControl("lblBMD_DATE"), Label).Text, bdate, "dd/MM/yyyy hh:mm:ss tt")

                    ' From the main menu the admission number comes from hdnouIpno, which
                    ' FillPatientInfo filled. Otherwise it comes from the IPNo query value. If
                    ' neither applies, dt stays empty and the verification check is skipped.
                    If Request("MenuFrom") = "MM" Then
                        dt = IpBLL.Get_IPAdmissDetails(hdnouIpno.Value)
                    ElseIf Len(Request("IPNo")) > 0 Then
                        dt = IpBLL.Get_IPAdmissDetails(Request("IPNo").ToString())
                    End If

                    Dim NurseStationDto As NurseStationDto
                    Dim NurseBLL As New NurseStationBLL
                    If Request("EntryFrom") = "CA" Then
                        NurseStationDto = NurseBLL.GetNurseParam(Session("CAPHOuCode").ToString.Trim())
                    Else
                        NurseStationDto = NurseBLL.GetNurseParam(Session("OutletCode").ToString.Trim())
                    End If
                    ' Applies only when the outlet parameter blocks bills after verification. A
                    ' bill dated at or before IPD_VERIFIEDUPTO is kept: with verification up to
                    ' 10/05 18:00, a bill of 10/05 17:30 is refused and one of 18:01 is allowed.
                    If NurseStationDto.BlockBillAfterverify Then
                        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)("IPD_VERIFIEDUPTO")) Then
                            Dim vdate As Date = dt.Rows(0)("IPD_VERIFIEDUPTO")
                            If bdate <= vdate Then
                                ShowMessage("Cannot delete the entry. Bill verification done upto " & vdate.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture), True)
                                Exit Sub
                            End If
                        End If
                    End If

                    ' Deletion is only marked: the row gets hiditemremoved = 1 and is hidden, so
                    ' it still posts back with its values. hidRemovedMode "R" records the removal
                    ' mode, and the save button is enabled.
                    CType(e.Item.FindControl("hiditemremoved"), HtmlInputHidden).Value = 1
                    e.Item.Visible = False
                    hidRemovedMode.Value = "R"

                    ' CommandSource is used late-bound; the clicked control must carry data-req
                    ' and data-imno attributes.
                    hidprevReqNo.Value = e.CommandSource.Attributes("data-req").ToString()
                    hidPrevBmNo.Value = e.CommandSource.Attributes("data-imno").ToString()
                    btSave.Enabled = True
                End If
            Case "ViewEntry"

                ' Viewing takes the request and issue numbers from the clicked control, gathers
                ' the row's hidden fields, hides the master list, shows the detail repeaters, sets
                ' the mode to "E" and hands everything to FillData.
                Dim reqno As String = e.CommandSource.Attributes("data-req").ToString()
                Dim imno As String = e.CommandSource.Attributes("data-imno").ToString()

                hidprevReqNo.Value = reqno
                hidPrevBmNo.Value = imno
                ' Dictionary.Add throws on a repeated key, so every key added below must be
                ' distinct.
                Dim items As New Dictionary(Of String, String)
                items.Add("IssuedPer", CType(e.Item.FindControl("hidissuedPer"), HtmlInputHidden).Value)
                items.Add("SurType", CType(e.Item.FindControl("hidSurType"), HtmlInputHidden).Value)
                items.Add("SurCode", CType(e.Item.FindControl("hidSurCode"), HtmlInputHidden).Value)
                items.Add("SurName", CType(e.Item.FindControl("hidSurName"), HtmlInputHidden).Value)
                items.Add("DisAuthCode", CType(e.Item.FindControl("hidDisAuthCode"), HtmlInputHidden).Value)
                items.Add("DisAuthName", CType(e.Item.FindControl("hidDisAuthName"), HtmlInputHidden).Value)
                items.Add("DisCategCode", CType(e.Item.FindControl("hidDisCategCode"), HtmlInputHidden).Value)
                items.Add("DisCategory", CType(e.Item.FindControl("hidDisCategory"), HtmlInputHidden).Value)
                items.Add("EntryDate", CType(e.Item.FindControl("lblBMD_DATE"), Label).Text)
                items.Add("DocCode", CType(e.Item.FindControl("hidsdoccode"), HtmlInputHidden).Value)
                items.Add("DocName", CType(e.Item.FindControl("hidsdocname"), HtmlInputHidden).Value)
                items.Add("ou_code", CType(e.Item.FindControl("hidOuCode"), HtmlInputHidden).Value)
                RptBatchDet.Visible = True
                RptMedicine.Visible = True
                ' The button text changes so the user can go back to the list of earlier entries.
                BtnView.Text = "View Previous"
                RptMasterData.Visible = False
                hidRemovedMode.Value = "E"
                hidData.Visible = True
                FillData(reqno, imno, items)

        End Select

    End Sub
    ''' <summary>
    ''' Sets up the copay and discount inputs in the RptMedicine footer for the scheme in hidScCode
    ''' and the item in hidITCODE.
    ''' </summary>
    Protected Sub btnCopayDummy_Click(sender As Object, e As EventArgs) Handles btnCopayDummy.Click
        Try
            If hidScCode.Value <> "" Then
                'Source Only Pass the Schemecode for We should know the CoPayment
                Dim dtCopay As DataTable = _issuetoPatBll.GetSchemeCopay(HttpContext.Current.Session("HoCode").ToString(), hidScCode.Value, hidITCODE.Value)
                ' A copay percent already in hidCoparPer is kept when Val reads it as above 0, for
                ' example "12.5". Otherwise, for example "" or "0", SMN_IPCOPAYPER from the scheme
                ' row is used and stored back in hidCoparPer.
                If dtCopay.Rows.Count > 0 Then
                    If Val(hidCoparPer.Value) > 0 Then
                        hidScheme.Value = dtCopay.Rows(0).Item("sc_status").ToString
                        ' The last control of RptMedicine is taken as the footer row, and each
                        ' input is found from that row's first child.
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtcopayment"), HtmlInputText).Disabled = False
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Disabled = False
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Value = hidCoparPer.Value

                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidFootScheme"), HtmlInputHidden).Value = hidScheme.Value
                    Else
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtcopayment"), HtmlInputText).Disabled = False
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Disabled = False

                        hidCoparPer.Value = dtCopay.Rows(0).Item("SMN_IPCOPAYPER").ToString

                        hidScheme.Value = dtCopay.Rows(0).Item("sc_status").ToString
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Value = dtCopay.Rows(0).Item("SMN_IPCOPAYPER").ToString
                        CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidFootScheme"), HtmlInputHidden).Value = dtCopay.Rows(0).Item("sc_status").ToString
                    End If
                    'Set the filed setting from Sch MasterTable 
                    CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtDiscountPer"), HtmlInputText).Value = FormatNumber(IIf(dtCopay.Rows(0).Item("DISPER").ToString <> "", dtCopay.Rows(0).Item("DISPER").ToString, "0"), decimalCount)

                Else
                    ' No copay row for the scheme and item: the copay inputs are disabled, the
                    ' scheme status becomes "N" and the percent becomes "0.00".
                    CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtcopayment"), HtmlInputText).Disabled = True
                    CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Disabled = True
                    hidScheme.Value = "N"
                    hidCoparPer.Value = "0.00"
                    CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidFootScheme"), HtmlInputHidden).Value = hidScheme.Value
                End If
            Else
                ' No scheme code: the same reset as above, and the footer percent input is also
                ' set to "0.00".
                hidScheme.Value = "N"
                hidCoparPer.Value = "0.00"
                CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtcopayment"), HtmlInputText).Disabled = True
                CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Disabled = True
                CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidFootScheme"), HtmlInputHidden).Value = hidScheme.Value
                CType(RptMedicine.Controls.Item(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCoper"), HtmlInputText).Value = hidCoparPer.Value
            End If

            ' After either path the quantity box gets focus and the add button is re-enabled. The
            ' catch block re-enables the add button too, so the button never stays disabled after
            ' a failure here.
            _genFun.RunScript(Me, "$('#RptMedicine_TxtQty').focus();$('#RptMedicine_imgAdd').removeAttr('disabled');", False)
            _genFun.RunScript(Me, "ValidateBreakable();", False)
        Catch ex As Exception
            _genFun.RunScript(Me, "$('#RptMedicine_imgAdd').removeAttr('disabled');", False)
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub
    ''' <summary>
    ''' Binds RptMedicine: the footer's copay inputs are enabled only when the patient has an
    ''' insurance serial or a scheme code.
    ''' </summary>
    Protected Sub RptMedicine_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptMedicine.ItemDataBound
        Dim ucode As String
        If e.Item.ItemType = ListItemType.Footer Then
            If (Not hidins_slno.Value = "") Or (Not hidScCode.Value = "") Then
                CType(e.Item.FindControl("txtCoper"), HtmlInputText).Disabled = False
                CType(e.Item.FindControl("txtcopayment"), HtmlInputText).Disabled = False
            Else
                CType(e.Item.FindControl("txtCoper"), HtmlInputText).Disabled = True
                CType(e.Item.FindControl("txtcopayment"), HtmlInputText).Disabled = True
            End If
        End If
        If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
            'Added for AE Diag not to Delete Items
            If CDbl(CType(e.Item.FindControl("hdnRemoved"), HtmlInputHidden).Value) = 1 Then
                e.Item.Visible = False
            End If

            If Request("EntryFrom") = "CA" Then
                ucode = Session("CAPHOuCode")
            Else
                ucode = Session("OutletCode")
            End If

            ' A row whose trimmed outlet code is set and differs from the current outlet loses its
            ' edit and delete images. DisableItems is also called on the client for each such row.
            If CType(e.Item.FindControl("hdnOuCode"), HtmlInputHidden).Value.Trim() <> "" And CType(e.Item.FindControl("hdnOuCode"), HtmlInputHidden).Value <> ucode Then
                CType(e.Item.FindControl("ImgDelete"), Image).Visible = False
                CType(e.Item.FindControl("imgEdit"), Image).Visible = False
                _genFun.RunScript(Me, "DisableItems();", True)
            End If

        End If

    End Sub
    ''' <summary>
    ''' Order matters: FillPatientInfo fills the hidden patient fields and the issue number before
    ''' the repeaters are filled. An empty issue number means the outlet has no counter row. If the
    ''' patient is not found, FillPatientInfo stops early but both repeaters are still filled.
    ''' </summary>
    Protected Sub HdnPatSearch_ServerClick(sender As Object, e As EventArgs) Handles HdnPatSearch.ServerClick
        _genFun.RunScript(Me, " $('#divDictionary').hide();", True)
        FillPatientInfo()
        If Div_Issue_Number.InnerText = "" Then
            _genFun.RunScript(Me, "ShowError('Error','Set Counter for Outlet');", False)
        End If
        FillRepeater()
        FillBatchRepeater()
        Dim SettingBll As New SettingsBLL
        Dim HospitalSettings As HospitalSettingsDto = SettingBll.GetHospitalSettings()
        ' decimalCount is set again here from the hospital settings so the client copy in
        ' hdndecimalcount matches it.
        decimalCount = HospitalSettings.HospitalDecimal

        hdndecimalcount.Value = decimalCount

    End Sub

    ''' <summary>
    ''' Loads the admission of Request("IpNo"), or from the main menu the latest one of the patient
    ''' number in txtPatNo, with the issue number the outlet's counter gives next.
    ''' </summary>
    Private Sub FillPatientInfo()
        Dim dt As DataTable
        ' From the main menu the search uses the typed patient number; otherwise it uses the IpNo
        ' query value.
        If Request("MenuFrom") = "MM" Then
            dt = New IPConsultBLL().Get_IPPatientDetails("", txtPatNo.Value.Trim())
        Else
            dt = New IPConsultBLL().Get_IPPatientDetails(Request("IpNo"), "")
        End If
        If dt.Rows.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Patient not found');", False)
            Exit Sub
        End If
        ' Only the first returned row is used.
        Dim row As DataRow = dt.Rows(0)
        Dim admitDate As Date = row("ADMIT_DATE")
        Div_Patient_Name.InnerText = row("PT_NAME")
        divLbl_IpNo.InnerText = row("IP_NO")
        divLbl_AdmitDate.InnerText = admitDate.ToString("dd/MM/yyyy hh:mm tt", CultureInfo.InvariantCulture)
        divLbl_NursingStation.InnerText = row("NURSING_STATION")
        divLbl_RoomType.InnerText = row("ROOM_TYPE")
        Div_Room.InnerText = row("ROOM")
        divLbl_BedNo.InnerText = row("BED_NO")
        txtPatNo.Value = row("PT_NO")
        hidPatNum.Value = row("PT_NO")
        hdnouIpno.Value = row("IP_NO")
        hidIpNo.Value = row("IP_NO")
        hidSaCode.Value = row("SA_CODE")
        hidInhouse.Value = row("INHOUSE")
        hidPtCode.Value = row("PT_CODE")
        hidPtcSex.Value = row("PTC_SEX")
        hidAddress1.Value = row("ADDRESS1")
        hidAddress2.Value = row("ADDRESS2")
        hidpatName.Value = row("PT_NAME")
        hidCuCode.Value = row("CU_CODE")
        hidScCode.Value = row("SC_CODE")
        hidins_slno.Value = row("INS_SLNO")
        hidPatBedCode.Value = row("BD_CODE")
        hidPatDoCode.Value = row("DO_CODE")
        HidDocCode.Value = row("DO_CODE")
        txtDoc.Value = row("DO_NAME")
        hidVscSlno.Value = row("VSC_SLNO")
        hdnAdmitdate.Value = admitDate.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        ' The insurance box is checked exactly when INS_SLNO is non-empty.
        ChkInsurance.Checked = row("INS_SLNO") <> ""
        txtinsch.Value = row("SC_NAME")
        lblscheme.InnerText = row("SC_NAME")
        TxtCustomer.Value = row("CU_CODE")
        Dim outlet As String = If(Request("EntryFrom") = "CA", Session("CAPHOuCode"), Session("OutletCode"))
        Dim counter As DataTable = _issuetoPatBll.GetIssueCounter(outlet)
        ' An outlet without a counter row leaves the issue number empty, which
        ' HdnPatSearch_ServerClick reports.
        Div_Issue_Number.InnerText = If(counter.Rows.Count > 0, counter.Rows(0)("ISSUE_NO"), "")
        txtissueDate.Value = Date.Now.ToString("dd/MM/yyyy hh:mm:ss tt", CultureInfo.InvariantCulture)
        Dim search As New NSPatientSearchBLL()
        HidCrLmtPntNo.Value = search.GetDiscountLimitNo(row("PT_NO"))
        ' With no discount-limit number the balance stays Nothing. In Visual Basic, comparing a
        ' string with Nothing treats Nothing as "", so the message shows only for a non-empty
        ' balance other than "0".
        Dim balance As String = If(HidCrLmtPntNo.Value = "", Nothing, search.GetAvailableDiscountBalance(HidCrLmtPntNo.Value))
        CreditLimtMsg.Visible = balance <> Nothing AndAlso balance <> "0"
        CreditLimtMsg.InnerHtml = If(CreditLimtMsg.Visible, balance, "")
        CheckIPCreditLimit()
    End Sub

    ''' <summary>
    ''' Asks ServiceEntryBLL.CreditLimit about the admission in the IpNo query value and reads the
    ''' result as comma-separated fields. A first field of "Y" hides the save button unless Mode is
    ''' "E". The fourth field goes to lblCreditLimt. For example, "Y,a,b,Over limit" with Mode ""
    ''' hides save and shows "Over limit".
    ''' </summary>
    Protected Sub CheckIPCreditLimit(Optional Mode As String = "")
        Dim _objBLL As New ServiceEntryBLL
        Dim strErrMessage As String = ""
        Try
            strErrMessage = _objBLL.CreditLimit("I", Request.QueryString("IpNo"), hidins_slno.Value, Session("HoCode").ToString.Trim, 0, 0)
            If Not IsNothing(strErrMessage) Then
                If strErrMessage.Length > 0 Then
                    lblCreditLimt.InnerText = ""
                    lblCreditLimtBal.InnerText = ""
                    ' A result with fewer than four fields raises an error at the index below; the
                    ' catch logs it, and the labels have already been cleared.
                    Dim strErrMessagearr() As String = strErrMessage.Split(",")

                    If strErrMessagearr(0) = "Y" Then
                        If Mode.Length > 0 Then
                            If Not Mode = "E" Then
                                btSave.Visible = False
                            Else
                                btSave.Visible = True
                            End If
                        Else
                            btSave.Visible = False
                        End If
                    End If
                    lblCreditLimt.InnerText = strErrMessagearr(3)
                End If
            End If

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try

    End Sub

    ''' <summary>
    ''' When the client has set hdnActionState to "ContinueSave", a script clicks btSave again, so
    ''' the save runs on a new postback.
    ''' </summary>
    Protected Sub MsgButton_Click(sender As Object, e As EventArgs) Handles MsgButton.Click
        Try
            If hdnActionState.Value = "ContinueSave" Then
                _genFun.RunScript(Me, "$('#btSave').trigger('click');", True)
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Binds the list of earlier entries: a row whose trimmed outlet code is set and differs from
    ''' the current outlet loses only its delete image; view stays available.
    ''' </summary>
    Protected Sub RptMasterData_ItemDataBound(sender As Object, e As RepeaterItemEventArgs) Handles RptMasterData.ItemDataBound
        Try
            If e.Item.ItemType = ListItemType.Item Or e.Item.ItemType = ListItemType.AlternatingItem Then
                Dim ucode As String
                If Request("EntryFrom") = "CA" Then
                    ucode = Session("CAPHOuCode")
                Else
                    ucode = Session("OutletCode")
                End If

                If CType(e.Item.FindControl("hidOuCode"), HtmlInputHidden).Value.Trim() <> "" And CType(e.Item.FindControl("hidOuCode"), HtmlInputHidden).Value <> ucode Then
                    CType(e.Item.FindControl("imgDelete"), Image).Visible = False
                End If
            End If
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")

        End Try
    End Sub

End Class
