Imports Cylaza.Mediware.CAS.Core
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.IO
Imports System.Reflection
Imports Cylaza.Mediware.CAS.Domain
Imports System.Math

Partial Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Runs one of three flows, chosen by hidRemovedMode. An empty value saves a new issue bill
    ''' built from the medicine repeater. "R" deletes the whole earlier bill. "E" sends the rows
    ''' flagged as removed to be updated. Outcomes reach the user through browser scripts rather
    ''' than the returned string, and any exception is logged and shown in the Catch block.
    ''' </summary>
    Private Function SaveIssuetoPatient() As String
        Try
            ' An empty removed-mode marks a normal save; the "R" and "E" values are handled in the
            ' Else part at the end.
            If hidRemovedMode.Value = "" Then
                If ValidatePage() Then

                    ' The credit-limit check runs only on the first submit. When the user accepts
                    ' the "Q" confirmation below, hdnActionState is already "ContinueSave" on the
                    ' next postback, so the check is skipped and the save goes ahead.
                    If hdnActionState.Value <> "ContinueSave" Then
                        Dim beService As New ServiceEntryBLL
                        Dim strSplitAmt() As String
                        Dim strCreditStatus As String = ""

                        ' CreditLimit is called with "I", the IP number from the query string, the
                        ' insurance serial, the trimmed hospital code, the final amount and 0. The
                        ' reply is a comma-separated string: its first field is a flag and its
                        ' fourth field is the message shown to the user.
                        strCreditStatus = beService.CreditLimit("I", Request.QueryString("IpNo"), hidins_slno.Value, Session("HoCode").ToString.Trim, txtfinalamt.Value, 0)

                        ' For example, a reply such as "Q,a,b,Limit exceeded" splits into four
                        ' parts. Part 0 is "Q", which selects the branch, and part 3, "Limit
                        ' exceeded", is the text put in the dialog.
                        If Not (IsNothing(strCreditStatus)) And strCreditStatus.Length > 0 Then
                            strSplitAmt = strCreditStatus.Split(",")
                            If strSplitAmt.Length > 0 Then
                                ' "Y" is a hard stop: the warning is shown and Exit Function
                                ' leaves without building or saving anything.
                                If strSplitAmt(0) = "Y" Then
                                    _genFun.RunScript(Me, "ShowError('Warning','" & strSplitAmt(3) & "');", True)
                                    Exit Function
                                Else
                                    ' "Q" asks for confirmation and leaves without saving. Any
                                    ' other flag, or an empty reply, falls through to the save
                                    ' below.
                                    If strSplitAmt(0) = "Q" Then
                                        hdnActionState.Value = "ContinueSave"
                                        _genFun.RunScript(Me, "UserMsgBox('" & strSplitAmt(3) & "','Save Confirmation')", False)
                                        Exit Function
                                    End If
                                End If
                            End If
                        End If
                    End If

                    Dim strReturnValue As String
                    Dim blMaster As IPIssuetoPatientsDto
                    Dim masRows As List(Of IPIssuetoPatientsDto)
                    Dim mPcntAmt As Double
                    Dim dblOverAllocAmount As Double

                    ' The header DTO is filled from page fields here. Its gross, net and discount
                    ' amounts are replaced further down by sums over the detail rows.
                    blMaster = New IPIssuetoPatientsDto
                    masRows = New List(Of IPIssuetoPatientsDto)
                    dblOverAllocAmount = 0.0

                    blMaster.BD_CODE = hidPatBedCode.Value
                    blMaster.BM_NO = Div_Issue_Number.InnerText
                    ' A "CD" module or any VisitNo marks the bill as OP with tag "O"; everything
                    ' else is IP with tag "I". Each detail row repeats the same test for its own
                    ' tag.
                    If (Request("CModule")) = "CD" Or Request("VisitNo") <> "" Then
                        blMaster.BMC_IPOP = "OP"
                        blMaster.BMC_CACR = "O"
                    Else
                        blMaster.BMC_IPOP = "IP"
                        'bl.BMC_CACR is used as IP/OP Tagging code
                        blMaster.BMC_CACR = "I"
                    End If
                    blMaster.BMC_ISSUEDPERSON = txtIssuedBy.Value
                    ' When opened from the "MM" menu, the patient number comes from the text box;
                    ' otherwise it comes from the Pt_No request value.
                    If Request("MenuFrom") = "MM" Then
                        blMaster.PT_NO = txtPatNo.Value
                    Else
                        blMaster.PT_NO = Request("Pt_No").ToString
                    End If
                    blMaster.BMC_SURGERY = hidTypeCode.Value
                    blMaster.DO_CODE = HidDocCode.Value
                    blMaster.IP_NO = hidIpNo.Value
                    blMaster.SA_CODE = hidSaCode.Value
                    blMaster.HOC_PTNAME = hidpatName.Value
                    blMaster.CU_CODE = hidCuCode.Value
                    blMaster.SC_CODE = hidScCode.Value
                    ' EntryFrom "CA" takes the outlet from the CAPHOuCode session key, and any
                    ' other value takes OutletCode. The same choice is made for each detail row
                    ' and for the delete and update calls.
                    If Request("EntryFrom") = "CA" Then
                        blMaster.OU_CODE = Session("CAPHOuCode").ToString()
                    Else
                        blMaster.OU_CODE = Session("OutletCode").ToString()
                    End If
                    ' CDbl throws on an empty or non-numeric box, which sends control to the Catch
                    ' block. Val returns 0 for such text, so the fields read with Val never throw
                    ' here.
                    blMaster.BMN_GRAMT = CDec(CDbl(txtgrosssales.Value))
                    blMaster.BMN_NETAMT = CDec(Val(txtnetsales.Value))
                    blMaster.UserCode = Session("UserCode").ToString()
                    blMaster.BMN_DISAMT = CDec(Val(txtdiscount.Value))
                    blMaster.BMC_PATIENT = "N"
                    blMaster.RPN_PTPAYABLE = CDec(Val(txtpatpayable.Value))

                    ' Final patient payable depends on the mode. With GST flag "V" or "Y" it is
                    ' totPatPayAmount. With insurance ticked or a scheme code set it is the
                    ' payable alone. Otherwise tax and cess are added, for example 100 + 12 + 1 =
                    ' 113.
                    If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                        blMaster.RPN_FINALPTPAYABLE = CDec(CDbl(totPatPayAmount.Value))
                    Else
                        If (ChkInsurance.Checked) Or (hidScCode.Value <> "") Then
                            blMaster.RPN_FINALPTPAYABLE = CDec(CDbl(txtpatpayable.Value))
                        Else
                            blMaster.RPN_FINALPTPAYABLE = CDec(CDbl(txtpatpayable.Value) + CDbl(txtsalestax.Value) + CDbl(txtcess.Value))
                        End If
                    End If
                    _genFun.ConvertToDate(txtissueDate.Value, blMaster.BMD_DATE, "dd/MM/yyyy hh:mm:ss tt")
                    blMaster.SR_CODE = hidSurCode.Value
                    blMaster.BMC_CANCEL = "N"
                    blMaster.BMC_CLOSE = String.Empty
                    blMaster.BMN_OUTSTAND = 0
                    blMaster.BMN_CREDIT = Val(txtcredit.Value)
                    blMaster.BMN_CASH = 0
                    blMaster.RPN_TOTCOPAYMENT = Val(txtcopayment.Value)
                    blMaster.BMN_COLLECTED = 0
                    blMaster.BMN_BALANCE = 0
                    blMaster.BMN_ADJRECV = 0
                    blMaster.BMN_ADJPAID = 0
                    blMaster.MRC_SLNO = String.Empty
                    blMaster.BMD_CANDATE = Nothing
                    blMaster.DMC_SLNO = String.Empty
                    blMaster.PC_CNTRCODE = hidPC_CNTRCODE.Value
                    ' Discount authority and category are filled only when a positive discount was
                    ' entered; for no discount they keep the DTO's defaults.
                    If (Val(txtdiscount.Value) > 0) Then
                        blMaster.DA_CODE = hidDisAuth.Value
                        blMaster.DC_CODE = hdnDisCategCode.Value
                    End If
                    blMaster.BMN_CHEQUE = 0
                    blMaster.BMN_CARD = 0
                    blMaster.BMC_FINYEAR = 0
                    blMaster.INS_SLNO = hidins_slno.Value
                    blMaster.BMC_SLNO = ""
                    blMaster.BMC_PINHOUSE = hidInhouse.Value
                    blMaster.BMC_PTCODE = hidPtCode.Value
                    blMaster.PTC_SEX = hidPtcSex.Value.Trim
                    blMaster.BMC_MCHINE = _genFun.GetClientIPAddress()
                    blMaster.BMC_OSUSER = System.Environment.UserName
                    blMaster.BMC_MODULE = Request("Cmodule")
                    blMaster.BMC_LOADD1 = hidAddress1.Value.Replace("'", "''")
                    blMaster.BMC_LOADD2 = hidAddress2.Value.Replace("'", "''")
                    blMaster.MultiHospitalCode = Session("HoCode").ToString.Trim
                    blMaster.Vsc_Slno = IIf(hidVscSlno.Value = "", "", hidVscSlno.Value)
                    ' Header discount percent is discount × 100 / gross. For example, 25 off a
                    ' gross of 500 gives 5. With a gross of zero the division is skipped and
                    ' mPcntAmt stays 0.
                    If Val(txtgrosssales.Value) > 0 Then
                        mPcntAmt = (Val(txtdiscount.Value) * 100) / Val(txtgrosssales.Value)
                    End If
                    blMaster.BMN_DISPER = Math.Round(mPcntAmt, decimalCount)

                    ' These accumulators collect, across every saved batch row, the
                    ' patient-charged (Ch) and credited (Cr) GST splits, cess and CGST/SGST
                    ' totals; they feed the header after the loops.
                    Dim mCessCr As Double = 0.0
                    Dim mCessCh As Double = 0.0
                    Dim mCgst As Double = 0.0
                    Dim mSgst As Double = 0.0
                    Dim mTotTaxCh As Double = 0
                    Dim mTotTaxCr As Double = 0
                    Dim mSplittax1Amt As Double = 0.0
                    Dim mSplittax2Amt As Double = 0.0
                    Dim mSplittax3Amt As Double = 0.0
                    Dim mSplittax4Amt As Double = 0.0
                    Dim mCgstSplit As Double = 0

                    ' The outer loop walks medicine items. Items whose hdnRemoved equals 1 are
                    ' skipped here, while the "E" path below collects exactly those items. CDbl
                    ' throws if hdnRemoved is empty.
                    For i As Integer = 0 To RptMedicine.Items.Count - 1
                        If CDbl(CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value) <> 1 Then
                            Dim strDisc As String = ""
                            Dim strBreakable As String = ""
                            Dim strBreakableQty As String = ""
                            Dim strCopayPer As String = ""
                            Dim strScheme As String = ""
                            Dim strTaxcode As String = ""
                            Dim strTaxPer As String = ""
                            Dim strCessCode As String = ""
                            Dim strmhcGST As String = ""


                            ' These item-level values (discount, breakable data, copay percent,
                            ' scheme flag, tax and cess) are read once per item and shared by all
                            ' of its batch rows.
                            strDisc = CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value
                            strBreakable = CType(RptMedicine.Items(i).FindControl("hidBreakable"), HtmlInputHidden).Value
                            strBreakableQty = CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value
                            strCopayPer = CType(RptMedicine.Items(i).FindControl("hidCoper"), HtmlInputHidden).Value
                            strScheme = CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                            strTaxcode = CType(RptMedicine.Items(i).FindControl("hidTaxCode"), HtmlInputHidden).Value
                            strTaxPer = CType(RptMedicine.Items(i).FindControl("hidTaxPer"), HtmlInputHidden).Value
                            strCessCode = CType(RptMedicine.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                            strmhcGST = hidMhcGst.Value

                            ' Each item holds an inner repeater of batches, and every batch
                            ' becomes one detail DTO, so one item can yield several saved rows.
                            Dim rpBatch As Repeater = RptMedicine.Items(i).FindControl("RptAllData")

                            For k As Integer = 0 To rpBatch.Items.Count - 1
                                Dim bl As New IPIssuetoPatientsDto
                                bl.ITC_BATCHNO = CType(rpBatch.Items(k).FindControl("hidABatchNo"), HtmlInputHidden).Value
                                bl.BDN_QTY = CType(CType(rpBatch.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value, Integer)
                                ' An empty loose quantity is stored as "0".
                                bl.BDN_LOOSE = IIf((CType(rpBatch.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value) = "", "0", CType(rpBatch.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value)
                                bl.ITN_MRP = CDec(CDbl(CType(rpBatch.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value))
                                If Request("EntryFrom") = "CA" Then
                                    bl.OU_CODE = Session("CAPHOuCode").ToString()
                                Else
                                    bl.OU_CODE = Session("OutletCode").ToString()
                                End If
                                bl.BM_NO = Div_Issue_Number.InnerText
                                bl.IT_CODE = CType(rpBatch.Items(k).FindControl("hidAMedCode"), HtmlInputHidden).Value
                                bl.PC_CNTRCODE = hidPC_CNTRCODE.Value
                                _genFun.ConvertToDate(CType(rpBatch.Items(k).FindControl("hidAExpDate"), HtmlInputHidden).Value, bl.ITD_EXPDATE, "dd/MM/yyyy")
                                _genFun.ConvertToDate(txtissueDate.Value, bl.BMD_DATE, "dd/MM/yyyy hh:mm:ss tt")
                                If (Request("CModule")) = "CD" Or Request("VisitNo") <> "" Then
                                    bl.BMC_CACR = "O"
                                Else
                                    bl.BMC_CACR = "I"
                                End If
                                _genFun.ConvertToDate(CType(rpBatch.Items(k).FindControl("hidADocDt"), HtmlInputHidden).Value, bl.ITD_DOCDT, "dd/MM/yyyy")
                                bl.ITC_DOCTYPE = CType(rpBatch.Items(k).FindControl("hidADocType"), HtmlInputHidden).Value
                                bl.ITN_PRATE = CDec(Val(CType(rpBatch.Items(k).FindControl("hidAprate"), HtmlInputHidden).Value))
                                bl.ITN_STRIP = Val(CType(rpBatch.Items(k).FindControl("hidAStrip"), HtmlInputHidden).Value)
                                bl.BDC_CANCEL = "N"
                                bl.ITC_SLNO = CType(rpBatch.Items(k).FindControl("hidAItcSlno"), HtmlInputHidden).Value
                                bl.SU_CODE = CType(rpBatch.Items(k).FindControl("hidASUCode"), HtmlInputHidden).Value
                                bl.ITN_PACK = Val(CType(rpBatch.Items(k).FindControl("hidAItnPack"), HtmlInputHidden).Value)
                                ' In GST mode "V" or "Y" the tax comes from the item level, and it
                                ' becomes the nil tax code with zero rate and cess when
                                ' hfGSTTIpPatient is "N". Outside GST mode each batch carries its
                                ' own tax code, rate and cess.
                                If (strmhcGST = "V" Or strmhcGST = "Y") Then
                                    If (hfGSTTIpPatient.Value = "N") Then
                                        bl.TX_CODE = hdnmhcNillTaxCode.Value
                                        bl.TXN_SALPER = 0
                                        bl.Cessper = 0
                                    Else
                                        bl.TX_CODE = strTaxcode
                                        bl.TXN_SALPER = CDec(Val(strTaxPer))
                                        bl.Cessper = CDec(Val(strCessCode))
                                    End If

                                Else
                                    bl.TX_CODE = CType(rpBatch.Items(k).FindControl("hidATxCode"), HtmlInputHidden).Value
                                    bl.TXN_SALPER = CDec(CDbl(CType(rpBatch.Items(k).FindControl("hidATxSlaper"), HtmlInputHidden).Value))
                                    bl.Cessper = CDec(Val(CType(rpBatch.Items(k).FindControl("hidACessper"), HtmlInputHidden).Value))
                                End If
                                bl.ACTTX_CODE = CType(rpBatch.Items(k).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                                bl.ITC_DOCNO = CType(rpBatch.Items(k).FindControl("hidADocNo"), HtmlInputHidden).Value
                                bl.MCC_STOCKABLE = CType(rpBatch.Items(k).FindControl("hidAStockable"), HtmlInputHidden).Value
                                bl.MCC_BATCHRQD = CType(rpBatch.Items(k).FindControl("hidABatchRod"), HtmlInputHidden).Value
                                ' The page-level gstExist and gstNetTax flags are copied onto
                                ' every row. Below, BMC_TaxNet picks the tax base and BMC_GST
                                ' decides whether the CGST/SGST split is computed.
                                bl.BMC_GST = gstExist
                                bl.BMC_TaxNet = gstNetTax
                                ' Amounts are rounded to decimalCount before use, and net is total
                                ' minus discount. For example, with 2 decimals, a hidAAmount of
                                ' 200.456 and a discount of 10 give a total of 200.46 and an
                                ' amount of 190.46.
                                bl.BMN_DISAMT = CDec(Math.Round(Val(CType(rpBatch.Items(k).FindControl("hidADisc"), HtmlInputHidden).Value), decimalCount))
                                bl.BDN_TOTAMOUNT = Math.Round(CDec(CType(rpBatch.Items(k).FindControl("hidAAmount"), HtmlInputHidden).Value), decimalCount)
                                bl.BDN_AMOUNT = Math.Round(CDec(CType(rpBatch.Items(k).FindControl("hidAAmount"), HtmlInputHidden).Value), decimalCount) - bl.BMN_DISAMT
                                bl.ITC_PURTYPE = CType(rpBatch.Items(k).FindControl("hidAPurType"), HtmlInputHidden).Value
                                bl.ITC_MRPTYPE = CType(rpBatch.Items(k).FindControl("hidAMrpType"), HtmlInputHidden).Value
                                bl.BDN_RETQTY = 0
                                bl.BDN_RETLOS = 0
                                bl.ITN_ACTMRP = CDec(CDbl(CType(rpBatch.Items(k).FindControl("hidAActmrp"), HtmlInputHidden).Value))
                                ' The serial is k + 1, so it restarts at 1 for each medicine item:
                                ' two items with two batches each both get serials 1 and 2.
                                bl.BDN_SLNO = (k + 1).ToString

                                bl.ITN_ORIGINALMRP = Val((CType(rpBatch.Items(k).FindControl("hidOriginalMrp"), HtmlInputHidden).Value))

                                bl.BMN_DISPER = Val(CType(rpBatch.Items(k).FindControl("hidADiscper"), HtmlInputHidden).Value)
                                bl.RPN_COPAYMENT = CDec(Val(CType(rpBatch.Items(k).FindControl("hidACopayment"), HtmlInputHidden).Value))
                                bl.RPN_COPAYMENTPER = CDec(Math.Round(Val(CType(rpBatch.Items(k).FindControl("hidACoper"), HtmlInputHidden).Value), decimalCount))
                                bl.RPC_SCHEME = strScheme
                                bl.PDN_BARCODE = ""
                                bl.PBC_ITC_BREAKABLE = strBreakable
                                bl.PBN_ITN_BREAKQTY = (Val(strBreakableQty))
                                Dim mTax As Double
                                Dim mCess As Double
                                mTax = 0
                                mCess = 0

                                ' With BMC_TaxNet "Y" the tax is charged on the net amount.
                                ' Otherwise it is charged on net plus discount, the pre-discount
                                ' value. For example, 190.46 + 10 at 12% gives 24.0552.
                                If bl.BMC_TaxNet = "Y" Then
                                    mTax = ((CDbl(bl.BDN_AMOUNT) * CDbl(bl.TXN_SALPER)) / 100)
                                    If mTax > 0 Then ''Tax amount 0 is avoided to calculate cess.
                                        mCess = ((CDbl(CDec(bl.BDN_AMOUNT)) * CDbl(bl.Cessper)) / 100)
                                    End If

                                Else
                                    mTax = (((CDbl(bl.BDN_AMOUNT) + CDbl(bl.BMN_DISAMT)) * CDbl(bl.TXN_SALPER)) / 100)
                                    If mTax > 0 Then ''Tax amount 0 is avoided to calculate cess.
                                        mCess = ((CDbl(CDec(bl.BDN_AMOUNT) + bl.BMN_DISAMT) * CDbl(bl.Cessper)) / 100)
                                    End If

                                End If

                                ' For GST flag "Y" the tax is cut, not rounded, to decimalCount
                                ' places, and if the last kept digit is odd one unit is added. For
                                ' example, with 2 decimals 24.0552 becomes 24.05, and since 2405
                                ' Mod 2 is 1 the result is 24.06. Other flags use ordinary
                                ' rounding.
                                If hidMhcGst.Value = "Y" Then
                                    mTax = Truncate(CDec(mTax) * CDec(10 ^ decimalCount)) / (10 ^ decimalCount)
                                    If CDec(mTax) * CDec(10 ^ decimalCount) Mod 2 <> 0 Then
                                        mTax = mTax + (1 / (10 ^ decimalCount))
                                    End If
                                    bl.BMN_SALETAX = CDec(mTax)
                                Else
                                    bl.BMN_SALETAX = Math.Round(CDec(mTax), decimalCount)
                                End If
                                ' Cess is always rounded normally, whatever the GST flag.
                                bl.BMN_CESS = Math.Round(CDec(mCess), decimalCount)
                                bl.MultiHospitalCode = Session("HoCode").ToString
                                masRows.Add(bl)
                                ' The over-allocation sum collects row discounts only for
                                ' non-insurance bills that have a credit-limit patient number. It
                                ' is checked against the patient's discount limit before saving.
                                If hidins_slno.Value = "" Then
                                    If HidCrLmtPntNo.Value <> "" Then
                                        dblOverAllocAmount += bl.BMN_DISAMT
                                    End If
                                End If
                                ''Adding Taxsplit.
                                ''===================Clculate Taxsplit========================================
                                If bl.BMC_GST = "Y" Then
                                    ' GST item details are looked up once per batch row. Only the
                                    ' first returned row is read, and DBNull CGST or SGST
                                    ' percentages are treated as 0.
                                    Dim dtGstItemTaxs As DataTable = _issuetoPatBll.GetGstItemDetails(bl.IT_CODE)
                                    Dim oCgst As Object
                                    Dim oSgst As Object
                                    oCgst = IIf(IsDBNull(dtGstItemTaxs.Rows(0)("ITN_CGSTPER")), 0, dtGstItemTaxs.Rows(0)("ITN_CGSTPER"))
                                    oSgst = IIf(IsDBNull(dtGstItemTaxs.Rows(0)("ITN_SGSTPER")), 0, dtGstItemTaxs.Rows(0)("ITN_SGSTPER"))
                                    ' The split is computed only when both percentages are
                                    ' non-zero. For example, a 12% rate with 50/50 shares gives 6%
                                    ' each. A tax of 24.06 then gives CGST 12.03, and SGST is
                                    ' taken as the remainder, 12.03, so the two always add back to
                                    ' BMN_SALETAX.
                                    If oCgst <> 0 And oSgst <> 0 Then
                                        bl.BMC_cgstPer = ((bl.TXN_SALPER * oCgst) / 100)
                                        bl.BMC_sgstPer = ((bl.TXN_SALPER * oSgst) / 100)
                                        mCgstSplit = (CDbl(bl.BMN_SALETAX) * CDbl(oCgst) / 100)
                                        bl.BMC_cgst = FormatNumber(mCgstSplit, decimalCount)
                                        bl.BMC_sgst = FormatNumber(CDec(bl.BMN_SALETAX - bl.BMC_cgst), decimalCount)
                                        Dim sgstAmt As Decimal = bl.BMC_sgst  ''SGST   
                                        Dim cgstAmt As Decimal = bl.BMC_cgst   ''CGST

                                        Dim taxsplit1Ch As Decimal
                                        Dim taxsplit1Cr As Decimal
                                        Dim taxsplit2Ch As Decimal
                                        Dim taxsplit2Cr As Decimal
                                        Dim cessCh As Decimal
                                        Dim cessCr As Decimal
                                        ' For insurance or scheme bills on non-exempt items, each
                                        ' tax is split by copay percent into a patient share (Ch)
                                        ' and a credited share (Cr). For example, 20% of an SGST
                                        ' of 12.03 gives Ch 2.41 after rounding and Cr 9.62. Every
                                        ' other case charges the whole tax to the patient.
                                        If ChkInsurance.Checked Or (hidScCode.Value <> "") Then ''Insurance selected
                                            If strScheme = "Y" Then ''Item is not exempted
                                                taxsplit1Ch = (sgstAmt * strCopayPer) / 100
                                                taxsplit1Ch = Math.Round(taxsplit1Ch, decimalCount)
                                                taxsplit1Cr = sgstAmt - taxsplit1Ch

                                                taxsplit2Ch = (cgstAmt * strCopayPer) / 100
                                                taxsplit2Ch = Math.Round(taxsplit2Ch, decimalCount)
                                                taxsplit2Cr = cgstAmt - taxsplit2Ch

                                                ' The patient's cess share is left unrounded; the
                                                ' credited cess is the rounded remainder.
                                                cessCh = (CDbl(bl.BMN_CESS) * CDbl(strCopayPer)) / 100
                                                cessCr = FormatNumber(bl.BMN_CESS - cessCh, decimalCount)

                                            Else
                                                taxsplit1Ch = sgstAmt
                                                taxsplit2Ch = cgstAmt
                                                taxsplit1Cr = 0
                                                taxsplit2Cr = 0
                                                cessCh = bl.BMN_CESS
                                                cessCr = 0
                                            End If
                                        Else
                                            taxsplit1Ch = sgstAmt
                                            taxsplit2Ch = cgstAmt
                                            taxsplit1Cr = 0
                                            taxsplit2Cr = 0
                                            cessCh = bl.BMN_CESS
                                            cessCr = 0
                                        End If


                                        bl.BMC_Taxsplit1Ch = taxsplit1Ch
                                        bl.BMC_Taxsplit1Cr = taxsplit1Cr
                                        bl.BMC_Taxsplit2Ch = taxsplit2Ch
                                        bl.BMC_Taxsplit2Cr = taxsplit2Cr

                                        ' Row-level charged and credited tax are each the sum of
                                        ' both splits (SGST part plus CGST part).
                                        bl.BDN_SALETAXCH = CDec(Val(bl.BMC_Taxsplit1Ch) + Val(bl.BMC_Taxsplit2Ch))
                                        bl.BDN_SALETAXCR = CDec(Val(bl.BMC_Taxsplit1Cr) + Val(bl.BMC_Taxsplit2Cr))

                                        ' Split 1 holds the SGST amounts and split 2 the CGST
                                        ' amounts. The four running totals are kept in the order
                                        ' split1 Ch, split1 Cr, split2 Ch and split2 Cr, and go
                                        ' into the matching header total fields.
                                        mSplittax1Amt = mSplittax1Amt + CDbl(bl.BMC_Taxsplit1Ch)
                                        mSplittax2Amt = mSplittax2Amt + CDbl(bl.BMC_Taxsplit1Cr)
                                        mSplittax3Amt = mSplittax3Amt + CDbl(bl.BMC_Taxsplit2Ch)
                                        mSplittax4Amt = mSplittax4Amt + CDbl(bl.BMC_Taxsplit2Cr)

                                        mTotTaxCh = mTotTaxCh + Val(bl.BMC_Taxsplit1Ch) + Val(bl.BMC_Taxsplit2Ch)
                                        mTotTaxCr = mTotTaxCr + Val(bl.BMC_Taxsplit1Cr) + Val(bl.BMC_Taxsplit2Cr)

                                        mCessCh = mCessCh + Val(cessCh)
                                        mCessCr = mCessCr + Val(cessCr)
                                        mCgst = CDbl(bl.BMC_cgst) + mCgst
                                        mSgst = CDbl(bl.BMC_sgst) + mSgst
                                    Else
                                        ' Items whose GST lookup gives a zero CGST or SGST share
                                        ' get zero rates and amounts; their split fields are not
                                        ' set in this branch.
                                        bl.BMC_cgstPer = 0.0
                                        bl.BMC_sgstPer = 0.0
                                        bl.BMC_cgst = 0.0
                                        bl.BMC_sgst = 0.0
                                    End If
                                Else
                                    bl.BMC_cgstPer = 0.0
                                    bl.BMC_sgstPer = 0.0
                                    bl.BMC_cgst = 0.0
                                    bl.BMC_sgst = 0.0
                                    bl.BMC_Taxsplit1Ch = 0.0
                                    bl.BMC_Taxsplit1Cr = 0.0
                                    bl.BMC_Taxsplit2Ch = 0.0
                                    bl.BMC_Taxsplit2Cr = 0.0
                                End If
                            Next
                        End If
                    Next

                    ' Header net, discount and gross are recomputed from the collected rows. The
                    ' gross filter on BDC_CANCEL "N" matches every row here, since each row is
                    ' created with that value.
                    Dim dblNETAmount As Double = CDbl(masRows.Sum(Function(p) p.BDN_AMOUNT))
                    Dim dblDiscAmount As Double = CDbl(masRows.Sum(Function(p) p.BMN_DISAMT))
                    Dim mGross As Double = CDbl(masRows.Where(Function(p) p.BDC_CANCEL = "N").Sum(Function(p) p.BDN_TOTAMOUNT))

                    blMaster.BMN_GRAMT = Math.Round(mGross, decimalCount)
                    blMaster.BMN_NETAMT = Math.Round(dblNETAmount, decimalCount)
                    blMaster.BMN_DISAMT = Math.Round(dblDiscAmount, decimalCount)
                    ' The split and cess accumulators go onto the header unrounded, while the SGST
                    ' and CGST totals are rounded to decimalCount.
                    blMaster.BMC_totTaxsplit1Ch = CDec(mSplittax1Amt)
                    blMaster.BMC_totTaxsplit1Cr = CDec(mSplittax2Amt)
                    blMaster.BMC_totTaxsplit2Ch = CDec(mSplittax3Amt)
                    blMaster.BMC_totTaxsplit2Cr = CDec(mSplittax4Amt)
                    blMaster.BMN_SALETAXCH = CDec(mTotTaxCh)
                    blMaster.BMN_SALETAXCR = CDec(mTotTaxCr)
                    blMaster.BMN_CESSCH = CDec(mCessCh)
                    blMaster.BMN_CESSCR = CDec(mCessCr)
                    blMaster.BMC_sgstTotal = Math.Round(mSgst, decimalCount)
                    blMaster.BMC_cgstTotal = Math.Round(mCgst, decimalCount)
                    ''Multi Discount Percent Availabale validation.
                    If HidCrLmtPntNo.Value <> "" AndAlso dblOverAllocAmount <> 0 AndAlso CreditLimtMsg.InnerHtml <> "" Then
                        Dim strDiscStatus As String
                        strDiscStatus = New NSPatientSearchBLL().PatientWiseDiscCheck(HidCrLmtPntNo.Value, 0, dblOverAllocAmount)
                        If strDiscStatus = "-1" Then
                            strReturnValue = "Discount Limit has Already Reached for the Patient"
                        Else
                            If strDiscStatus = "-2" Then
                                strReturnValue = "Discount Limit Date is less than Current Date"
                            Else
                                ' The save goes ahead only when the returned amount equals the
                                ' collected discount exactly. For example, asking for 50 against a
                                ' reply of 30 shows "Maximum Discount Limit is:30" and nothing is
                                ' saved.
                                If CDbl(strDiscStatus) <> dblOverAllocAmount Then
                                    strReturnValue = "Given discount is not within the limit, Maximum Discount Limit is:" & strDiscStatus
                                Else
                                    If masRows.Count > 0 Then
                                        ' The credit-limit patient number is passed to the save so
                                        ' the discount can be booked against it; the other branch
                                        ' passes an empty string.
                                        strReturnValue = _issuetoPatBll.SaveIssueToPatient(blMaster, masRows, HidCrLmtPntNo.Value, decimalCount)
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' With no rows collected, for example when every item was removed, the
                        ' save is not called and the empty result below shows "Nothing to save."
                        If masRows.Count > 0 Then
                            strReturnValue = _issuetoPatBll.SaveIssueToPatient(blMaster, masRows, "", decimalCount)
                        End If
                    End If
                    ' Only the exact text "True" counts as success; any other reply, including an
                    ' error text, is shown as an info message.
                    If strReturnValue = "True" Then
                        _genFun.RunScript(Me, "ShowError('Info','Data saved successfully. ')", False)
                        ClearAllElements()
                        btSave.Enabled = True
                        ''Get AvailableDIscountBalance
                        If hidins_slno.Value = "" Then
                            ' After saving, the patient's remaining discount balance is fetched
                            ' again. The label and the client-side element are cleared first, then
                            ' filled only when a balance is returned.
                            If HidCrLmtPntNo.Value <> "" Then
                                Dim patientSearch As New NSPatientSearchBLL
                                Dim strDisc As String = ""
                                CreditLimtMsg.InnerHtml = ""
                                CreditLimtMsg.Visible = False
                                _genFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                                strDisc = patientSearch.GetAvailableDiscountBalance(HidCrLmtPntNo.Value)
                                ' In VB, comparing a string with Nothing treats Nothing as empty,
                                ' so an empty reply and "0" both hide the label.
                                If strDisc <> Nothing AndAlso strDisc <> "0" Then
                                    CreditLimtMsg.Visible = True
                                    CreditLimtMsg.InnerHtml = ""
                                    CreditLimtMsg.InnerHtml = strDisc
                                    _genFun.RunScript(Me, "$('#CreditLimtMsg').html('" & strDisc & "');", False)
                                Else
                                    CreditLimtMsg.InnerHtml = ""
                                    _genFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                                    CreditLimtMsg.Visible = False
                                End If
                            End If
                        End If
                        ' Patient details are reloaded unless the page was opened from the "MM"
                        ' menu, where the patient number is typed in.
                        If Request("MenuFrom") <> "MM" Then
                            FillPatientInfo()
                        End If
                    Else
                        ' Any result other than "True" is shown as-is inside a single-quoted
                        ' script string; a null or empty result becomes "Nothing to save."
                        _genFun.RunScript(Me, "ShowError('Info','" & If(String.IsNullOrEmpty(strReturnValue), "Nothing to save. ", strReturnValue) & "')", False)
                    End If
                End If
            Else
                ' "R" deletes the whole earlier bill, identified by the previous request and bill
                ' numbers. The credit-limit patient number is sent when present so the discount
                ' can be handled with the delete; otherwise an empty string is sent.
                If hidRemovedMode.Value = "R" Then
                    Dim strDeleteStatus As String
                    If HidCrLmtPntNo.Value <> "" Then
                        ''update if Discount limit 
                        If Request("EntryFrom") = "CA" Then
                            strDeleteStatus = _issuetoPatBll.DeleteIssueToPatient(hidprevReqNo.Value, hidPrevBmNo.Value, Session("CAPHOuCode").ToString, Session("UserCode").ToString, HidCrLmtPntNo.Value, hfreason.Value)
                        Else
                            strDeleteStatus = _issuetoPatBll.DeleteIssueToPatient(hidprevReqNo.Value, hidPrevBmNo.Value, Session("OutletCode").ToString, Session("UserCode").ToString, HidCrLmtPntNo.Value, hfreason.Value)
                        End If
                    Else
                        If Request("EntryFrom") = "CA" Then
                            strDeleteStatus = _issuetoPatBll.DeleteIssueToPatient(hidprevReqNo.Value, hidPrevBmNo.Value, Session("CAPHOuCode").ToString, Session("UserCode").ToString, "", hfreason.Value) ''Changed on 29 Apr 2013
                        Else
                            strDeleteStatus = _issuetoPatBll.DeleteIssueToPatient(hidprevReqNo.Value, hidPrevBmNo.Value, Session("OutletCode").ToString, Session("UserCode").ToString, "", hfreason.Value) ''Changed on 29 Apr 2013
                        End If
                    End If
                    ' On success the bill list is refilled, the form is cleared, and the discount
                    ' balance is refreshed as after a save. A "Refund" reply means the bill was
                    ' refunded and cannot be deleted; any other reply is passed to ShowMessage.
                    If strDeleteStatus = "True" Then
                        _genFun.RunScript(Me, "ShowError('Info','Data deleted successfully. ')", False)
                        FillMasterRepeater()
                        ClearAllElements()
                        If hidins_slno.Value = "" Then
                            If HidCrLmtPntNo.Value <> "" Then
                                Dim patientSearch As New NSPatientSearchBLL
                                Dim strDisc As String = ""
                                CreditLimtMsg.InnerHtml = ""
                                CreditLimtMsg.Visible = False
                                _genFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                                strDisc = patientSearch.GetAvailableDiscountBalance(HidCrLmtPntNo.Value)
                                If strDisc <> Nothing AndAlso strDisc <> "0" Then
                                    CreditLimtMsg.Visible = True
                                    CreditLimtMsg.InnerHtml = ""
                                    CreditLimtMsg.InnerHtml = strDisc
                                    _genFun.RunScript(Me, "$('#CreditLimtMsg').html('" & strDisc & "');", False)
                                Else
                                    CreditLimtMsg.InnerHtml = ""
                                    _genFun.RunScript(Me, "$('#CreditLimtMsg').html('');", False)
                                    CreditLimtMsg.Visible = False
                                End If
                            End If
                        End If
                    Else
                        If strDeleteStatus = "Refund" Then
                            _genFun.RunScript(Me, "ShowError('Warning','Bill cannot be deleted , Bill is refunded.');", True)
                        Else
                            ShowMessage(strDeleteStatus, True)
                        End If

                    End If
                Else
                    ' "E" collects only the items flagged with hdnRemoved equal to 1, the opposite
                    ' of the save loop. The flag travels in ListDbState, and each DTO carries the
                    ' item's serial, document, discount, total and quantity.
                    If hidRemovedMode.Value = "E" Then
                        Dim masRows1 As New List(Of IPIssuetoPatientsDto)
                        Dim strReturnValue1 As String = ""
                        Dim blissue As IPIssuetoPatientsDto
                        For i As Integer = 0 To RptMedicine.Items.Count - 1
                            If CDbl(CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value) = 1 Then
                                blissue = New IPIssuetoPatientsDto
                                blissue.BMC_SLNO = CType(RptMedicine.Items(i).FindControl("hidBmcSlno"), HtmlInputHidden).Value
                                blissue.ITC_DOCTYPE = CType(RptMedicine.Items(i).FindControl("hidDocType"), HtmlInputHidden).Value
                                blissue.IT_CODE = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                                blissue.ITC_SLNO = CType(RptMedicine.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                                blissue.ITC_DOCNO = CType(RptMedicine.Items(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                                blissue.ListDbState = CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value
                                ' CDec and the Decimal and Integer conversions throw on empty or
                                ' non-numeric hidden values, which sends control to the Catch
                                ' block.
                                blissue.BMN_DISAMT = CDec(CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value)
                                blissue.BDN_AMOUNT = CType(CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value, Decimal)
                                blissue.BDN_QTY = CType(CType(RptMedicine.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value, Integer)
                                masRows1.Add(blissue)
                            End If
                        Next
                        ' The update is called only when at least one item is flagged. Otherwise
                        ' the result stays empty and falls through to "No data found".
                        If masRows1.Count > 0 Then ''Discount limit count
                            If Request("EntryFrom") = "CA" Then
                                strReturnValue1 = _issuetoPatBll.UpdateIssueToPatient(masRows1, hidprevReqNo.Value, hidPrevBmNo.Value, Session("CAPHOuCode").ToString, Session("UserCode").ToString, HidCrLmtPntNo.Value)
                            Else
                                strReturnValue1 = _issuetoPatBll.UpdateIssueToPatient(masRows1, hidprevReqNo.Value, hidPrevBmNo.Value, Session("OutletCode").ToString, Session("UserCode").ToString, HidCrLmtPntNo.Value)
                            End If


                        End If

                        ' The update reply is mapped to messages: "True" means deleted, "Refund"
                        ' means the whole bill was refunded, "ItmRefund" means a refunded item
                        ' exists, and anything else is reported as no data.
                        If (strReturnValue1 = "True") Then
                            ShowMessage("Data deleted successfully", True)

                        Else
                            If strReturnValue1 = "Refund" Then
                                ShowMessage("Bill cannot be deleted , Bill is refunded", True)


                            Else
                                If strReturnValue1 = "ItmRefund" Then
                                    ShowMessage("Refunded item exist", True)

                                Else

                                    ShowMessage("No data found", True)

                                End If


                            End If


                        End If

                        ' The form is cleared after the "E" flow whatever the update returned, and
                        ' patient details are reloaded unless the page came from the "MM" menu.
                        ClearAllElements()

                        If Request("MenuFrom") <> "MM" Then
                            FillPatientInfo()
                        End If


                    End If
                End If

            End If

        Catch ex As Exception
            ' Every exception is first logged with the method name and the request's raw URL.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message _
            & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            If Not IsNothing(ex.InnerException) Then
                ' An inner exception whose message is "Validation" marks a business-rule failure,
                ' shown as a warning with the outer message. Other errors are shown as errors.
                If ex.InnerException.Message = "Validation" Then
                    _genFun.RunScript(Me, "ShowError('Warning','" & ex.Message & "');", True)
                Else
                    ' Single quotes are removed because the message is placed inside a
                    ' single-quoted script string argument.
                    RunScript("ShowError('Error','" & ex.Message.Replace("'", "") & "')", False)
                End If
            Else
                Dim exMessage As String = ex.Message.Replace("'", "")
                RunScript("ShowError('Error','" & exMessage & "')", False)
                _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message _
                & " Exception Path : " & HttpContext.Current.Request.RawUrl, ex, "", "")
            End If
            ' The exception path ends by returning False as the function result.
            Return False
        End Try
    End Function
    ''' <summary>Runs the script in the browser after this response.</summary>
    Private Sub RunScript(script As String, onReady As Boolean)
        ' Forwards to the shared helper with this page as the target, so callers pass only the
        ' script text and the onReady flag.
        _genFun.RunScript(Me, script, onReady)
    End Sub

End Class
