Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Partial Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Holds "Y" when the tax total in GetAmount is truncated and then nudged up to an even last
    ''' digit; any other value rounds it instead.
    ''' </summary>
    Dim gstExist As String
    ''' <summary>
    ''' Holds "Y" when GetAmount takes each slab's tax and cess on the amount less its discount; any
    ''' other value uses the gross amount.
    ''' </summary>
    Dim gstNetTax As String
    ''' <summary>
    ''' Holds "V" or "Y" when tax and cess come from each row's patient and customer tax fields
    ''' rather than from the slab totals; "Y" truncates the shown sales tax where "V" rounds it.
    ''' </summary>
    Protected WithEvents hidMhcGst As System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents txtnetsales As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtcess As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtsalestax As System.Web.UI.HtmlControls.HtmlInputText
    Protected WithEvents txtfinalamt As System.Web.UI.HtmlControls.HtmlInputText

    ''' <summary>
    ''' Resets the entry area for the newly chosen type. The entry elements are cleared and both
    ''' repeaters refilled before the type is read. Type "D" locks TxtSurType and clears both it and
    ''' hidSurCode; any other type unlocks TxtSurType and focuses it. Errors are logged and not
    ''' rethrown, so a failure part way leaves the page partly reset.
    ''' </summary>
    Protected Sub BtnRedraw_Click(ByVal sender As Object, ByVal e As EventArgs) Handles BtnRedraw.Click
        Try
            ClearElements()
            FillBatchRepeater()
            hdnMode.Value = ""
            FillRepeater()
            Dim strType As String = Seltype.Value
            Select Case strType
                Case "D"
                    TxtSurType.Attributes.Add("readonly", "readonly")
                    hidSurCode.Value = String.Empty
                    TxtSurType.Value = String.Empty
                Case Else
                    TxtSurType.Attributes.Remove("readonly")
                    TxtSurType.Focus()
            End Select
            ' Stores the type only after the steps above have run.
            hidTypeCode.Value = strType

        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")           'Insert the Log file
        End Try

    End Sub
    ''' <summary>
    ''' Totals the medicine rows that are not removed into the footer boxes. These are gross,
    ''' discount, net, copay, tax, cess, final, non-insured, patient-payable and credit. It then
    ''' enables or disables the discount authority and category inputs. Tax is built from the nested
    ''' slab rows unless hidMhcGst is "V" or "Y", in which case the per-row patient and customer tax
    ''' fields are used.
    ''' </summary>
    Private Sub GetAmount()
        Dim TotalAmount As Double
        Dim discount As Decimal
        Dim copayment As Decimal
        Dim copaypercent As Decimal
        Dim SchrateTax As Decimal
        Dim gstamt As Decimal
        Dim gstCessamt As Decimal
        Dim Taxamt As Decimal
        Dim CustPayTax As Decimal
        Dim PatientPayTax As Decimal
        Dim Cesscess As Decimal
        Dim CessCredit As Decimal
        Dim NetGross As Decimal
        Dim TotGross As Decimal
        Dim cusPayable As Decimal
        Dim AllDataRpt As Repeater
        Dim Noninsure As Decimal
        Dim Slabgst1 As Decimal
        Dim SlabgstCess1 As Decimal
        gstamt = 0
        gstCessamt = 0
        PatientPayTax = 0
        CustPayTax = 0
        Cesscess = 0
        CessCredit = 0
        NetGross = 0
        TotGross = 0
        Noninsure = 0
        Slabgst1 = 0
        SlabgstCess1 = 0
        copaypercent = 0
        Try
            For i = 0 To RptMedicine.Items.Count - 1
                ' A row whose hdnRemoved is 1 adds nothing to any total.
                If CDbl(DirectCast(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value) = 1 Then Continue For
                ' Blank amount, discount and copay fields are written back as a formatted zero, so
                ' the CDbl reads further down convert them.
                If CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value = "" Then
                    CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value = FormatNumber(0, decimalCount)
                End If
                If String.IsNullOrEmpty(CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value) = True Then
                    CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value = FormatNumber(0, decimalCount)
                End If
                If String.IsNullOrEmpty(CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value) = True Then
                    CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value = FormatNumber(0, decimalCount)
                End If

                AllDataRpt = CType(RptMedicine.Items(i).FindControl("RptAllData"), Repeater)
                ' Each nested row is one tax slab; a slab whose percent is blank or zero adds
                ' nothing.
                For cf = 0 To AllDataRpt.Items.Count - 1
                    If Not String.IsNullOrEmpty(CType(AllDataRpt.Items(cf).FindControl("hidATxSlaper"), HtmlInputHidden).Value) AndAlso Convert.ToDouble(CType(AllDataRpt.Items(cf).FindControl("hidATxSlaper"), HtmlInputHidden).Value) <> 0 Then
                        If gstNetTax = "Y" Then
                            Dim amount As Double = CType(AllDataRpt.Items(cf).FindControl("hidAAmount"), HtmlInputHidden).Value
                            Dim disc As Double = CType(AllDataRpt.Items(cf).FindControl("hidADisc"), HtmlInputHidden).Value
                            ' With amount 100, discount 10 and slab 12, the tax is (100 - 10) * 12
                            ' / 100 = 10.8. Val turns a blank cess percent into 0.
                            Slabgst1 = ((amount - disc) * CDbl(CType(AllDataRpt.Items(cf).FindControl("hidATxSlaper"), HtmlInputHidden).Value)) / 100
                            SlabgstCess1 = ((amount - disc) * Val(CType(AllDataRpt.Items(cf).FindControl("hidACessper"), HtmlInputHidden).Value)) / 100
                        Else
                            ' With amount 100 and slab 12, the tax is 100 * 0.12 = 12, and the
                            ' discount is ignored.
                            Slabgst1 = (CDbl(CType(AllDataRpt.Items(cf).FindControl("hidAAmount"), HtmlInputHidden).Value) * (CDbl(CType(AllDataRpt.Items(cf).FindControl("hidATxSlaper"), HtmlInputHidden).Value) / 100))
                            SlabgstCess1 = ((CDbl(CType(AllDataRpt.Items(cf).FindControl("hidAAmount"), HtmlInputHidden).Value) * Val(CType(AllDataRpt.Items(cf).FindControl("hidACessper"), HtmlInputHidden).Value) / 100))
                        End If
                        ' Each slab is rounded before it is added. gstamt and gstCessamt keep
                        ' running across all medicine rows, not per row.
                        gstamt += Math.Round(Slabgst1, decimalCount)
                        gstCessamt += Math.Round(SlabgstCess1, decimalCount)
                    End If
                Next

                ' This step runs once per medicine row, on the running total. With 2 decimals,
                ' 10.857 is truncated to 10.85; 1085 is odd, so one unit is added to give 10.86.
                ' By contrast, 10.843 becomes 10.84 and stays there.
                If gstExist = "Y" Then
                    gstamt = Math.Truncate(gstamt * CDec(10 ^ decimalCount)) / (10 ^ decimalCount)
                    If gstamt * CDec(10 ^ decimalCount) Mod 2 <> 0 Then gstamt += 1 / (10 ^ decimalCount)
                Else
                    gstamt = Math.Round(gstamt, decimalCount)
                End If

                ' In these modes the patient tax gets the same truncate-and-even step on its
                ' running total. Customer tax and both cess parts are summed plainly. gstCessamt
                ' is replaced by charge cess plus credit cess, so the slab cess sum is dropped.
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    PatientPayTax = CDbl(PatientPayTax) + CDbl(CType(RptMedicine.Items(i).FindControl("hidPatPayTax"), HtmlInputHidden).Value)
                    PatientPayTax = Math.Truncate(PatientPayTax * CDec(10 ^ decimalCount)) / (10 ^ decimalCount)
                    If PatientPayTax * CDec(10 ^ decimalCount) Mod 2 <> 0 Then PatientPayTax += 1 / (10 ^ decimalCount)
                    CustPayTax = CDbl(CustPayTax) + CDbl(CType(RptMedicine.Items(i).FindControl("hidCusPayTax"), HtmlInputHidden).Value)
                    Cesscess = Cesscess + CDbl(CType(RptMedicine.Items(i).FindControl("hidCessCh"), HtmlInputHidden).Value)
                    CessCredit = CessCredit + CDbl(CType(RptMedicine.Items(i).FindControl("hidCessCr"), HtmlInputHidden).Value)
                    Taxamt = CustPayTax + PatientPayTax
                    gstCessamt = Cesscess + CessCredit
                End If
                ' Gross and discount are added as read. Net adds each row's amount less its
                ' discount.
                TotalAmount += CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value
                discount += CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value
                NetGross += CDbl(CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value) - CDbl(CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value)
                copayment += CDbl(CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value)
                copaypercent += CDbl(CType(RptMedicine.Items(i).FindControl("hidCoper"), HtmlInputHidden).Value)
                ' In mode "E", each row's stored tax and cess are added on top of the slab
                ' figures.
                If Me.hidRemovedMode.Value = "E" Then
                    gstamt = gstamt + CDbl(CType(RptMedicine.Items(i).FindControl("hidMedTax"), HtmlInputHidden).Value)
                    gstCessamt = gstCessamt + CDbl(CType(RptMedicine.Items(i).FindControl("hidMedCess"), HtmlInputHidden).Value)
                End If
                ' A row with hidScheme "N" counts toward the non-insured amount as its copay plus
                ' its net amount.
                If CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value = "N" Then
                    Noninsure = Noninsure + CDbl(CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value) + (CDbl(CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value) - CDbl(CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value))
                End If
            Next
            ' These four boxes get the sums unrounded; SetDecimal at the end runs on the client.
            txtgrosssales.Value = TotalAmount
            txtdiscount.Value = discount
            txtnetsales.Value = NetGross
            txtcopayment.Value = copayment
            ' With a tax of 10.859 and 2 decimals, "Y" shows 10.85 and "V" shows 10.86.
            If hidMhcGst.Value = "Y" Then
                txtsalestax.Value = Math.Truncate(Taxamt * (10 ^ decimalCount)) / (10 ^ decimalCount)
            ElseIf hidMhcGst.Value = "V" Then
                txtsalestax.Value = Math.Round(Taxamt, decimalCount)
            Else
                txtsalestax.Value = Math.Round(gstamt, decimalCount)
            End If
            txtcess.Value = Math.Round(gstCessamt, decimalCount)
            ' TotGross always uses the slab or stored gstamt whatever the mode; it is used only
            ' for the credit figures below.
            TotGross = NetGross + Math.Round(gstamt, decimalCount) + Math.Round(gstCessamt, decimalCount)
            ' The final amount is built from the tax and cess just written to the boxes, read back
            ' as numbers.
            txtfinalamt.Value = Math.Round(NetGross + txtsalestax.Value + txtcess.Value, decimalCount)
            ' The insured path applies when insurance is ticked or a scheme code is set.
            If ChkInsurance.Checked = True Or hidScCode.Value <> "" Then
                txtnoninsured.Value = Noninsure
                txtpatpayable.Value = CDbl(txtnoninsured.Value) + CDbl(txtcopayment.Value)
                ' This line replaces the value set on the line above with the rounded copay plus
                ' non-insured sum.
                txtpatpayable.Value = Math.Round(copayment + Noninsure, decimalCount)
                txtcopayment.Value = Math.Round(copayment, decimalCount)
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    ' This replaces the tax shown at 267, so in "Y" mode the insured path shows
                    ' the rounded tax, not the truncated one.
                    txtsalestax.Value = Math.Round(Taxamt, decimalCount)
                Else
                    txtsalestax.Value = Math.Round(gstamt, decimalCount)
                End If
                txtcess.Value = Math.Round(gstCessamt, decimalCount)
                txtfinalamt.Value = CDbl(NetGross) + CDbl(txtsalestax.Value) + CDbl(txtcess.Value)
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    ' In "V" and "Y" modes the credit excludes tax and cess. For example, TotGross
                    ' 118, copay 10 and non-insured 20 give 88; less tax 12 and cess 6, that
                    ' leaves 70.
                    cusPayable = Math.Round(TotGross - CDbl(txtcopayment.Value) - CDbl(Noninsure) - CDbl(SchrateTax), decimalCount)
                    txtcredit.Value = cusPayable - (gstamt + gstCessamt)
                Else
                    txtcredit.Value = Math.Round(TotGross - CDbl(txtcopayment.Value) - CDbl(Noninsure) - CDbl(SchrateTax), decimalCount)
                End If
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    ' These boxes split tax and totals between the customer and the patient. The
                    ' customer total is its payable plus its own tax less gstamt.
                    CusPayTax.Value = CustPayTax
                    PatPayTax.Value = PatientPayTax
                    txtCessCh.Value = Cesscess
                    txtCessCr.Value = CessCredit
                    totCusPayAmount.Value = (cusPayable + CustPayTax) - gstamt
                    totPatPayAmount.Value = Math.Round(copayment + Noninsure + PatientPayTax + Cesscess, decimalCount)
                End If
            Else
                ' Without insurance or a scheme, the patient pays all of it: copay and credit are
                ' zero and non-insured is the net amount.
                txtcopayment.Value = "0"
                txtcredit.Value = "0"
                txtnoninsured.Value = NetGross
                txtpatpayable.Value = CDbl(txtnoninsured.Value) + CDbl(txtcopayment.Value)
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    PatPayTax.Value = CDbl(PatientPayTax)
                    txtCessCh.Value = Cesscess
                    totPatPayAmount.Value = CDbl(txtnoninsured.Value) + CDbl(txtcopayment.Value) + CDbl(PatientPayTax) + CDbl(Cesscess)
                End If
            End If
            ' Val reads the leading number of the discount box. Any discount above zero enables
            ' the authority and category inputs, and each is marked Mandatory when its hidden flag
            ' is "Y".
            If Val(txtdiscount.Value) > 0 Then
                _genFun.RunScript(Me, "$('#txtDisAuthority').removeAttr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').removeAttr('disabled', 'disabled');", True)
                'mandatory
                If hdnAuthorMand.Value = "Y" Then
                    _genFun.RunScript(Me, "$('#txtDisAuthority').addClass('Mandatory');", True)
                End If
                If hdnCategMand.Value = "Y" Then
                    _genFun.RunScript(Me, "$('#txtDisCateg').addClass('Mandatory');", True)
                End If
            Else
                ' With no discount, both inputs are disabled and lose the Mandatory mark.
                _genFun.RunScript(Me, "$('#txtDisAuthority').attr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').attr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisAuthority').removeClass('Mandatory');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').removeClass('Mandatory');", True)
            End If
            _genFun.RunScript(Me, "SetDecimal();", False)
        Catch ex As Exception
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")           'Insert the Log file
        End Try
    End Sub

    Protected Sub btDeleteBillDetl_ServerClick(sender As Object, e As EventArgs) Handles btDeleteBillDetl.ServerClick


        Dim ObjIpDis As New IPDischargeBLL
        ' A non-empty result from CheckDischarge means the patient is discharged, and the save is
        ' refused.
        Dim DisStatus As String = ObjIpDis.CheckDischarge(hidIpNo.Value)


        If DisStatus <> "" Then
            _genFun.RunScript(Me, "ShowError('Error','Patient Already Discharged');", True)
            Exit Sub
        Else
            SaveIssuetoPatient()
        End If

    End Sub

    Protected Sub LoadPatient_Click(sender As Object, e As EventArgs) Handles LoadPatient.Click
        'Load Patient Info Based on inpatient number 
        FillPatientInfo()

    End Sub


    ''' <summary>
    ''' The button's own text holds the view state. "View Previous" swaps to the list of earlier
    ''' issues, and "Back" returns to the entry grids.
    ''' </summary>
    Protected Sub BtnView_Click(sender As Object, e As EventArgs) Handles BtnView.Click
        If BtnView.Text = "View Previous" Then
            RptMasterData.Visible = True
            FillMasterRepeater()
            RptMedicine.Visible = False
            RptBatchDet.Visible = False
            BtnView.Text = "Back"
            hidData.Visible = False
            ' Users whose cancel right is "N" have the delete icons hidden on the client.
            If hdnCancelRight.Value = "N" Then
                _genFun.RunScript(Me, " $('.DelImage').css('display', 'none');", True)
            End If
        ElseIf BtnView.Text = "Back" Then
            hidData.Visible = True
            hidRemovedMode.Value = ""
            RptMasterData.Visible = False
            RptMedicine.Visible = True
            RptBatchDet.Visible = True
            BtnView.Text = "View Previous"
            If hidRemovedMode.Value = "E" Then
                _genFun.RunScript(Me, "DisableItems();", False)
                If hdnCancelRight.Value = "N" Then
                    _genFun.RunScript(Me, " $('.DelImage').css('display', 'none');", True)
                End If
            End If
        End If

    End Sub

End Class
