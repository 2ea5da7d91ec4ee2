' Builds part of a page's control tree: the row, footer and container templates for a repeater of
' batch lines, the div that holds the totals inputs and both nested repeaters, several page-level
' hidden fields, and bound controls for a second per-row list. Builder methods create each
' control, set its ID and attributes, store page-level ones in page fields, and attach DataBinding
' handlers. Each handler runs later, when its repeater item binds, and copies one column of that
' item's data object into the control's Value or Text. The order of the AddParsedSubObject calls
' is the order in which the HTML renders, so literal fragments and controls must stay in step to
' produce valid table markup.
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP

    Partial Public Class ns_issuetopatients_aspx
        Inherits NS_IssuetoPatientDup

        ''' <summary>
        ''' Runs when the enclosing RepeaterItem binds, after the item template has built this
        ''' input. BindingContainer is that RepeaterItem because RepeaterItem is the naming
        ''' container of everything the item template creates, and its DataItem is the current row
        ''' of the data source. Reading DataItem("TaxAmountVal") on an Object relies on late
        ''' binding. Convert.ToString returns an empty string for Nothing or DBNull, so a null
        ''' column shows an empty box. Because it formats with CurrentCulture, a value of 12.5
        ''' renders as "12,5" under a comma-decimal culture, and any script or parser that reads the
        ''' box back must accept that form.
        ''' </summary>
        Public Sub __DataBinding__control175(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            ' CType throws InvalidCastException if this input is ever moved out of the item
            ' template, for example into a header or footer, where the binding container is not a
            ' RepeaterItem.
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("TaxAmountVal"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Creates the read-only cess box for one row. Because every row uses the same ID, the
        ''' RepeaterItem naming container adds a per-row prefix, so each rendered input still gets a
        ''' unique client id.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control176() As HtmlInputText
            Dim builtControl As HtmlInputText = New HtmlInputText()
            ' Setting TemplateControl ties this per-row control to the page, even though it is a
            ' child of a RepeaterItem and not of the page.
            builtControl.TemplateControl = Me
            builtControl.ID = "txtCessAmount"
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "Text")
            CType(builtControl, IAttributeAccessor).SetAttribute("style", "text-align: right; width: 98%;" & vbCrLf & "                                                                    border: none;")
            ' Readonly stops the user from typing in the box, but the browser still posts its
            ' value with the form. A disabled input would not be posted.
            CType(builtControl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            ' The builder leaves Value empty. The amount appears only if the repeater is
            ' data-bound and this handler runs, so on a postback without a rebind the box holds
            ' only what came back from the form.
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control176
            Return builtControl
        End Function

        ''' <summary>
        ''' Fills the cess box from the row's "CessAmountVal" column in the same way as the tax
        ''' handler, including the empty result for null values and culture-dependent formatting.
        ''' </summary>
        Public Sub __DataBinding__control176(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputText = CType(sender, HtmlInputText)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("CessAmountVal"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Item template: the repeater calls this once for each data item, passing the new
        ''' RepeaterItem as __ctrl, and it fills that item with one table row. Each call builds a
        ''' fresh set of controls, so no two rows share an instance.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control142(ByVal __ctrl As Control)
            ' Per-row controls live only in these locals and never in page fields, because every
            ' row creates its own copy and a single field could hold only the last one.
            Dim control143 As HtmlInputCheckBox
            Dim control152 As HtmlInputHidden
            Dim control153 As HtmlInputHidden
            Dim control154 As HtmlInputText
            Dim control155 As HtmlInputHidden
            Dim control156 As HtmlInputText
            Dim control157 As Label
            Dim control158 As HtmlInputHidden
            Dim control159 As HtmlInputHidden
            Dim control160 As HtmlInputHidden
            Dim control161 As HtmlInputHidden
            Dim control144 As Label
            Dim control162 As HtmlInputHidden
            Dim control163 As HtmlInputHidden
            Dim control164 As HtmlInputHidden
            Dim control165 As HtmlInputHidden
            Dim control166 As HtmlInputHidden
            Dim control167 As HtmlInputHidden
            Dim control168 As HtmlInputHidden
            Dim control169 As HtmlInputHidden
            Dim control170 As HtmlInputHidden
            Dim control171 As HtmlInputHidden
            Dim control145 As Label
            Dim control172 As HtmlInputHidden
            Dim control173 As HtmlInputHidden
            Dim control174 As HtmlInputHidden
            Dim control175 As HtmlInputText
            Dim control176 As HtmlInputText
            Dim control146 As HtmlInputText
            Dim control147 As HtmlInputHidden
            Dim control148 As HtmlInputText
            Dim control149 As HtmlInputHidden
            Dim control150 As Label
            Dim control151 As Label
            ' AddParsedSubObject appends each literal or control to the item's Controls collection
            ' in call order, and that order is the order of the rendered HTML.
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            ' Opens the table row and its first cell. The matching closing tags are in the last
            ' literal, so a literal that is split or dropped leaves the table unbalanced.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        <tr>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            control143 = Me.__BuildControl__control143()
            parser.AddParsedSubObject(control143)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            control144 = Me.__BuildControl__control144()
            parser.AddParsedSubObject(control144)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            control145 = Me.__BuildControl__control145()
            parser.AddParsedSubObject(control145)
            ' Numeric columns use right-aligned cells, and this cell pairs a visible input with a
            ' hidden input that posts with the form.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control146 = Me.__BuildControl__control146()
            parser.AddParsedSubObject(control146)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control147 = Me.__BuildControl__control147()
            parser.AddParsedSubObject(control147)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control148 = Me.__BuildControl__control148()
            parser.AddParsedSubObject(control148)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control149 = Me.__BuildControl__control149()
            parser.AddParsedSubObject(control149)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control150 = Me.__BuildControl__control150()
            parser.AddParsedSubObject(control150)
            ' This cell holds a label followed by two hidden inputs, so the row can carry values
            ' that are posted but not shown.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control151 = Me.__BuildControl__control151()
            parser.AddParsedSubObject(control151)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control152 = Me.__BuildControl__control152()
            parser.AddParsedSubObject(control152)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control153 = Me.__BuildControl__control153()
            parser.AddParsedSubObject(control153)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control154 = Me.__BuildControl__control154()
            parser.AddParsedSubObject(control154)
            ' One right-aligned cell holds a hidden input, a text input, a label and then a long
            ' run of hidden inputs. Each of them is named through the row's naming container, so
            ' its posted value can be matched back to this row.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            control155 = Me.__BuildControl__control155()
            parser.AddParsedSubObject(control155)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control156 = Me.__BuildControl__control156()
            parser.AddParsedSubObject(control156)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control157 = Me.__BuildControl__control157()
            parser.AddParsedSubObject(control157)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control158 = Me.__BuildControl__control158()
            parser.AddParsedSubObject(control158)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control159 = Me.__BuildControl__control159()
            parser.AddParsedSubObject(control159)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control160 = Me.__BuildControl__control160()
            parser.AddParsedSubObject(control160)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control161 = Me.__BuildControl__control161()
            parser.AddParsedSubObject(control161)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control162 = Me.__BuildControl__control162()
            parser.AddParsedSubObject(control162)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control163 = Me.__BuildControl__control163()
            parser.AddParsedSubObject(control163)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control164 = Me.__BuildControl__control164()
            parser.AddParsedSubObject(control164)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control165 = Me.__BuildControl__control165()
            parser.AddParsedSubObject(control165)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control166 = Me.__BuildControl__control166()
            parser.AddParsedSubObject(control166)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control167 = Me.__BuildControl__control167()
            parser.AddParsedSubObject(control167)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control168 = Me.__BuildControl__control168()
            parser.AddParsedSubObject(control168)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control169 = Me.__BuildControl__control169()
            parser.AddParsedSubObject(control169)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control170 = Me.__BuildControl__control170()
            parser.AddParsedSubObject(control170)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control171 = Me.__BuildControl__control171()
            parser.AddParsedSubObject(control171)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control172 = Me.__BuildControl__control172()
            parser.AddParsedSubObject(control172)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control173 = Me.__BuildControl__control173()
            parser.AddParsedSubObject(control173)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control174 = Me.__BuildControl__control174()
            parser.AddParsedSubObject(control174)
            ' The last cell carries the class hidTaxFieldtd, which lets stylesheets or scripts
            ' target the tax and cess boxes of every row as a group.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"" class=""hidTaxFieldtd"">" & vbCrLf & "                                                                "))
            control175 = Me.__BuildControl__control175()
            parser.AddParsedSubObject(control175)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            control176 = Me.__BuildControl__control176()
            parser.AddParsedSubObject(control176)
            ' Closes the cell and the row, with trailing whitespace so that consecutive rows stay
            ' separated in the rendered source.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                        </tr>" & vbCrLf & "                                                    "))
        End Sub

        ''' <summary>
        ''' Footer template: it emits only the closing table tag, so the opening tag has to be
        ''' rendered before the first item. If the footer is removed or changed, the table is left
        ''' open.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control177(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                        </table>" & vbCrLf & "                                                    "))
        End Sub

        ''' <summary>
        ''' Builds the batch repeater and publishes it through the RptBatchDet page field before
        ''' returning. The templates are stored as builders and are only run when the repeater
        ''' creates its items, which happens on DataBind or when it rebuilds from view state on
        ''' postback. The header and footer are created once, and the item template runs once per
        ''' data item.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlRptBatchDet() As Repeater
            Dim builtControl As Repeater = New Repeater()
            Me.RptBatchDet = builtControl
            ' Each CompiledTemplateBuilder wraps a delegate to a builder method of this page, so
            ' the template runs with this page as its owner.
            builtControl.HeaderTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control141))
            builtControl.ItemTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control142))
            builtControl.FooterTemplate = New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf Me.__BuildControl__control177))
            builtControl.ID = "RptBatchDet"
            Return builtControl
        End Function

        ''' <summary>
        ''' Builds the container div for the totals section and assigns it to the hidData page
        ''' field. Every totals input, both nested repeaters and the sales hidden fields become
        ''' children of this div, so they render only when the div renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidData() As HtmlGenericControl
            Dim builtControl As HtmlGenericControl = New HtmlGenericControl("div")
            Me.hidData = builtControl
            builtControl.ID = "hidData"
            CType(builtControl, IAttributeAccessor).SetAttribute("style", "margin-top: 0px; width: 100%; box-sizing: border-box;")
            ' These locals only pass each built control to the parser. Whether a builder also
            ' stores its control in a page field depends on that builder, not on this method.
            Dim noninsuredBox As HtmlInputText
            Dim totCusPayBox As HtmlInputText
            Dim grossSalesBox As HtmlInputText
            Dim prevGrossField As HtmlInputHidden
            Dim discountBox As HtmlInputText
            Dim prevDiscountField As HtmlInputHidden
            Dim netSalesBox As HtmlInputText
            Dim salesLabel As Label
            Dim cessBox As HtmlInputText
            Dim salesTaxBox As HtmlInputText
            Dim prevSaleTaxField As HtmlInputHidden
            Dim copaymentBox As HtmlInputText
            Dim finalAmountBox As HtmlInputText
            Dim copayBasedOnLabel As HtmlGenericControl
            Dim medicineRepeater As Repeater
            Dim salesTaxField As HtmlInputHidden
            Dim salesCessField As HtmlInputHidden
            Dim batchRepeater As Repeater
            Dim patPayableBox As HtmlInputText
            Dim creditBox As HtmlInputText
            Dim patPayTaxBox As HtmlInputText
            Dim cessChBox As HtmlInputText
            Dim cusPayTaxBox As HtmlInputText
            Dim cessCrBox As HtmlInputText
            Dim totPatPayBox As HtmlInputText
            Dim parser As IParserAccessor = CType(builtControl, IParserAccessor)
            ' Static markup between the controls comes from a block stored with the page rather
            ' than from an inline string. The arguments select that block and must stay in step
            ' with it, or the surrounding table markup will be broken.
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(84192, 2461, True))
            noninsuredBox = Me.__BuildControltxtnoninsured()
            parser.AddParsedSubObject(noninsuredBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(86653, 445, True))
            copaymentBox = Me.__BuildControltxtcopayment()
            parser.AddParsedSubObject(copaymentBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87098, 471, True))
            patPayableBox = Me.__BuildControltxtpatpayable()
            parser.AddParsedSubObject(patPayableBox)
            ' The patient-payable box and the credit box sit in adjacent cells of the same table
            ' row, so their column positions depend on this exact order.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align:right;"">" & vbCrLf & "                                                                "))
            creditBox = Me.__BuildControltxtcredit()
            parser.AddParsedSubObject(creditBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(87569, 1117, True))
            patPayTaxBox = Me.__BuildControlPatPayTax()
            parser.AddParsedSubObject(patPayTaxBox)
            ' The patient tax box and the cess box share one cell, separated only by whitespace.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            cessChBox = Me.__BuildControltxtCessCh()
            parser.AddParsedSubObject(cessChBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 25%;text-align:right;"">" & vbCrLf & "                                                                "))
            cusPayTaxBox = Me.__BuildControlCusPayTax()
            parser.AddParsedSubObject(cusPayTaxBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            cessCrBox = Me.__BuildControltxtCessCr()
            parser.AddParsedSubObject(cessCrBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(88686, 978, True))
            totPatPayBox = Me.__BuildControltotPatPayAmount()
            parser.AddParsedSubObject(totPatPayBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""width: 25%;text-align:right;"">" & vbCrLf & "                                                                "))
            totCusPayBox = Me.__BuildControltotCusPayAmount()
            parser.AddParsedSubObject(totCusPayBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(89664, 1842, True))
            grossSalesBox = Me.__BuildControltxtgrosssales()
            parser.AddParsedSubObject(grossSalesBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            ' Each of the gross sales, discount and sales tax boxes is followed in its own cell by
            ' a hidden companion input. Both values post together, so code can compare the shown
            ' value with the hidden one.
            prevGrossField = Me.__BuildControlhidPrevGross()
            parser.AddParsedSubObject(prevGrossField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            discountBox = Me.__BuildControltxtdiscount()
            parser.AddParsedSubObject(discountBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            prevDiscountField = Me.__BuildControlhidPrevDiscount()
            parser.AddParsedSubObject(prevDiscountField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
            netSalesBox = Me.__BuildControltxtnetsales()
            parser.AddParsedSubObject(netSalesBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(91506, 919, True))
            salesLabel = Me.__BuildControllblSales()
            parser.AddParsedSubObject(salesLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(92425, 616, True))
            cessBox = Me.__BuildControltxtcess()
            parser.AddParsedSubObject(cessBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                            "))
            salesTaxBox = Me.__BuildControltxtsalestax()
            parser.AddParsedSubObject(salesTaxBox)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
            prevSaleTaxField = Me.__BuildControlhidPrevSaletax()
            parser.AddParsedSubObject(prevSaleTaxField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td style=""text-align: right;"">" & vbCrLf & "                                                                "))
            finalAmountBox = Me.__BuildControltxtfinalamt()
            parser.AddParsedSubObject(finalAmountBox)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93041, 339, True))
            copayBasedOnLabel = Me.__BuildControllblcopaybasedon()
            parser.AddParsedSubObject(copayBasedOnLabel)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(93380, 988, True))
            ' The medicine repeater is nested inside this div, which makes its items part of the
            ' div's control subtree.
            medicineRepeater = Me.__BuildControlRptMedicine()
            parser.AddParsedSubObject(medicineRepeater)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            ' These two hidden inputs sit between the two repeaters and hold values at section
            ' level, not per row.
            salesTaxField = Me.__BuildControlhidSalesTax()
            parser.AddParsedSubObject(salesTaxField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                "))
            salesCessField = Me.__BuildControlhidSalesCess()
            parser.AddParsedSubObject(salesCessField)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94368, 391, True))
            ' The batch repeater built by __BuildControlRptBatchDet is inserted here, between two
            ' stored markup blocks that supply the table around it.
            batchRepeater = Me.__BuildControlRptBatchDet()
            parser.AddParsedSubObject(batchRepeater)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(94759, 298, True))
            Return builtControl
        End Function

        ''' <summary>
        ''' Creates a page-level hidden input and keeps it in the hidprevReqNo field, so page code
        ''' can read the value posted back for it or set a value to render.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidprevReqNo() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidprevReqNo = builtControl
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hidprevReqNo"
            Return builtControl
        End Function

        ''' <summary>
        ''' Same pattern for hidPrevBmNo: a hidden input kept in a page field whose value
        ''' round-trips through the form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidPrevBmNo() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidPrevBmNo = builtControl
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hidPrevBmNo"
            Return builtControl
        End Function

        ''' <summary>
        ''' Hidden input kept in hidEditTax. Its value is posted with the form and restored on the
        ''' control during postback processing.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidEditTax() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidEditTax = builtControl
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hidEditTax"
            Return builtControl
        End Function

        ''' <summary>
        ''' Hidden input kept in hidEditCess, built the same way as hidEditTax.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControlhidEditCess() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            Me.hidEditCess = builtControl
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hidEditCess"
            Return builtControl
        End Function

        ''' <summary>
        ''' Template builder that adds only one stored markup block and no controls, so nothing it
        ''' renders takes part in data binding.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Sub __BuildControl__control178(ByVal __ctrl As Control)
            Dim parser As IParserAccessor = CType(__ctrl, IParserAccessor)
            parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(95057, 1337, True))
        End Sub

        ''' <summary>
        ''' Per-row hidden input with ID HidItSlno. Its value is filled from the row's "Slno" column
        ''' when the row binds and is posted back with the form.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control180() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            builtControl.TemplateControl = Me
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "HidItSlno"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control180
            Return builtControl
        End Function

        ''' <summary>
        ''' Copies "Slno" as text using current-culture formatting. A null or DBNull column gives an
        ''' empty string.
        ''' </summary>
        Public Sub __DataBinding__control180(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("Slno"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row label. ApplyStyleSheetSkin runs before the ID and handler are set, so any
        ''' properties set afterwards override the stylesheet skin.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control181() As Label
            Dim builtControl As Label = New Label()
            builtControl.TemplateControl = Me
            builtControl.ApplyStyleSheetSkin(Me)
            builtControl.ID = "lblBM_NO"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control181
            Return builtControl
        End Function

        ''' <summary>
        ''' Shows the row's "IssueNo" column as the label text. A null column gives an empty label.
        ''' </summary>
        Public Sub __DataBinding__control181(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("IssueNo"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the label that shows the row's request date. Its skin is applied before the other
        ''' setup, as with the issue label.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control182() As Label
            Dim builtControl As Label = New Label()
            builtControl.TemplateControl = Me
            builtControl.ApplyStyleSheetSkin(Me)
            builtControl.ID = "lblBMD_DATE"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control182
            Return builtControl
        End Function

        ''' <summary>
        ''' If "RequestDate" holds a DateTime, Convert.ToString uses the current culture's general
        ''' pattern, which includes the time portion, so the text can differ between server
        ''' cultures.
        ''' </summary>
        Public Sub __DataBinding__control182(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("RequestDate"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the label that shows the patient name for the row.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control183() As Label
            Dim builtControl As Label = New Label()
            builtControl.TemplateControl = Me
            builtControl.ApplyStyleSheetSkin(Me)
            builtControl.ID = "lblHOC_PTNAME"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control183
            Return builtControl
        End Function

        ''' <summary>
        ''' Fills the label from the row's "PatientName" column, giving an empty label when the
        ''' column is null.
        ''' </summary>
        Public Sub __DataBinding__control183(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("PatientName"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row hidden input for the IP number. Setting the ID before the type attribute has no
        ''' effect on the output, because both are applied before the control renders.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control184() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            builtControl.TemplateControl = Me
            builtControl.ID = "hdnIP_NO"
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control184
            Return builtControl
        End Function

        ''' <summary>
        ''' Copies "IpNumber" into the hidden input. It is posted back with the form but never
        ''' displayed.
        ''' </summary>
        Public Sub __DataBinding__control184(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Value = Convert.ToString(Container.DataItem("IpNumber"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the label that shows the row's request number.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control185() As Label
            Dim builtControl As Label = New Label()
            builtControl.TemplateControl = Me
            builtControl.ApplyStyleSheetSkin(Me)
            builtControl.ID = "lblReqNo"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control185
            Return builtControl
        End Function

        ''' <summary>
        ''' Fills the label from the row's "ReqNo" column using the same late-bound lookup and
        ''' culture-aware conversion as the other handlers.
        ''' </summary>
        Public Sub __DataBinding__control185(ByVal sender As Object, ByVal e As EventArgs)
            Dim Container As RepeaterItem
            Dim target As Label = CType(sender, Label)
            Container = CType(target.BindingContainer, RepeaterItem)
            target.Text = Convert.ToString(Container.DataItem("ReqNo"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Per-row hidden input with no bind handler. Its value is fixed when the row is built, not
        ''' taken from the data item, so only client script or a posted form value can change it.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control186() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            builtControl.TemplateControl = Me
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hiditemremoved"
            builtControl.Value = ""
            Return builtControl
        End Function

        ''' <summary>
        ''' Per-row hidden input whose value is set by the DataBinding handler attached here when
        ''' the row binds, like the other bound inputs.
        ''' </summary>
        <System.Diagnostics.DebuggerNonUserCode()> _
        Private Function __BuildControl__control187() As HtmlInputHidden
            Dim builtControl As HtmlInputHidden = New HtmlInputHidden()
            builtControl.TemplateControl = Me
            CType(builtControl, IAttributeAccessor).SetAttribute("type", "hidden")
            builtControl.ID = "hidissuedPer"
            AddHandler builtControl.DataBinding, AddressOf Me.__DataBinding__control187
            Return builtControl
        End Function

    End Class

End Namespace
