Imports Cylaza.Mediware.CAS.Domain
Imports Cylaza.Mediware.CAS.Core
Imports System.Reflection
Imports System.Web
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Fills the batch grid for the medicine typed in the footer of RptMedicine and spreads the
    ''' requested quantity across that medicine's batches. The steps run in a fixed order: build one
    ''' row per stock batch with its selling rate, bind RptBatchDet, check the request against
    ''' stock, then walk the bound items and fill in quantities, amounts and tax until the request
    ''' is covered. Any exception is logged and swallowed, so the page keeps whatever was bound
    ''' before the failure.
    ''' </summary>
    Protected Sub btndummy_Click(sender As Object, e As System.EventArgs) Handles btndummy.Click
        Dim objIppt As IPIssuetoPatientsBLL
        Dim objDeptissue As New DepartmentIssueBLL
        objIppt = New IPIssuetoPatientsBLL
        ' This table is filled only when a medicine and a quantity or loose count are present.
        ' Otherwise it stays empty and the stock totals below stay at zero.
        Dim dtBatches As New System.Data.DataTable
        Dim strBatchRequired As String
        Dim strStockable As String
        Dim QoH, qty, loose, MedCode, Breakable, Amount As String
        Dim breakableQty As Decimal

        ' These hold the whole-unit and loose-unit totals over all batches. They are summed after
        ' binding and used by the stock checks.
        Dim TQty As Double = 0
        Dim TLoose As Double = 0

        Dim dt As New DataTable()

        ' The column names must match the bindings of RptBatchDet, because the allocation loop
        ' reads values back through controls such as hidBActQty, hidStrip and LblBMrp.
        dt.Columns.Add("MedCode")
        dt.Columns.Add("BatchCode")
        dt.Columns.Add("BExpDate")
        dt.Columns.Add("BQty")
        dt.Columns.Add("BActQty")
        dt.Columns.Add("BLoose")


        dt.Columns.Add("BDisc")
        dt.Columns.Add("BType")
        dt.Columns.Add("BMrp")
        dt.Columns.Add("BOrgMrp")
        ' Only the amount column is typed as Decimal. The others hold whatever the assignments put
        ' in them.
        dt.Columns.Add("BAmount", System.Type.GetType("System.Decimal"))
        dt.Columns.Add("BPRate")
        dt.Columns.Add("BPurType")
        dt.Columns.Add("BMrpType")
        dt.Columns.Add("BStrip")
        dt.Columns.Add("BStockable")
        dt.Columns.Add("BBatchRod")
        dt.Columns.Add("BQoH")
        dt.Columns.Add("BSUCode")
        dt.Columns.Add("BItnPack")
        dt.Columns.Add("BTxCode")
        dt.Columns.Add("BActTxCode")
        dt.Columns.Add("BTxSlaper")
        dt.Columns.Add("BCessper")
        dt.Columns.Add("BDocDt")
        dt.Columns.Add("BDocNo")
        dt.Columns.Add("BDocType")
        dt.Columns.Add("BItcSlno")
        dt.Columns.Add("BActLoose")
        dt.Columns.Add("TaxAmountVal")
        dt.Columns.Add("CessAmountVal")

        ' This copy has the same columns but no rows. It is bound to clear the batch grid whenever
        ' a stock check rejects the request.
        Dim emptyBatchTable As DataTable = dt.Clone()

        ' The footer is taken as the repeater's last child, and its first control holds the entry
        ' fields. RptMedicine must therefore be bound with a footer before this handler runs.
        MedCode = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidMedCode"), HtmlInputHidden).Value
        qty = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Value
        loose = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtLoose"), HtmlInputText).Value
        QoH = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidQoh"), HtmlInputHidden).Value
        Amount = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidAmount"), HtmlInputHidden).Value
        strStockable = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidStockable"), HtmlInputHidden).Value
        strBatchRequired = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidBatchRqd"), HtmlInputHidden).Value
        Dim Discount As String = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtDiscount"), HtmlInputText).Value
        Breakable = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidbreakableQty"), HtmlInputHidden).Value
        ' An empty or "0" breakable count becomes 1. Loose units then equal whole units, and the
        ' later divisions by breakableQty never divide by zero.
        breakableQty = Convert.ToDecimal(IIf(Breakable = "" Or Breakable = "0", 1, Breakable))
        Try
            Dim salesTaxpercent As Decimal = 0
            Dim salesCessper As Decimal = 0
            Dim actTax As String = ""
            Dim rowNum As DataRow
            Dim drBatch As DataRow
            ' Batches are looked up only when a medicine code is set and at least one of whole
            ' quantity or loose count is filled in.
            If (MedCode <> "" And (qty <> "" Or loose <> "")) Then

                ' Entries from "CA" use the CA outlet code in session, and all others use
                ' OutletCode.
                If Request("EntryFrom") = "CA" Then
                    ' This outlet cess value is replaced by the cess percent in use at the end of
                    ' each batch row.
                    hidSalesCess.Value = objIppt.GetCessAmount(Session("CAPHOuCode").ToString())
                    dtBatches = objDeptissue.GetBatchDetailsForMedicine(MedCode, Session("CAPHOuCode").ToString())
                Else
                    hidSalesCess.Value = objIppt.GetCessAmount(Session("OutletCode").ToString())
                    dtBatches = objDeptissue.GetBatchDetailsForMedicine(MedCode, Session("OutletCode").ToString())
                End If

                ' The grid gets one row per batch, in the order the lookup returns them. The
                ' allocation loop later fills batches in that same order.
                If dtBatches.Rows.Count > 0 Then
                    For Each rowNum In dtBatches.Rows
                        drBatch = dt.NewRow

                        drBatch.Item("MedCode") = MedCode.ToString()
                        drBatch.Item("BatchCode") = rowNum("ITC_BATCHNO").ToString()
                        drBatch.Item("BExpDate") = rowNum("ITD_EXPDATE").ToString()
                        ' Issue quantity, loose count and amount start at zero. The allocation
                        ' loop sets what is actually taken from each batch.
                        drBatch.Item("BQty") = 0
                        drBatch.Item("BPRate") = rowNum("ITN_PRATE").ToString()
                        drBatch.Item("BPurType") = rowNum("ITC_PURTYPE").ToString()
                        drBatch.Item("BMrpType") = rowNum("ITC_MRPTYPE").ToString()
                        drBatch.Item("BStrip") = rowNum("ITN_STRIP").ToString()
                        drBatch.Item("BStockable") = strStockable.ToString()
                        drBatch.Item("BBatchRod") = strBatchRequired.ToString()
                        drBatch.Item("BQoH") = QoH.ToString()
                        drBatch.Item("BSUCode") = rowNum("SU_CODE").ToString()
                        drBatch.Item("BItnPack") = rowNum("ITN_PACK").ToString()
                        ' With flag "N" the row carries the nil tax code with zero tax and cess
                        ' percent. The batch's real tax code is kept in BActTxCode.
                        If hfGSTTIpPatient.Value = "N" Then
                            drBatch.Item("BTxCode") = hdnmhcNillTaxCode.Value
                            drBatch.Item("BActTxCode") = rowNum("TX_CODE").ToString()
                            drBatch.Item("BTxSlaper") = 0
                            drBatch.Item("BCessper") = 0
                        Else
                            ' "Y" means the tax was edited in the footer, so the footer's code and
                            ' percents apply to every batch; otherwise each batch's own tax
                            ' settings are used. hdntaxChanged is set back to "N" only at the end
                            ' of a run that reaches the last step.
                            If hdntaxChanged.Value = "Y" Then
                                actTax = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidTaxCode"), HtmlInputHidden).Value.Trim()
                                salesTaxpercent = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtTaxPer"), HtmlInputText).Value.Trim()
                                salesCessper = CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCessPer"), HtmlInputText).Value.Trim()
                            Else
                                actTax = rowNum("TX_CODE").ToString()
                                salesTaxpercent = rowNum("TXN_SALPER").ToString()
                                salesCessper = rowNum("TXN_CESSPER").ToString()
                            End If
                            drBatch.Item("BTxCode") = actTax
                            drBatch.Item("BTxSlaper") = salesTaxpercent
                            drBatch.Item("BCessper") = salesCessper
                        End If
                        drBatch.Item("BDocDt") = rowNum("ITD_DOCDT").ToString()
                        drBatch.Item("BDocNo") = rowNum("ITC_DOCNO").ToString()
                        drBatch.Item("BDocType") = rowNum("ITC_DOCTYPE").ToString()
                        drBatch.Item("BActQty") = rowNum("ITN_QTY").ToString()
                        drBatch.Item("BItcSlno") = rowNum("ITC_SLNO").ToString()
                        drBatch.Item("BActLoose") = rowNum("ITN_LOOSE").ToString()
                        drBatch.Item("BDisc") = Discount
                        drBatch.Item("TaxAmountVal") = "0.00"
                        drBatch.Item("BLoose") = 0
                        ' Any other MRP type leaves BType empty. The allocation loop treats an
                        ' empty type as "N".
                        Select Case rowNum("ITC_MRPTYPE").ToString()
                            Case "B"
                                drBatch.Item("BType") = "Box"
                            Case "N"
                                drBatch.Item("BType") = "Nos"
                            Case "P"
                                drBatch.Item("BType") = "Pack"
                        End Select
                        Dim taxAmountPerunit As Decimal = 0
                        Dim mrpExcludingTaxnDis As Decimal = 0
                        Dim CessAmountPerunit As Decimal = 0
                        Dim salespercent As Decimal = 0
                        Dim mrpIncludingTaxnCess As Decimal = 0
                        ' Without GST the base rate is MRP plus its sales tax. salesTaxpercent
                        ' takes the batch's percent so that the later rate branch and hidSalesTax
                        ' use it.
                        If hfGSTTIpPatient.Value = "N" Then
                            taxAmountPerunit = Val(rowNum("ITN_MRP")) * Val(rowNum("TXN_SALPER").ToString()) / 100
                            mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                            CessAmountPerunit = mrpExcludingTaxnDis * 0 / 100
                            salesTaxpercent = Val(rowNum("TXN_SALPER").ToString())
                        Else
                            ' When the tax was not edited, the batch's tax code, description and
                            ' percents are copied into the footer fields. With several batches,
                            ' the footer ends up showing the last batch's values.
                            If hdntaxChanged.Value <> "Y" Then
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtTaxPer"), HtmlInputText).Value = rowNum("Txn_Salper")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtCessPer"), HtmlInputText).Value = rowNum("TXN_CESSPER")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidTaxCode"), HtmlInputHidden).Value = rowNum("TX_CODE")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidTaxVal"), HtmlInputHidden).Value = rowNum("Txn_Salper")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidActTaxCode"), HtmlInputHidden).Value = rowNum("TX_CODE")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidTaxDesc"), HtmlInputHidden).Value = rowNum("TXC_DESC")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtTaxDesc"), HtmlInputText).Value = rowNum("TXC_DESC")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidCessper"), HtmlInputHidden).Value = rowNum("TXN_CESSPER")
                                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidTaxPer"), HtmlInputHidden).Value = rowNum("Txn_Salper")
                            End If

                            ' The tax-inclusive price is divided back by the combined tax and cess
                            ' factor and truncated, not rounded, to invDecimalcount decimals.
                            ' Example with MRP 100, tax 12 and cess 1 at 2 decimals: 100 plus 12
                            ' is 112, the factor is 1.13, and 112 / 1.13 is 99.115..., which is
                            ' kept as 99.11.
                            taxAmountPerunit = Val(rowNum("ITN_MRP")) * salesTaxpercent / 100
                            mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                            mrpIncludingTaxnCess = (100 + salesTaxpercent + salesCessper) / 100
                            salespercent = Math.Truncate((mrpExcludingTaxnDis / mrpIncludingTaxnCess) * (10 ^ invDecimalcount)) / (10 ^ invDecimalcount)
                            CessAmountPerunit = salespercent * salesTaxpercent / 100
                        End If

                        ' Both branches give the same rate for the grid. The only difference is
                        ' that an empty loose count also queues ValidateBreakable on the client.
                        If (loose = "") Then
                            If hfGSTTIpPatient.Value = "N" Then
                                taxAmountPerunit = Val(rowNum("ITN_MRP")) * Val(rowNum("TXN_SALPER").ToString()) / 100
                                mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                                drBatch.Item("BMrp") = mrpExcludingTaxnDis
                            Else
                                taxAmountPerunit = Val(rowNum("ITN_MRP")) * salesTaxpercent / 100
                                mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                                mrpIncludingTaxnCess = (100 + salesTaxpercent + salesCessper) / 100
                                salespercent = Math.Truncate((mrpExcludingTaxnDis / mrpIncludingTaxnCess) * (10 ^ invDecimalcount)) / (10 ^ invDecimalcount)
                                drBatch.Item("BMrp") = salespercent
                            End If

                            drBatch.Item("BAmount") = 0.0
                            _genFun.RunScript(Me, "ValidateBreakable();", False)
                        Else

                            If hfGSTTIpPatient.Value = "N" Then
                                taxAmountPerunit = Val(rowNum("ITN_MRP")) * salesTaxpercent / 100
                                mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                                drBatch.Item("BMrp") = mrpExcludingTaxnDis
                            Else
                                taxAmountPerunit = Val(rowNum("ITN_MRP")) * salesTaxpercent / 100
                                mrpExcludingTaxnDis = Val(rowNum("ITN_MRP")) + taxAmountPerunit
                                mrpIncludingTaxnCess = (100 + salesTaxpercent + salesCessper) / 100
                                salespercent = Math.Truncate((mrpExcludingTaxnDis / mrpIncludingTaxnCess) * (10 ^ invDecimalcount)) / (10 ^ invDecimalcount)
                                drBatch.Item("BMrp") = salespercent
                            End If
                            drBatch.Item("BAmount") = 0.0

                        End If
                        ' BOrgMrp keeps MRP plus tax before the cess division. BMrp holds the rate
                        ' that the amounts are computed from.
                        drBatch.Item("BOrgMrp") = mrpExcludingTaxnDis
                        dt.Rows.Add(drBatch)
                        ' These hidden fields end up with the percents of the last batch
                        ' processed.
                        hidSalesTax.Value = salesTaxpercent
                        hidSalesCess.Value = salesCessper
                        ' A zero rate stops the whole handler. The footer medicine and quantity
                        ' are cleared and the batches built so far are bound. Later batches, the
                        ' stock checks and the saved BatchTable are all skipped.
                        If drBatch.Item("BMrp") = 0 Then
                            _genFun.RunScript(Me, "ShowError('Warning','Rate cannot be zero')", False)
                            CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Value = String.Empty
                            CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidMedCode"), HtmlInputHidden).Value = String.Empty
                            CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Focus()
                            CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Value = String.Empty
                            RptBatchDet.DataSource = dt
                            RptBatchDet.DataBind()
                            Return
                        End If
                    Next
                    ' This is queued only when every batch was processed without a zero rate.
                    _genFun.RunScript(Me, "DiscountCalculation();", True)
                ElseIf MedCode <> "" Then
                    Dim checkValidation As Integer
                    If Request("EntryFrom") = "CA" Then
                        checkValidation = objIppt.CheckMedicineValidation(Session("CAPHOuCode").ToString(), MedCode)
                    Else
                        checkValidation = objIppt.CheckMedicineValidation(Session("OutletCode").ToString(), MedCode)
                    End If

                    If checkValidation > 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Expired Medicine')", False)
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Value = String.Empty
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidMedCode"), HtmlInputHidden).Value = String.Empty
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Focus()
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Value = String.Empty
                        RptBatchDet.DataSource = dt
                        RptBatchDet.DataBind()
                        Return
                    Else

                        _genFun.RunScript(Me, "ShowError('Warning','Stock Not Found')", False)
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Value = String.Empty
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("hidMedCode"), HtmlInputHidden).Value = String.Empty
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Focus()
                        CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Value = String.Empty
                        RptBatchDet.DataSource = dt
                        RptBatchDet.DataBind()
                        Return
                    End If

                End If

            Else
                ' With no medicine or no quantity the empty table is bound. The code below then
                ' runs with zero stock totals, so any positive quantity is reported as not
                ' available.
                RptBatchDet.DataSource = dt
                RptBatchDet.DataBind()

            End If
            ' Binding here creates the RptBatchDet items that the allocation loop reads and
            ' writes.
            RptBatchDet.DataSource = dt
            RptBatchDet.DataBind()

            ' Compute sums the raw batch quantities over every batch row the lookup returned.
            If dtBatches.Rows.Count > 0 Then
                TQty = dtBatches.Compute("SUM(ITN_QTY)", "")
                TLoose = dtBatches.Compute("SUM(ITN_LOOSE)", "")
            End If
            ' The full batch table is kept in view state before the checks, so it is stored even
            ' when the grid is then cleared.
            Me.ViewState("BatchTable") = dt
            Dim TotTaxAmt As Double = 0
            Dim decTotamt As Double = 0
            ' Only the first failing check is reported. A whole quantity above total stock clears
            ' the grid and stops. The two loose checks clear only the loose field and carry on
            ' with whole units when a positive quantity was entered.
            If Val(qty) > TQty Then
                _genFun.RunScript(Me, "ShowError('Warning','Stock Not Available')", False)
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Value = ""
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("TxtQty"), HtmlInputText).Focus()
                RptBatchDet.DataSource = emptyBatchTable
                RptBatchDet.DataBind()

                Return
            ElseIf Val(loose) > breakableQty Then
                _genFun.RunScript(Me, "ShowError('Warning','Qty is greater than breakable qty')", False)
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtLoose"), HtmlInputText).Value = ""
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtLoose"), HtmlInputText).Focus()
                loose = ""
                If Val(qty) <= 0 Then
                    RptBatchDet.DataSource = emptyBatchTable
                    RptBatchDet.DataBind()
                    Return
                End If
            ElseIf Val(loose) > (Convert.ToDecimal(TLoose) + (Convert.ToDecimal(TQty) * breakableQty) - Val(IIf(qty = "", 0, qty) * breakableQty)) Then
                _genFun.RunScript(Me, "ShowError('Warning','Stock Not Available')", False)
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtLoose"), HtmlInputText).Value = ""
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtLoose"), HtmlInputText).Focus()
                loose = ""
                If Val(qty) <= 0 Then
                    RptBatchDet.DataSource = emptyBatchTable
                    RptBatchDet.DataBind()
                    Return
                End If
            End If
            ' Remqtyval and RemLooseVal are what this batch gives. RqtyNew and RLooseNew are what
            ' the batch holds minus what is still requested, and they go negative when the batch
            ' falls short. Both pairs are kept across iterations.
            Dim Remqtyval As Double = 0
            Dim RemLooseVal As Double = 0
            Dim FQty As Double = 0
            Dim FLoose As Double = 0
            Dim RqtyNew, RLooseNew As Double
            RqtyNew = 0

            RLooseNew = 0
            ' Batches are filled in grid order. Example: a quantity of 7 over batches holding 5
            ' and 4 gives 5 to the first batch, leaving 2, and 2 to the second, after which the
            ' loop exits.
            For index As Integer = 0 To RptBatchDet.Items.Count - 1
                FQty = Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("hidBActQty"), HtmlInputHidden).Value)
                FLoose = Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("hidBActLoose"), HtmlInputHidden).Value)
                Dim MrpTyp As String = CType(RptBatchDet.Items(index).FindControl("hidMrpType"), HtmlInputHidden).Value
                ' An empty MRP type is treated as per-unit pricing.
                If MrpTyp = "" Then
                    MrpTyp = "N"
                End If

                ' Empty or zero strip and pack sizes become 1 so that the rate divisions below
                ' stay defined.
                Dim stripQty As Decimal = If(CType(RptBatchDet.Items(index).FindControl("hidStrip"), HtmlInputHidden).Value = "", 0D, Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("hidStrip"), HtmlInputHidden).Value))
                If stripQty = 0 Then stripQty = 1
                Dim pack As Decimal = If(CType(RptBatchDet.Items(index).FindControl("hidItnPack"), HtmlInputHidden).Value = "", 0D, Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("hidItnPack"), HtmlInputHidden).Value))
                If pack = 0 Then pack = 1

                ' A batch's loose stock is its loose count plus its whole units broken down, less
                ' the units the whole quantity takes from it, floored at zero. With 3 units and 2
                ' loose, breakable 10 and quantity 1, that is 2 + 30 - 10 = 22.
                If FQty > 0 Then
                    FLoose = FLoose + FQty * breakableQty - Val(IIf(qty = "", 0, qty) * breakableQty)
                Else
                    FLoose = FLoose + FQty * breakableQty
                End If
                If FLoose <= 0 Then
                    FLoose = 0
                End If
                ' Whichever part of the request was given is compared with this batch. A part left
                ' empty keeps its value from the previous batch, which is zero on the first.
                If index = 0 Then
                    If qty <> "" And loose = "" Then
                        RqtyNew = Convert.ToDecimal(FQty) - Convert.ToDecimal(Val(qty))
                    ElseIf loose <> "" And qty = "" Then
                        RLooseNew = Convert.ToDecimal(FLoose) - Convert.ToDecimal(Val(loose))
                    Else
                        RqtyNew = Convert.ToDecimal(FQty) - Convert.ToDecimal(Val(qty))
                        RLooseNew = Convert.ToDecimal(FLoose) - Convert.ToDecimal(Val(loose))
                    End If
                Else
                    If qty <> "" And loose = "" Then
                        RqtyNew = Convert.ToDecimal(FQty) - Convert.ToDecimal(Val(qty))
                    ElseIf loose <> "" And qty = "" Then
                        RLooseNew = Convert.ToDecimal(FLoose) - Convert.ToDecimal(Val(loose))
                    Else
                        RqtyNew = Convert.ToDecimal(FQty) - Convert.ToDecimal(Val(qty))
                        RLooseNew = Convert.ToDecimal(FLoose) - Convert.ToDecimal(Val(loose))
                    End If
                End If
                ' A shortfall takes the whole batch and carries the rest of the request to the
                ' next batch. Otherwise the batch gives all that is still requested.
                If RqtyNew = 0 Then
                    Remqtyval = Val(qty)
                ElseIf RqtyNew < 0 Then
                    Remqtyval = FQty
                    qty = Val(qty) - FQty
                Else
                    Remqtyval = Val(qty)
                End If
                If RLooseNew = 0 Then
                    RemLooseVal = Val(loose)
                ElseIf RLooseNew < 0 Then
                    RemLooseVal = FLoose
                    loose = Val(loose) - FLoose
                Else
                    RemLooseVal = Val(loose)
                End If
                ' Any batch that gives whole or loose units is ticked in the grid.
                If Remqtyval <> 0 Or RemLooseVal <> 0 Then
                    CType(RptBatchDet.Items(index).FindControl("chksel"), HtmlInputCheckBox).Checked = True
                End If
                ' An empty whole quantity leaves the batch's quantity box as bound. The same holds
                ' for the loose box below.
                If qty <> "" Then
                    CType(RptBatchDet.Items(index).FindControl("TxtBQty"), HtmlInputText).Value = Remqtyval
                End If
                If loose <> "" Then
                    CType(RptBatchDet.Items(index).FindControl("TxtBLoose"), HtmlInputText).Value = RemLooseVal
                End If
                Dim OrgmrpSUnit As Decimal = 0
                ' The per-unit price is read back from the bound rate label, so LblBMrp must show
                ' a number that converts to Decimal.
                Dim Orgmrp As Decimal = Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("LblBMrp"), Label).Text)
                ' The loose price is the rate split down to one breakable unit by MRP type. "N"
                ' divides by the breakable count, "B" by pack, strip and breakable count, and
                ' others by strip and breakable count. Example for "B": rate 600, pack 10, strip 6
                ' and breakable 10 give 600 / 10 / 6 / 10 = 1 per loose unit.
                If RemLooseVal > 0 Then
                    If MrpTyp = "N" Then
                        OrgmrpSUnit = Orgmrp / breakableQty
                    ElseIf MrpTyp = "B" Then
                        OrgmrpSUnit = ((Orgmrp / pack) / stripQty) / breakableQty
                    Else
                        OrgmrpSUnit = (Orgmrp / stripQty) / breakableQty
                    End If

                End If
                Dim taxValuePerunit As Decimal = 0
                Dim taxAmtQtyPerunit As Decimal = 0
                Dim taxAmtLoosePerunit As Decimal = 0
                Dim taxQtyValue As Decimal = 0
                Dim taxLooseValue As Decimal = 0
                Dim combineQtyLoose As Decimal = 0
                Dim taxAmount As Decimal = 0
                Dim CessAmount As Decimal = 0
                Dim combineAmountBeforeTax As Decimal = 0
                Dim looseAmount As Decimal = 0
                Dim totalPurchasevalueExcludingTax As Decimal = 0

                Dim taxValPercent As Decimal = Convert.ToDecimal(CType(RptBatchDet.Items(index).FindControl("hidTxSlaper"), HtmlInputHidden).Value)
                Dim CesspercentVal As Decimal = Val(CType(RptBatchDet.Items(index).FindControl("hidCessper"), HtmlInputHidden).Value)

                ' The whole-unit amount uses the same MRP-type split without the breakable
                ' division. "N" charges the rate, "B" the rate over pack and strip, and others the
                ' rate over strip.
                If Remqtyval > 0 Then
                    taxAmtQtyPerunit = (Orgmrp * taxValPercent) / 100
                    taxQtyValue = taxAmtQtyPerunit * Remqtyval

                    Select Case MrpTyp
                        Case "N"
                            combineAmountBeforeTax = Orgmrp * Remqtyval
                        Case "B"
                            combineAmountBeforeTax = ((Orgmrp / pack) / stripQty) * Remqtyval
                        Case Else
                            combineAmountBeforeTax = (Orgmrp / stripQty) * Remqtyval
                    End Select

                End If

                If RemLooseVal > 0 Then
                    taxAmtLoosePerunit = (OrgmrpSUnit * taxValPercent) / 100
                    taxLooseValue = taxAmtLoosePerunit * RemLooseVal
                    looseAmount = OrgmrpSUnit * RemLooseVal
                End If

                taxValuePerunit = taxValuePerunit + taxAmtQtyPerunit + taxAmtLoosePerunit
                ' TotTaxAmt adds up the per-unit tax on quantity and loose across the batches
                ' visited.
                TotTaxAmt = TotTaxAmt + Convert.ToDouble(taxQtyValue) + Convert.ToDouble(taxLooseValue)
                combineQtyLoose = combineAmountBeforeTax + looseAmount

                ' With GST setting "V" or "Y", tax is the batch's tax percent of the combined
                ' amount. Cess is charged on that amount only when the tax comes out above zero.
                ' Any other setting writes zero tax and cess.
                If hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y" Then
                    If gstNetTax = "Y" Then
                        taxAmount = (combineQtyLoose * taxValPercent) / 100
                        If taxAmount > 0 Then
                            CessAmount = (combineQtyLoose * CesspercentVal) / 100
                        End If
                    Else
                        totalPurchasevalueExcludingTax = combineQtyLoose
                        taxAmount = ((totalPurchasevalueExcludingTax * taxValPercent) / 100)
                        If taxAmount > 0 Then
                            CessAmount = (totalPurchasevalueExcludingTax * CesspercentVal) / 100
                        End If
                    End If
                Else
                    taxAmount = "0.00"
                    CessAmount = 0
                End If

                ' The grid label shows the amount formatted to 3 decimals, while the text box
                ' keeps the full value for the client calculations.
                decTotamt = decTotamt + combineQtyLoose
                CType(RptBatchDet.Items(index).FindControl("LblBAmount"), Label).Text = FormatNumber(combineQtyLoose, 3)
                CType(RptBatchDet.Items(index).FindControl("TxtBAmount"), HtmlInputText).Value = combineQtyLoose
                CType(RptBatchDet.Items(index).FindControl("txtTaxAmount"), HtmlInputText).Value = FormatNumber(taxAmount, 3)
                CType(RptBatchDet.Items(index).FindControl("txtCessAmount"), HtmlInputText).Value = FormatNumber(CessAmount, 3)
                ' When this batch meets both the whole and loose parts, the allocation stops.
                ' Otherwise the part already met is set to 0, so later batches supply only the
                ' shortfall of the other part.
                If RqtyNew >= 0 And RLooseNew >= 0 Then
                    Exit For
                Else
                    If RqtyNew >= 0 Then
                        qty = 0
                    End If
                    If RLooseNew >= 0 Then
                        loose = 0
                    End If
                End If
            Next
            ' Resetting the flag makes the next lookup take tax from the batches unless the footer
            ' is edited again. The early returns above leave the flag as it was.
            hdntaxChanged.Value = "N"
            ' The queued client scripts recompute discount, co-payment and breakable checks from
            ' the grid values just written.
            _genFun.RunScript(Me, "$('#RptMedicine_txtDiscount').keyup();", False)
            _genFun.RunScript(Me, "DiscountCalculation();", False)
            _genFun.RunScript(Me, "Copaycalculation();", False)
            _genFun.RunScript(Me, "focendtxt();", False)
            _genFun.RunScript(Me, "ValidateBreakable();", False)
        Catch ex As Exception
            ' The log records the method name, the message and the raw URL. No message is queued
            ' for the client.
            _genFun.AddToLogFile("Method : " + MethodBase.GetCurrentMethod().Name + " , Exception: " + ex.Message + " Exception Path : " + HttpContext.Current.Request.RawUrl, ex, "", "")
        End Try
    End Sub
End Class
