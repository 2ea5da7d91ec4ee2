' Creates the hidden input fields that carry one batch row's values inside a Repeater item, and
' fills them in when that item is data-bound. Each builder function makes one HtmlInputHidden,
' attaches it to this page, gives it a fixed ID and hooks a DataBinding handler. The matching
' handler later casts its binding container to a RepeaterItem and copies one named column of that
' item's data into the field's Value as culture-formatted text. Creating a field and giving it a
' value are separate steps: a field holds its row value only after DataBind runs on the Repeater.
' The same IDs appear in every item, so code that reads them back must search within one
' RepeaterItem.
Imports System.Globalization
Namespace ASP
Partial Class ns_issuetopatients_aspx
    Inherits NS_IssuetoPatientDup


    ''' <summary>
    ''' Copies the row's MedCode column into the hidden field when its Repeater item is bound. The
    ''' sender must be an HtmlInputHidden whose binding container is a RepeaterItem; otherwise a
    ''' cast throws InvalidCastException.
    ''' </summary>
    Public Sub __DataBinding__control64(ByVal sender As Object, ByVal e As System.EventArgs)
    Dim Container As System.Web.UI.WebControls.RepeaterItem
    Dim target64 As System.Web.UI.HtmlControls.HtmlInputHidden
        ' The sender is the control whose DataBinding event fired, which is the field the matching
        ' builder set up.
        target64 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the nearest naming container that supplies data, which is the
        ' RepeaterItem for the row being bound. Nesting this field inside another naming container
        ' in the template would make this cast fail.
        Container = CType(target64.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

    ' DataItem is indexed late-bound by column name, so a missing MedCode column fails only at
    ' bind time. A DBNull or Nothing value becomes an empty string rather than an error.
    target64.Value = Convert.ToString(Container.DataItem("MedCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Qty

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control65() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Creates the hidden field for the Qty column. Here it is only configured; it receives a
        ' value later, when the containing item's DataBinding event is raised.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Makes this page the field's template control, so template-relative lookups for the field
        ' resolve against this page.
        ctrl.TemplateControl = Me

        ' Writes type=hidden into the control's attribute collection through IAttributeAccessor,
        ' so it is rendered along with the other attributes.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Every Repeater item repeats this ID. Each item is a naming container, so the rendered
        ' client ID gets a per-row prefix, and server code has to call FindControl with hidAQty on
        ' one particular item.
        ctrl.ID = "hidAQty"
        ' The handler is hooked before the control is returned, so the Qty value is assigned each
        ' time the item holding this field is data-bound.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control65
        ' Assigning to the function name sets the return value. At this point the control has no
        ' Value yet.
        __BuildControl__control65 = ctrl
    End Function

    ''' <summary>
    ''' Fills the Qty field for the row being bound, using the same cast chain as the MedCode
    ''' handler.
    ''' </summary>
    Sub __DataBinding__control65(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target65 As System.Web.UI.HtmlControls.HtmlInputHidden

        target65 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target65.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Qty is formatted with CurrentCulture, so a quantity of 2.5 renders as 2,5 under a
        ' culture whose decimal separator is a comma. Any code that parses this field back must
        ' use the same culture.
        target65.Value = Convert.ToString(Container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Loose

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control66() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the Loose column with the same steps as the Qty builder: page
        ' ownership, hidden type, fixed ID, then the binding hook.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidALoose"
        ' The handler is looked up through Me, so it runs in this page instance, once per bound
        ' item.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control66
        __BuildControl__control66 = ctrl
    End Function

    Sub __DataBinding__control66(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target66 As System.Web.UI.HtmlControls.HtmlInputHidden

        target66 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target66.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the Loose column of the current row; a null column yields an empty Value.
        target66.Value = Convert.ToString(Container.DataItem("Loose"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'BatchNo

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control67() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field that carries the row's BatchNo column under the ID hidABatchNo.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidABatchNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control67
        __BuildControl__control67 = ctrl
    End Function

    Sub __DataBinding__control67(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target67 As System.Web.UI.HtmlControls.HtmlInputHidden

        target67 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target67.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' BatchNo is copied as text through Convert.ToString, so a numeric batch number loses its
        ' type and must be parsed again if used in arithmetic.
        target67.Value = Convert.ToString(Container.DataItem("BatchNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Aprate

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control68() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field with ID hidAprate. Its binding handler fills it from the PRate column,
        ' not from a column named Aprate.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAprate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control68
        __BuildControl__control68 = ctrl
    End Function

    Sub __DataBinding__control68(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target68 As System.Web.UI.HtmlControls.HtmlInputHidden

        target68 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target68.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column read here is PRate, so the field name and the data column differ. A rate such
        ' as 10.75 is written using the current culture's decimal separator.
        target68.Value = Convert.ToString(Container.DataItem("PRate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Amount

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control69() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the Amount column under the ID hidAAmount.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAAmount"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control69
        __BuildControl__control69 = ctrl
    End Function

    Sub __DataBinding__control69(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target69 As System.Web.UI.HtmlControls.HtmlInputHidden

        target69 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target69.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Amount is copied as culture-formatted text. With a comma-decimal culture, 1234.5 becomes
        ' 1234,5 (no group separator is added by the general format).
        target69.Value = Convert.ToString(Container.DataItem("Amount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'ExpDate

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control70() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the ExpDate column under the ID hidAExpDate.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAExpDate"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control70
        __BuildControl__control70 = ctrl
    End Function

    Sub __DataBinding__control70(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target70 As System.Web.UI.HtmlControls.HtmlInputHidden

        target70 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target70.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DateTime value is written in the current culture's general date-and-time pattern.
        ' Day/month order and the time part therefore follow the server's culture, and any parsing
        ' must use that culture.
        target70.Value = Convert.ToString(Container.DataItem("ExpDate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'PurType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control71() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the PurType column under the ID hidAPurType.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAPurType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control71
        __BuildControl__control71 = ctrl
    End Function

    Sub __DataBinding__control71(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target71 As System.Web.UI.HtmlControls.HtmlInputHidden

        target71 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target71.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Copies PurType unchanged apart from conversion to text; a DBNull value becomes an empty
        ' string.
        target71.Value = Convert.ToString(Container.DataItem("PurType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'MrpType

    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control72() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the MrpType column under the ID hidAMrpType.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAMrpType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control72
        __BuildControl__control72 = ctrl
    End Function

    Sub __DataBinding__control72(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target72 As System.Web.UI.HtmlControls.HtmlInputHidden

        target72 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target72.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads MrpType from the bound row; the value is stored as-is in text form.
        target72.Value = Convert.ToString(Container.DataItem("MrpType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Mrp
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control73() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the Mrp column under the ID hidAMrp.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAMrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control73
        __BuildControl__control73 = ctrl
    End Function

    Sub __DataBinding__control73(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target73 As System.Web.UI.HtmlControls.HtmlInputHidden

        target73 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target73.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Mrp is written with CurrentCulture formatting, like the other numeric fields in this
        ' item.
        target73.Value = Convert.ToString(Container.DataItem("Mrp"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'ActMrp
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control74() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the ActMrp column.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The ID is spelled hidAActmrp with a lowercase mrp. Lookups must use exactly this string,
        ' not the column name's casing.
        ctrl.ID = "hidAActmrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control74
        __BuildControl__control74 = ctrl
    End Function

    Sub __DataBinding__control74(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target74 As System.Web.UI.HtmlControls.HtmlInputHidden

        target74 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target74.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the ActMrp column, a separate field from Mrp and OriginalMrp, each filled from its
        ' own column.
        target74.Value = Convert.ToString(Container.DataItem("ActMrp"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'OriginalMrp
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control75() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the OriginalMrp column.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' Unlike its sibling fields, this ID has no hidA prefix, so it must be looked up by its
        ' own exact name.
        ctrl.ID = "hidOriginalMrp"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control75
        __BuildControl__control75 = ctrl
    End Function

    Sub __DataBinding__control75(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target75 As System.Web.UI.HtmlControls.HtmlInputHidden

        target75 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target75.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Copies OriginalMrp for the row being bound, formatted with the current culture.
        target75.Value = Convert.ToString(Container.DataItem("OriginalMrp"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Strip
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control76() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the Strip column under the ID hidAStrip.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAStrip"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control76
        __BuildControl__control76 = ctrl
    End Function

    Sub __DataBinding__control76(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target76 As System.Web.UI.HtmlControls.HtmlInputHidden

        target76 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target76.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Strip is read late-bound from DataItem; an absent column throws when the Repeater binds,
        ' not when the page compiles.
        target76.Value = Convert.ToString(Container.DataItem("Strip"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Stockable
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control77() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the Stockable column under the ID hidAStockable.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAStockable"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control77
        __BuildControl__control77 = ctrl
    End Function

    Sub __DataBinding__control77(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target77 As System.Web.UI.HtmlControls.HtmlInputHidden

        target77 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target77.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A Boolean column would render as True or False here, because Convert.ToString of a
        ' Boolean does not vary with culture.
        target77.Value = Convert.ToString(Container.DataItem("Stockable"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'BatchRod
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control78() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the BatchRod column under the ID hidABatchRod.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidABatchRod"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control78
        __BuildControl__control78 = ctrl
    End Function

    Sub __DataBinding__control78(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target78 As System.Web.UI.HtmlControls.HtmlInputHidden

        target78 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target78.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Copies BatchRod for the current row into the field's Value.
        target78.Value = Convert.ToString(Container.DataItem("BatchRod"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'QoH
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control79() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the QoH column under the ID hidAQoH.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAQoH"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control79
        __BuildControl__control79 = ctrl
    End Function

    Sub __DataBinding__control79(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target79 As System.Web.UI.HtmlControls.HtmlInputHidden

        target79 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target79.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' QoH is copied as culture-formatted text at bind time, so it reflects the data source at
        ' the moment DataBind ran.
        target79.Value = Convert.ToString(Container.DataItem("QoH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'SUCode
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control80() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the SUCode column under the ID hidASUCode.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidASUCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control80
        __BuildControl__control80 = ctrl
    End Function

    Sub __DataBinding__control80(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target80 As System.Web.UI.HtmlControls.HtmlInputHidden

        target80 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target80.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads SUCode from the bound row; a null value leaves the field empty.
        target80.Value = Convert.ToString(Container.DataItem("SUCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'ItnPack
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control81() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the ItnPack column under the ID hidAItnPack.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAItnPack"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control81
        __BuildControl__control81 = ctrl
    End Function

    Sub __DataBinding__control81(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target81 As System.Web.UI.HtmlControls.HtmlInputHidden

        target81 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target81.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Copies ItnPack as text formatted with the current culture.
        target81.Value = Convert.ToString(Container.DataItem("ItnPack"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'TxCode
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control82() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the TxCode column under the ID hidATxCode.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidATxCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control82
        __BuildControl__control82 = ctrl
    End Function

    Sub __DataBinding__control82(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target82 As System.Web.UI.HtmlControls.HtmlInputHidden

        target82 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target82.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads TxCode for the row; ActTxCode is bound separately from its own column.
        target82.Value = Convert.ToString(Container.DataItem("TxCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'ActTxCode
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control83() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the ActTxCode column under the ID hidAActTxCode.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAActTxCode"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control83
        __BuildControl__control83 = ctrl
    End Function

    Sub __DataBinding__control83(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target83 As System.Web.UI.HtmlControls.HtmlInputHidden

        target83 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target83.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Copies ActTxCode into the field independently of TxCode, so the two can hold different
        ' values for the same row.
        target83.Value = Convert.ToString(Container.DataItem("ActTxCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'TxSlaper
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control84() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field for the TxSlaper column under the ID hidATxSlaper.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidATxSlaper"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control84
        __BuildControl__control84 = ctrl
    End Function

    Sub __DataBinding__control84(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target84 As System.Web.UI.HtmlControls.HtmlInputHidden

        target84 = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target84.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' TxSlaper is formatted with CurrentCulture, so a fractional value uses the culture's
        ' decimal separator.
        target84.Value = Convert.ToString(Container.DataItem("TxSlaper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub


    'Cessper
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function __BuildControl__control85() As System.Web.UI.HtmlControls.HtmlInputHidden
        ' Builds the field with the ID hidACessper in the same way as the other builders.
        Dim ctrl As New System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me

        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidACessper"
        ' Hooks the handler named __DataBinding__control85, so the field gets its value when the
        ' containing item is data-bound.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control85
        ' Returns the configured but still empty field to the caller.
        __BuildControl__control85 = ctrl
    End Function


End Class
End Namespace
