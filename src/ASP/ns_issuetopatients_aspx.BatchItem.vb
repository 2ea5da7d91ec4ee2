Option Explicit On


Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Runs when the repeater row holding this hidden field is data-bound. It writes the row's
    ''' BOrgMrp value as text, rounded to the number of decimals held in the page's hdndecimalcount
    ''' field, so every row uses the same precision.
    ''' </summary>
    Public Sub __DataBinding__control153(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        ' sender is the control whose DataBinding event fired. The cast throws
        ' InvalidCastException if this handler is ever attached to a control of another type.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the RepeaterItem the control sits in. If the control is moved into
        ' another kind of naming container, this CType throws.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Eval resolves BOrgMrp against the current row, and CDbl turns it into a Double; a DBNull
        ' value throws here. "F" plus the decimal count builds a fixed-point format: with
        ' hdndecimalcount.Value "3" and BOrgMrp 12.5 the format is F3 and the text is 12.500, or
        ' 12,500 under a culture with a comma separator. The outer Convert.ToString returns that
        ' string unchanged.
        target.Value = Convert.ToString(CDbl(Eval("BOrgMrp")).ToString("F" & hdndecimalcount.Value & ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the read-only text box TxtBdisc for one repeater row and hooks its DataBinding
    ''' handler. DebuggerNonUserCode makes the debugger step over this method when Just My Code is
    ''' on.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control154() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ' The handler is attached before the control is returned, so its value is filled only when
        ' DataBind runs on the row. Without the handler, the box would render with no value.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control154

        ' Setting TemplateControl ties the control to this page, so anything the control resolves
        ' through its owning template uses this page.
        ctrl.TemplateControl = Me
        ' Every row reuses this ID. The RepeaterItem is the naming container, so the rendered
        ' client IDs differ per row, and server code must look the box up with FindControl on the
        ' item rather than by the bare ID.
        ctrl.ID = "TxtBdisc"

        ctrl.Attributes("type") = "Text"
        ctrl.Attributes("style") = "text-align: right; width: 90%;" & vbCrLf & "                                                                    border: none;"
        ' readonly stops the user typing in the box. Unlike disabled, it still posts the value
        ' back with the form, and client script can still change it.
        ctrl.Attributes("readonly") = "readonly"

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills TxtBdisc from the row's BDisc column when the row is data-bound.
    ''' </summary>
    Public Sub __DataBinding__control154(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem("BDisc") is a late-bound default-member lookup on the row object, which needs
        ' Option Strict Off to compile. Convert.ToString turns DBNull or Nothing into an empty
        ' string and formats numbers with the current culture, so 0.5 shows as 0,5 under a
        ' comma-decimal culture. No fixed decimal count is applied here, unlike BOrgMrp.
        target.Value = Convert.ToString(container.DataItem("BDisc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidTotalAmount hidden field. No DataBinding handler is attached, so binding the
    ''' row never sets its value; whatever it carries is written by other code or by the browser.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control155() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidTotalAmount"

        ' The field renders as an input of type hidden, so its value goes to the browser and
        ' returns on postback as a plain string.
        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the read-only TxtBAmount box, styled and locked like TxtBdisc, for the row's BAmount
    ''' column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control156() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        ' Without this handler, TxtBAmount would render empty; the value is copied only at
        ' data-binding time.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control156

        ctrl.TemplateControl = Me
        ctrl.ID = "TxtBAmount"

        ctrl.Attributes("type") = "Text"
        ctrl.Attributes("style") = "text-align: right; width: 90%;" & vbCrLf & "                                                                    border: none;"
        ctrl.Attributes("readonly") = "readonly"

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills TxtBAmount from BAmount when the row is data-bound.
    ''' </summary>
    Public Sub __DataBinding__control156(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputText)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The same conversion rules as BDisc apply: an empty string for a missing value,
        ' current-culture digits, and no rounding. The shown amount can therefore carry a
        ' different number of decimals than the MRP field of the same row.
        target.Value = Convert.ToString(container.DataItem("BAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the server-side label LblBAmount with placeholder text 0.000 and no data binding.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control157() As System.Web.UI.WebControls.Label
        Dim ctrl As System.Web.UI.WebControls.Label

        ctrl = New System.Web.UI.WebControls.Label

        ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin applies the page's stylesheet-theme skin for Label first. The Text
        ' and Visible values set after it therefore override anything the skin sets.
        ctrl.ApplyStyleSheetSkin(Me)
        ctrl.ID = "LblBAmount"
        ctrl.Text = "0.000"
        ' A Label with Visible False is not rendered at all. It exists only in server-side control
        ' state, and client script cannot find it in the page.
        ctrl.Visible = False

        Return ctrl
    End Function

    ''' <summary>
    ''' Builds the hidPRate hidden field. Like each bound hidden field that follows, it carries one
    ''' column of the row to the browser, where it posts back with the form.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control158() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control158

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidPRate"

        Return ctrl
    End Function

    ''' <summary>
    ''' Fills hidPRate from BPRate when the row is data-bound.
    ''' </summary>
    Public Sub __DataBinding__control158(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A numeric BPRate is written with current-culture formatting. Any code that parses it
        ' back must use the same culture, or a value such as 1,5 will not read as one and a half.
        target.Value = Convert.ToString(container.DataItem("BPRate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidPurType hidden field, bound to the row's BPurType column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control159() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control159

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidPurType"

        Return ctrl
    End Function

    Public Sub __DataBinding__control159(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A DBNull BPurType gives an empty value rather than an error, so readers of this field
        ' must allow an empty string.
        target.Value = Convert.ToString(container.DataItem("BPurType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidStrip hidden field, bound to the BStrip column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control160() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control160

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidStrip"

        Return ctrl
    End Function

    Public Sub __DataBinding__control160(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BStrip"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidStockable hidden field, bound to the BStockable column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control161() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control161

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidStockable"

        Return ctrl
    End Function

    Public Sub __DataBinding__control161(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If BStockable is a Boolean, Convert.ToString writes True or False, so readers must
        ' compare against those words rather than against 1 or 0.
        target.Value = Convert.ToString(container.DataItem("BStockable"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidBatchRod hidden field, bound to the BBatchRod column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control162() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control162

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidBatchRod"

        Return ctrl
    End Function

    Public Sub __DataBinding__control162(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BBatchRod"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidQoH hidden field, bound to the BQoH column. Its value is only a copy taken at
    ''' binding time, so it does not follow later changes to the source data.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control163() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control163

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidQoH"

        Return ctrl
    End Function

    Public Sub __DataBinding__control163(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BQoH"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidSUCode hidden field, bound to the BSUCode column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control164() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control164

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidSUCode"

        Return ctrl
    End Function

    Public Sub __DataBinding__control164(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BSUCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidItnPack hidden field, bound to the BItnPack column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control165() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control165

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidItnPack"

        Return ctrl
    End Function

    Public Sub __DataBinding__control165(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BItnPack"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidTxCode hidden field, bound to the BTxCode column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control166() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control166

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidTxCode"

        Return ctrl
    End Function

    Public Sub __DataBinding__control166(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BTxCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidTxSlaper hidden field, bound to the BTxSlaper column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control167() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control167

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidTxSlaper"

        Return ctrl
    End Function

    Public Sub __DataBinding__control167(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BTxSlaper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidCessper hidden field, bound to the BCessper column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control168() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control168

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidCessper"

        Return ctrl
    End Function

    Public Sub __DataBinding__control168(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Like the other numeric columns, BCessper is written without a fixed number of decimals,
        ' so the value keeps whatever precision the row holds.
        target.Value = Convert.ToString(container.DataItem("BCessper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidDocDt hidden field, bound to the BDocDt column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control169() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control169

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidDocDt"

        Return ctrl
    End Function

    Public Sub __DataBinding__control169(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If BDocDt holds a DateTime, Convert.ToString with CurrentCulture writes it in that
        ' culture's date and time pattern. Parsing it back on postback only works under the same
        ' culture.
        target.Value = Convert.ToString(container.DataItem("BDocDt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidDocNo hidden field, bound to the BDocNo column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control170() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control170

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidDocNo"

        Return ctrl
    End Function

    Public Sub __DataBinding__control170(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BDocNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidDocType hidden field, bound to the BDocType column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control171() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control171

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidDocType"

        Return ctrl
    End Function

    Public Sub __DataBinding__control171(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BDocType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidMrpType hidden field, bound to the BMrpType column.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control172() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control172

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidMrpType"

        Return ctrl
    End Function

    Public Sub __DataBinding__control172(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("BMrpType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidItecSlno hidden field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control173() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control173

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidItecSlno"

        Return ctrl
    End Function

    Public Sub __DataBinding__control173(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The bound column is BItcSlno, which is spelled unlike the control ID, so searching for
        ' one name will not find the other.
        target.Value = Convert.ToString(container.DataItem("BItcSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidAActTxCode hidden field.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control174() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control174

        ctrl.TemplateControl = Me
        ctrl.Attributes("type") = "hidden"
        ctrl.ID = "hidAActTxCode"

        Return ctrl
    End Function

    Public Sub __DataBinding__control174(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column read is BActTxCode, whose name differs from the control ID hidAActTxCode.
        ' Keep the two names paired by hand when either changes.
        target.Value = Convert.ToString(container.DataItem("BActTxCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the read-only txtTaxAmount box and hooks __DataBinding__control175 as its value
    ''' source.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Function __BuildControl__control175() As System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As System.Web.UI.HtmlControls.HtmlInputText

        ctrl = New System.Web.UI.HtmlControls.HtmlInputText

        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control175

        ctrl.TemplateControl = Me
        ctrl.ID = "txtTaxAmount"

        ctrl.Attributes("type") = "Text"
        ' This box is wider than TxtBdisc and TxtBAmount, at 98% rather than 90%. It uses the same
        ' right alignment and borderless style, so amounts line up in one column.
        ctrl.Attributes("style") = "text-align: right; width: 98%;" & vbCrLf & "                                                                    border: none;"
        ctrl.Attributes("readonly") = "readonly"

        Return ctrl
    End Function

End Class
End Namespace
