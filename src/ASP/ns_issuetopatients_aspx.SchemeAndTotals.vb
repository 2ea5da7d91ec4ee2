Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Builds the borderless div that groups a type dropdown, a text box and two hidden code
    ''' fields. Each child comes from its own builder, which also stores it in the matching page
    ''' field. Whitespace literals are placed between the children so the rendered markup keeps its
    ''' indentation.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv1() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        ' The field is assigned before any attribute is set, so code that reaches the div through
        ' the page field sees the same instance this method configures and returns.
        Me.Div1 = ctrl
        ctrl.ID = "Div1"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        ' The inline !important rule lets this 55% width win over a non-important width that
        ' stylesheet rules for the class on the line above may set.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 55% !important")
        Dim typeSelect As HtmlSelect
        Dim surTypeText As HtmlInputText
        Dim typeCodeHidden As HtmlInputHidden, surCodeHidden As HtmlInputHidden
        ' Children added through IParserAccessor.AddParsedSubObject join the div's Controls
        ' collection in call order. That order is both the render order and the child index order,
        ' so reordering these calls moves the elements on the page.
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        typeSelect = Me.__BuildControlSeltype()
        parser.AddParsedSubObject(typeSelect)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        surTypeText = Me.__BuildControlTxtSurType()
        parser.AddParsedSubObject(surTypeText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        typeCodeHidden = Me.__BuildControlhidTypeCode()
        parser.AddParsedSubObject(typeCodeHidden)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        surCodeHidden = Me.__BuildControlhidSurCode()
        parser.AddParsedSubObject(surCodeHidden)
        ' This last literal is four spaces shorter than the others, which puts the div's end tag
        ' back at the outer indentation.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(32)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the read-only Customer box. Readonly stops typing in the browser, but unlike disabled
    ''' the field's value is still submitted with the form on postback.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlTxtCustomer() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.TxtCustomer = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.ID = "TxtCustomer"
        ' The placeholder text shows only while the box's value is empty, which is how it renders
        ' here because no Value is set.
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Customer")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
        Return ctrl
    End Function

    ''' <summary>
    ''' Follows the same pattern as Div1, but wraps only the Customer box and uses a 95% width.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlDiv2() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.Div2 = ctrl
        ctrl.ID = "Div2"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none; width: 95% !important;")
        Dim customerText As HtmlInputText
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        customerText = Me.__BuildControlTxtCustomer()
        parser.AddParsedSubObject(customerText)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(32)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Creates a label element whose only child is a whitespace literal, so it renders blank. Any
    ''' text shown in it must be supplied by other page code, and assigning InnerText or InnerHtml
    ''' replaces this literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblscheme() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblscheme = ctrl
        ctrl.ID = "lblscheme"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: #1797fd;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(36)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds an empty div styled bold, red and floated left. The style string contains a line
    ''' break and indentation, which browsers treat as ordinary whitespace between declarations.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCreditLimtMsg() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("div")
        Me.CreditLimtMsg = ctrl
        ctrl.ID = "CreditLimtMsg"
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold; float: left; width: auto;" & vbCrLf & Space(36) & "color: red; border: 0px solid black; margin-right: 10px; margin-top: 5px; padding: 3px;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(32)))
        Return ctrl
    End Function

    ''' <summary>
    ''' The amount boxes from here on share one shape: a readonly text input with width set inline,
    ''' right alignment and lblDecimal from the class list, and a page field holding it. They differ
    ''' only in ID, width and whether a starting value is set.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtnoninsured() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtnoninsured = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtnoninsured"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtcopayment() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtcopayment = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtcopayment"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' The box starts at 0.00, so the first render shows a number instead of an empty box. By
        ' contrast, txtnoninsured above sets no Value and renders empty.
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtpatpayable() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtpatpayable = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtpatpayable"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtcredit() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtcredit = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtcredit"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' This box also starts at 0.00, like txtcopayment.
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    ''' <summary>
    ''' Same shape as the boxes above but with no starting Value, so it renders empty until
    ''' something fills it.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlPatPayTax() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.PatPayTax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "PatPayTax"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCessCh() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtCessCh = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtCessCh"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlCusPayTax() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.CusPayTax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "CusPayTax"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' This box starts at 0.00, whereas PatPayTax above has no starting value.
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtCessCr() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtCessCr = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "txtCessCr"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ' This box starts at 0.00, unlike txtCessCh, which otherwise has the identical shape.
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltotPatPayAmount() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        ' totPatPayAmount gets no starting value, while totCusPayAmount below starts at 0.00. The
        ' two totals therefore render differently on first load.
        Me.totPatPayAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "totPatPayAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltotCusPayAmount() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.totCusPayAmount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 95%;")
        ctrl.ID = "totCusPayAmount"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    ''' <summary>
    ''' From here the total boxes use a 98% width instead of 95%; apart from that they have the same
    ''' readonly, right-aligned shape.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtgrosssales() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtgrosssales = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
        ctrl.ID = "txtgrosssales"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    ''' <summary>
    ''' A hidden input that holds 0.00 at first render. It has no visible part, but its value is
    ''' submitted with the form like the readonly boxes. The builder sets nothing beyond that
    ''' starting value, so any later value comes from postback data or other page code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPrevGross() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidPrevGross = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPrevGross"
        ctrl.Value = "0.00"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtdiscount() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtdiscount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
        ctrl.ID = "txtdiscount"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPrevDiscount() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidPrevDiscount = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPrevDiscount"
        ' Same starting value as hidPrevGross, so both hidden fields post 0.00 until something
        ' changes them.
        ctrl.Value = "0.00"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtnetsales() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtnetsales = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' The bold, colored inline style sets this total apart visually. Its class list still
        ' includes lblDecimal, like the other amounts.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%; font-weight: bold; color: rgb(187, 53, 4);")
        ctrl.ID = "txtnetsales"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    ''' <summary>
    ''' This is a server-side Label rather than an HTML control, so it takes part in theming.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblSales() As Label
        Dim ctrl As Label = New Label()
        Me.lblSales = ctrl
        ' The theme skin is applied first, so the ID and the Text "Tax" set afterwards override
        ' any skin values for the same properties. Moving this call below them would let a skin
        ' replace the text.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "lblSales"
        ctrl.Text = "Tax"
        Return ctrl
    End Function

    ''' <summary>
    ''' txtcess has an 85% width and its class list holds only textAlignRight, without lblDecimal.
    ''' Styling or script selected by that class therefore does not reach this box.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtcess() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtcess = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%;")
        ctrl.ID = "txtcess"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        ctrl.Value = "0.00"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtsalestax() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtsalestax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' At 67%, this is the narrowest box here, so the tax box leaves room beside it on the same
        ' row.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 67%;")
        ctrl.ID = "txtsalestax"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControlhidPrevSaletax() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        Me.hidPrevSaletax = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidPrevSaletax"
        ' Starts at 0.00, matching the other hidden fields.
        ctrl.Value = "0.00"
        Return ctrl
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControltxtfinalamt() As HtmlInputText
        Dim ctrl As HtmlInputText = New HtmlInputText()
        Me.txtfinalamt = ctrl
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
        ' Uses the same emphasis style as txtnetsales but at 85% width.
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 85%; font-weight: bold; color: rgb(187, 53, 4);")
        ctrl.ID = "txtfinalamt"
        CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "textAlignRight lblDecimal")
        Return ctrl
    End Function

    ''' <summary>
    ''' Another label whose only child is whitespace. The 64-space literal matches deeper nesting in
    ''' the markup than the 36-space literals used above.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControllblcopaybasedon() As HtmlGenericControl
        Dim ctrl As HtmlGenericControl = New HtmlGenericControl("label")
        Me.lblcopaybasedon = ctrl
        ctrl.ID = "lblcopaybasedon"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "CopayClass")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black;")
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & Space(64)))
        Return ctrl
    End Function

    ''' <summary>
    ''' Instead of creating a control, this receives the parent and appends one literal read from
    ''' the page's stored resource block. The arguments select the stored markup that is emitted, so
    ''' they must stay consistent with that block.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Sub __BuildControl__control14(ByVal __ctrl As Control)
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(74268, 3989, True))
    End Sub

    ''' <summary>
    ''' Builds a repeater-row literal with 2 static strings and 1 data-bound slot, which render in
    ''' the order static 0, bound 0, static 1. With MedDesc "ABC", the output is the indented
    ''' opening tr and td tags, then ABC, then a line break and 64 spaces. The static strings open
    ''' the row and cell but close neither.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control16() As DataBoundLiteralControl
        ' The constructor counts must cover the indexes used: static 0 and 1, and bound 0. An
        ' index past these counts is out of range.
        Dim ctrl As DataBoundLiteralControl = New DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ctrl.SetStaticString(0, vbCrLf & Space(56) & "<tr>" & vbCrLf & Space(60) & "<td style=""white-space: initial;"">" & vbCrLf & Space(64))
        ctrl.SetStaticString(1, vbCrLf & Space(64))
        ' The text is filled only when DataBinding fires for this control, that is, when the
        ' repeater binds its item. Until then the bound slot is empty.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBind__control16
        Return ctrl
    End Function

    ''' <summary>
    ''' The handler finds its row through BindingContainer, which must be a RepeaterItem. If the
    ''' control sits anywhere else, the CType throws InvalidCastException.
    ''' </summary>
    Public Sub __DataBind__control16(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As DataBoundLiteralControl = CType(sender, DataBoundLiteralControl)
        container = CType(target.BindingContainer, RepeaterItem)
        ' DataItem is an Object indexed by column name through late binding, so a wrong column
        ' name fails only at bind time. Convert.ToString turns Nothing or DBNull into an empty
        ' string instead of throwing.
        target.SetDataBoundString(0, System.Convert.ToString(container.DataItem("MedDesc"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Template hidden inputs are created once per repeater item and are not stored in page fields.
    ''' Each item is its own naming container, so the ID "hidMedCode" can repeat across rows without
    ''' clashing, and page code reaches one copy through its item, for example with FindControl.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control17() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidMedCode"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control17
        Return ctrl
    End Function

    Public Sub __DataBinding__control17(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' The current culture decides formatting, such as the decimal separator, if MedCode holds
        ' a number rather than a string.
        target.Value = System.Convert.ToString(container.DataItem("MedCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control18() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ctrl.ID = "hidMeddesc"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control18
        Return ctrl
    End Function

    Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' This carries the same MedDesc value that the visible literal in __DataBind__control16
        ' shows, but as a form field, so it is submitted on postback.
        target.Value = System.Convert.ToString(container.DataItem("MedDesc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control19() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Same per-row hidden-field pattern as hidMedCode, filled from BmcSlno when the item
        ' binds.
        ctrl.ID = "hidBmcSlno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control19
        Return ctrl
    End Function

    Public Sub __DataBinding__control19(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' As in the other handlers, a null or DBNull BmcSlno yields an empty hidden value.
        target.Value = System.Convert.ToString(container.DataItem("BmcSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control20() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Same per-row pattern, holding the row's DocType.
        ctrl.ID = "hidDocType"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control20
        Return ctrl
    End Function

    Public Sub __DataBinding__control20(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' Binding fails at this point if the bound rows have no DocType field.
        target.Value = System.Convert.ToString(container.DataItem("DocType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control21() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Same per-row pattern, holding the row's ItemSlno.
        ctrl.ID = "hidItemSlno"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control21
        Return ctrl
    End Function

    Public Sub __DataBinding__control21(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As RepeaterItem
        Dim target As HtmlInputHidden = CType(sender, HtmlInputHidden)
        container = CType(target.BindingContainer, RepeaterItem)
        ' The hidden field receives its value only during the repeater's data binding; it is not
        ' set at construction.
        target.Value = System.Convert.ToString(container.DataItem("ItemSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Private Function __BuildControl__control22() As HtmlInputHidden
        Dim ctrl As HtmlInputHidden = New HtmlInputHidden()
        ctrl.TemplateControl = Me
        ' Same per-row hidden-field pattern with ID hidDocNo. Its value is set only by the handler
        ' attached below, when the item binds.
        ctrl.ID = "hidDocNo"
        CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Without this handler the hidden field renders with an empty value, because the builder
        ' sets no Value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control22
        Return ctrl
    End Function
End Class
End Namespace
