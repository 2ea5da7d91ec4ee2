Option Explicit On


Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    '''<summary>
    '''__control42 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control42(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Handles DataBinding for one hidden input inside a Repeater item template. It runs once
        ' for each item while the Repeater binds, so each row's copy of the field receives that
        ' row's value.
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the RepeaterItem that owns this row's controls. CType throws
        ' InvalidCastException if the control sits in a container of another type. A Nothing
        ' container makes the next line fail when it reads DataItem.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so ("ItemRefund") is a late-bound lookup resolved at run time,
        ' and a misspelt key fails only when the page binds. Convert.ToString turns Nothing or
        ' DBNull into an empty string, so a row with no value renders value="" instead of
        ' throwing.
        target.Value = Convert.ToString(Container.DataItem("ItemRefund"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control43 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control43() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Creates the hidScheme hidden input each time the item template is instantiated, so every
        ' Repeater item gets its own instance. The DebuggerNonUserCode mark makes the debugger
        ' step over this method by default, while breakpoints in the binding handlers, which lack
        ' the mark, are hit normally.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Setting TemplateControl ties the control to this page, so URL resolution and resource
        ' lookups use the page's directory and context.
        ctrl.TemplateControl = Me
        ' The ID only has to be unique within one Repeater item. The item is a naming container,
        ' so the rendered name and client id get a per-row prefix, and FindControl("hidScheme") on
        ' an item returns that row's field.
        ctrl.ID = "hidScheme"
        ' HtmlInputHidden already renders type="hidden". Writing the attribute through
        ' IAttributeAccessor stores it explicitly in the attribute collection as well.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Value is filled only when DataBinding fires. On a postback where the Repeater is not
        ' rebound, the field keeps the value posted from the browser and does not re-read the data
        ' row.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control43)
        Return ctrl
    End Function

    '''<summary>
    '''__control43 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control43(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        ' sender is the control raised by the event; the cast assumes this handler is attached
        ' only to HtmlInputHidden instances, as the builder above does.
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Scheme is read from the current row at bind time; once binding ends DataItem is no
        ' longer available, so this is the only point where the row value can be copied into the
        ' field.
        target.Value = Convert.ToString(Container.DataItem("Scheme"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control44() As System.Web.UI.DataBoundLiteralControl
        ' DataBoundLiteralControl(2, 1) holds two static strings and one bound string, rendered as
        ' static 0, bound 0, static 1. The sizes must match the indexes used by SetStaticString
        ' and SetDataBoundString, or those calls go out of range.
        Dim ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Static text 0 closes the previous cell and opens a right-aligned cell with class
        ' hidTaxFieldtd. The TaxDesc text bound into slot 0 lands inside that cell, so the literal
        ' spans a cell boundary and the surrounding markup depends on this exact split.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "text-align: right;" & Global.Microsoft.VisualBasic.ChrW(34) & " class=" & Global.Microsoft.VisualBasic.ChrW(34) & "hidTaxFieldtd" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        ' Only a line break and indentation; the cell opened above is not closed within this
        ' literal.
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        ' The bound slot is filled only by this handler. Text written into the literal is plain
        ' page output and is not posted back with the form.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control44)
        Return ctrl
    End Function

    '''<summary>
    '''__control44 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control44(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        ' Container is needed only for DataItem; the literal itself is not a naming container, so
        ' it is located by its RepeaterItem through BindingContainer.
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TaxDesc is shown here as cell text and copied again into hidTaxDesc below. Because
        ' literal text never posts back, the hidden copy is the one that travels with the form.
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("TaxDesc"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control45() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the hidden field that carries the tax description for the row, next to the
        ' visible text bound by the literal above.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' Holds the same field as the visible TaxDesc text, stored again so the description is
        ' present in form post data for this row.
        ctrl.ID = "hidTaxDesc"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Wiring the handler here, at creation, means every per-row instance binds itself when the
        ' Repeater binds that item.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control45)
        Return ctrl
    End Function

    '''<summary>
    '''__control45 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control45(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same key and culture as the literal above, so the visible text and this field
        ' hold identical strings for a row.
        target.Value = Convert.ToString(Container.DataItem("TaxDesc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control46() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the hidden field for the row's TaxCode. No visible cell for the code is built in
        ' this method.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' hidTaxCode and hidActTaxCode sit side by side and bind different fields, TaxCode and
        ' ActTaxcode. Code reading them by ID must keep the two names distinct.
        ctrl.ID = "hidTaxCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control46)
        Return ctrl
    End Function

    '''<summary>
    '''__control46 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control46(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An empty or DBNull TaxCode becomes an empty string rather than raising an error, so
        ' readers of this field must treat "" as a possible value.
        target.Value = Convert.ToString(Container.DataItem("TaxCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control47() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds hidActTaxCode, the second tax-code field in the row, bound from its own data
        ' column.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ctrl.ID = "hidActTaxCode"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control47)
        Return ctrl
    End Function

    '''<summary>
    '''__control47 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control47(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The key is spelled "ActTaxcode" with a lower-case c, unlike "TaxCode" above. Whether the
        ' lookup matches depends on how the data source compares names, so keep this key in step
        ' with the source's field name.
        target.Value = Convert.ToString(Container.DataItem("ActTaxcode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control48() As System.Web.UI.DataBoundLiteralControl
        ' Same two-static, one-bound layout as the TaxDesc literal, but for the rate cell.
        Dim ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' This cell is styled display:none, so TaxPer is present in the markup but not shown.
        ' Making it visible means changing this inline style.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "text-align: right; display: none;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control48)
        Return ctrl
    End Function

    '''<summary>
    '''__control48 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control48(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TaxPer is formatted with the current culture. A rate of 12.5 renders "12.5" under en-US
        ' but "12,5" under a culture that uses a comma decimal separator, and the same string goes
        ' into hidTaxPer below.
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("TaxPer"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control49() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' The hidden copy of the rate is posted with the form; the hidden cell above is only
        ' rendered text.
        ctrl.ID = "hidTaxPer"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control49)
        Return ctrl
    End Function

    '''<summary>
    '''__control49 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control49(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Uses the same formatting as the hidden cell, so the rendered cell and this field carry
        ' identical text for a row.
        target.Value = Convert.ToString(Container.DataItem("TaxPer"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control50() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' The ID is "hidCessper" with a lower-case p; FindControl matches IDs exactly, so lookups
        ' must use this spelling.
        ctrl.ID = "hidCessper"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control50)
        Return ctrl
    End Function

    '''<summary>
    '''__control50 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control50(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Cessper is bound with the same culture rules as TaxPer, so the two percentages post back
        ' in the same number format.
        target.Value = Convert.ToString(Container.DataItem("Cessper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control51() As System.Web.UI.DataBoundLiteralControl
        ' Same layout as the TaxDesc literal, used here for the amount cell.
        Dim ctrl As New System.Web.UI.DataBoundLiteralControl(2, 1)
        ctrl.TemplateControl = Me
        ' Same markup as the TaxDesc cell, including class hidTaxFieldtd, so one class selector
        ' reaches both the description cell and the amount cell.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "text-align: right;" & Global.Microsoft.VisualBasic.ChrW(34) & " class=" & Global.Microsoft.VisualBasic.ChrW(34) & "hidTaxFieldtd" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control51)
        Return ctrl
    End Function

    '''<summary>
    '''__control51 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control51(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TaxAmount is rendered as visible cell text and duplicated in hidTaxAmount below.
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("TaxAmount"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control52() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' Keeps the amount in post data, since the visible amount text above does not post back.
        ctrl.ID = "hidTaxAmount"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control52)
        Return ctrl
    End Function

    '''<summary>
    '''__control52 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control52(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The value is the culture-formatted text of TaxAmount, not a number; any parsing of the
        ' posted value must use a matching culture to get the same amount back.
        target.Value = Convert.ToString(Container.DataItem("TaxAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control53() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' The cess amount has a hidden field but no visible literal in this method, so it travels
        ' with the form without being displayed.
        ctrl.ID = "hidCessAmount"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control53)
        Return ctrl
    End Function

    '''<summary>
    '''__control53 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control53(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A missing CessAmount column fails at bind time for the whole row, not just for this
        ' field, because the lookup throws inside the DataBinding event.
        target.Value = Convert.ToString(Container.DataItem("CessAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control54() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        ' Here the type attribute is set before the ID, unlike the fields above. The two settings
        ' are independent, so the order does not change the output.
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hidPatPayTax and hidCusPayTax below are bound from separate columns, PatPayTax and
        ' CusPayTax, so each row posts both values.
        ctrl.ID = "hidPatPayTax"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control54)
        Return ctrl
    End Function

    '''<summary>
    '''__control54 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control54(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' PatPayTax is copied as text. A DBNull value posts as an empty string, not "0".
        target.Value = Convert.ToString(Container.DataItem("PatPayTax"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control55() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Paired with hidPatPayTax; both use the same build pattern and differ only in ID and
        ' bound column.
        ctrl.ID = "hidCusPayTax"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control55)
        Return ctrl
    End Function

    '''<summary>
    '''__control55 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control55(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("CusPayTax"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control56() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' hidCessCh and hidCessCr are separate fields bound from CessCh and CessCr; they are not
        ' derived from each other here.
        ctrl.ID = "hidCessCh"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control56)
        Return ctrl
    End Function

    '''<summary>
    '''__control56 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control56(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Like the other hidden fields, the value is set only during binding and afterwards comes
        ' from post data.
        target.Value = Convert.ToString(Container.DataItem("CessCh"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control57() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCessCr"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control57)
        Return ctrl
    End Function

    '''<summary>
    '''__control57 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control57(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' CessCr is the last of the per-row hidden tax fields built in this sequence; the edit and
        ' delete buttons follow.
        target.Value = Convert.ToString(Container.DataItem("CessCr"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control58() As System.Web.UI.WebControls.ImageButton
        ' Builds the per-row edit button. It carries no click handler of its own and reports
        ' clicks through its command name and argument.
        Dim ctrl As New System.Web.UI.WebControls.ImageButton
        ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin applies the page's stylesheet theme skin first. The properties set
        ' on the following lines then override skin values, so moving this call later would let
        ' the skin overwrite them.
        ctrl.ApplyStyleSheetSkin(Me)
        ' A relative URL, resolved against the page's folder, whereas the delete button uses an
        ' application-rooted ~ path. Moving the page to another folder depth changes where
        ' Edit.png is looked for.
        ctrl.ImageUrl = "../Img/Edit.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 0px;")
        ' A click raises Command, which bubbles through the RepeaterItem to the Repeater's
        ' ItemCommand event with CommandName "EditRow" and this row's Slno as CommandArgument.
        ctrl.CommandName = "EditRow"
        ctrl.CssClass = "NewButton"
        ctrl.ID = "imgEdit"
        ctrl.ToolTip = "Edit Item"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control58)
        Return ctrl
    End Function

    '''<summary>
    '''__control58 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control58(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Slno identifies the row for the command. When view state is enabled, CommandArgument is
        ' kept there, so it is still set on the postback that carries the click, after DataItem is
        ' gone.
        target.CommandArgument = Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control59() As System.Web.UI.WebControls.ImageButton
        Dim ctrl As New System.Web.UI.WebControls.ImageButton
        ctrl.TemplateControl = Me
        ctrl.ApplyStyleSheetSkin(Me)
        ' The ~ prefix is resolved from the application root, so this path stays valid wherever
        ' the page sits.
        ctrl.ImageUrl = "~/img/Clear.png"
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("Style", "padding: 2px; margin-top: 0px;")
        ' ItemCommand receives this exact string in e.CommandName, and the comparison is on plain
        ' text, so a rename must be matched wherever the name is checked.
        ctrl.CommandName = "DeleteRow"
        ' Two space-separated classes: NewButton is shared with the edit button, and DelImage
        ' appears only on this button among the controls built here.
        ctrl.CssClass = "NewButton DelImage"
        ctrl.ID = "ImgDelete"
        ctrl.ToolTip = "Delete Item"
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control59)
        Return ctrl
    End Function

    '''<summary>
    '''__control59 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBinding__control59(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton = CType(sender, System.Web.UI.WebControls.ImageButton)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Both buttons carry the same Slno, so CommandName alone tells an edit from a delete for a
        ' given row.
        target.CommandArgument = Convert.ToString(Container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__control61 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub __BuildControl__control61(ByVal __ctrl As System.Web.UI.Control)
        ' Fills a control passed in by the caller instead of creating one.
        ' IParserAccessor.AddParsedSubObject adds children the same way markup parsed into the
        ' control would.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' The static markup is not a string literal here; it is a block read from the page's
        ' resource at the position given by the first two arguments. The third argument marks the
        ' block as ASCII-only.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(78257, 1918, True))

    End Sub

    '''<summary>
    '''__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control63() As System.Web.UI.DataBoundLiteralControl
        ' Five static strings and four bound slots render alternately: static 0, BatchNo, static
        ' 1, Qty, static 2, ActMrp, static 3, Mrp, static 4.
        Dim ctrl As New System.Web.UI.DataBoundLiteralControl(5, 4)
        ctrl.TemplateControl = Me
        ' Opens a table row. The cell widths set across this literal are 25%, 15%, 25%, 25% and
        ' 10%, which add up to 100%.
        ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            <tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "width: 25%;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")
        ctrl.SetStaticString(1, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "width: 15%;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")
        ctrl.SetStaticString(2, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "width: 25%;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")
        ctrl.SetStaticString(3, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "width: 25%;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")
        ' The last static string opens the 10% cell and leaves it and the row open; their closing
        ' tags are not in this literal.
        ctrl.SetStaticString(4, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                <td style=" & Global.Microsoft.VisualBasic.ChrW(34) & "width: 10%;" & Global.Microsoft.VisualBasic.ChrW(34) & ">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    ")
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBind__control63)
        Return ctrl
    End Function

    '''<summary>
    '''__control63 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    Public Sub __DataBind__control63(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl = CType(sender, System.Web.UI.DataBoundLiteralControl)
        Container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If any of the four keys is missing from the data item, binding fails for the whole row
        ' and no cell is filled.
        target.SetDataBoundString(0, Convert.ToString(Container.DataItem("BatchNo"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture))
        ' ActMrp and Mrp are bound separately, so the two price cells can show different values on
        ' the same row. All four values use the current culture's number format.
        target.SetDataBoundString(2, Convert.ToString(Container.DataItem("ActMrp"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(Container.DataItem("Mrp"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    '''<summary>
    '''__control64 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control64() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the hidAMedCode hidden field with the same pattern as the tax fields. Its value
        ' is set in the DataBinding handler attached below.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAMedCode"
        ' The handler runs for each Repeater item when the item binds, giving every row its own
        ' hidAMedCode value.
        AddHandler ctrl.DataBinding, New System.EventHandler(AddressOf Me.__DataBinding__control64)
        Return ctrl
    End Function

End Class
End Namespace
