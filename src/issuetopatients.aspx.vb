' Code-behind for a page that issues medicines to patients. It checks the entry form, resets it,
' and lists a patient's earlier issues. ValidatePage runs its checks in a fixed order and stops at
' the first one that fails, reporting it through a client-side ShowError call sent by
' _genFun.RunScript. ClearAllElements resets the totals and hidden state through ClearElements,
' then rebinds the medicine and batch repeaters to empty tables. FillMasterRepeater picks the
' inpatient number, outlet and patient filter from the query string, session and hidden fields,
' then binds the table it gets back.
Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.IO
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Reflection
Imports System.Web
Imports System.Web.Script.Serialization

Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    Protected WithEvents hidPatNum As HtmlInputHidden
    Protected WithEvents hidRemovedMode As HtmlInputHidden
    Protected WithEvents txtdiscount As HtmlInputText
    Protected WithEvents RptMedicine As Repeater
    Protected WithEvents RptMasterData As Repeater

    ''' <summary>
    ''' Returns False at the first failed check, after showing a message and usually focusing the
    ''' offending field. It returns True only when every check passes, so later checks can rely on
    ''' the earlier ones having passed.
    ''' </summary>
    Private Function ValidatePage() As Boolean
        'Validate Patient Number and Selected Patient ID
        If (Request("MenuFrom") = "MM") Then
            ' The patient checks run only when MenuFrom is "MM". hidPatNum holds the number whose
            ' data was loaded, so a typed number that differs means the loaded data belongs to
            ' another patient.
            If (txtPatNo.Value = "") Then
                _genFun.RunScript(Me, "ShowError('Warning','Enter Patient no.');")
                txtPatNo.Focus()
                Return False
            End If

            Dim sPatientNo As String = txtPatNo.Value.Trim
            Dim hiddenPatNum As String = hidPatNum.Value.Trim

            If (sPatientNo <> hiddenPatNum) Then
                _genFun.RunScript(Me, "ShowError('Warning','Patient Id and Patient Data do not match');")
                ' Raises txtPatNo's change event on the client so its handler runs again for the
                ' typed number.
                _genFun.RunScript(Me, "$('#txtPatNo').change();")
                Return False
            End If
        End If


        'Validate Issue Time : Issue time cannot be less than admintime and more than current time
        Dim dPatAdmitDt As DateTime
        ' Both dates are parsed with the same day-first, 12-hour format with an AM/PM marker, so
        ' the comparisons below work on like values.
        _genFun.ConvertToDate(hdnAdmitdate.Value, dPatAdmitDt, "dd/MM/yyyy hh:mm:ss tt")

        Dim dIssueDate As DateTime

        _genFun.ConvertToDate(txtissueDate.Value, dIssueDate, "dd/MM/yyyy hh:mm:ss tt")

        ' Compare returning 0 means an issue time equal to the admit time is rejected too, not
        ' only an earlier one.
        If Date.Compare(dIssueDate, dPatAdmitDt) <= 0 Then
            _genFun.RunScript(Me, "ShowError('Error','Issue date cannot be less than admit date');")
            Return False
        ElseIf Date.Compare(dIssueDate, DateTime.Now) > 0 Then
            _genFun.RunScript(Me, "ShowError('Error','Issue date cannot be greater than current date');")
            Return False
        End If

        ' An empty issue number is reported as a missing outlet counter, the same message used for
        ' the hidPC_CNTRCODE check further down.
        If Div_Issue_Number.InnerText = "" Then
            _genFun.RunScript(Me, "ShowError('Error','Set Counter for Outlet');")
            Return False
        End If

        If (HidDocCode.Value = "") Then
            _genFun.RunScript(Me, "ShowError('Warning','Please Select a Doctor');")
            txtDoc.Focus()
            Return False
        End If

        'validate person issued
        If (String.IsNullOrEmpty(txtIssuedBy.Value)) Then
            _genFun.RunScript(Me, "ShowError('Warning','Please add issued by ');")
            txtIssuedBy.Focus()
            Return False
        End If

        ' Val reads the leading number of the text, so "12.50" or "12.50x" gives 12.5 and
        ' non-numeric text gives 0. With a discount of 15.00, a blank authority and hdnAuthorMand
        ' "Y", the entry is blocked.
        If String.IsNullOrEmpty(txtDisAuthority.Value) And Val(txtdiscount.Value) > 0 And hdnAuthorMand.Value = "Y" Then
            _genFun.RunScript(Me, "ShowError('Warning','Discount authority cannot be blank');")
            txtDisAuthority.Focus()
            Return False
        End If

        'validate discount authority
        If txtDisAuthority.Value <> "" And hidDisAuth.Value = "" Then
            _genFun.RunScript(Me, "ShowError('Warning','Select a valid discount authority');")
            txtDisAuthority.Focus()
            Return False
        End If

        ' The category rule mirrors the authority rule: it is mandatory only when a positive
        ' discount exists and hdnCategMand is "Y".
        If String.IsNullOrEmpty(txtDisCateg.Value) And Val(txtdiscount.Value) > 0 And hdnCategMand.Value = "Y" Then
            _genFun.RunScript(Me, "ShowError('Warning','Discount category cannot be blank');")
            txtDisCateg.Focus()
            Return False
        End If

        'validate discount category
        If txtDisCateg.Value <> "" And hdnDisCategCode.Value = "" Then
            _genFun.RunScript(Me, "ShowError('Warning','Select a valid discount category');")
            txtDisCateg.Focus()
            Return False
        End If

        If (hidPC_CNTRCODE.Value = "") Then
            _genFun.RunScript(Me, "ShowError('Warning','Set Counter for Outlet');")
            txtIssuedBy.Focus()
            Return False
        End If


        ' With no item rows, the repeater holds only its header and footer, so its last control is
        ' the footer. The footer's entry row supplies txtMedName to focus.
        If RptMedicine.Items.Count = 0 Then
            _genFun.RunScript(Me, "ShowError('Warning','Please Add a Medicine');")
            Dim txtMedName As HtmlInputText = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText)
            txtMedName.Focus()
            Return False
        End If
        Return True

    End Function

    ''' <summary>
    ''' hidRemovedMode is cleared first, then the totals and hidden state are reset, and only then
    ''' are both repeaters rebound to empty tables.
    ''' </summary>
    Public Sub ClearAllElements()
        hidRemovedMode.Value = ""
        ClearElements()
        FillRepeater()
        FillBatchRepeater()

    End Sub


    ''' <summary>
    ''' Binds RptMedicine to no rows, with the columns its item template binds, so that its header
    ''' and entry footer render.
    ''' </summary>
    Private Sub FillRepeater()
        Dim dt As New DataTable()
        For Each column As String In {"Slno", "MedDesc", "MedCode", "Qty", "Loose", "Removed", "Breakable", "BreakableQty", "Discount", "DiscountPer",
                                      "Coper", "CopayAmt", "Stockable", "BatchRqd", "TotalAmount", "MedTax", "MedCess", "BmcSlno", "DocType", "ItemSlno",
                                      "DocNo", "ItemRefund", "Scheme", "GST", "TaxDesc", "TaxPer", "Cessper", "TaxAmount", "PatPayTax", "CusPayTax",
                                      "CessCh", "CessCr", "TaxCode", "ActTaxcode", "CessAmount", "ou_code"}
            dt.Columns.Add(column)
        Next
        ' Binding zero rows creates only the header and footer templates, which leaves the entry
        ' footer ready for a new medicine.
        RptMedicine.DataSource = dt
        RptMedicine.DataBind()
    End Sub

    ''' <summary>Empties the batch list.</summary>
    Private Sub FillBatchRepeater()
        Dim dt As New DataTable()
        For Each column As String In {"MedCode", "BatchCode", "BExpDate", "BQty", "BActQty", "BLoose", "BDisc", "BType", "BMrp", "BOrgMrp", "BAmount",
                                      "BPRate", "BPurType", "BMrpType", "BStrip", "BStockable", "BBatchRod", "BQoH", "BSUCode", "BItnPack", "BTxCode",
                                      "BActTxCode", "BTxSlaper", "BCessper", "BDocDt", "BDocNo", "BDocType", "BItcSlno", "BActLoose", "TaxAmountVal",
                                      "CessAmountVal"}
            dt.Columns.Add(column)
        Next
        RptBatchDet.DataSource = dt
        RptBatchDet.DataBind()
    End Sub

    ''' <summary>
    ''' Clears the entry: the totals and what they were before an edit, the modes, the earlier
    ''' issue's numbers, the discount authority and category; the patient stays.
    ''' </summary>
    Private Sub ClearElements()
        ' Totals reset to the text "0.00" rather than to empty strings.
        For Each total As HtmlInputText In {txtgrosssales, txtdiscount, txtnetsales, txtsalestax, txtcess, txtfinalamt, txtnoninsured, txtcopayment,
                                            txtpatpayable, txtcredit, PatPayTax, CusPayTax, txtCessCh, txtCessCr, totPatPayAmount, totCusPayAmount}
            total.Value = "0.00"
        Next
        For Each field As HtmlInputHidden In {hidPrevGross, hidPrevDiscount, hidPrevSaletax, hdnMode, hdnActionState, hidprevReqNo, hidPrevBmNo, hidDisAuth,
                                              hdnDisCategCode, hidEditTax, hidEditCess}
            field.Value = ""
        Next
        ' The visible authority and category text is cleared along with hidDisAuth and
        ' hdnDisCategCode. Otherwise ValidatePage's check for text without a code would fail on
        ' the next entry.
        txtDisAuthority.Value = ""
        txtDisCateg.Value = ""
    End Sub

    ''' <summary>
    ''' An empty message clears and hides divMessage. Any other message is shown and, unless
    ''' bAutoHide is False, fades out after a 6000 ms delay.
    ''' </summary>
    Private Sub ShowMessage(ByVal sMessage As String, Optional ByVal bAutoHide As Boolean = True)

        Dim js As String

        If sMessage = "" Then
            js = "$('#divMessage').html('').hide();"
        Else
            js = "$('#divMessage').html('" & sMessage & "');$('#divMessage').show();"
            If bAutoHide Then
                js = js & "$('#divMessage').delay(6000).fadeOut('slow');"
            End If
        End If

        _genFun.RunScript(Me, js)

    End Sub


    'Fill Patients issue details
    Public Sub FillMasterRepeater()
        ' This empty table with the listed columns is what gets bound if the lookup below throws,
        ' because the Catch only logs the error.
        Dim dt As New DataTable()
        dt.Columns.Add("Slno")
        dt.Columns.Add("ReqNo")
        dt.Columns.Add("IssueNo")
        dt.Columns.Add("PatientName")
        dt.Columns.Add("IpNumber")
        dt.Columns.Add("RequestDate")
        dt.Columns.Add("Ou_Code")


        ' Len of a missing query value is 0 in VB, so an absent ShowAlloutlet keeps "N".
        Dim shwAllOutlet As String = "N"
        Try

            If Len(Request("ShowAlloutlet")) > 0 Then
                shwAllOutlet = Request("ShowAlloutlet")
            End If
            ' CA entry passes an empty inpatient number with the CAPHOuCode outlet, and its two
            ' MenuFrom branches make the same call. Elsewhere MenuFrom "MM" takes the inpatient
            ' number from hdnouIpno, otherwise from the IpNo query value. Only CA and TH filter by
            ' hidPatNum.
            If Request("EntryFrom") = "CA" Then
                If Request("MenuFrom") = "MM" Then
                    dt = _issuetoPatBll.GetMasterData("", Session("CAPHOuCode"), shwAllOutlet, hidPatNum.Value)
                Else
                    dt = _issuetoPatBll.GetMasterData("", Session("CAPHOuCode"), shwAllOutlet, hidPatNum.Value)
                End If
            ElseIf Request("CModule") = "TH" Then

                If Request("MenuFrom") = "MM" Then
                    dt = _issuetoPatBll.GetMasterData(hdnouIpno.Value, Session("OutletCode"), shwAllOutlet, hidPatNum.Value)
                Else
                    dt = _issuetoPatBll.GetMasterData(Request("IpNo"), Session("OutletCode"), shwAllOutlet, hidPatNum.Value)
                End If
            ElseIf Request("MenuFrom") = "MM" Then
                dt = _issuetoPatBll.GetMasterData(hdnouIpno.Value, Session("OutletCode"), shwAllOutlet, "")
            Else
                dt = _issuetoPatBll.GetMasterData(Request("IpNo"), Session("OutletCode"), shwAllOutlet, "")
            End If


        Catch ex As Exception
            ' Logs the method name, the exception message and the raw request URL, then continues
            ' to binding.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , " & _
                        "Exception: " & ex.Message & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
        ' dt is either the lookup's result or the empty default built above.
        RptMasterData.DataSource = dt
        RptMasterData.DataBind()
    End Sub

End Class
