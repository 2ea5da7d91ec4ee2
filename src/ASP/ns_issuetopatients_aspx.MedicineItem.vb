Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Runs when the repeater row that holds this hidden field is data-bound, and stores that row's
    ''' DocNo as the field's value. The value is set only at bind time. On a postback without
    ''' rebinding, the field keeps whatever the browser posted back for it.
    ''' </summary>
    Public Sub __DataBinding__control22(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        ' The sender is the control whose DataBinding event fired. This cast throws
        ' InvalidCastException if the handler is ever attached to a control that is not a hidden
        ' input.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        ' The cast requires the field's binding container to be a RepeaterItem. Moving the field
        ' under a different data-bound container, such as a nested grid row, makes this line
        ' throw.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' DataItem is typed Object, so the ("DocNo") lookup is resolved late-bound at run time. A
        ' missing column throws here, and so does an item whose DataItem is Nothing.
        ' Convert.ToString turns a database null into an empty string.
        target.Value = Convert.ToString(container.DataItem("DocNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the hdnOuCode hidden input for one repeater row and attaches its binding handler. No
    ''' value is assigned here, so the field is empty until the row is data-bound. The debugger
    ''' attribute makes the debugger step over this builder.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control23() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        ' The handler has to be attached before the row's DataBind reaches this control. Otherwise
        ' ou_code is never written into the field.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control23

        ' Registers this page as the control's template owner, so anything the control resolves
        ' relative to its template uses this page.
        __ctrl.TemplateControl = Me

        ' Every repeated row reuses the same ID. The RepeaterItem is a naming container, so each
        ' row's rendered name and client id get a per-row prefix and post back separately. Server
        ' code must find a row's field with FindControl on that row's item, not on the page.
        __ctrl.ID = "hdnOuCode"
        ' Writes the type attribute explicitly into the attribute collection, so the rendered tag
        ' carries type="hidden".
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    ''' <summary>
    ''' Copies the bound row's ou_code into hdnOuCode. It uses the same cast chain and null-to-empty
    ''' conversion as the DocNo handler.
    ''' </summary>
    Public Sub __DataBinding__control23(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The current culture only matters for formatted values. An integer such as 1500 renders
        ' as "1500" in any culture, but fractional values take the culture's decimal separator.
        target.Value = Convert.ToString(container.DataItem("ou_code"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the literal that opens a right-aligned table cell and writes the row's Qty into it.
    ''' The arguments 2 and 1 reserve two static strings and one bound string, which render as
    ''' static 0, bound 0, static 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control24() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        ' Without this handler the bound slot stays empty, and the cell renders with no quantity
        ' text.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control24

        __ctrl.TemplateControl = Me

        ' Static string 0 closes the current table cell and opens a right-aligned one, so this
        ' literal relies on a cell already being open when it renders.
        __ctrl.SetStaticString(0, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        ' Static string 1 is only a line break and indentation. It leaves the new cell open, so
        ' whatever the template renders next falls inside it.
        __ctrl.SetStaticString(1, ControlChars.CrLf & "                                                                ")

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the single bound slot with Qty formatted by the current culture. For example, a
    ''' decimal 2.5 renders as "2.5" under en-US but "2,5" under de-DE.
    ''' </summary>
    Public Sub __DataBind__control24(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Index 0 is the only bound slot this literal reserves. Any other index would be outside
        ' the one-element array sized by the constructor.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates hdnQty, a hidden copy of the Qty column that the cell literal displays. Literal text
    ''' is not posted back, so this field is how the row's quantity returns to the server.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control25() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control25

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hdnQty"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    ''' <summary>
    ''' Reads the same Qty column with the same culture as the visible cell, so after binding the
    ''' cell text and this field's value are identical.
    ''' </summary>
    Public Sub __DataBinding__control25(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' A null Qty becomes an empty string here. Code that later parses this field must accept
        ' an empty value.
        target.Value = Convert.ToString(container.DataItem("Qty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the right-aligned cell literal for the Loose column. It uses the same two-static,
    ''' one-bound layout as the Qty cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control26() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control26

        __ctrl.TemplateControl = Me

        __ctrl.SetStaticString(0, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        __ctrl.SetStaticString(1, ControlChars.CrLf & "                                                                ")

        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes Loose into the cell. A database null renders as an empty cell rather than raising an
    ''' error.
    ''' </summary>
    Public Sub __DataBind__control26(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.SetDataBoundString(0, Convert.ToString(container.DataItem("Loose"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates hdnLoose, the posted-back copy of the Loose value that the Loose cell literal
    ''' displays.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control27() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control27

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hdnLoose"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    ''' <summary>
    ''' Binds the same Loose column as the visible cell, keeping the two in step whenever the row is
    ''' rebound.
    ''' </summary>
    Public Sub __DataBinding__control27(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Loose"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidslno, which carries the row's Slno column through postbacks.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control28() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control28

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidslno"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    ''' <summary>
    ''' Writes Slno into hidslno at bind time, using the same late-bound lookup that throws on a
    ''' missing column.
    ''' </summary>
    Public Sub __DataBinding__control28(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates one literal covering four consecutive right-aligned cells. Sizes 5 and 4 give five
    ''' static strings interleaved with four bound values: static 0, bound 0, static 1, bound 1,
    ''' static 2, bound 2, static 3, bound 3, static 4.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control29() As System.Web.UI.DataBoundLiteralControl
        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(5, 4)

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control29

        __ctrl.TemplateControl = Me

        ' Static strings 0 through 3 each close the current cell and open a new right-aligned one,
        ' so each bound value lands in its own cell.
        __ctrl.SetStaticString(0, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        __ctrl.SetStaticString(1, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        __ctrl.SetStaticString(2, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        __ctrl.SetStaticString(3, ControlChars.CrLf & "                                                            </td>" & _
              ControlChars.CrLf & "                                                            <td style=""text-align: right;"">" & _
              ControlChars.CrLf & "                                                                ")
        ' Static string 4 leaves the fourth cell open, in the same way the single-value literals
        ' leave their cell open.
        __ctrl.SetStaticString(4, ControlChars.CrLf & "                                                                ")

        Return __ctrl
    End Function

    ''' <summary>
    ''' Fills the four slots in the order Discountper, Discount, coper, CoPayamt. The slot index
    ''' decides which cell shows a value, so swapping indexes swaps cell contents. For example,
    ''' Discountper 10 and Discount 5.5 render "10" in the first cell and "5.5" (en-US) in the
    ''' second.
    ''' </summary>
    Public Sub __DataBind__control29(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl

        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("Discountper"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(1, Convert.ToString(container.DataItem("Discount"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(2, Convert.ToString(container.DataItem("coper"), System.Globalization.CultureInfo.CurrentCulture))
        target.SetDataBoundString(3, Convert.ToString(container.DataItem("CoPayamt"), System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Creates hdnRemoved, which carries the row's Removed column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control30() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control30

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hdnRemoved"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control30(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' If Removed is a Boolean column, Convert.ToString yields "True" or "False", and that
        ' exact text is what any reader of this field sees.
        target.Value = Convert.ToString(container.DataItem("Removed"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidBreakable, which carries the row's Breakable column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control31() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control31

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidBreakable"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control31(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Breakable"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidBreakableQty, which carries the row's BreakableQty column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control32() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control32

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidBreakableQty"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control32(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' A null BreakableQty becomes an empty string rather than zero.
        target.Value = Convert.ToString(container.DataItem("BreakableQty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidDisc, a hidden copy of Discount, which the four-cell literal shows in its second
    ''' cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control33() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control33

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidDisc"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control33(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Discount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidDiscper, a hidden copy of Discountper, which the four-cell literal shows in its
    ''' first cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control34() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control34

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidDiscper"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control34(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Discountper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidCoper, a hidden copy of coper, which the four-cell literal shows in its third
    ''' cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control35() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control35

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidCoper"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control35(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("coper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidCopayamt, a hidden copy of CoPayamt, which the four-cell literal shows in its
    ''' fourth cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control36() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control36

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidCopayamt"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control36(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' Uses the same column and culture as slot 3 of the four-cell literal, so the hidden
        ' amount matches the displayed one after binding.
        target.Value = Convert.ToString(container.DataItem("CoPayamt"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidStockable, which carries the row's Stockable column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control37() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control37

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidStockable"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control37(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("Stockable"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidBatchRqd, which carries the row's BatchRqd column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control38() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control38

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidBatchRqd"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control38(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("BatchRqd"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidTotalAmount. None of the cell literals built here bind TotalAmount, so among
    ''' these controls the row total exists only as this hidden value.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control39() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control39

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidTotalAmount"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control39(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        ' The amount is formatted with the current culture, so its decimal separator follows the
        ' culture of the request that bound the row.
        target.Value = Convert.ToString(container.DataItem("TotalAmount"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidMedTax, which carries the row's MedTax column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control40() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control40

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidMedTax"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control40(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("MedTax"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidMedCess, which carries the row's MedCess column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control41() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control41

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidMedCess"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

    Public Sub __DataBinding__control41(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden

        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)

        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)

        target.Value = Convert.ToString(container.DataItem("MedCess"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates hidItemRefund and attaches __DataBinding__control42. Whatever that handler writes is
    ''' applied when the row binds, in the same way as the other hidden fields.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control42() As System.Web.UI.HtmlControls.HtmlInputHidden
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden

        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control42

        __ctrl.TemplateControl = Me

        __ctrl.ID = "hidItemRefund"
        __ctrl.Attributes("type") = "hidden"


        Return __ctrl
    End Function

End Class
End Namespace
