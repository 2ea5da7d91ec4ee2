Imports System.Data
Imports System.Data.SqlTypes
Imports Cylaza.Mediware.CAS.Domain
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Web.HttpContext
Imports System.Reflection
Imports System.Web.Services
Imports System.Web.Script.Services
Imports System.Web.Script.Serialization
Imports System.Net.Dns

Partial Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page

#Region "Common Event"

    ''' <summary>Gives _DtChildtab the columns of a listed medicine's batch rows (RptAllData).</summary>
    Private Sub FillChildRepeater()
        For Each column As String In {"MedCode", "Qty", "Loose", "BatchNo", "PRate", "Amount", "ExpDate", "PurType", "MrpType", "Mrp", "ActMrp",
                                      "OriginalMrp", "Strip", "Stockable", "BatchRod", "QoH", "SUCode", "ItnPack", "TxCode", "ActTxCode", "TxSlaper",
                                      "Cessper", "DocDt", "DocNo", "DocType", "ItcSlno", "ActQty", "ActLoose", "Disc", "Discper", "Coper", "Copayamt",
                                      "TaxAmount", "CessAmount", "GST"}
            _DtChildtab.Columns.Add(column)
        Next
    End Sub

    ''' <summary>
    ''' Dispatches on e.CommandName. "AddRow" checks the entry row in the repeater's footer and
    ''' merges that medicine and its checked batches into the list. "EditRow" loads a listed
    ''' medicine back into the entry row and its batches into RptBatchDet. "ClearRow" empties the
    ''' entry row and restores the saved totals. "DeleteRow" flags one listed medicine as removed.
    ''' Each branch rebuilds the list from the hidden fields of the items already bound, not from
    ''' stored data, and then rebinds. GetAmount runs at the end unless a branch leaves early
    ''' through Exit Sub.
    ''' </summary>
    Protected Sub RptMedicine_ItemCommand(ByVal source As System.Object, ByVal e As System.Web.UI.WebControls.RepeaterCommandEventArgs) Handles RptMedicine.ItemCommand
        ' Working copy of the medicine list, with one row per RptMedicine item. It is rebuilt from
        ' hidden fields on every command and becomes the repeater's new data source. Every column
        ' is added by name only, so each holds strings. Tests such as Removed = 1 therefore rely
        ' on VB's implicit conversion. Column names must match the keys the repeater's item
        ' template binds to.
        Dim DtFooterrepeatr As New DataTable
        Dim Dr As DataRow
        DtFooterrepeatr.Columns.Add("Slno")
        DtFooterrepeatr.Columns.Add("MedDesc")
        DtFooterrepeatr.Columns.Add("MedCode")
        DtFooterrepeatr.Columns.Add("Qty")
        DtFooterrepeatr.Columns.Add("Loose")
        DtFooterrepeatr.Columns.Add("Removed")
        DtFooterrepeatr.Columns.Add("Breakable")
        DtFooterrepeatr.Columns.Add("BreakableQty")
        DtFooterrepeatr.Columns.Add("Discount")
        DtFooterrepeatr.Columns.Add("DiscountPer")
        DtFooterrepeatr.Columns.Add("Coper")
        DtFooterrepeatr.Columns.Add("CopayAmt")
        DtFooterrepeatr.Columns.Add("Stockable")
        DtFooterrepeatr.Columns.Add("BatchRqd")
        DtFooterrepeatr.Columns.Add("TotalAmount")
        DtFooterrepeatr.Columns.Add("MedTax")
        DtFooterrepeatr.Columns.Add("MedCess")
        DtFooterrepeatr.Columns.Add("BmcSlno")
        DtFooterrepeatr.Columns.Add("DocType")
        DtFooterrepeatr.Columns.Add("ItemSlno")
        DtFooterrepeatr.Columns.Add("DocNo")
        DtFooterrepeatr.Columns.Add("ItemRefund")
        DtFooterrepeatr.Columns.Add("Scheme")
        DtFooterrepeatr.Columns.Add("GST")
        DtFooterrepeatr.Columns.Add("TaxDesc")
        DtFooterrepeatr.Columns.Add("TaxPer")
        DtFooterrepeatr.Columns.Add("Cessper")
        DtFooterrepeatr.Columns.Add("TaxAmount")
        DtFooterrepeatr.Columns.Add("PatPayTax")
        DtFooterrepeatr.Columns.Add("CusPayTax")
        DtFooterrepeatr.Columns.Add("CessCh")
        DtFooterrepeatr.Columns.Add("CessCr")
        DtFooterrepeatr.Columns.Add("TaxCode")
        DtFooterrepeatr.Columns.Add("ActTaxcode")
        DtFooterrepeatr.Columns.Add("CessAmount")
        DtFooterrepeatr.Columns.Add("ou_code")
        ' Running serial number. AddRow renumbers the existing items 1, 2, 3… in display order and
        ' gives a new medicine the next number. DeleteRow keeps serials as they are. Together
        ' these let DeleteRow turn a serial back into an item index by subtracting one.
        Dim Slnoid As Integer = 0
        Dim MedCode As String = ""
        Dim DiscPer As String = ""
        Dim Coper As String = ""
        Dim CopayAmt As String = ""
        ' The command name chosen in the markup decides the branch. A name that matches none of
        ' the four branches skips straight to GetAmount.
        Dim _Sender As String = e.CommandName
        Dim taxAmount As Double = 0
        Dim pack As Double = 0
        Dim copayPercent As Double
        Dim strip As Double = 0
        Dim StrBscheme As String = ""
        Dim _Dr As DataRow
        Dim breakableQty As Double = 0
        Dim cessAmount As Double = 0
        Dim PatPayTax As Double = 0
        Dim CusPayTax As Double = 0
        Dim CusPayCess As Double = 0
        Dim CashPayCess As Double = 0
        Dim patientTax As Double = 0
        ' Runs before any branch so that _DtChildtab has its batch columns. AddRow, EditRow and
        ' DeleteRow each clone it to get an empty table with the same schema for the batch rows
        ' they collect, and AddRow also adds the newly chosen batches to it directly.
        FillChildRepeater()

        ' AddRow runs in a fixed order. It validates the entry row, copies every bound item and
        ' its stored batch rows into tables, and places the entry as a new or updated row. Next it
        ' builds one batch row per checked batch and totals their amounts into the medicine row.
        ' It then rebinds the list and each nested batch repeater. Copying has to come before the
        ' rebind, because DataBind throws away the items whose hidden fields hold the data.
        If (_Sender = "AddRow") Then
            Try
                ' The item count is read before btndummy_Click runs. That handler is invoked, with
                ' btndummy as sender, only when the batch grid has no items. The checked-batch
                ' test further down reads RptBatchDet again, so it sees whatever state the handler
                ' leaves.
                Dim BatchCount As Integer = RptBatchDet.Items.Count
                Dim DtAllData As DataTable = _DtChildtab.Clone()
                Dim _DrAllData As DataRow
                If BatchCount = 0 Then
                    btndummy_Click(btndummy, New EventArgs)
                End If
                ' The last control in RptMedicine's collection is the footer item that holds the
                ' entry fields. FindControl on its first child resolves names within that item's
                ' naming scope. An empty hidMedCode means no medicine was picked, so the add stops
                ' with a warning and puts focus on the name box.
                Dim GetRptItem As Control = RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0)
                If CType(GetRptItem.FindControl("hidMedCode"), HtmlInputHidden).Value = "" Then
                    _genFun.RunScript(Me, "ShowError('Warning','Enter Valid Medicine Name');", False)
                    CType(GetRptItem.FindControl("txtMedName"), HtmlInputText).Focus()
                    Exit Sub
                End If
                MedCode = CType(GetRptItem.FindControl("hidMedCode"), HtmlInputHidden).Value

                ' Stops on a blank quantity together with no loose count. For example, TxtQty ""
                ' with txtLoose "0" is stopped here. TxtQty "0" with txtLoose "" passes this test,
                ' because the quantity is not blank, but it is caught by the zero test below,
                ' since Val of an empty string is 0. The message and the box that gets focus
                ' depend on whether the item is breakable and the page is in loose-only mode (both
                ' "Y").
                If CType(GetRptItem.FindControl("TxtQty"), HtmlInputText).Value = "" And Val(CType(GetRptItem.FindControl("txtLoose"), HtmlInputText).Value) = 0 Then
                    If CType(GetRptItem.FindControl("hidbreakable"), HtmlInputHidden).Value = "Y" And (hdnLooseQtyOnly.Value) = "Y" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Loose quantity cannot be blank');", False)
                        CType(GetRptItem.FindControl("txtLoose"), HtmlInputText).Focus()
                        Exit Sub
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be blank');", False)
                        CType(GetRptItem.FindControl("TxtQty"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                End If
                ' Tax entry is required only when hidAllowTax is "Y", and AndAlso skips the
                ' control lookups otherwise. Either an empty description box or an empty hidden
                ' tax code is enough to block the add. The code is what gets stored on the row, so
                ' a typed description alone is not accepted.
                If hidAllowTax.Value = "Y" AndAlso (CType(GetRptItem.FindControl("txtTaxDesc"), HtmlInputText).Value = "" Or CType(GetRptItem.FindControl("hidTaxCode"), HtmlInputHidden).Value = "") Then
                    _genFun.RunScript(Me, "ShowError('Warning','Tax cannot be empty');", False)
                    CType(GetRptItem.FindControl("txtTaxDesc"), HtmlInputText).Focus()
                    Exit Sub
                End If

                ' Rejects both values being zero or non-numeric. Val reads only leading digits, so
                ' "0" and "abc" both count as zero. Focus again goes to the loose box only for a
                ' breakable item in loose-only mode.
                If Val(CType(GetRptItem.FindControl("TxtQty"), HtmlInputText).Value) = 0 And Val(CType(GetRptItem.FindControl("txtLoose"), HtmlInputText).Value) = 0 Then
                    If CType(GetRptItem.FindControl("hidbreakable"), HtmlInputHidden).Value = "Y" And (hdnLooseQtyOnly.Value) = "Y" Then
                        _genFun.RunScript(Me, "ShowError('Warning','Loose quantity cannot be zero');", False)
                        CType(GetRptItem.FindControl("txtLoose"), HtmlInputText).Focus()
                        Exit Sub
                    Else
                        _genFun.RunScript(Me, "ShowError('Warning','Quantity cannot be zero');", False)
                        CType(GetRptItem.FindControl("TxtQty"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                End If
                ' Qty here counts checked batch rows, not units. Zero checked rows blocks the add,
                ' because the batch rows built later come only from checked rows. Without this
                ' test a medicine could be listed with no batch data and a total of 0.
                Dim Qty As Integer
                Dim ChkBox As HtmlInputCheckBox
                Qty = 0
                For i = 0 To RptBatchDet.Items.Count - 1
                    ChkBox = CType(RptBatchDet.Items(i).FindControl("chksel"), HtmlInputCheckBox)
                    If (ChkBox.Checked) Then
                        Qty = Qty + 1
                    End If
                Next
                If (Qty = 0) Then
                    _genFun.RunScript(Me, "ShowError('Warning','Please select a valid batch');", False)
                    Exit Sub
                End If
                ' Released here and fetched again below as GetRptItem2 from the same footer
                ' position, after the list has been copied out.
                GetRptItem = Nothing
                ' Rebuilds the list from the hidden fields of each bound item and numbers rows
                ' 1..n in display order, whatever serials they had before. This numbering is what
                ' later lets a serial double as an item index.
                For i = 0 To RptMedicine.Items.Count - 1
                    Dr = DtFooterrepeatr.NewRow()
                    Slnoid = Slnoid + 1
                    Dr("Slno") = Slnoid
                    Dr("MedDesc") = CType(RptMedicine.Items(i).FindControl("hidMeddesc"), HtmlInputHidden).Value
                    Dr("MedCode") = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                    Dr("Qty") = CType(RptMedicine.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                    Dr("Loose") = CType(RptMedicine.Items(i).FindControl("hdnLoose"), HtmlInputHidden).Value
                    Dr("Removed") = CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value
                    Dr("Breakable") = CType(RptMedicine.Items(i).FindControl("hidBreakable"), HtmlInputHidden).Value
                    Dr("BreakableQty") = CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value
                    ' Holds only the value from the last pass. It is replaced from the entry row
                    ' before any batch amount is computed, so this assignment does not affect
                    ' pricing.
                    breakableQty = Val(CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value)
                    Dr("Discount") = CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value
                    Dr("DiscountPer") = CType(RptMedicine.Items(i).FindControl("hidDiscper"), HtmlInputHidden).Value
                    Dr("Coper") = CType(RptMedicine.Items(i).FindControl("hidCoper"), HtmlInputHidden).Value
                    Dr("CopayAmt") = CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value
                    Dr("Stockable") = CType(RptMedicine.Items(i).FindControl("hidStockable"), HtmlInputHidden).Value
                    Dr("BatchRqd") = CType(RptMedicine.Items(i).FindControl("hidBatchRqd"), HtmlInputHidden).Value
                    Dr("TotalAmount") = CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value
                    Dr("MedTax") = CType(RptMedicine.Items(i).FindControl("hidMedTax"), HtmlInputHidden).Value
                    Dr("MedCess") = CType(RptMedicine.Items(i).FindControl("hidMedCess"), HtmlInputHidden).Value
                    Dr("BmcSlno") = CType(RptMedicine.Items(i).FindControl("hidBmcSlno"), HtmlInputHidden).Value
                    Dr("DocType") = CType(RptMedicine.Items(i).FindControl("hidDocType"), HtmlInputHidden).Value
                    Dr("ItemSlno") = CType(RptMedicine.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                    Dr("DocNo") = CType(RptMedicine.Items(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                    Dr("Scheme") = CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                    Dr("TaxDesc") = CType(RptMedicine.Items(i).FindControl("hidTaxDesc"), HtmlInputHidden).Value
                    Dr("TaxPer") = CType(RptMedicine.Items(i).FindControl("hidTaxPer"), HtmlInputHidden).Value
                    Dr("Cessper") = CType(RptMedicine.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                    Dr("TaxAmount") = CType(RptMedicine.Items(i).FindControl("hidTaxAmount"), HtmlInputHidden).Value
                    Dr("CessAmount") = CType(RptMedicine.Items(i).FindControl("hidCessAmount"), HtmlInputHidden).Value
                    Dr("PatPayTax") = CType(RptMedicine.Items(i).FindControl("hidPatPayTax"), HtmlInputHidden).Value
                    Dr("CusPayTax") = CType(RptMedicine.Items(i).FindControl("hidCusPayTax"), HtmlInputHidden).Value
                    Dr("CessCh") = CType(RptMedicine.Items(i).FindControl("hidCessCh"), HtmlInputHidden).Value
                    Dr("CessCr") = CType(RptMedicine.Items(i).FindControl("hidCessCr"), HtmlInputHidden).Value
                    Dr("ou_code") = CType(RptMedicine.Items(i).FindControl("hdnOuCode"), HtmlInputHidden).Value
                    Dr("TaxCode") = CType(RptMedicine.Items(i).FindControl("hidTaxCode"), HtmlInputHidden).Value
                    Dr("ActTaxcode") = CType(RptMedicine.Items(i).FindControl("hidActTaxCode"), HtmlInputHidden).Value

                    ' Rows flagged Removed = 1 are kept in the list with their flag. None of their
                    ' stored batch rows is carried into DtAllData, so after the rebind those items
                    ' have no batch data.
                    If (Dr("Removed") = 1) Then
                    Else
                        ' Each listed medicine has its own nested RptAllData repeater that holds
                        ' its batch rows as hidden fields. These are copied into DtAllData here,
                        ' because RptMedicine.DataBind below recreates the nested repeaters empty.
                        Dim AllDataRpt As Repeater = RptMedicine.Items(i).FindControl("RptAllData")
                        For j = 0 To AllDataRpt.Items.Count - 1
                            ' Both branches copy the same fields, and both require the batch row's
                            ' medicine code to differ from MedCode. The net rule is therefore the
                            ' same whatever hdnMode is: batch rows of other medicines are kept,
                            ' and every stored batch row of the medicine in the entry row is
                            ' dropped. The checked batches from RptBatchDet replace them further
                            ' down. This is how an edit overwrites a medicine's batches instead of
                            ' doubling them.
                            If (CType(AllDataRpt.Items(j).FindControl("hidAMedCode"), HtmlInputHidden).Value <> MedCode) And hdnMode.Value <> "E" Then
                                _DrAllData = DtAllData.NewRow()
                                _DrAllData("MedCode") = CType(AllDataRpt.Items(j).FindControl("hidAMedCode"), HtmlInputHidden).Value
                                _DrAllData("Qty") = CType(AllDataRpt.Items(j).FindControl("hidAQty"), HtmlInputHidden).Value
                                _DrAllData("Loose") = CType(AllDataRpt.Items(j).FindControl("hidALoose"), HtmlInputHidden).Value
                                _DrAllData("BatchNo") = CType(AllDataRpt.Items(j).FindControl("hidABatchNo"), HtmlInputHidden).Value
                                _DrAllData("PRate") = CType(AllDataRpt.Items(j).FindControl("hidAprate"), HtmlInputHidden).Value
                                _DrAllData("Amount") = CType(AllDataRpt.Items(j).FindControl("hidAAmount"), HtmlInputHidden).Value
                                _DrAllData("ExpDate") = CType(AllDataRpt.Items(j).FindControl("hidAExpDate"), HtmlInputHidden).Value
                                _DrAllData("PurType") = CType(AllDataRpt.Items(j).FindControl("hidAPurType"), HtmlInputHidden).Value
                                _DrAllData("MrpType") = CType(AllDataRpt.Items(j).FindControl("hidAMrpType"), HtmlInputHidden).Value
                                _DrAllData("Mrp") = CType(AllDataRpt.Items(j).FindControl("hidAMrp"), HtmlInputHidden).Value
                                _DrAllData("ActMrp") = CType(AllDataRpt.Items(j).FindControl("hidAActmrp"), HtmlInputHidden).Value
                                _DrAllData("OriginalMrp") = CType(AllDataRpt.Items(j).FindControl("hidOriginalMrp"), HtmlInputHidden).Value
                                _DrAllData("Strip") = CType(AllDataRpt.Items(j).FindControl("hidAStrip"), HtmlInputHidden).Value
                                _DrAllData("Stockable") = CType(AllDataRpt.Items(j).FindControl("hidAStockable"), HtmlInputHidden).Value
                                _DrAllData("BatchRod") = CType(AllDataRpt.Items(j).FindControl("hidABatchRod"), HtmlInputHidden).Value
                                _DrAllData("QoH") = CType(AllDataRpt.Items(j).FindControl("hidAQoH"), HtmlInputHidden).Value
                                _DrAllData("SUCode") = CType(AllDataRpt.Items(j).FindControl("hidASUCode"), HtmlInputHidden).Value
                                _DrAllData("ItnPack") = CType(AllDataRpt.Items(j).FindControl("hidAItnPack"), HtmlInputHidden).Value
                                _DrAllData("TxCode") = CType(AllDataRpt.Items(j).FindControl("hidATxCode"), HtmlInputHidden).Value
                                _DrAllData("ActTxCode") = CType(AllDataRpt.Items(j).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                                _DrAllData("TxSlaper") = CType(AllDataRpt.Items(j).FindControl("hidATxSlaper"), HtmlInputHidden).Value
                                _DrAllData("Cessper") = CType(AllDataRpt.Items(j).FindControl("hidACessper"), HtmlInputHidden).Value
                                _DrAllData("DocDt") = CType(AllDataRpt.Items(j).FindControl("hidADocDt"), HtmlInputHidden).Value
                                _DrAllData("DocNo") = CType(AllDataRpt.Items(j).FindControl("hidADocNo"), HtmlInputHidden).Value
                                _DrAllData("DocType") = CType(AllDataRpt.Items(j).FindControl("hidADocType"), HtmlInputHidden).Value
                                _DrAllData("ItcSlno") = CType(AllDataRpt.Items(j).FindControl("hidAItcSlno"), HtmlInputHidden).Value
                                _DrAllData("ActQty") = CType(AllDataRpt.Items(j).FindControl("hidAActQty"), HtmlInputHidden).Value
                                _DrAllData("ActLoose") = CType(AllDataRpt.Items(j).FindControl("hidAActLoose"), HtmlInputHidden).Value
                                _DrAllData("Disc") = CType(AllDataRpt.Items(j).FindControl("hidADisc"), HtmlInputHidden).Value
                                _DrAllData("Discper") = CType(AllDataRpt.Items(j).FindControl("hidADiscper"), HtmlInputHidden).Value
                                _DrAllData("Coper") = CType(AllDataRpt.Items(j).FindControl("hidACoper"), HtmlInputHidden).Value
                                _DrAllData("Copayamt") = CType(AllDataRpt.Items(j).FindControl("hidACopayment"), HtmlInputHidden).Value
                                _DrAllData("TaxAmount") = CType(AllDataRpt.Items(j).FindControl("hidTaxAmountVal"), HtmlInputHidden).Value
                                _DrAllData("CessAmount") = CType(AllDataRpt.Items(j).FindControl("hidCessAmountVal"), HtmlInputHidden).Value
                                DtAllData.Rows.Add(_DrAllData)
                            ElseIf (CType(AllDataRpt.Items(j).FindControl("hidAMedCode"), HtmlInputHidden).Value <> MedCode) Then
                                _DrAllData = DtAllData.NewRow()
                                _DrAllData("MedCode") = CType(AllDataRpt.Items(j).FindControl("hidAMedCode"), HtmlInputHidden).Value
                                _DrAllData("Qty") = CType(AllDataRpt.Items(j).FindControl("hidAQty"), HtmlInputHidden).Value
                                _DrAllData("Loose") = CType(AllDataRpt.Items(j).FindControl("hidALoose"), HtmlInputHidden).Value
                                _DrAllData("BatchNo") = CType(AllDataRpt.Items(j).FindControl("hidABatchNo"), HtmlInputHidden).Value
                                _DrAllData("PRate") = CType(AllDataRpt.Items(j).FindControl("hidAprate"), HtmlInputHidden).Value
                                _DrAllData("Amount") = CType(AllDataRpt.Items(j).FindControl("hidAAmount"), HtmlInputHidden).Value
                                _DrAllData("ExpDate") = CType(AllDataRpt.Items(j).FindControl("hidAExpDate"), HtmlInputHidden).Value
                                _DrAllData("PurType") = CType(AllDataRpt.Items(j).FindControl("hidAPurType"), HtmlInputHidden).Value
                                _DrAllData("MrpType") = CType(AllDataRpt.Items(j).FindControl("hidAMrpType"), HtmlInputHidden).Value
                                _DrAllData("Mrp") = CType(AllDataRpt.Items(j).FindControl("hidAMrp"), HtmlInputHidden).Value
                                _DrAllData("ActMrp") = CType(AllDataRpt.Items(j).FindControl("hidAActmrp"), HtmlInputHidden).Value
                                _DrAllData("OriginalMrp") = CType(AllDataRpt.Items(j).FindControl("hidOriginalMrp"), HtmlInputHidden).Value
                                _DrAllData("Strip") = CType(AllDataRpt.Items(j).FindControl("hidAStrip"), HtmlInputHidden).Value
                                _DrAllData("Stockable") = CType(AllDataRpt.Items(j).FindControl("hidAStockable"), HtmlInputHidden).Value
                                _DrAllData("BatchRod") = CType(AllDataRpt.Items(j).FindControl("hidABatchRod"), HtmlInputHidden).Value
                                _DrAllData("QoH") = CType(AllDataRpt.Items(j).FindControl("hidAQoH"), HtmlInputHidden).Value
                                _DrAllData("SUCode") = CType(AllDataRpt.Items(j).FindControl("hidASUCode"), HtmlInputHidden).Value
                                _DrAllData("ItnPack") = CType(AllDataRpt.Items(j).FindControl("hidAItnPack"), HtmlInputHidden).Value
                                _DrAllData("TxCode") = CType(AllDataRpt.Items(j).FindControl("hidATxCode"), HtmlInputHidden).Value
                                _DrAllData("ActTxCode") = CType(AllDataRpt.Items(j).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                                _DrAllData("TxSlaper") = CType(AllDataRpt.Items(j).FindControl("hidATxSlaper"), HtmlInputHidden).Value
                                _DrAllData("Cessper") = CType(AllDataRpt.Items(j).FindControl("hidACessper"), HtmlInputHidden).Value
                                _DrAllData("DocDt") = CType(AllDataRpt.Items(j).FindControl("hidADocDt"), HtmlInputHidden).Value
                                _DrAllData("DocNo") = CType(AllDataRpt.Items(j).FindControl("hidADocNo"), HtmlInputHidden).Value
                                _DrAllData("DocType") = CType(AllDataRpt.Items(j).FindControl("hidADocType"), HtmlInputHidden).Value
                                _DrAllData("ItcSlno") = CType(AllDataRpt.Items(j).FindControl("hidAItcSlno"), HtmlInputHidden).Value
                                _DrAllData("ActQty") = CType(AllDataRpt.Items(j).FindControl("hidAActQty"), HtmlInputHidden).Value
                                _DrAllData("ActLoose") = CType(AllDataRpt.Items(j).FindControl("hidAActLoose"), HtmlInputHidden).Value
                                _DrAllData("Disc") = CType(AllDataRpt.Items(j).FindControl("hidADisc"), HtmlInputHidden).Value
                                _DrAllData("Discper") = CType(AllDataRpt.Items(j).FindControl("hidADiscper"), HtmlInputHidden).Value
                                _DrAllData("Coper") = CType(AllDataRpt.Items(j).FindControl("hidACoper"), HtmlInputHidden).Value
                                _DrAllData("Copayamt") = CType(AllDataRpt.Items(j).FindControl("hidACopayment"), HtmlInputHidden).Value
                                _DrAllData("TaxAmount") = CType(AllDataRpt.Items(j).FindControl("hidTaxAmountVal"), HtmlInputHidden).Value
                                _DrAllData("CessAmount") = CType(AllDataRpt.Items(j).FindControl("hidCessAmountVal"), HtmlInputHidden).Value
                                DtAllData.Rows.Add(_DrAllData)
                            End If
                            DtAllData.AcceptChanges()
                        Next
                    End If
                    ' Removed rows are added as well, so the rebuilt table keeps every display
                    ' position and serial in step with the items being replaced.
                    DtFooterrepeatr.Rows.Add(Dr)
                Next
                Dim GetRptItem2 As Control = RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0)
                If (hdnMode.Value = "E") Then
                    ' In edit mode the duplicate test ignores the row being edited, whose serial
                    ' is in hidFootSlno, and ignores removed rows. Changing an edited line to a
                    ' medicine that is already listed elsewhere is refused, and focus returns to
                    ' the name box.
                    If DtFooterrepeatr.Select("MedCode='" + CType(GetRptItem2.FindControl("hidMedCode"), HtmlInputHidden).Value + "' AND Slno<>'" + CType(GetRptItem2.FindControl("hidFootSlno"), HtmlInputHidden).Value + "' AND Removed <> 1").Count > 0 Then
                        _genFun.RunScript(Me, "ShowError('Warning','Medicine Already added');", False)
                        CType(GetRptItem2.FindControl("txtMedName"), HtmlInputText).Focus()
                        Exit Sub
                    End If
                End If
                ' Picks the target row. In edit mode with a matching serial, that row is updated
                ' in place, because Select returns the live DataRow. Otherwise a medicine with no
                ' active row gets a new row with the next serial and Removed set to 0; for
                ' example, three listed items give Slno 4. A medicine that already has an active
                ' row is refused. A removed row with the same code does not block adding it again.
                If (DtFooterrepeatr.Select("Slno='" + CType(GetRptItem2.FindControl("hidFootSlno"), HtmlInputHidden).Value + "'").Count <> 0) And (hdnMode.Value = "E") Then
                    Dr = DtFooterrepeatr.Select("Slno='" + CType(GetRptItem2.FindControl("hidFootSlno"), HtmlInputHidden).Value + "'").FirstOrDefault
                ElseIf DtFooterrepeatr.Select("MedCode='" + CType(GetRptItem2.FindControl("hidMedCode"), HtmlInputHidden).Value + "' AND Removed <> 1").Count = 0 Then
                    Dr = DtFooterrepeatr.NewRow()
                    Slnoid = Slnoid + 1
                    Dr("Slno") = Slnoid
                    Dr("Removed") = 0
                Else
                    _genFun.RunScript(Me, "ShowError('Warning','Medicine Already added');", False)
                    CType(GetRptItem2.FindControl("txtMedName"), HtmlInputText).Focus()
                    Exit Sub
                End If
                Dr("MedDesc") = CType(GetRptItem2.FindControl("txtMedName"), HtmlInputText).Value
                Dr("MedCode") = CType(GetRptItem2.FindControl("hidMedCode"), HtmlInputHidden).Value
                ' MedCode is taken from the row just filled, so the batch rows created below carry
                ' exactly the code stored on the medicine row. The nested repeaters are later
                ' matched on that code.
                MedCode = Dr("MedCode").ToString
                Dr("Qty") = CType(GetRptItem2.FindControl("TxtQty"), HtmlInputText).Value
                Dr("Loose") = CType(GetRptItem2.FindControl("txtLoose"), HtmlInputText).Value
                Dr("Breakable") = CType(GetRptItem2.FindControl("hidbreakable"), HtmlInputHidden).Value
                Dr("BreakableQty") = CType(GetRptItem2.FindControl("hidbreakableQty"), HtmlInputHidden).Value
                ' A zero or blank pack size becomes 1, so the loose-amount divisions below never
                ' divide by zero. With a value of 1, a loose unit is priced the same as a whole
                ' unit.
                breakableQty = Val(CType(GetRptItem2.FindControl("hidbreakableQty"), HtmlInputHidden).Value)
                If breakableQty = 0 Then
                    breakableQty = 1
                End If
                Dr("Discount") = CType(GetRptItem2.FindControl("TxtDiscount"), HtmlInputText).Value
                Dr("DiscountPer") = CType(GetRptItem2.FindControl("txtDiscountPer"), HtmlInputText).Value
                Dr("Coper") = CType(GetRptItem2.FindControl("txtCoper"), HtmlInputText).Value
                Dr("CopayAmt") = CType(GetRptItem2.FindControl("txtcopayment"), HtmlInputText).Value
                Dr("Stockable") = CType(GetRptItem2.FindControl("hidStockable"), HtmlInputHidden).Value
                Dr("BatchRqd") = CType(GetRptItem2.FindControl("hidBatchRqd"), HtmlInputHidden).Value
                Dr("TotalAmount") = CType(GetRptItem2.FindControl("hidTotalValue"), HtmlInputHidden).Value
                ' Tax and cess on the medicine row come from the page-level hidSalesTax and
                ' hidSalesCess fields, not from the entry row. An edit therefore takes whatever
                ' those page fields hold at the moment of the add.
                Dr("MedTax") = hidSalesTax.Value
                Dr("MedCess") = hidSalesCess.Value
                Dr("BmcSlno") = CType(GetRptItem2.FindControl("hidFootBmcSlno"), HtmlInputHidden).Value
                Dr("DocType") = CType(GetRptItem2.FindControl("hidFootDocType"), HtmlInputHidden).Value
                Dr("ItemSlno") = CType(GetRptItem2.FindControl("hidFootItemSlno"), HtmlInputHidden).Value
                Dr("DocNo") = CType(GetRptItem2.FindControl("hidFootDocNo"), HtmlInputHidden).Value
                Dr("Scheme") = CType(GetRptItem2.FindControl("hidFootScheme"), HtmlInputHidden).Value
                Dr("TaxDesc") = CType(GetRptItem2.FindControl("hidTaxDesc"), HtmlInputHidden).Value
                Dr("TaxPer") = CType(GetRptItem2.FindControl("hidTaxPer"), HtmlInputHidden).Value
                Dr("Cessper") = CType(GetRptItem2.FindControl("hidCessper"), HtmlInputHidden).Value
                Dr("TaxAmount") = CType(GetRptItem2.FindControl("hidTaxAmount"), HtmlInputHidden).Value
                Dr("CessAmount") = CType(GetRptItem2.FindControl("hidCessAmount"), HtmlInputHidden).Value
                Dr("TaxCode") = CType(GetRptItem2.FindControl("hidTaxCode"), HtmlInputHidden).Value
                Dr("ActTaxcode") = CType(GetRptItem2.FindControl("hidActTaxCode"), HtmlInputHidden).Value
                ' Request(...) looks the key up in the query string, form, cookies and server
                ' variables. When EntryFrom is "CA", the organisational unit comes from the
                ' CAPHOuCode session value; otherwise it comes from OutletCode.
                If Request("EntryFrom") = "CA" Then
                    Dr("ou_code") = Session("CAPHOuCode")
                Else
                    Dr("ou_code") = Session("OutletCode")
                End If

                taxAmount = Val(CType(GetRptItem2.FindControl("hidTaxAmount"), HtmlInputHidden).Value)
                copayPercent = Val(CType(GetRptItem2.FindControl("txtCoper"), HtmlInputText).Value)
                StrBscheme = CType(GetRptItem2.FindControl("hidFootScheme"), HtmlInputHidden).Value

                cessAmount = Val(CType(GetRptItem2.FindControl("hidCessAmount"), HtmlInputHidden).Value)
                ' Splits the line's tax and cess between PatPayTax/CashPayCess and
                ' CusPayTax/CusPayCess. The split runs only when hidMhcGst is "V" or "Y" and
                ' hfGSTTIpPatient is not "N"; otherwise all four shares stay 0. When insurance is
                ' ticked or a scheme code is present, and the line's scheme is "Y", the patient
                ' share is the copay percentage. In every other case inside this block the patient
                ' share is the full amount, and CusPayTax and CusPayCess take the remainder.
                If (hidMhcGst.Value = "V" Or hidMhcGst.Value = "Y") And Not (hfGSTTIpPatient.Value = "N") Then
                    If (ChkInsurance.Checked = True Or hidScCode.Value <> "") Then
                        If StrBscheme = "Y" Then
                            ' Example: tax 50 with copay 20% gives a patient share of 10 and
                            ' CusPayTax of 40, and cess 5 splits into 1 and 4. Rounding is done
                            ' through Decimal, where Math.Round rounds halves to the even digit by
                            ' default. For example, 2.125 at two places becomes 2.12.
                            patientTax = taxAmount * copayPercent / 100
                            PatPayTax = Convert.ToDouble(Math.Round(Convert.ToDecimal(patientTax), decimalCount))
                            CashPayCess = cessAmount * copayPercent / 100
                            CashPayCess = Convert.ToDouble(Math.Round(Convert.ToDecimal(CashPayCess), decimalCount))
                        Else
                            PatPayTax = taxAmount
                            CashPayCess = cessAmount
                        End If
                    Else
                        PatPayTax = taxAmount
                        CashPayCess = cessAmount
                    End If

                    CusPayTax = taxAmount - PatPayTax
                    CusPayCess = cessAmount - CashPayCess
                End If

                Dr("PatPayTax") = PatPayTax
                Dr("CusPayTax") = CusPayTax
                Dr("CessCh") = CashPayCess
                Dr("CessCr") = CusPayCess
                ' Captured here so that every batch row built below is stamped with this
                ' medicine's discount percent, copay percent and copay amount.
                DiscPer = Dr("DiscountPer").ToString
                Coper = Dr("Coper").ToString
                CopayAmt = Dr("CopayAmt").ToString
                ' A new row is detached until it is added, so Select cannot see it, and the
                ' earlier check already guaranteed a count of 0, so it is added. An edited row is
                ' already in the table and is found by its code, so it is not added a second time.
                If DtFooterrepeatr.Select("MedCode='" + CType(GetRptItem2.FindControl("hidMedCode"), HtmlInputHidden).Value + "' AND Removed <> 1").Count = 0 Then
                    DtFooterrepeatr.Rows.Add(Dr)
                End If
                GetRptItem2 = Nothing
                DtFooterrepeatr.AcceptChanges()
                ' Builds one batch row per checked batch. The price depends on MrpType: "N"
                ' charges MRP per unit, "B" divides MRP by pack and strip, and any other value
                ' divides by strip only. Loose units are further divided by breakableQty. Example
                ' for type "B" with MRP 600, pack 10 and strip 6: 2 units give 600/10/6×2 = 20,
                ' and 3 loose units with breakable 10 give 600/10/6/10×3 = 3, so Amount is 23.
                For i = 0 To RptBatchDet.Items.Count - 1
                    Dim Chk As HtmlInputCheckBox
                    Dim Amount As Double = 0
                    Dim aAmount As Double = 0
                    Chk = CType(RptBatchDet.Items(i).FindControl("chksel"), HtmlInputCheckBox)
                    If (Chk.Checked) Then
                        _Dr = _DtChildtab.NewRow
                        Dim Type As String = CType(RptBatchDet.Items(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                        ' A blank MRP type is priced as "N", but the raw blank is what gets stored
                        ' in MrpType further down.
                        If Type = "" Then
                            Type = "N"
                        End If
                        ' A blank or zero strip becomes 1, which makes that division a no-op. The
                        ' same applies to pack just below. The stored Strip and ItnPack columns
                        ' keep the raw text.
                        strip = If(CType(RptBatchDet.Items(i).FindControl("hidStrip"), HtmlInputHidden).Value = "", 0, Convert.ToDouble(CType(RptBatchDet.Items(i).FindControl("hidStrip"), HtmlInputHidden).Value))
                        If (strip = 0) Then
                            strip = 1
                        End If
                        pack = If(CType(RptBatchDet.Items(i).FindControl("hidItnPack"), HtmlInputHidden).Value = "", 0, Convert.ToDouble(CType(RptBatchDet.Items(i).FindControl("hidItnPack"), HtmlInputHidden).Value))
                        If (pack = 0) Then
                            pack = 1
                        End If
                        _Dr("MedCode") = MedCode
                        _Dr("Qty") = CType(RptBatchDet.Items(i).FindControl("TxtBQty"), HtmlInputText).Value
                        _Dr("Loose") = CType(RptBatchDet.Items(i).FindControl("TxtBLoose"), HtmlInputText).Value
                        _Dr("BatchNo") = CType(RptBatchDet.Items(i).FindControl("LblBBatchCode"), Label).Text
                        _Dr("PRate") = CType(RptBatchDet.Items(i).FindControl("hidPRate"), HtmlInputHidden).Value
                        If Val(CType(RptBatchDet.Items(i).FindControl("TxtBQty"), HtmlInputText).Value) <> 0 Then
                            Select Case Type
                                Case "N"
                                    ' The hidden MRP string and the quantity text are converted to
                                    ' Double implicitly by the arithmetic. Text that is not a
                                    ' number throws, the Catch logs it, and the add stops part
                                    ' way, with the list not rebound.
                                    Amount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value * CType(RptBatchDet.Items(i).FindControl("TxtBQty"), HtmlInputText).Value
                                Case "B"
                                    Amount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value / pack / strip * CType(RptBatchDet.Items(i).FindControl("TxtBQty"), HtmlInputText).Value
                                Case Else
                                    ' Example for any type other than "N" and "B", such as "P":
                                    ' with MRP 120 and strip 10, 3 units cost 120/10×3 = 36, and 5
                                    ' loose units with breakable 10 cost 6, giving 42.
                                    Amount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value / strip * CType(RptBatchDet.Items(i).FindControl("TxtBQty"), HtmlInputText).Value
                            End Select
                        End If
                        If Val(CType(RptBatchDet.Items(i).FindControl("TxtBLoose"), HtmlInputText).Value) <> 0 Then
                            Select Case Type
                                Case "N"
                                    aAmount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value / breakableQty * CType(RptBatchDet.Items(i).FindControl("TxtBLoose"), HtmlInputText).Value
                                Case "B"
                                    aAmount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value / pack / strip / breakableQty * CType(RptBatchDet.Items(i).FindControl("TxtBLoose"), HtmlInputText).Value
                                Case Else
                                    aAmount = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value / strip / breakableQty * CType(RptBatchDet.Items(i).FindControl("TxtBLoose"), HtmlInputText).Value
                            End Select
                        End If
                        ' Stored unrounded and without the batch discount. EditRow later
                        ' recomputes the amount it displays with the discount subtracted and
                        ' rounded.
                        _Dr("Amount") = Amount + aAmount
                        _Dr("ExpDate") = CType(RptBatchDet.Items(i).FindControl("LblBExpiryDate"), Label).Text
                        _Dr("PurType") = CType(RptBatchDet.Items(i).FindControl("hidPurType"), HtmlInputHidden).Value
                        _Dr("MrpType") = CType(RptBatchDet.Items(i).FindControl("hidMrpType"), HtmlInputHidden).Value
                        _Dr("Mrp") = CType(RptBatchDet.Items(i).FindControl("hidBMRP"), HtmlInputHidden).Value
                        _Dr("ActMrp") = CType(RptBatchDet.Items(i).FindControl("LblBMrp"), Label).Text
                        _Dr("OriginalMrp") = CType(RptBatchDet.Items(i).FindControl("hidBOrgMrp"), HtmlInputHidden).Value
                        _Dr("Strip") = CType(RptBatchDet.Items(i).FindControl("hidStrip"), HtmlInputHidden).Value
                        _Dr("Stockable") = CType(RptBatchDet.Items(i).FindControl("hidStockable"), HtmlInputHidden).Value
                        _Dr("BatchRod") = CType(RptBatchDet.Items(i).FindControl("hidBatchRod"), HtmlInputHidden).Value
                        _Dr("QoH") = CType(RptBatchDet.Items(i).FindControl("hidQoH"), HtmlInputHidden).Value
                        _Dr("SUCode") = CType(RptBatchDet.Items(i).FindControl("hidSUCode"), HtmlInputHidden).Value
                        _Dr("ItnPack") = CType(RptBatchDet.Items(i).FindControl("hidItnPack"), HtmlInputHidden).Value
                        ' For a patient flagged "N", the batch takes the nil tax code and zero tax
                        ' and cess rates instead of the batch's own values. This matches the
                        ' skipped tax split above.
                        If hfGSTTIpPatient.Value = "N" Then
                            _Dr("TxCode") = hdnmhcNillTaxCode.Value
                            _Dr("TxSlaper") = 0
                            _Dr("Cessper") = 0
                        Else
                            _Dr("TxCode") = CType(RptBatchDet.Items(i).FindControl("hidTxCode"), HtmlInputHidden).Value
                            _Dr("TxSlaper") = CType(RptBatchDet.Items(i).FindControl("hidTxSlaper"), HtmlInputHidden).Value
                            _Dr("Cessper") = CType(RptBatchDet.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                        End If
                        _Dr("ActTxCode") = CType(RptBatchDet.Items(i).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                        _Dr("DocDt") = CType(RptBatchDet.Items(i).FindControl("hidDocDt"), HtmlInputHidden).Value
                        _Dr("DocNo") = CType(RptBatchDet.Items(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                        _Dr("DocType") = CType(RptBatchDet.Items(i).FindControl("hidDocType"), HtmlInputHidden).Value
                        _Dr("ItcSlno") = CType(RptBatchDet.Items(i).FindControl("hidItecSlno"), HtmlInputHidden).Value
                        _Dr("ActQty") = CType(RptBatchDet.Items(i).FindControl("hidBActQty"), HtmlInputHidden).Value
                        _Dr("ActLoose") = CType(RptBatchDet.Items(i).FindControl("hidBActLoose"), HtmlInputHidden).Value
                        _Dr("Disc") = CType(RptBatchDet.Items(i).FindControl("TxtBdisc"), HtmlInputText).Value
                        _Dr("Discper") = DiscPer
                        _Dr("Coper") = Coper
                        _Dr("Copayamt") = CopayAmt
                        _Dr("TaxAmount") = CType(RptBatchDet.Items(i).FindControl("txtTaxAmount"), HtmlInputText).Value
                        _Dr("CessAmount") = CType(RptBatchDet.Items(i).FindControl("txtCessAmount"), HtmlInputText).Value

                        _DtChildtab.Rows.Add(_Dr)
                        _DtChildtab.AcceptChanges()
                    End If
                Next
                ' Stored in ViewState under "BatchData", so the batch rows built in this request
                ' are available on a later postback.
                ViewState("BatchData") = _DtChildtab
                ' The Amount values of all rows in _DtChildtab are summed with CDbl on each
                ' string, rounded to decimalCount, and written to the medicine row's TotalAmount.
                ' For example, two batches of 23 and 42 give 65. This has to happen before
                ' DataBind for the bound item to carry the total.
                Dim DV As New DataView(_DtChildtab)
                Dim sumAmount() As DataRow = DV.ToTable(False, "Amount").Select()
                Dim GetAmt As Double = sumAmount.Sum(Function(x) CDbl(x("Amount")))
                Dr("TotalAmount") = Math.Round(GetAmt, decimalCount)
                ' Binding replaces every item, including each nested RptAllData repeater. That is
                ' why the stored batch rows were copied out first and are bound again below.
                RptMedicine.DataSource = DtFooterrepeatr
                RptMedicine.DataBind()
                ' Appends the newly built batch rows to the carried-over rows of other medicines.
                ' A blank Loose value is stored as "0".
                For Each _DrChild As DataRow In _DtChildtab.Rows
                    Dim _Dr1 As DataRow
                    _Dr1 = DtAllData.NewRow()
                    _Dr1("MedCode") = _DrChild("MedCode").ToString
                    _Dr1("Qty") = _DrChild("Qty")
                    _Dr1("Loose") = IIf(_DrChild("Loose") = "", "0", _DrChild("Loose"))
                    _Dr1("BatchNo") = _DrChild("BatchNo")
                    _Dr1("PRate") = _DrChild("PRate")
                    _Dr1("Amount") = _DrChild("Amount")
                    _Dr1("ExpDate") = _DrChild("ExpDate")
                    _Dr1("PurType") = _DrChild("PurType")
                    _Dr1("MrpType") = _DrChild("MrpType")
                    _Dr1("Mrp") = _DrChild("Mrp")
                    _Dr1("ActMrp") = _DrChild("ActMrp")
                    _Dr1("OriginalMrp") = _DrChild("OriginalMrp")
                    _Dr1("Strip") = _DrChild("Strip")
                    _Dr1("Stockable") = _DrChild("Stockable")
                    _Dr1("BatchRod") = _DrChild("BatchRod")
                    _Dr1("QoH") = _DrChild("QoH")
                    _Dr1("SUCode") = _DrChild("SUCode")
                    _Dr1("ItnPack") = _DrChild("ItnPack")
                    _Dr1("TxCode") = _DrChild("TxCode")
                    _Dr1("ActTxCode") = _DrChild("ActTxCode")
                    _Dr1("TxSlaper") = _DrChild("TxSlaper")
                    _Dr1("Cessper") = _DrChild("Cessper")
                    _Dr1("DocDt") = _DrChild("DocDt")
                    _Dr1("DocNo") = _DrChild("DocNo")
                    _Dr1("DocType") = _DrChild("DocType")
                    _Dr1("ItcSlno") = _DrChild("ItcSlno")
                    _Dr1("ActQty") = _DrChild("ActQty")
                    _Dr1("ActLoose") = _DrChild("ActLoose")
                    _Dr1("Disc") = _DrChild("Disc")
                    _Dr1("Discper") = _DrChild("Discper")
                    _Dr1("Coper") = _DrChild("Coper")
                    _Dr1("Copayamt") = _DrChild("Copayamt")
                    _Dr1("TaxAmount") = _DrChild("TaxAmount")
                    _Dr1("CessAmount") = _DrChild("CessAmount")
                    DtAllData.Rows.Add(_Dr1)
                Next

                DtAllData.AcceptChanges()
                ' Each bound item's RptAllData gets the DtAllData rows whose MedCode equals that
                ' item's code. After this, every active item again carries its batch data as
                ' hidden fields for the next postback.
                For i = 0 To RptMedicine.Items.Count - 1
                    Dim AllDataRpt As Repeater = RptMedicine.Items(i).FindControl("RptAllData")
                    Dim MedCod As String = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                    Dim DrMedCde() As DataRow = DtAllData.Select("MedCode='" + MedCod + "'", "")
                    AllDataRpt.DataSource = DrMedCde
                    AllDataRpt.DataBind()
                Next
                ' Runs after the list is rebound. hidEditCess and hidEditTax are set by EditRow to
                ' the totals at the start of an edit; clearing them here marks that no edit is
                ' pending.
                FillBatchRepeater()
                hidEditCess.Value = ""
                hidEditTax.Value = ""
                ' The footer was recreated by DataBind, so the name box is looked up again before
                ' focus is set on it for the next entry.
                CType(RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0).FindControl("txtMedName"), HtmlInputText).Focus()
            Catch ex As Exception
                ' Any exception, such as non-numeric text or a missing control, is only logged,
                ' with no message to the user. The method still goes on to GetAmount.
                _genFun.AddToLogFile("Method : " + MethodInfo.GetCurrentMethod().Name + " , " + "Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
            End Try
        ElseIf (_Sender = "EditRow") Then
            ' EditRow puts the chosen medicine back into the entry row and its stored batches into
            ' RptBatchDet, all ticked. Setting hdnMode to "E" makes the next AddRow update that
            ' row, found through hidFootSlno, instead of adding a new one.
            Try
                hdnMode.Value = "E"
                btSave.Enabled = True
                Dim DtAllData As DataTable = _DtChildtab.Clone()
                ' Data source for RptBatchDet, using the B-prefixed names its item template binds
                ' to. BAmount is typed Decimal, so the rounded amount computed below is kept as a
                ' number rather than text.
                Dim DtBachRpt As New DataTable
                DtBachRpt.Columns.Add("MedCode")
                DtBachRpt.Columns.Add("BatchCode")
                DtBachRpt.Columns.Add("BExpDate")
                DtBachRpt.Columns.Add("BQty")
                DtBachRpt.Columns.Add("BActQty")
                DtBachRpt.Columns.Add("BLoose")
                DtBachRpt.Columns.Add("BDisc")
                DtBachRpt.Columns.Add("BType")
                DtBachRpt.Columns.Add("BMrp")
                DtBachRpt.Columns.Add("BOrgMrp")
                DtBachRpt.Columns.Add("BAmount", Type.GetType("System.Decimal"))
                DtBachRpt.Columns.Add("BPRate")
                DtBachRpt.Columns.Add("BPurType")
                DtBachRpt.Columns.Add("BMrpType")
                DtBachRpt.Columns.Add("BStrip")
                DtBachRpt.Columns.Add("BStockable")
                DtBachRpt.Columns.Add("BBatchRod")
                DtBachRpt.Columns.Add("BQoH")
                DtBachRpt.Columns.Add("BSUCode")
                DtBachRpt.Columns.Add("BItnPack")
                DtBachRpt.Columns.Add("BTxCode")
                DtBachRpt.Columns.Add("BActTxCode")
                DtBachRpt.Columns.Add("BTxSlaper")
                DtBachRpt.Columns.Add("BCessper")
                DtBachRpt.Columns.Add("BDocDt")
                DtBachRpt.Columns.Add("BDocNo")
                DtBachRpt.Columns.Add("BDocType")
                DtBachRpt.Columns.Add("BItcSlno")
                DtBachRpt.Columns.Add("BActLoose")
                DtBachRpt.Columns.Add("BATotalValue")
                DtBachRpt.Columns.Add("TaxAmountVal")
                DtBachRpt.Columns.Add("CessAmountVal")
                DtFooterrepeatr.Clear()
                For i = 0 To RptMedicine.Items.Count - 1
                    ' CommandArgument holds the serial of the clicked item. Only the item whose
                    ' hidslno equals it is copied into the entry row and batch grid.
                    If e.CommandArgument = CType(RptMedicine.Items(i).FindControl("hidslno"), HtmlInputHidden).Value Then
                        Dim GetUpdateRpt As Control = RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0)
                        ' Copies the chosen item's stored values into the entry controls,
                        ' including hidFootSlno. AddRow uses that serial both to locate the row to
                        ' update and to exclude that row from the duplicate test.
                        CType(GetUpdateRpt.FindControl("txtMedName"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidMeddesc"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidMedCode"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("TxtQty"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value.Trim()
                        CType(GetUpdateRpt.FindControl("txtLoose"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hdnLoose"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootSlno"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidslno"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidbreakable"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidBreakable"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidbreakableQty"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("TxtDiscount"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtDiscountPer"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidDiscper"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtCoper"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidCoper"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtcopayment"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidStockable"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidStockable"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidBatchRqd"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidBatchRqd"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootBmcSlno"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidBmcSlno"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootDocType"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidDocType"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootItemSlno"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootDocNo"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidFootScheme"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtTaxDesc"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidTaxDesc"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtTaxPer"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidTaxPer"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtCessPer"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidCessper"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtTaxAmount"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidTaxAmount"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("txtCessAmount"), HtmlInputText).Value = CType(RptMedicine.Items(i).FindControl("hidCessAmount"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidTaxDesc"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidTaxDesc"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidTaxPer"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidTaxPer"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidTaxAmount"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidTaxAmount"), HtmlInputHidden).Value

                        CType(GetUpdateRpt.FindControl("hidTaxCode"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidTaxCode"), HtmlInputHidden).Value
                        CType(GetUpdateRpt.FindControl("hidCessAmount"), HtmlInputHidden).Value = CType(RptMedicine.Items(i).FindControl("hidCessAmount"), HtmlInputHidden).Value

                        ' Loose entry is editable only when the chosen item's breakable flag is
                        ' "Y". Any other value disables the box.
                        If CType(RptMedicine.Items(i).FindControl("hidbreakable"), HtmlInputHidden).Value = "Y" Then
                            CType(GetUpdateRpt.FindControl("txtLoose"), HtmlInputText).Disabled = False
                        Else
                            CType(GetUpdateRpt.FindControl("txtLoose"), HtmlInputText).Disabled = True
                        End If
                        ' Copay percent and copay amount are editable only when the item's scheme
                        ' is "Y". "N" and any other value lock both boxes.
                        Dim StrGetScheme As String = CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                        If StrGetScheme = "N" Then
                            CType(GetUpdateRpt.FindControl("txtCoper"), HtmlInputText).Disabled = True
                            CType(GetUpdateRpt.FindControl("txtcopayment"), HtmlInputText).Disabled = True
                        ElseIf StrGetScheme = "Y" Then
                            CType(GetUpdateRpt.FindControl("txtCoper"), HtmlInputText).Disabled = False
                            CType(GetUpdateRpt.FindControl("txtcopayment"), HtmlInputText).Disabled = False
                        Else
                            CType(GetUpdateRpt.FindControl("txtCoper"), HtmlInputText).Disabled = True
                            CType(GetUpdateRpt.FindControl("txtcopayment"), HtmlInputText).Disabled = True
                        End If
                        Dim AmountVal As Double
                        Dim aAmountVal As Double


                        GetUpdateRpt = Nothing
                        ' Rebuilds the batch grid from this item's stored batch rows. Breakable
                        ' quantity, strip and pack default to 1, as in AddRow.
                        Dim GetRptChild As Repeater = CType(RptMedicine.Items(i).FindControl("RptAllData"), Repeater)
                        For k = 0 To GetRptChild.Items.Count - 1
                            Dim DrRpt As DataRow
                            DrRpt = DtBachRpt.NewRow()
                            AmountVal = 0
                            aAmountVal = 0
                            DrRpt("MedCode") = CType(GetRptChild.Items(k).FindControl("hidAMedCode"), HtmlInputHidden).Value
                            DrRpt("BQty") = CType(GetRptChild.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value
                            DrRpt("BLoose") = CType(GetRptChild.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value
                            DrRpt("BatchCode") = CType(GetRptChild.Items(k).FindControl("hidABatchNo"), HtmlInputHidden).Value
                            DrRpt("BPRate") = CType(GetRptChild.Items(k).FindControl("hidAprate"), HtmlInputHidden).Value
                            DrRpt("BAmount") = CType(GetRptChild.Items(k).FindControl("hidAAmount"), HtmlInputHidden).Value
                            DrRpt("BExpDate") = CType(GetRptChild.Items(k).FindControl("hidAExpDate"), HtmlInputHidden).Value
                            DrRpt("BPurType") = CType(GetRptChild.Items(k).FindControl("hidAPurType"), HtmlInputHidden).Value
                            ' MRP type codes map to the labels "Nos", "Packet" and "Box". Any
                            ' other code, a blank included, leaves BType unset.
                            Dim Type1 As String = CType(GetRptChild.Items(k).FindControl("hidAMrpType"), HtmlInputHidden).Value
                            If Type1 = "N" Then
                                DrRpt("BType") = "Nos"
                            ElseIf Type1 = "P" Then
                                DrRpt("BType") = "Packet"
                            ElseIf Type1 = "B" Then
                                DrRpt("BType") = "Box"
                            End If
                            DrRpt("BMrpType") = CType(GetRptChild.Items(k).FindControl("hidAMrpType"), HtmlInputHidden).Value
                            ' Pack size is read from the parent medicine item, not the batch, so
                            ' every batch of one medicine divides loose units by the same value.
                            breakableQty = Val(CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value)

                            If breakableQty = 0 Then
                                breakableQty = 1
                            End If
                            ' Despite its name, Scheme holds the batch's MRP type, not the item's
                            ' scheme flag. A blank value is priced as "N", the same as in AddRow.
                            Dim Scheme As String = CType(GetRptChild.Items(k).FindControl("hidAMrpType"), HtmlInputHidden).Value
                            If Scheme = "" Then
                                Scheme = "N"
                            End If
                            strip = If(CType(GetRptChild.Items(k).FindControl("hidAStrip"), HtmlInputHidden).Value = "", 0, Convert.ToDouble(CType(GetRptChild.Items(k).FindControl("hidAStrip"), HtmlInputHidden).Value))
                            If (strip = 0) Then
                                strip = 1
                            End If

                            pack = If(CType(GetRptChild.Items(k).FindControl("hidAItnPack"), HtmlInputHidden).Value = "", 0, Convert.ToDouble(CType(GetRptChild.Items(k).FindControl("hidAItnPack"), HtmlInputHidden).Value))
                            If (pack = 0) Then
                                pack = 1
                            End If

                            ' Uses the same pricing rule as AddRow, but works from the stored
                            ' hidden batch fields instead of the batch grid's inputs.
                            If Val(CType(GetRptChild.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value) <> 0 Then
                                Select Case Scheme
                                    Case "N"
                                        AmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value * CType(GetRptChild.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value
                                    Case "B"
                                        AmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value / pack / strip * CType(GetRptChild.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value
                                    Case Else
                                        AmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value / strip * CType(GetRptChild.Items(k).FindControl("hidAQty"), HtmlInputHidden).Value
                                End Select
                            End If
                            If Val(CType(GetRptChild.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value) <> 0 Then
                                Select Case Scheme
                                    Case "N"
                                        aAmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value / breakableQty * CType(GetRptChild.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value
                                    Case "B"
                                        aAmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value / pack / strip / breakableQty * CType(GetRptChild.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value
                                    Case Else
                                        aAmountVal = CType(GetRptChild.Items(k).FindControl("hidAMrp"), HtmlInputHidden).Value / strip / breakableQty * CType(GetRptChild.Items(k).FindControl("hidALoose"), HtmlInputHidden).Value
                                End Select
                            End If

                            ' Overwrites the BAmount value taken from hidAAmount with the
                            ' recomputed gross minus the batch discount, rounded to decimalCount.
                            ' Example: type "N", MRP 12, 5 units, no loose and discount 2 give
                            ' 12×5−2 = 58.
                            DrRpt("BAmount") = Math.Round(AmountVal + aAmountVal - CType(GetRptChild.Items(k).FindControl("hidADisc"), HtmlInputHidden).Value, decimalCount)
                            ' The displayed MRP comes from the actual-MRP field, while the amount
                            ' above was priced from hidAMrp.
                            DrRpt("BMrp") = CType(GetRptChild.Items(k).FindControl("hidAActmrp"), HtmlInputHidden).Value
                            DrRpt("BOrgMrp") = CType(GetRptChild.Items(k).FindControl("hidOriginalMrp"), HtmlInputHidden).Value
                            DrRpt("BStrip") = CType(GetRptChild.Items(k).FindControl("hidAStrip"), HtmlInputHidden).Value
                            DrRpt("BStockable") = CType(GetRptChild.Items(k).FindControl("hidAStockable"), HtmlInputHidden).Value
                            DrRpt("BBatchRod") = CType(GetRptChild.Items(k).FindControl("hidABatchRod"), HtmlInputHidden).Value
                            DrRpt("BQoH") = CType(GetRptChild.Items(k).FindControl("hidAQoH"), HtmlInputHidden).Value
                            DrRpt("BSUCode") = CType(GetRptChild.Items(k).FindControl("hidASUCode"), HtmlInputHidden).Value
                            DrRpt("BItnPack") = CType(GetRptChild.Items(k).FindControl("hidAItnPack"), HtmlInputHidden).Value
                            DrRpt("BTxCode") = CType(GetRptChild.Items(k).FindControl("hidATxCode"), HtmlInputHidden).Value
                            DrRpt("BActTxCode") = CType(GetRptChild.Items(k).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                            DrRpt("BTxSlaper") = CType(GetRptChild.Items(k).FindControl("hidATxSlaper"), HtmlInputHidden).Value
                            DrRpt("BCessper") = CType(GetRptChild.Items(k).FindControl("hidACessper"), HtmlInputHidden).Value
                            DrRpt("BDocDt") = CType(GetRptChild.Items(k).FindControl("hidADocDt"), HtmlInputHidden).Value
                            DrRpt("BDocNo") = CType(GetRptChild.Items(k).FindControl("hidADocNo"), HtmlInputHidden).Value
                            DrRpt("BDocType") = CType(GetRptChild.Items(k).FindControl("hidADocType"), HtmlInputHidden).Value
                            DrRpt("BItcSlno") = CType(GetRptChild.Items(k).FindControl("hidAItcSlno"), HtmlInputHidden).Value
                            DrRpt("BActQty") = CType(GetRptChild.Items(k).FindControl("hidAActQty"), HtmlInputHidden).Value
                            DrRpt("BActLoose") = CType(GetRptChild.Items(k).FindControl("hidAActLoose"), HtmlInputHidden).Value
                            DrRpt("BDisc") = CType(GetRptChild.Items(k).FindControl("hidADisc"), HtmlInputHidden).Value
                            DrRpt("TaxAmountVal") = CType(GetRptChild.Items(k).FindControl("hidTaxAmountVal"), HtmlInputHidden).Value
                            DrRpt("CessAmountVal") = CType(GetRptChild.Items(k).FindControl("hidCessAmountVal"), HtmlInputHidden).Value
                            DtBachRpt.Rows.Add(DrRpt)
                        Next
                        GetRptChild = Nothing
                    End If
                Next
                ' Binding the grid and then ticking every row means a following AddRow passes the
                ' checked-batch test and re-adds all of these batches. The old ones are dropped by
                ' the medicine-code filter when the list is rebuilt.
                RptBatchDet.DataSource = DtBachRpt
                RptBatchDet.DataBind()
                For i = 0 To RptBatchDet.Items.Count - 1
                    Dim ChkBoxCheck As HtmlInputCheckBox
                    ChkBoxCheck = CType(RptBatchDet.Items(i).FindControl("chksel"), HtmlInputCheckBox)
                    ChkBoxCheck.Checked = True
                Next
                _genFun.RunScript(Me, "$('#RptMedicine_TxtQty').click();", True)
                _genFun.RunScript(Me, "ValidateBreakable();", False)
                ' Snapshot of the current cess and sales tax totals, kept while the edit is
                ' pending. AddRow, ClearRow and DeleteRow blank both fields.
                hidEditCess.Value = txtcess.Value
                hidEditTax.Value = txtsalestax.Value
            Catch ex As Exception
                _genFun.AddToLogFile("Method : " + MethodInfo.GetCurrentMethod().Name + " , " + "Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
            End Try
        ElseIf (_Sender = "ClearRow") Then
            ' ClearRow blanks every entry field, including the tax fields and the hidden codes,
            ' and then restores the totals from the hidPrev snapshot fields.
            Try
                Dim GetIniControls As Control = RptMedicine.Controls(RptMedicine.Controls.Count - 1).Controls(0)
                CType(GetIniControls.FindControl("hidMedCode"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("txtMedName"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("TxtQty"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("hidStockable"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidQoh"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("txtLoose"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("hidAmount"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidBatchRqd"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("TxtDiscount"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtDiscountPer"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("hidTotalValue"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("txtCoper"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtcopayment"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("hidFootScheme"), HtmlInputHidden).Value = ""

                CType(GetIniControls.FindControl("txtTaxDesc"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtTaxAmount"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtCessAmount"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtTaxPer"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("txtCessPer"), HtmlInputText).Value = ""
                CType(GetIniControls.FindControl("hidTaxCode"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidTaxDesc"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidTaxAmount"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidCessAmount"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidTaxPer"), HtmlInputHidden).Value = ""
                CType(GetIniControls.FindControl("hidCessper"), HtmlInputHidden).Value = ""
                GetIniControls = Nothing
                ' Clone keeps the columns but no rows, so the grid renders empty with the same
                ' schema. If nothing is stored under "BatchTable", the call throws, the Catch logs
                ' it, and the totals below are not restored.
                Dim batchTable As DataTable = CType(ViewState("BatchTable"), DataTable)
                RptBatchDet.DataSource = batchTable.Clone()
                RptBatchDet.DataBind()
                hdnMode.Value = ""
                ' Totals are rebuilt from the snapshot. Net is gross minus discount, final is net
                ' plus tax, the non-insured amount equals final, and patient payable is
                ' non-insured plus copayment plus cess. Example: gross 500, discount 20, tax 24,
                ' copayment 0 and cess 0 give net 480, final 504 and payable 504.
                txtgrosssales.Value = hidPrevGross.Value
                txtdiscount.Value = hidPrevDiscount.Value
                txtsalestax.Value = hidPrevSaletax.Value
                txtnetsales.Value = Val(txtgrosssales.Value) - Val(txtdiscount.Value)
                txtfinalamt.Value = Val(txtnetsales.Value) + Val(txtsalestax.Value)
                txtnoninsured.Value = txtfinalamt.Value
                txtpatpayable.Value = Val(txtnoninsured.Value) + Val(txtcopayment.Value) + Val(txtcess.Value)
                ' For insurance or a scheme code, the discount is forced to 0.00 and the credit
                ' portion is final minus copayment, rounded. Example: gross 500, tax 24 and
                ' copayment 100 give final 524 and credit 424.
                If ChkInsurance.Checked = True Or hidScCode.Value <> "" Then
                    hdnMode.Value = ""
                    txtgrosssales.Value = hidPrevGross.Value
                    txtdiscount.Value = "0.00"
                    txtsalestax.Value = hidPrevSaletax.Value
                    txtnetsales.Value = Val(txtgrosssales.Value) - Val(txtdiscount.Value)
                    txtfinalamt.Value = Val(txtnetsales.Value) + Val(txtsalestax.Value)
                    Dim Value1 As Double = Val(txtfinalamt.Value - txtcopayment.Value)
                    txtcredit.Value = Math.Round(Value1, decimalCount)
                End If
                hidEditCess.Value = ""
                hidEditTax.Value = ""
            Catch ex As Exception
                _genFun.AddToLogFile("Method : " + MethodInfo.GetCurrentMethod().Name + " , " + "Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
            End Try
        ElseIf (_Sender = "DeleteRow") Then
            Try
                Dim Dr1 As DataRow
                ' Uses the serial minus one as the item index, which holds because AddRow numbers
                ' items 1..n in order and this branch keeps serials. A refunded item cannot be
                ' removed. The message is shown only when hidRemovedMode is "E"; otherwise the
                ' branch exits silently. In both cases GetAmount is skipped.
                If CType(RptMedicine.Items(e.CommandArgument - 1).FindControl("hidItemRefund"), HtmlInputHidden).Value = "Y" Then
                    If hidRemovedMode.Value = "E" Then
                        _genFun.RunScript(Me, "DisableItems();", False)
                        ShowMessage("Item cannot be deleted ,Its refunded", True)
                    End If
                    Exit Sub
                End If
                hdnMode.Value = "D"
                Dim _DrAllData As DataRow
                Dim DtAllData As DataTable = _DtChildtab.Clone()
                DtFooterrepeatr.Clear()
                ' Rebuilds every item, keeping serials, hidden values and the refund flag as they
                ' are. Only the Removed value of the clicked item changes.
                For i = 0 To RptMedicine.Items.Count - 1
                    Dr1 = DtFooterrepeatr.NewRow()
                    Dr1("Slno") = CType(RptMedicine.Items(i).FindControl("hidslno"), HtmlInputHidden).Value
                    Dr1("MedDesc") = CType(RptMedicine.Items(i).FindControl("hidMeddesc"), HtmlInputHidden).Value
                    Dr1("MedCode") = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                    Dr1("Qty") = CType(RptMedicine.Items(i).FindControl("hdnQty"), HtmlInputHidden).Value
                    Dr1("Loose") = CType(RptMedicine.Items(i).FindControl("hdnLoose"), HtmlInputHidden).Value
                    Dr1("Breakable") = CType(RptMedicine.Items(i).FindControl("hidBreakable"), HtmlInputHidden).Value
                    Dr1("BreakableQty") = CType(RptMedicine.Items(i).FindControl("hidBreakableQty"), HtmlInputHidden).Value
                    Dr1("Discount") = CType(RptMedicine.Items(i).FindControl("hidDisc"), HtmlInputHidden).Value
                    Dr1("DiscountPer") = CType(RptMedicine.Items(i).FindControl("hidDiscper"), HtmlInputHidden).Value
                    Dr1("Coper") = CType(RptMedicine.Items(i).FindControl("hidCoper"), HtmlInputHidden).Value
                    Dr1("CopayAmt") = CType(RptMedicine.Items(i).FindControl("hidCopayamt"), HtmlInputHidden).Value
                    Dr1("Stockable") = CType(RptMedicine.Items(i).FindControl("hidStockable"), HtmlInputHidden).Value
                    Dr1("BatchRqd") = CType(RptMedicine.Items(i).FindControl("hidBatchRqd"), HtmlInputHidden).Value
                    Dr1("TotalAmount") = CType(RptMedicine.Items(i).FindControl("hidTotalAmount"), HtmlInputHidden).Value
                    Dr1("MedTax") = CType(RptMedicine.Items(i).FindControl("hidMedTax"), HtmlInputHidden).Value
                    Dr1("MedCess") = CType(RptMedicine.Items(i).FindControl("hidMedCess"), HtmlInputHidden).Value
                    ' Soft delete: the clicked row is flagged Removed = 1 but stays in the list,
                    ' so later serials and item positions do not shift. Other rows keep whatever
                    ' flag they had.
                    If e.CommandArgument = CType(RptMedicine.Items(i).FindControl("hidslno"), HtmlInputHidden).Value Then
                        Dr1("Removed") = 1
                    Else
                        Dr1("Removed") = CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value
                    End If
                    Dr1("BmcSlno") = CType(RptMedicine.Items(i).FindControl("hidBmcSlno"), HtmlInputHidden).Value
                    Dr1("DocType") = CType(RptMedicine.Items(i).FindControl("hidDocType"), HtmlInputHidden).Value
                    Dr1("ItemSlno") = CType(RptMedicine.Items(i).FindControl("hidItemSlno"), HtmlInputHidden).Value
                    Dr1("DocNo") = CType(RptMedicine.Items(i).FindControl("hidDocNo"), HtmlInputHidden).Value
                    Dr1("ItemRefund") = CType(RptMedicine.Items(i).FindControl("hidItemRefund"), HtmlInputHidden).Value
                    Dr1("Scheme") = CType(RptMedicine.Items(i).FindControl("hidScheme"), HtmlInputHidden).Value
                    Dr1("TaxDesc") = CType(RptMedicine.Items(i).FindControl("hidTaxDesc"), HtmlInputHidden).Value
                    Dr1("TaxPer") = CType(RptMedicine.Items(i).FindControl("hidTaxPer"), HtmlInputHidden).Value
                    Dr1("Cessper") = CType(RptMedicine.Items(i).FindControl("hidCessper"), HtmlInputHidden).Value
                    Dr1("TaxAmount") = CType(RptMedicine.Items(i).FindControl("hidTaxAmount"), HtmlInputHidden).Value
                    Dr1("CessAmount") = CType(RptMedicine.Items(i).FindControl("hidCessAmount"), HtmlInputHidden).Value
                    Dr1("PatPayTax") = CType(RptMedicine.Items(i).FindControl("hidPatPayTax"), HtmlInputHidden).Value
                    Dr1("CusPayTax") = CType(RptMedicine.Items(i).FindControl("hidCusPayTax"), HtmlInputHidden).Value
                    Dr1("CessCh") = CType(RptMedicine.Items(i).FindControl("hidCessCh"), HtmlInputHidden).Value
                    Dr1("CessCr") = CType(RptMedicine.Items(i).FindControl("hidCessCr"), HtmlInputHidden).Value
                    Dr1("TaxCode") = CType(RptMedicine.Items(i).FindControl("hidTaxCode"), HtmlInputHidden).Value
                    Dr1("ActTaxcode") = CType(RptMedicine.Items(i).FindControl("hidActTaxCode"), HtmlInputHidden).Value
                    Dr1("ou_code") = CType(RptMedicine.Items(i).FindControl("hdnOuCode"), HtmlInputHidden).Value

                    ' Batch rows of every item, removed ones included, are copied out before
                    ' RptMedicine is rebound, because binding recreates the nested repeaters
                    ' empty.
                    Dim GetRptChild As Repeater = CType(RptMedicine.Items(i).FindControl("RptAllData"), Repeater)
                    For j = 0 To GetRptChild.Items.Count - 1
                        _DrAllData = DtAllData.NewRow()

                        _DrAllData("MedCode") = CType(GetRptChild.Items(j).FindControl("hidAMedCode"), HtmlInputHidden).Value
                        _DrAllData("Qty") = CType(GetRptChild.Items(j).FindControl("hidAQty"), HtmlInputHidden).Value
                        _DrAllData("Loose") = CType(GetRptChild.Items(j).FindControl("hidALoose"), HtmlInputHidden).Value
                        _DrAllData("BatchNo") = CType(GetRptChild.Items(j).FindControl("hidABatchNo"), HtmlInputHidden).Value
                        _DrAllData("PRate") = CType(GetRptChild.Items(j).FindControl("hidAprate"), HtmlInputHidden).Value
                        _DrAllData("Amount") = CType(GetRptChild.Items(j).FindControl("hidAAmount"), HtmlInputHidden).Value
                        _DrAllData("ExpDate") = CType(GetRptChild.Items(j).FindControl("hidAExpDate"), HtmlInputHidden).Value
                        _DrAllData("PurType") = CType(GetRptChild.Items(j).FindControl("hidAPurType"), HtmlInputHidden).Value
                        _DrAllData("MrpType") = CType(GetRptChild.Items(j).FindControl("hidAMrpType"), HtmlInputHidden).Value
                        _DrAllData("Mrp") = CType(GetRptChild.Items(j).FindControl("hidAMrp"), HtmlInputHidden).Value
                        _DrAllData("ActMrp") = CType(GetRptChild.Items(j).FindControl("hidAActmrp"), HtmlInputHidden).Value
                        _DrAllData("OriginalMrp") = CType(GetRptChild.Items(j).FindControl("hidOriginalMrp"), HtmlInputHidden).Value
                        _DrAllData("Strip") = CType(GetRptChild.Items(j).FindControl("hidAStrip"), HtmlInputHidden).Value
                        _DrAllData("Stockable") = CType(GetRptChild.Items(j).FindControl("hidAStockable"), HtmlInputHidden).Value
                        _DrAllData("BatchRod") = CType(GetRptChild.Items(j).FindControl("hidABatchRod"), HtmlInputHidden).Value
                        _DrAllData("QoH") = CType(GetRptChild.Items(j).FindControl("hidAQoH"), HtmlInputHidden).Value
                        _DrAllData("SUCode") = CType(GetRptChild.Items(j).FindControl("hidASUCode"), HtmlInputHidden).Value
                        _DrAllData("ItnPack") = CType(GetRptChild.Items(j).FindControl("hidAItnPack"), HtmlInputHidden).Value
                        _DrAllData("TxCode") = CType(GetRptChild.Items(j).FindControl("hidATxCode"), HtmlInputHidden).Value
                        _DrAllData("ActTxCode") = CType(GetRptChild.Items(j).FindControl("hidAActTxCode"), HtmlInputHidden).Value
                        _DrAllData("TxSlaper") = CType(GetRptChild.Items(j).FindControl("hidATxSlaper"), HtmlInputHidden).Value
                        _DrAllData("Cessper") = CType(GetRptChild.Items(j).FindControl("hidACessper"), HtmlInputHidden).Value
                        _DrAllData("DocDt") = CType(GetRptChild.Items(j).FindControl("hidADocDt"), HtmlInputHidden).Value
                        _DrAllData("DocNo") = CType(GetRptChild.Items(j).FindControl("hidADocNo"), HtmlInputHidden).Value
                        _DrAllData("DocType") = CType(GetRptChild.Items(j).FindControl("hidADocType"), HtmlInputHidden).Value
                        _DrAllData("DocType") = CType(GetRptChild.Items(j).FindControl("hidADocType"), HtmlInputHidden).Value
                        _DrAllData("ItcSlno") = CType(GetRptChild.Items(j).FindControl("hidAItcSlno"), HtmlInputHidden).Value
                        _DrAllData("ActQty") = CType(GetRptChild.Items(j).FindControl("hidAActQty"), HtmlInputHidden).Value
                        _DrAllData("ActLoose") = CType(GetRptChild.Items(j).FindControl("hidAActLoose"), HtmlInputHidden).Value
                        _DrAllData("Disc") = CType(GetRptChild.Items(j).FindControl("hidADisc"), HtmlInputHidden).Value
                        _DrAllData("Discper") = CType(GetRptChild.Items(j).FindControl("hidADiscper"), HtmlInputHidden).Value
                        _DrAllData("Coper") = CType(GetRptChild.Items(j).FindControl("hidACoper"), HtmlInputHidden).Value
                        _DrAllData("Copayamt") = CType(GetRptChild.Items(j).FindControl("hidACopayment"), HtmlInputHidden).Value
                        _DrAllData("TaxAmount") = CType(GetRptChild.Items(j).FindControl("hidTaxAmountVal"), HtmlInputHidden).Value
                        _DrAllData("CessAmount") = CType(GetRptChild.Items(j).FindControl("hidCessAmountVal"), HtmlInputHidden).Value

                        DtAllData.Rows.Add(_DrAllData)
                        DtAllData.AcceptChanges()
                    Next
                    GetRptChild = Nothing
                    DtFooterrepeatr.Rows.Add(Dr1)
                Next
                DtFooterrepeatr.AcceptChanges()
                RptMedicine.DataSource = DtFooterrepeatr
                RptMedicine.DataBind()
                For i = 0 To RptMedicine.Items.Count - 1
                    ' Items flagged as removed are skipped here, so their nested batch repeater
                    ' stays empty after the rebind.
                    If CType(RptMedicine.Items(i).FindControl("hdnRemoved"), HtmlInputHidden).Value <> 1 Then
                        Dim AllDataRpt1 As Repeater = RptMedicine.Items(i).FindControl("RptAllData")
                        Dim MedCod As String = CType(RptMedicine.Items(i).FindControl("hidMedCode"), HtmlInputHidden).Value
                        Dim DrMedCde() As DataRow = DtAllData.Select("MedCode='" + MedCod + "'", "")
                        AllDataRpt1.DataSource = DrMedCde
                        AllDataRpt1.DataBind()
                    End If
                Next
                Dim DtAllData1 As DataTable = DtAllData.Clone()
                DtAllData1.Columns("Disc").DataType = Type.GetType("System.Double")
                DtAllData1.Columns("Mrp").DataType = Type.GetType("System.Double")
                DtAllData1.Columns("ActMrp").DataType = Type.GetType("System.Double")
                DtAllData1.Columns("Qty").DataType = Type.GetType("System.Int32")
                DtAllData1.Columns("Loose").DataType = Type.GetType("System.Int32")
                DtAllData1.Columns("TxSlaper").DataType = Type.GetType("System.Double")
                DtAllData1.Columns("Cessper").DataType = Type.GetType("System.Double")
                For Each _DrChild As DataRow In DtAllData.Rows
                    DtAllData1.ImportRow(_DrChild)
                Next
                hidEditCess.Value = ""
                hidEditTax.Value = ""
                FillBatchRepeater()
                ' In removed-edit mode, the DisableItems client script is queued and saving is
                ' enabled after the delete.
                If hidRemovedMode.Value = "E" Then
                    _genFun.RunScript(Me, "DisableItems();", False)
                    btSave.Enabled = True

                End If
                ' After a delete that completes, the document and issued-by inputs are disabled on
                ' the client.
                _genFun.RunScript(Me, "$('#txtDoc').attr('disabled', 'disabled');", True)
                _genFun.RunScript(Me, "$('#txtIssuedBy').attr('disabled', 'disabled');", True)
            Catch ex As Exception
                _genFun.AddToLogFile("Method : " + MethodInfo.GetCurrentMethod().Name + " , " + "Exception: " + ex.Message + " Exception Path : " + Current.Request.RawUrl, ex, "", "")
            End Try
        End If
        ' Recomputes the totals after every branch that reaches this point. That includes a branch
        ' whose exception was logged and a command name that matched none of the branches.
        GetAmount()
    End Sub
#End Region

End Class
