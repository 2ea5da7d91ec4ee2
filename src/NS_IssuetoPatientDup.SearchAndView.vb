' Serves the page's script with JSON lookups through static page methods, and fills the page with
' an already saved issue for viewing, with saving turned off. FillData writes the header fields
' from a dictionary, then loads the issue's item rows through _issuetoPatBll.GetChildDatas. It
' turns those rows into two tables: one row per distinct item code for RptMedicine, and one row
' per source row for RptBatchDet. It then computes the gross, discount, net, tax and payer split
' into the page inputs, and ends by sending scripts that lock the inputs. Session("copay") is
' reset at the start of FillData and summed per item, and the insured branch of the totals reads
' it back.
Imports System.Data
Imports System.Transactions
Imports System.IO
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.Web.Script.Serialization
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Collections.Generic
Imports Newtonsoft.Json

Partial Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page
    Implements System.Web.SessionState.IRequiresSessionState

    ''' <summary>The lookups of the page's inputs: the rows found, as JSON, for the page's script.</summary>
    <WebMethod()>
    Public Shared Function SearchMedicine(prefix As String, outlet As String) As String
        ' Json.NET turns the lookup result into a string, so the page method's own serializer
        ' returns a JSON string that the client script has to parse a second time.
        Return JsonConvert.SerializeObject(New DepartmentIssueBLL().SearchMedicine(prefix, outlet))
    End Function

    <WebMethod()>
    Public Shared Function SearchTax(prefix As String) As String
        Return JsonConvert.SerializeObject(New IPIssuetoPatientsBLL().SearchTax(prefix))
    End Function

    <WebMethod()>
    Public Shared Function SearchDoctor(prefix As String) As String
        Return JsonConvert.SerializeObject(New IPConsultBLL().SearchDoctor(prefix))
    End Function

    <WebMethod()>
    Public Shared Function SearchDiscountAuthority(prefix As String) As String
        Return JsonConvert.SerializeObject(New NurseStationBLL().SearchDiscountAuthority(prefix))
    End Function

    <WebMethod()>
    Public Shared Function SearchDiscountCategory(prefix As String) As String
        Return JsonConvert.SerializeObject(New NurseStationBLL().SearchDiscountCategory(prefix))
    End Function

    <WebMethod()>
    Public Shared Function SearchSurgery(prefix As String) As String
        Return JsonConvert.SerializeObject(New IPConsultBLL().SearchSurgery(prefix))
    End Function
    ''' <summary>
    ''' Shows the saved issue Imno for request ReqNo. Dic must hold every key read below; a missing
    ''' key throws KeyNotFoundException, which the Catch at the end only logs.
    ''' </summary>
    Private Sub FillData(ReqNo As String, Imno As String, Dic As Dictionary(Of String, String))
        Try
            ' Cleared before the item loop adds each item's CopayAmt to it, so a total left in the
            ' session from an earlier load is not carried over.
            Session("copay") = 0
            ' The page only displays here; the save button stays off for an issue that already
            ' exists.
            Me.btSave.Enabled = False
            txtissueDate.Value = Dic("EntryDate").ToString()
            txtIssuedBy.Value = Dic("IssuedPer").ToString()
            ' The surgery type code goes to both the visible select and the hidden field the
            ' script reads.
            Seltype.Value = Dic("SurType").ToString
            hidTypeCode.Value = Dic("SurType").ToString
            hidSurCode.Value = Dic("SurCode").ToString
            TxtSurType.Value = Dic("SurName").ToString
            hidDisAuth.Value = Dic("DisAuthCode").ToString
            txtDisAuthority.Value = Dic("DisAuthName").ToString
            txtDisCateg.Value = Dic("DisCategory").ToString
            hdnDisCategCode.Value = Dic("DisCategCode").ToString
            txtDoc.Value = Dic("DocName").ToString
            Me.HidDocCode.Value = Dic("DocCode").ToString
            Div_Issue_Number.InnerText = Imno

            Dim Ou_Code As String
            Ou_Code = Dic("ou_code").ToString()
            ' A blank outlet code in the header falls back to a session outlet: the CA one when
            ' the request came with EntryFrom=CA, otherwise the user's outlet. The chosen code is
            ' passed to the lookup and stored on every item row.
            If Ou_Code.Trim() = "" Then
                If Request("EntryFrom") = "CA" Then
                    Ou_Code = Session("CAPHOuCode").ToString()
                Else
                    Ou_Code = Session("OutLetCode").ToString()

                End If
            End If


            Dim DtMed As Data.DataTable
            DtMed = _issuetoPatBll.GetChildDatas(ReqNo, Imno, Ou_Code)

            ' One row per distinct item, bound to RptMedicine. Columns added without a type are
            ' String columns, so every value stored below is kept as text.
            Dim DtBind As New DataTable
            DtBind.Columns.Add("Slno")
            DtBind.Columns.Add("MedDesc")
            DtBind.Columns.Add("MedCode")
            DtBind.Columns.Add("Qty")
            DtBind.Columns.Add("Loose")
            DtBind.Columns.Add("Removed")
            DtBind.Columns.Add("Breakable")
            DtBind.Columns.Add("BreakableQty")
            DtBind.Columns.Add("Discount")
            DtBind.Columns.Add("DiscountPer")
            DtBind.Columns.Add("Coper")
            DtBind.Columns.Add("CopayAmt")
            DtBind.Columns.Add("Stockable")
            DtBind.Columns.Add("BatchRqd")
            DtBind.Columns.Add("TotalAmount")
            DtBind.Columns.Add("MedTax")
            DtBind.Columns.Add("MedCess")
            DtBind.Columns.Add("BmcSlno")
            DtBind.Columns.Add("DocType")
            DtBind.Columns.Add("ItemSlno")
            DtBind.Columns.Add("DocNo")
            DtBind.Columns.Add("ItemRefund")
            DtBind.Columns.Add("Scheme")
            DtBind.Columns.Add("TaxDesc")
            DtBind.Columns.Add("TaxCode")
            DtBind.Columns.Add("ActTaxcode")
            DtBind.Columns.Add("TaxPer")
            DtBind.Columns.Add("Cessper")
            DtBind.Columns.Add("TaxAmount")
            DtBind.Columns.Add("CessAmount")
            DtBind.Columns.Add("PatPayTax")
            DtBind.Columns.Add("CusPayTax")
            DtBind.Columns.Add("CessCh")
            DtBind.Columns.Add("CessCr")
            DtBind.Columns.Add("Ou_Code")


            ' One row per batch row of DtMed, bound to RptBatchDet. Only BAmount is typed Decimal,
            ' because it takes the rounded amount computed in the loop.
            Dim DtBind1 As New DataTable
            DtBind1.Columns.Add("MedCode")
            DtBind1.Columns.Add("BatchCode")
            DtBind1.Columns.Add("BExpDate")
            DtBind1.Columns.Add("BQty")
            DtBind1.Columns.Add("BActQty")
            DtBind1.Columns.Add("BLoose")
            DtBind1.Columns.Add("BDisc")
            DtBind1.Columns.Add("BType")
            DtBind1.Columns.Add("BMrp")
            DtBind1.Columns.Add("BOrgMrp")
            DtBind1.Columns.Add("BAmount", Type.GetType("System.Decimal"))
            DtBind1.Columns.Add("BPRate")
            DtBind1.Columns.Add("BPurType")
            DtBind1.Columns.Add("BMrpType")
            DtBind1.Columns.Add("BStrip")
            DtBind1.Columns.Add("BStockable")
            DtBind1.Columns.Add("BBatchRod")
            DtBind1.Columns.Add("BQoH")
            DtBind1.Columns.Add("BSUCode")
            DtBind1.Columns.Add("BItnPack")
            DtBind1.Columns.Add("BTxCode")
            DtBind1.Columns.Add("BTxSlaper")
            DtBind1.Columns.Add("BCessper")
            DtBind1.Columns.Add("BDocDt")
            DtBind1.Columns.Add("BDocNo")
            DtBind1.Columns.Add("BDocType")
            DtBind1.Columns.Add("BItcSlno")
            DtBind1.Columns.Add("BActTxCode")
            DtBind1.Columns.Add("BActLoose")

            DtBind1.Columns.Add("TaxAmountVal")
            DtBind1.Columns.Add("CessAmountVal")

            Dim DtTaxBind As DataTable
            Dim dv As DataView
            dv = New DataView(DtMed)
            ' A VB array bound of 28 gives 29 slots, indexes 0 to 28, one for each column below.
            Dim NewColumns(28) As String

            NewColumns(0) = "BmcSlno"
            NewColumns(1) = "ITC_DOCTYPE"
            NewColumns(2) = "ITC_SLNO"
            NewColumns(3) = "ITC_DOCNO"
            NewColumns(4) = "BDC_DRGCODE"
            NewColumns(5) = "IT_CODE"
            NewColumns(6) = "ITC_DESC"
            NewColumns(7) = "PBC_ITC_BREAKABLE"
            NewColumns(8) = "PBN_ITN_BREAKQTY"
            NewColumns(9) = "BMN_DISAMT"
            NewColumns(10) = "BMN_DISPER"
            NewColumns(11) = "RPN_COPAYMENTPER"
            NewColumns(12) = "RPN_COPAYMENT"
            NewColumns(13) = "MCC_STOCKABLE"
            NewColumns(14) = "MCC_BATCHRQD"
            NewColumns(15) = "BDN_AMOUNT"
            NewColumns(16) = "BMN_SALETAX"
            NewColumns(17) = "BMN_CESS"

            NewColumns(18) = "TaxDesc"
            NewColumns(19) = "TaxCode"
            NewColumns(20) = "ActTaxcode"
            NewColumns(21) = "TaxPer"
            NewColumns(22) = "Cessper"
            NewColumns(23) = "TaxAmount"
            NewColumns(24) = "CessAmount"
            NewColumns(25) = "PatPayTax"
            NewColumns(26) = "CusPayTax"
            NewColumns(27) = "CessCh"
            NewColumns(28) = "CessCr"



            ' Distinct rows over item-level columns only. Batch columns such as ITC_BATCHNO are
            ' left out, so batches of one item with equal values here collapse into one row. Where
            ' values still differ, the item keeps several rows, and the loop takes the first.
            DtTaxBind = dv.ToTable(True, NewColumns)
            Dim sortArray As String()
            Const _updateArray As String = "IT_CODE"
            ' Distinct item codes in the order they first appear in DtMed; this sets the order and
            ' the Slno numbering of RptMedicine.
            sortArray = (From row In DtMed _
                        Let _update = row.Field(Of String)(_updateArray) _
                        Select _update).Distinct().ToArray()

            Dim dr As DataRow
            Dim i As Integer = 0
            For icount = 0 To sortArray.Length - 1
                ' First distinct row for the item. Its per-item values (breakable, discount
                ' percent, copay, amount, tax) are used as they are, not summed.
                dr = DtTaxBind.Select("IT_CODE='" & sortArray(icount) & "'", "").FirstOrDefault()
                If Not IsNothing(dr) Then
                    Dim dr1 As DataRow
                    dr1 = DtBind.NewRow
                    i = i + 1
                    dr1("Slno") = i
                    dr1("MedDesc") = dr("ITC_DESC")
                    dr1("MedCode") = dr("IT_CODE")
                    Dim dtschk As New DataTable
                    ' Scheme comes from the item's first source row. Every code in sortArray came
                    ' from DtMed, so this select finds at least one row.
                    dtschk = DtMed.Select(" IT_CODE='" & dr("IT_CODE").ToString() & "' ").CopyToDataTable()
                    If Not IsNothing(dtschk) AndAlso dtschk.Rows.Count > 0 Then
                        dr1("Scheme") = dtschk.Rows(0)("RPC_SCHEME")
                    Else

                        dr1("Scheme") = "N"
                    End If


                    ' Quantities are summed over all batch rows of the item, e.g. batches with
                    ' BDN_QTY 2 and 3 give Qty 5; loose, discount, tax and cess are summed the
                    ' same way.
                    dr1("Qty") = DtMed.Compute("SUM(BDN_QTY)", "IT_CODE='" & dr("IT_CODE").ToString() & "'")
                    dr1("Loose") = DtMed.Compute("SUM(BDN_LOOSE)", "IT_CODE='" & dr("IT_CODE").ToString() & "'")
                    dr1("Removed") = 0
                    dr1("Breakable") = dr("PBC_ITC_BREAKABLE")

                    dr1("BreakableQty") = dr("PBN_ITN_BREAKQTY")
                    dr1("Discount") = DtMed.Compute("SUM(BMN_DISAMT)", "IT_CODE='" & dr("IT_CODE").ToString() & "'")
                    ' Unlike the summed discount amount, the percent and the copay values come
                    ' from the first row only.
                    dr1("DiscountPer") = dr("BMN_DISPER")
                    dr1("Coper") = dr("RPN_COPAYMENTPER")
                    dr1("CopayAmt") = dr("RPN_COPAYMENT")



                    dr1("Stockable") = dr("MCC_STOCKABLE")
                    dr1("BatchRqd") = dr("MCC_BATCHRQD")
                    dr1("TotalAmount") = dr("BDN_AMOUNT")
                    dr1("MedTax") = DtMed.Compute("SUM(BMN_SALETAX)", "IT_CODE='" & dr("IT_CODE").ToString() & "'")
                    dr1("MedCess") = DtMed.Compute("SUM(BMN_CESS)", "IT_CODE='" & dr("IT_CODE").ToString() & "'")
                    dr1("BmcSlno") = dr("BmcSlno")
                    dr1("DocType") = dr("ITC_DOCTYPE")
                    dr1("ItemSlno") = dr("ITC_SLNO")
                    dr1("DocNo") = dr("ITC_DOCNO")
                    dr1("TaxDesc") = dr("TaxDesc")
                    dr1("TaxCode") = dr("TaxCode")
                    dr1("ActTaxcode") = dr("ActTaxcode")
                    dr1("TaxPer") = dr("TaxPer")
                    dr1("Cessper") = dr("Cessper")
                    dr1("TaxAmount") = dr("TaxAmount")
                    dr1("CessAmount") = dr("CessAmount")
                    dr1("PatPayTax") = dr("PatPayTax")
                    dr1("CusPayTax") = dr("CusPayTax")
                    dr1("CessCh") = dr("CessCh")
                    dr1("CessCr") = dr("CessCr")


                    ' The item is marked refunded if any one of its batch rows has ItemRefund 'Y'.
                    If DtMed.Select("IT_CODE='" & dr("IT_CODE").ToString() & "' and ItemRefund='Y'").Count <> 0 Then
                        dr1("ItemRefund") = "Y"
                    Else
                        dr1("ItemRefund") = "N"

                    End If
                    dr1("OU_Code") = Ou_Code
                    DtBind.Rows.Add(dr1)
                    ' Adds one CopayAmt per item, taken from its first row, to the session total
                    ' used later as the copayment.
                    Session("copay") = Session("copay") + dr1("CopayAmt")
                End If


            Next

            Dim sortBatchArray As List(Of String)
            Const _updateBatchArray As String = "MedCode"


            sortBatchArray = (From row In DtBind _
                        Let _update = row.Field(Of String)(_updateBatchArray) _
                        Select _update).Distinct().ToList()

            RptMedicine.DataSource = DtBind
            RptMedicine.DataBind()

            ' Running totals over the batch rows. grsales is reset per row and holds the loose
            ' part only. Inspayable and fulpayable both add up amount plus grsales, and NonIns and
            ' copayment split BDN_AMOUNT by scheme.
            Dim grsales As Double = 0
            Dim Inspayable As Double = 0
            Dim fulpayable As Double = 0
            Dim NonIns As Double = 0
            Dim Credit As Double = 0
            Dim copayment As Double = 0
            Dim netpayable As Double = 0
            For Each dr2 As DataRow In DtMed.Rows
                Dim drnew As DataRow
                drnew = DtBind1.NewRow


                drnew("MedCode") = dr2("IT_CODE")
                drnew("BatchCode") = dr2("ITC_BATCHNO")
                drnew("BExpDate") = dr2("ITD_EXPDATE")
                drnew("BQty") = dr2("BDN_QTY")
                drnew("BActQty") = dr2("ActQty")
                drnew("BLoose") = dr2("BDN_LOOSE")
                drnew("BDisc") = dr2("BMN_DISAMT")
                ' MRP types N, P and B get a display label; any other value leaves BType empty.
                Select Case dr2("ITC_MRPTYPE")
                    Case "N"
                        drnew("BType") = "Nos"
                    Case "P"
                        drnew("BType") = "Packet"
                    Case "B"
                        drnew("BType") = "Box"

                End Select
                drnew("BMrp") = dr2("ITN_MRP")
                drnew("BOrgMrp") = dr2("ITN_ORIGINALMRP")
                drnew("BAmount") = dr2("ITN_MRP")
                drnew("BPRate") = dr2("ITN_PRATE")
                drnew("BPurType") = dr2("ITC_PURTYPE")
                drnew("BMrpType") = dr2("ITC_MRPTYPE")
                drnew("BStrip") = dr2("ITN_STRIP")
                drnew("BStockable") = dr2("MCC_STOCKABLE")
                drnew("BBatchRod") = dr2("MCC_BATCHRQD")
                drnew("BQoH") = dr2("BDN_QOH")
                drnew("BSUCode") = dr2("SU_CODE")
                drnew("BItnPack") = dr2("ITN_PACK")
                drnew("BTxCode") = dr2("TX_CODE")
                drnew("BTxSlaper") = dr2("TXN_SALPER")
                drnew("BCessper") = dr2("TXN_CESSPER")
                drnew("BDocDt") = dr2("ITD_DOCDT")
                drnew("BDocNo") = dr2("ITC_DOCNO")
                drnew("BDocType") = dr2("ITC_DOCTYPE")
                drnew("BItcSlno") = dr2("ITC_SLNO")
                drnew("BActLoose") = dr2("ActLoose")
                drnew("TaxAmountVal") = dr2("BMN_SALETAX")
                drnew("CessAmountVal") = dr2("BMN_CESS")
                Dim type As String
                Dim schemetype As String
                Dim qty As Double
                Dim amount As Double
                Dim strip As Double
                Dim pack As Double


                type = dr2("ITC_MRPTYPE").ToString()
                schemetype = dr2("RPC_SCHEME").ToString()
                ' A blank MRP type is priced as N below, though its BType label stays empty.
                If type = "" Then
                    type = "N"
                End If
                ' A blank or zero strip or pack count becomes 1, so the divisions below never
                ' divide by zero.
                strip = If(dr2("ITN_STRIP").ToString() = "", 0, Convert.ToDouble(dr2("ITN_STRIP")))
                If (strip = 0) Then
                    strip = 1
                End If

                pack = If(dr2("ITN_PACK").ToString() = "", 0, Convert.ToDouble(dr2("ITN_PACK")))
                If (pack = 0) Then
                    pack = 1
                End If


                grsales = 0
                ' The loose part is priced only when the break quantity is not null. A break
                ' quantity of 0 is treated as 1.
                If Not (IsDBNull(dr2("PBN_ITN_BREAKQTY"))) Then


                    If dr2("PBN_ITN_BREAKQTY") = 0 Then
                        qty = 1
                    Else
                        qty = dr2("PBN_ITN_BREAKQTY")
                    End If

                    ' Price of one loose unit times BDN_LOOSE. For type B with ITN_MRP 120, pack
                    ' 2, strip 10 and break qty 1, that is 120/2/10/1 = 6 per unit, and 3 loose
                    ' units give grsales 18.
                    Select Case type
                        Case "N"
                            grsales = (CDbl(dr2("ITN_MRP")) / qty) * CDbl(dr2("BDN_LOOSE"))

                        Case "B"
                            grsales = (CDbl(dr2("ITN_MRP")) / pack / strip / qty) * CDbl(dr2("BDN_LOOSE"))
                        Case Else
                            grsales = (CDbl(dr2("ITN_MRP")) / strip / qty) * CDbl(dr2("BDN_LOOSE"))
                    End Select

                End If

                ' Rows with scheme N add their amount to the non-insured total, and rows with Y to
                ' copayment; any other value adds to neither.
                Select Case schemetype
                    Case "N"
                        NonIns += CDbl(dr2("BDN_AMOUNT"))
                    Case "Y"
                        copayment += CDbl(dr2("BDN_AMOUNT"))
                End Select

                ' Price of full units times BDN_QTY. For N the MRP is per unit; for B it is split
                ' by pack and strip; for any other type, by strip. With the numbers above and
                ' BDN_QTY 4, type B gives 120/2/10*4 = 24.
                Select Case type
                    Case "N"
                        amount = (CDbl(dr2("ITN_MRP")) * CDbl(dr2("BDN_QTY")))
                    Case "B"
                        amount = (CDbl(dr2("ITN_MRP")) / pack / strip * CDbl(dr2("BDN_QTY")))
                    Case Else
                        amount = (CDbl(dr2("ITN_MRP")) / strip * CDbl(dr2("BDN_QTY")))
                End Select

                ' The batch row's amount net of its own discount, e.g. 24 + 18 - 2 = 40, rounded
                ' to decimalCount places.
                drnew("BAmount") = Math.Round(amount + grsales - CDbl(dr2("BMN_DISAMT")), decimalCount)
                DtBind1.Rows.Add(drnew)

                Inspayable = Inspayable + amount + grsales

                ' After the last row this equals the gross of all batch rows, and it becomes the
                ' gross sales shown.
                netpayable = Inspayable

                fulpayable = fulpayable + grsales + amount
            Next
            RptBatchDet.DataSource = DtBind1
            RptBatchDet.DataBind()
            ' Runs after DataBind, because the repeater items exist only then. Every batch comes
            ' in ticked; each item template must contain an HtmlInputCheckBox named chksel, or the
            ' cast fails.
            For Idx As Integer = 0 To RptBatchDet.Items.Count - 1

                CType(RptBatchDet.Items(Idx).FindControl("chksel"), HtmlInputCheckBox).Checked = True
            Next

            Dim DisAmt As Object
            Dim GrTotal As Double
            GrTotal = netpayable
            ' Empty filter, so the sum covers every row. It is DBNull when there are no values,
            ' and then the discount shows as 0.00.
            DisAmt = DtMed.Compute("SUM(BMN_DISAMT)", "")
            txtgrosssales.Value = Math.Round(GrTotal, decimalCount)

            If Not IsDBNull(DisAmt) Then
                txtdiscount.Value = Math.Round(DisAmt, decimalCount)
            Else
                txtdiscount.Value = "0.00"

            End If
            ' Net sales is the gross minus the whole discount, e.g. 42 - 2 = 40; the discount text
            ' is converted back to a number here.
            txtnetsales.Value = Math.Round(fulpayable - txtdiscount.Value, decimalCount)

            Dim TxAmt As Double = 0
            Dim CesAmt As Double = 0
            Dim CusPayTaxAmt As Double = 0
            Dim CessCh As Double = 0
            Dim CessCr As Double = 0
            Dim PatPayTaxAmt As Double = 0
            Dim dv1 As DataView
            dv1 = New DataView(DtMed)
            Dim dtAmt As DataTable
            ' Only the tax columns are kept. Sale tax, cess and both payer taxes are summed over
            ' all rows, while CessCh and CessCr come from the first row only. Val of the value
            ' joined with "" turns null into 0.
            dtAmt = dv1.ToTable(False, "BMN_SALETAX", "BMN_CESS", "CUSPAYTAX", "PATPAYTAX", "CessCh", "CessCr")
            If dtAmt.Rows.Count > 0 Then

                TxAmt = dtAmt.Compute("SUM(BMN_SALETAX)", "")

                CesAmt = dtAmt.Compute("SUM(BMN_CESS)", "")
                PatPayTaxAmt = dtAmt.Compute("SUM(PATPAYTAX)", "")
                CusPayTaxAmt = dtAmt.Compute("SUM(CUSPAYTAX)", "")
                CessCh = Val(dtAmt.Rows(0)("CessCh") & "")
                CessCr = Val(dtAmt.Rows(0)("CessCr") & "")
                txtsalestax.Value = Math.Round(TxAmt, decimalCount)
                txtcess.Value = Math.Round(CesAmt, decimalCount)
            Else
                txtsalestax.Value = 0
                txtcess.Value = 0
            End If
            ' Insured view: either the insurance box is ticked or a scheme code is present. The
            ' patient pays the non-insured amount plus the session copay, and the rest of net
            ' sales goes to credit.
            If ChkInsurance.Checked Or hidScCode.Value <> "" Then
                txtcopayment.Value = Session("copay")
                txtnoninsured.Value = NonIns
                Dim patamount As Double = NonIns + CDbl(txtcopayment.Value)
                txtpatpayable.Value = Math.Round(patamount, decimalCount)
                txtfinalamt.Value = Val(txtnetsales.Value) + (Val(txtsalestax.Value) + txtcess.Value)
                Dim netamount As Double = txtnetsales.Value - patamount

                ' When hidMhcGst is V or Y, credit is the net amount alone. Otherwise sales tax
                ' and cess are added, e.g. net 40 with tax 2 and cess 0.5 gives 42.5.
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    txtcredit.Value = Math.Round(netamount, decimalCount)
                Else
                    txtcredit.Value = Math.Round(netamount + txtsalestax.Value + txtcess.Value, decimalCount)
                End If

                CusPayTax.Value = CusPayTaxAmt
                ' Customer total is the credit share plus the customer tax plus CessCr; the
                ' patient total below adds the patient tax and CessCh to the patient share.
                totCusPayAmount.Value = Math.Round(netamount + CusPayTaxAmt + CessCr, decimalCount)

                PatPayTax.Value = PatPayTaxAmt
                totPatPayAmount.Value = Math.Round(patamount + PatPayTaxAmt + CessCh, decimalCount)

                txtCessCh.Value = CessCh
                txtCessCr.Value = CessCr

            Else
                ' Uninsured view: the whole net amount goes to the patient. The final amount adds
                ' tax and cess to the gross and takes off the discount.
                Dim finalamt As Double = fulpayable + txtsalestax.Value + txtcess.Value - txtdiscount.Value
                txtfinalamt.Value = Math.Round(finalamt, decimalCount)
                Dim NonIn As Double = fulpayable - txtdiscount.Value
                txtnoninsured.Value = Math.Round(NonIn, decimalCount)
                ' This branch does not set txtcredit; it adds whatever value that field already
                ' holds.
                Dim paypay As Double = CDbl(txtnoninsured.Value) + CDbl(txtcredit.Value)
                txtpatpayable.Value = Math.Round(paypay, decimalCount)
                PatPayTax.Value = PatPayTaxAmt
                totPatPayAmount.Value = Math.Round(paypay + PatPayTaxAmt + CessCh, decimalCount)

                txtCessCh.Value = CessCh

            End If
            ' DisableItems is a function of the page's own script.
            _genFun.RunScript(Me, "DisableItems();", False)
            ' The discount authority and category fields are enabled, and marked mandatory per the
            ' hidden flags, only when there is a discount. The calls right after this block send
            ' the disable script for both fields again.
            If Val(txtdiscount.Value) > 0 Then
                _genFun.RunScript(Me, "$('#txtDisAuthority').removeAttr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').removeAttr('disabled', 'disabled');", True)
                If Me.hdnAuthorMand.Value = "Y" Then _genFun.RunScript(Me, "$('#txtDisAuthority').addClass('Mandatory');", True)
                If Me.hdnCategMand.Value = "Y" Then _genFun.RunScript(Me, "$('#txtDisCateg').addClass('Mandatory');", True)
            Else
                _genFun.RunScript(Me, "$('#txtDisAuthority').attr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').attr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtDisAuthority').removeClass('Mandatory');", True)
                _genFun.RunScript(Me, "$('#txtDisCateg').removeClass('Mandatory');", True)
            End If
            _genFun.RunScript(Me, "$('#txtDoc').attr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtIssuedBy').attr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtDisAuthority').attr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtDisCateg').attr('disabled', 'disabled');", True)
            ' Users without cancel rights get the row delete icons hidden.
            If Me.hdnCancelRight.Value = "N" Then
                _genFun.RunScript(Me, " $('.DelImage').css('display', 'none');", True)
            End If

        Catch ex As Exception
            ' The error is logged with the method name and the request URL and not rethrown, so
            ' the page still renders with whatever fields were set before the failure.
            _genFun.AddToLogFile("Method : " & System.Reflection.MethodBase.GetCurrentMethod().Name & " , Exception: " & ex.Message & " Exception Path : " & System.Web.HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub

End Class
