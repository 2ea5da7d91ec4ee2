Imports System.Globalization

''' <summary>
''' A test of the issue page, signed in at the sample outlet: the steps a user takes, posted as the
''' page's script would post them.
''' </summary>
Public MustInherit Class IssueTest
    Inherits DatabaseTest

    Protected ReadOnly Page As New PageClient()

    Protected Sub New(Optional url As String = PageClient.SamplePatient)
        Page.Open(url)
    End Sub

    ''' <summary>Picks the medicine as its lookup does, with the quantity: the server lists its batches.</summary>
    Protected Sub Choose(itCode As String, qty As String, Optional loose As String = "")
        Dim footer As String = Page.Footer()
        Dim item As String() = CStr(Value("SELECT itc_desc || '|' || mcc_stockable || '|' || mcc_batchrqd || '|' || pbc_itc_breakable || '|' || pbn_itn_breakqty FROM item WHERE it_code = '" & itCode & "'")).Split("|"c)
        Page.Click("btndummy", New Dictionary(Of String, String) From {
            {footer & "hidMedCode", itCode}, {footer & "txtMedName", item(0)}, {footer & "hidStockable", item(1)}, {footer & "hidBatchRqd", item(2)},
            {footer & "hidbreakable", item(3)}, {footer & "hidbreakableQty", item(4)}, {footer & "TxtQty", qty}, {footer & "txtLoose", loose}, {"hidITCODE", itCode}})
    End Sub

    ''' <summary>
    ''' The entry row's figures that the page's script fills in from the ticked batches before Add:
    ''' their value, the discount spread over them, their tax and cess.
    ''' </summary>
    Protected Function Figures(Optional discount As Decimal = 0) As Dictionary(Of String, String)
        Dim form As Dictionary(Of String, String) = Page.Fields()
        Dim ticked = form.Keys.Where(Function(k) k.EndsWith("$chksel")).Select(Function(k) k.Substring(0, k.Length - "chksel".Length)).ToList()
        Dim total As Decimal = ticked.Sum(Function(row) Decimal.Parse(form(row & "TxtBAmount"), CultureInfo.InvariantCulture))
        Dim posted As New Dictionary(Of String, String)
        For Each row As String In ticked
            posted(row & "TxtBdisc") = If(total = 0, 0, discount * Decimal.Parse(form(row & "TxtBAmount"), CultureInfo.InvariantCulture) / total).ToString("0.00", CultureInfo.InvariantCulture)
        Next
        Dim footer As String = Page.Footer()
        posted(footer & "hidTotalValue") = total.ToString("0.00", CultureInfo.InvariantCulture)
        posted(footer & "TxtDiscount") = discount.ToString("0.00", CultureInfo.InvariantCulture)
        posted(footer & "hidTaxAmount") = ticked.Sum(Function(row) Decimal.Parse(form(row & "txtTaxAmount"), CultureInfo.InvariantCulture)).ToString("0.00", CultureInfo.InvariantCulture)
        posted(footer & "hidCessAmount") = ticked.Sum(Function(row) Decimal.Parse(form(row & "txtCessAmount"), CultureInfo.InvariantCulture)).ToString("0.00", CultureInfo.InvariantCulture)
        Return posted
    End Function

    ''' <summary>Adds the chosen medicine to the issue.</summary>
    Protected Sub Add(Optional discount As Decimal = 0)
        Page.Click(Page.Footer() & "imgAdd", Figures(discount))
    End Sub

    ''' <summary>Save (the page's script posts btDeleteBillDetl).</summary>
    Protected Sub Save(Optional values As Dictionary(Of String, String) = Nothing)
        Page.PostBack("btDeleteBillDetl", values)
    End Sub

    ''' <summary>The names of the listed medicines' rows ("RptMedicine$ctl01$") still shown.</summary>
    Protected Function Rows() As List(Of String)
        Return Page.Fields().Keys.Where(Function(k) k.StartsWith("RptMedicine$") AndAlso k.EndsWith("$hidMedCode") AndAlso Not k.StartsWith(Page.Footer())) _
            .Select(Function(k) k.Substring(0, k.Length - "hidMedCode".Length)).ToList()
    End Function

End Class
