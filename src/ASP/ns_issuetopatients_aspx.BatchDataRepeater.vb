' Builds a hidden Repeater whose item template copies named columns of each data item into a row
' of hidden input fields. The Repeater builder wires a header, item and footer callback. Each time
' the Repeater instantiates its item template, the row builder appends a data-bound literal and
' then thirty-five hidden inputs. A line break and indentation follow each input, and closing cell
' and row tags end the row. Each hidden-input builder attaches a DataBinding handler. When the
' item is bound, that handler reads one named column from the item's DataItem and writes it,
' formatted with the current culture, into the field's Value.
Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Fills the hidden input for the "Cessper" column. The matching builder attaches this handler,
    ''' which runs for a row each time that Repeater item is data-bound, so a rebind overwrites the
    ''' value with the current row's data.
    ''' </summary>
    Public Sub __DataBinding__control85(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        ' For a control inside an item template, BindingContainer is the RepeaterItem that holds
        ' it, so this cast reaches the current row. The cast throws InvalidCastException if the
        ' field is ever placed outside a Repeater item template.
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is indexed late-bound by column name, so a missing column fails only at run
        ' time. Convert.ToString turns Nothing or DBNull into an empty string and formats numbers
        ' and dates with CurrentCulture. A value of 12.5 renders as "12,5" under a culture with a
        ' comma decimal separator, and anything reading the field must expect that.
        target.Value = Convert.ToString(Container.DataItem("Cessper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the hidden input that holds the "DocDt" value; DebuggerNonUserCode makes the
    ''' debugger step over it. The row builder calls it once per item instantiation, so every row
    ''' gets its own instance.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control86() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ' TemplateControl points the field at this page as its owning template rather than at the
        ' Repeater.
        ctrl.TemplateControl = Me
        ' Writing the type through IAttributeAccessor puts it in the attribute collection that is
        ' rendered with the tag.
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ' The same ID is reused in every row. RepeaterItem is a naming container, so the rendered
        ' client ID gets the Repeater and item prefixes and stays unique per row. Server code must
        ' therefore find the field with FindControl on the item, not on the page.
        ctrl.ID = "hidADocDt"
        ' Without this handler the field renders with no value. The handler is the only step that
        ' copies the row's column in, at bind time.
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control86
        Return ctrl
    End Function
    Public Sub __DataBinding__control86(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("DocDt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidADocNo" field, identical to the other hidden-field builders except for the ID
    ''' and the bound handler. A new column therefore needs a new builder and handler pair plus a
    ''' call in the row builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control87() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidADocNo"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control87
        Return ctrl
    End Function
    ''' <summary>
    ''' Copies the row's "DocNo" value. Only this builder and handler pair link the field ID to the
    ''' column key, so the two must be kept in step by hand.
    ''' </summary>
    Public Sub __DataBinding__control87(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("DocNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidADocType" field. Each call returns a fresh control, because a control
    ''' instance can belong to only one parent row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control88() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidADocType"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control88
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "DocType" from the current row. An exception raised by the DataItem indexer here
    ''' aborts the whole DataBind of the Repeater, not just this field.
    ''' </summary>
    Public Sub __DataBinding__control88(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("DocType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidAItcSlno" field, which the row builder appends directly after the
    ''' "hidADocType" field.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control89() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAItcSlno"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control89
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "ItcSlno" as text. Any numeric meaning has to be parsed back by whatever reads the
    ''' field.
    ''' </summary>
    Public Sub __DataBinding__control89(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ItcSlno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidAActQty" field, wired to the handler that reads "ActQty".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control90() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAActQty"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control90
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "ActQty" formatted by the culture on the thread at bind time, so the same stored
    ''' quantity can render differently for requests running under different cultures.
    ''' </summary>
    Public Sub __DataBinding__control90(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ActQty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidAActLoose" field. The handler is attached before the control is returned, so
    ''' it is already wired when the Repeater binds the item.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control91() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidAActLoose"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control91
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "ActLoose" for the current row; an empty database value leaves the field as an empty
    ''' string rather than failing.
    ''' </summary>
    Public Sub __DataBinding__control91(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("ActLoose"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidADisc" field, which sits in the row just ahead of "hidADiscper".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control92() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidADisc"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control92
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "Disc" from the row's data item into the field value.
    ''' </summary>
    Public Sub __DataBinding__control92(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Disc"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidADiscper" field, wired to the handler reading "Discper".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control93() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidADiscper"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control93
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "Discper" for the row; like every field here it carries text, not a typed number.
    ''' </summary>
    Public Sub __DataBinding__control93(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Discper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the "hidACoper" field, wired to the handler reading "Coper".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control94() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidACoper"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control94
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "Coper" from the row's data item into the field value.
    ''' </summary>
    Public Sub __DataBinding__control94(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Coper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the field with ID "hidACopayment", whose handler reads a column under a differently
    ''' spelled key.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control95() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidACopayment"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control95
        Return ctrl
    End Function
    ''' <summary>
    ''' The ID says Copayment but the column read is "Copayamt". Renaming either side does not
    ''' rename the other, and a wrong key fails only when a row is bound.
    ''' </summary>
    Public Sub __DataBinding__control95(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("Copayamt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds "hidGst". Like "hidTaxAmountVal" and "hidCessAmountVal", this ID lacks the "hidA"
    ''' prefix used by the fields built before it, so selecting fields by that prefix does not reach
    ''' these three.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control96() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidGst"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control96
        Return ctrl
    End Function
    ''' <summary>
    ''' Reads the upper-case key "GST". Whether the lookup ignores case depends on the type of
    ''' object the data source supplies as DataItem.
    ''' </summary>
    Public Sub __DataBinding__control96(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("GST"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds "hidTaxAmountVal", wired to the handler reading "TaxAmount".
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control97() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidTaxAmountVal"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control97
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "TaxAmount". The field ID adds a "Val" suffix that the column name does not have.
    ''' </summary>
    Public Sub __DataBinding__control97(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("TaxAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds "hidCessAmountVal", the last hidden input appended in each row.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control98() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden

        ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ctrl.TemplateControl = Me
        CType(ctrl, Global.System.Web.UI.IAttributeAccessor).SetAttribute("type", "hidden")
        ctrl.ID = "hidCessAmountVal"
        AddHandler ctrl.DataBinding, AddressOf Me.__DataBinding__control98
        Return ctrl
    End Function
    ''' <summary>
    ''' Writes "CessAmount", the last value filled per row; in the row markup the closing literal
    ''' follows this field.
    ''' </summary>
    Public Sub __DataBinding__control98(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As Global.System.Web.UI.WebControls.RepeaterItem
        Dim target As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, Global.System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer, Global.System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(Container.DataItem("CessAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Item template callback. The Repeater calls it with a fresh RepeaterItem for each data item,
    ''' and it appends that item's children in render order: the data-bound literal from control63,
    ''' then thirty-five hidden inputs from control64 through control98, each followed by a literal.
    ''' Inserting, removing or reordering calls changes both the rendered HTML order and the index
    ''' of every later child in the item's Controls collection.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control62(ByVal __ctrl As Global.System.Web.UI.Control)

        ' The data-bound literal comes first, with no whitespace literal between it and the first
        ' hidden input.
        Dim __ctrl70 As Global.System.Web.UI.DataBoundLiteralControl = Me.__BuildControl__control63

        ' AddParsedSubObject through IParserAccessor adds each object as a child of the item, the
        ' same way markup parsing would, strictly in call order.
        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(__ctrl70)

        Dim __ctrl71 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl71 = Me.__BuildControl__control64

        __parser.AddParsedSubObject(__ctrl71)

        ' ChrW(13) and ChrW(10) are carriage return and line feed. Together with the spaces, these
        ' literals only shape the emitted HTML source between the hidden inputs.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl72 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl72 = Me.__BuildControl__control65

        __parser.AddParsedSubObject(__ctrl72)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' Each block repeats the same three steps: build a field, append it, then append the
        ' separator literal.
        Dim __ctrl73 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl73 = Me.__BuildControl__control66

        __parser.AddParsedSubObject(__ctrl73)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl74 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl74 = Me.__BuildControl__control67

        __parser.AddParsedSubObject(__ctrl74)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl75 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl75 = Me.__BuildControl__control68

        __parser.AddParsedSubObject(__ctrl75)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl76 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl76 = Me.__BuildControl__control69

        __parser.AddParsedSubObject(__ctrl76)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl77 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl77 = Me.__BuildControl__control70

        __parser.AddParsedSubObject(__ctrl77)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl78 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl78 = Me.__BuildControl__control71

        __parser.AddParsedSubObject(__ctrl78)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl79 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl79 = Me.__BuildControl__control72

        __parser.AddParsedSubObject(__ctrl79)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' Children keep being appended after those already present, so position in this method
        ' equals position in the rendered row.
        Dim __ctrl80 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl80 = Me.__BuildControl__control73

        __parser.AddParsedSubObject(__ctrl80)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl81 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl81 = Me.__BuildControl__control74

        __parser.AddParsedSubObject(__ctrl81)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl82 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl82 = Me.__BuildControl__control75

        __parser.AddParsedSubObject(__ctrl82)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl83 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl83 = Me.__BuildControl__control76

        __parser.AddParsedSubObject(__ctrl83)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl84 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl84 = Me.__BuildControl__control77

        __parser.AddParsedSubObject(__ctrl84)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl85 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl85 = Me.__BuildControl__control78

        __parser.AddParsedSubObject(__ctrl85)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl86 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl86 = Me.__BuildControl__control79

        __parser.AddParsedSubObject(__ctrl86)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl87 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl87 = Me.__BuildControl__control80

        __parser.AddParsedSubObject(__ctrl87)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl88 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl88 = Me.__BuildControl__control81

        __parser.AddParsedSubObject(__ctrl88)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl89 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl89 = Me.__BuildControl__control82

        __parser.AddParsedSubObject(__ctrl89)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl90 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl90 = Me.__BuildControl__control83

        __parser.AddParsedSubObject(__ctrl90)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl91 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl91 = Me.__BuildControl__control84

        __parser.AddParsedSubObject(__ctrl91)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' control85 returns the field whose value comes from "Cessper" through the handler at the
        ' top of this class.
        Dim __ctrl92 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl92 = Me.__BuildControl__control85

        __parser.AddParsedSubObject(__ctrl92)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' From control86 onward, each builder and its handler appear above in the same order as
        ' these calls.
        Dim __ctrl93 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl93 = Me.__BuildControl__control86

        __parser.AddParsedSubObject(__ctrl93)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl94 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl94 = Me.__BuildControl__control87

        __parser.AddParsedSubObject(__ctrl94)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl95 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl95 = Me.__BuildControl__control88

        __parser.AddParsedSubObject(__ctrl95)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl96 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl96 = Me.__BuildControl__control89

        __parser.AddParsedSubObject(__ctrl96)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl97 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl97 = Me.__BuildControl__control90

        __parser.AddParsedSubObject(__ctrl97)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl98 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl98 = Me.__BuildControl__control91

        __parser.AddParsedSubObject(__ctrl98)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl99 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl99 = Me.__BuildControl__control92

        __parser.AddParsedSubObject(__ctrl99)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl100 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl100 = Me.__BuildControl__control93

        __parser.AddParsedSubObject(__ctrl100)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' control94 supplies the "Coper" field, and control95 the copayment field after it.
        Dim __ctrl101 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl101 = Me.__BuildControl__control94

        __parser.AddParsedSubObject(__ctrl101)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl102 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl102 = Me.__BuildControl__control95

        __parser.AddParsedSubObject(__ctrl102)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl103 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl103 = Me.__BuildControl__control96

        __parser.AddParsedSubObject(__ctrl103)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        ' control97 and control98 supply the tax and cess amount fields, the last two inputs in
        ' each row.
        Dim __ctrl104 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl104 = Me.__BuildControl__control97

        __parser.AddParsedSubObject(__ctrl104)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                    "))

        Dim __ctrl105 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl105 = Me.__BuildControl__control98

        __parser.AddParsedSubObject(__ctrl105)

        ' Closes the cell and the row after the last hidden input. The matching opening tags must
        ' be emitted earlier in the row or by the header for the table markup to balance.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                                </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
    End Sub

    ''' <summary>
    ''' Footer template callback, run once after all items. It emits only the closing table tag, so
    ''' the header or earlier markup must open that table for the output to be balanced.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control99(ByVal __ctrl As Global.System.Web.UI.Control)

        Dim __parser As Global.System.Web.UI.IParserAccessor = CType(__ctrl, Global.System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                            </table>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                        "))
    End Sub

    ''' <summary>
    ''' Creates the Repeater "RptAllData" and assigns its three templates. Each
    ''' CompiledTemplateBuilder wraps a build method that the Repeater invokes when it instantiates
    ''' the header, each item and the footer.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control60() As Global.System.Web.UI.WebControls.Repeater
        Dim ctrl As Global.System.Web.UI.WebControls.Repeater

        ctrl = New Global.System.Web.UI.WebControls.Repeater
        ctrl.TemplateControl = Me
        ctrl.HeaderTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control61)
        ' The item template is the per-row builder, so it runs once per data item. The header and
        ' footer builders each run once per bind.
        ctrl.ItemTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control62)
        ctrl.FooterTemplate = New Global.System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control99)
        ctrl.ID = "RptAllData"
        ' Starting invisible keeps the Repeater and every hidden field out of the rendered HTML
        ' until other code sets Visible to True. DataBind still creates and fills the items while
        ' it is invisible.
        ctrl.Visible = False
        Return ctrl
    End Function
End Class
End Namespace
