Option Explicit On


Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Runs once per repeater row when DataBind reaches the hidden field that holds the issuedper
    ''' value. It fills that field from the row currently being bound.
    ''' </summary>
    Public Sub __DataBinding__control187(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        ' The sender is the hidden field whose DataBinding event this handler was registered on,
        ' so this cast matches the type the builder created.
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        ' BindingContainer is the nearest naming container above the field. For a control the item
        ' template adds, that is the RepeaterItem. If the field is placed anywhere else, this
        ' CType throws InvalidCastException during binding.
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' DataItem is typed Object, so the lookup by column name is late bound. It works only if
        ' the bound row exposes a default indexer taking a string, as a DataRowView does.
        ' Convert.ToString turns DBNull or Nothing into an empty string, so a null column renders
        ' value="" instead of failing.
        target.Value = Convert.ToString(container.DataItem("issuedper"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Creates the hidden input for the row's SurTypes value. The item template calls this once per
    ''' item, so each row gets its own instance.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control188() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        ' Setting TemplateControl ties the new control to this page, so template-relative work
        ' such as URL resolution runs against it.
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' The same ID repeats in every row without clashing because each RepeaterItem is a naming
        ' container. Server code reaches a given row's field with
        ' e.Item.FindControl("hidSurType"), and the rendered name and id carry the item's prefix.
        __ctrl.ID = "hidSurType"
        ' The value is not set here. It is filled only when DataBind runs on the repeater, after
        ' this control is already in the item's tree.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control188
        Return __ctrl

    End Function

    ''' <summary>
    ''' Same binding pattern as the issuedper handler, applied to the SurTypes column.
    ''' </summary>
    Public Sub __DataBinding__control188(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' If the column holds a number or a date, CurrentCulture decides its text. For example, a
        ' decimal 12.5 posts back as "12,5" under a comma-decimal culture, so code that parses the
        ' field must use the same culture.
        target.Value = Convert.ToString(container.DataItem("SurTypes"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input for the SurCode value: create it, attach it to this page, set its
    ''' ID, then register the DataBinding handler that supplies the value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control189() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidSurCode"
        ' The handler is registered inside the builder, so every per-row instance carries its own
        ' subscription before the repeater binds the item.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control189
        Return __ctrl

    End Function

    ''' <summary>
    ''' Fills hidSurCode from the SurCode column of the row being bound.
    ''' </summary>
    Public Sub __DataBinding__control189(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' A column name the bound row lacks makes this lookup fail at DataBind time rather than
        ' leaving the field empty.
        target.Value = Convert.ToString(container.DataItem("SurCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input for the surname value of the row.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control190() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        ' Client script or server code that reads this value must use this exact ID, since the
        ' rendered id is derived from it plus the row prefix.
        __ctrl.ID = "hidSurName"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control190
        Return __ctrl

    End Function

    ''' <summary>
    ''' Fills hidSurName for the current row.
    ''' </summary>
    Public Sub __DataBinding__control190(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The column is written here as SURNAME while the neighbours use mixed case. With a
        ' DataRowView the column match ignores case, so both spellings depend only on which
        ' columns the bound table holds.
        target.Value = Convert.ToString(container.DataItem("SURNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the row's DisAuthCode value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control191() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidDisAuthCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control191
        Return __ctrl

    End Function

    ''' <summary>
    ''' Copies DisAuthCode from the row into its hidden field, using the same late-bound lookup as
    ''' the other handlers.
    ''' </summary>
    Public Sub __DataBinding__control191(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' An empty string here can mean either a DBNull column or a genuinely empty value; the
        ' conversion does not distinguish them.
        target.Value = Convert.ToString(container.DataItem("DisAuthCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the DISAUTHNAME value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control192() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidDisAuthName"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control192
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidDisAuthName for the row.
    ''' </summary>
    Public Sub __DataBinding__control192(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The value is stored as rendered text only, so any typed value from the row comes back on
        ' postback as a string.
        target.Value = Convert.ToString(container.DataItem("DISAUTHNAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the DisCategCode value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control193() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidDisCategCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control193
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidDisCategCode from the row.
    ''' </summary>
    Public Sub __DataBinding__control193(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Same conversion rule as the other hidden fields: a null column gives an empty value.
        target.Value = Convert.ToString(container.DataItem("DisCategCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the DISCATEGORY value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control194() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidDisCategory"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control194
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidDisCategory from the row.
    ''' </summary>
    Public Sub __DataBinding__control194(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        target.Value = Convert.ToString(container.DataItem("DISCATEGORY"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the DO_CODE value. Its ID, hidsdoccode, differs from the
    ''' column name, so lookups by ID and by column are not interchangeable.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control195() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidsdoccode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control195
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidsdoccode from the row.
    ''' </summary>
    Public Sub __DataBinding__control195(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' The source column is DO_CODE, not a column named after the control ID.
        target.Value = Convert.ToString(container.DataItem("DO_CODE"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the DOC_NAME value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control196() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidsdocname"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control196
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidsdocname from the row.
    ''' </summary>
    Public Sub __DataBinding__control196(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Takes the value from the DOC_NAME column.
        target.Value = Convert.ToString(container.DataItem("DOC_NAME"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the BillRefund value.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control197() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidBillRefund"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control197
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidBillRefund from the row.
    ''' </summary>
    Public Sub __DataBinding__control197(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Under CurrentCulture a Boolean column renders as "True" or "False", and a numeric one
        ' follows the culture's number format.
        target.Value = Convert.ToString(container.DataItem("BillRefund"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the hidden input holding the ou_code value. In the item template it is the last
    ''' hidden field before the user-name literal.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control198() As System.Web.UI.HtmlControls.HtmlInputHidden

        Dim __ctrl As System.Web.UI.HtmlControls.HtmlInputHidden

        __ctrl = New System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidOuCode"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control198
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds hidOuCode from the row.
    ''' </summary>
    Public Sub __DataBinding__control198(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        target = CType(sender, System.Web.UI.HtmlControls.HtmlInputHidden)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Reads the ou_code column, spelled in lower case as the row exposes it.
        target.Value = Convert.ToString(container.DataItem("ou_code"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds a literal with two static parts and one data-bound slot. They render interleaved:
    ''' static 0, bound 0, static 1.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control199() As System.Web.UI.DataBoundLiteralControl

        Dim __ctrl As System.Web.UI.DataBoundLiteralControl

        __ctrl = New System.Web.UI.DataBoundLiteralControl(2, 1)
        __ctrl.TemplateControl = Me
        ' Static part 0 closes the cell that holds the issue date and the hidden fields, then
        ' opens the user-name cell.
        __ctrl.SetStaticString(0, Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td>")
        ' Static part 1 closes the user-name cell and opens the narrow cell that the view button
        ' is added into next.
        __ctrl.SetStaticString(1, "</td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                           " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                            <td style=""width: 2%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                ")
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBind__control199
        Return __ctrl

    End Function

    ''' <summary>
    ''' Fills bound slot 0 with the row's UserName. For example, "abc" renders as
    ''' "&lt;/td&gt;&lt;td&gt;abc&lt;/td&gt;&lt;td style=...&gt;" between the hidden fields and the
    ''' view button.
    ''' </summary>
    Public Sub __DataBind__control199(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.DataBoundLiteralControl
        target = CType(sender, System.Web.UI.DataBoundLiteralControl)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Unlike the other handlers, the value's own ToString runs first. So the column must not
        ' be Nothing; a DBNull still becomes an empty string.
        target.SetDataBoundString(0, Convert.ToString(container.DataItem("UserName").ToString, System.Globalization.CultureInfo.CurrentCulture))
    End Sub

    ''' <summary>
    ''' Builds the row's view button. Clicking it posts back and raises the repeater's ItemCommand
    ''' with CommandName "ViewEntry".
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control200() As System.Web.UI.WebControls.ImageButton

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton
        __ctrl.TemplateControl = Me
        ' The stylesheet skin is applied before the properties below, so values assigned here
        ' override any skin values.
        __ctrl.ApplyStyleSheetSkin(Me)
        ' This path is relative to the page's URL, unlike the "~" path of the delete button, which
        ' resolves from the application root.
        __ctrl.ImageUrl = "../Img/view.png"
        __ctrl.Attributes("Style") = "padding: 0px"
        __ctrl.CommandName = "ViewEntry"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "ImgView"
        __ctrl.ToolTip = "View Item"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control200
        Return __ctrl

    End Function

    ''' <summary>
    ''' Gives the view button the identifiers of its row so the command handler and client script
    ''' know which entry was clicked.
    ''' </summary>
    Public Sub __DataBinding__control200(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton
        target = CType(sender, System.Web.UI.WebControls.ImageButton)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' Slno becomes the CommandArgument seen in ItemCommand. Because CommandArgument is kept in
        ' view state, it survives the postback without rebinding.
        target.CommandArgument = Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
        ' The request and issue numbers render as data- attributes on the input tag for client
        ' script. For example, ReqNo 15 and IssueNo 7 give data-req="15" data-imno="7".
        target.Attributes("data-req") = Convert.ToString(container.DataItem("ReqNo"), System.Globalization.CultureInfo.CurrentCulture)
        target.Attributes("data-imno") = Convert.ToString(container.DataItem("IssueNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    ''' <summary>
    ''' Builds the row's delete button. It raises ItemCommand with CommandName "DeleteEntry" and
    ''' carries the extra DelImage CSS class that the view button lacks.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControl__control201() As System.Web.UI.WebControls.ImageButton

        Dim __ctrl As System.Web.UI.WebControls.ImageButton

        __ctrl = New System.Web.UI.WebControls.ImageButton
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "~/img/Clear.png"
        __ctrl.Attributes("Style") = "padding: 2px"
        __ctrl.CommandName = "DeleteEntry"
        __ctrl.CssClass = "NewButton DelImage"
        __ctrl.ID = "imgDelete"
        __ctrl.ToolTip = "Delete Item"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control201
        Return __ctrl

    End Function

    ''' <summary>
    ''' Binds the same three values as the view button, so both commands identify the row by the
    ''' same Slno.
    ''' </summary>
    Public Sub __DataBinding__control201(sender As Object, e As System.EventArgs)

        Dim container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.ImageButton
        target = CType(sender, System.Web.UI.WebControls.ImageButton)
        container = CType(target.BindingContainer, System.Web.UI.WebControls.RepeaterItem)
        ' As with the view button, the command handler receives Slno as text and must convert it
        ' back if it needs a number.
        target.CommandArgument = Convert.ToString(container.DataItem("Slno"), System.Globalization.CultureInfo.CurrentCulture)
        target.Attributes("data-req") = Convert.ToString(container.DataItem("ReqNo"), System.Globalization.CultureInfo.CurrentCulture)
        target.Attributes("data-imno") = Convert.ToString(container.DataItem("IssueNo"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub

    '''<summary>
    '''__BuildControl__control179 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control179(ByVal __ctrl As System.Web.UI.Control)

        ' Builds one data row. The CompiledTemplateBuilder calls this for each item with the new
        ' RepeaterItem as __ctrl. AddParsedSubObject appends children in call order, so the order
        ' below is the rendered order. The row has seven cells: request number, department, issue
        ' number, issue date with all hidden fields, user name, view button and delete button.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        ' Opens the row and its first cell, which holds hidReqNo and lblreqno.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        <tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidReqNo As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidReqNo = Me.__BuildControl__control180
        __parser.AddParsedSubObject(hidReqNo)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim lblreqno As Global.System.Web.UI.WebControls.Label
        lblreqno = Me.__BuildControl__control181
        __parser.AddParsedSubObject(lblreqno)

        ' Closes the first cell and opens the department cell.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim lbldeptname As Global.System.Web.UI.WebControls.Label
        lbldeptname = Me.__BuildControl__control182
        __parser.AddParsedSubObject(lbldeptname)

        ' Opens the issue-number cell, which holds lblissueNo and hidissno.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim lblissueNo As Global.System.Web.UI.WebControls.Label
        lblissueNo = Me.__BuildControl__control183
        __parser.AddParsedSubObject(lblissueNo)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidissno As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidissno = Me.__BuildControl__control184
        __parser.AddParsedSubObject(hidissno)

        ' Opens the fourth cell. The issue-date label and every hidden field after it render
        ' inside this one cell, separated only by whitespace.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim lblissueDate As Global.System.Web.UI.WebControls.Label
        lblissueDate = Me.__BuildControl__control185
        __parser.AddParsedSubObject(lblissueDate)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidocode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidocode = Me.__BuildControl__control186
        __parser.AddParsedSubObject(hidocode)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidissue As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidissue = Me.__BuildControl__control187
        __parser.AddParsedSubObject(hidissue)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidSurType As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidSurType = Me.__BuildControl__control188
        __parser.AddParsedSubObject(hidSurType)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidSurCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidSurCode = Me.__BuildControl__control189
        __parser.AddParsedSubObject(hidSurCode)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidSurName As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidSurName = Me.__BuildControl__control190
        __parser.AddParsedSubObject(hidSurName)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidDisAuthCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidDisAuthCode = Me.__BuildControl__control191
        __parser.AddParsedSubObject(hidDisAuthCode)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidDisAuthName As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidDisAuthName = Me.__BuildControl__control192
        __parser.AddParsedSubObject(hidDisAuthName)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidDisCategCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidDisCategCode = Me.__BuildControl__control193
        __parser.AddParsedSubObject(hidDisCategCode)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidDisCategory As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidDisCategory = Me.__BuildControl__control194
        __parser.AddParsedSubObject(hidDisCategory)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidsdoccode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidsdoccode = Me.__BuildControl__control195
        __parser.AddParsedSubObject(hidsdoccode)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidsdocname As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidsdocname = Me.__BuildControl__control196
        __parser.AddParsedSubObject(hidsdocname)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidBillRefund As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidBillRefund = Me.__BuildControl__control197
        __parser.AddParsedSubObject(hidBillRefund)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim hidOuCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        hidOuCode = Me.__BuildControl__control198
        __parser.AddParsedSubObject(hidOuCode)

        ' No separator literal is needed here because the data-bound literal's first static part
        ' starts with the closing tag of the fourth cell.
        Dim LiteralControl As Global.System.Web.UI.DataBoundLiteralControl
        LiteralControl = Me.__BuildControl__control199
        __parser.AddParsedSubObject(LiteralControl)

        ' The view button lands in the narrow cell opened by the literal's last static part.
        Dim ImgView As Global.System.Web.UI.WebControls.ImageButton
        ImgView = Me.__BuildControl__control200
        __parser.AddParsedSubObject(ImgView)

        ' Closes the view cell and opens a second narrow cell for the delete button.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            <td style="""&"width"&Global.Microsoft.VisualBasic.ChrW(58)&" 2%;"""&">"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                "))

        Dim imgDelete As Global.System.Web.UI.WebControls.ImageButton
        imgDelete = Me.__BuildControl__control201
        __parser.AddParsedSubObject(imgDelete)

        ' Closes the row; the trailing whitespace only shapes the rendered source.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            </td>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        </tr>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))

    End Sub

    '''<summary>
    '''__BuildControl__control202 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Sub __BuildControl__control202(ByVal __ctrl As System.Web.UI.Control)

        ' Footer template: emits the closing table tag once, after all items. The repeater
        ' instantiates the header and footer even with no data rows, so markup rendered before the
        ' items must open the table for this tag to match.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)

        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                        </table>"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                    "))

    End Sub

    '''<summary>
    '''__BuildControlRptMasterData control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControlRptMasterData() As System.Web.UI.WebControls.Repeater

        ' Creates the repeater that lists the rows. Each template is a builder delegate that runs
        ' whenever the repeater instantiates that kind of item.
        Dim __ctrl As System.Web.UI.WebControls.Repeater

        __ctrl = New System.Web.UI.WebControls.Repeater
        ' The page field is set before the templates, so page code using RptMasterData works with
        ' this instance.
        Me.RptMasterData = __ctrl
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control178)
        ' No alternating template is set, so every data row, alternating or not, is built by the
        ' item template.
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control179)
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(AddressOf Me.__BuildControl__control202)
        __ctrl.ID = "RptMasterData"
        __ctrl.Visible = True

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControllblCreditLimt control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControllblCreditLimt() As System.Web.UI.HtmlControls.HtmlGenericControl

        ' Creates a <label> element for the credit-limit figure and stores it in the page field so
        ' code can set its text.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        Me.lblCreditLimt = __ctrl
        __ctrl.ID = "lblCreditLimt"
        __ctrl.Attributes("style") = "color: Blue; padding-left: 15px;"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' The only child is whitespace, so the label shows nothing until code sets InnerText or
        ' InnerHtml, which replaces this child.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            "))

        Return __ctrl
    End Function

    '''<summary>
    '''__BuildControllblCreditLimtBal control.
    '''</summary>
    '''<remarks>
    '''Auto-generated method.
    '''</remarks>
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>
    Private Function __BuildControllblCreditLimtBal() As System.Web.UI.HtmlControls.HtmlGenericControl

        ' Built the same way as the credit-limit label but with its own field and ID, so each of
        ' the two labels must be filled separately.
        Dim __ctrl As System.Web.UI.HtmlControls.HtmlGenericControl

        __ctrl = New System.Web.UI.HtmlControls.HtmlGenericControl("label")
        Me.lblCreditLimtBal = __ctrl
        __ctrl.ID = "lblCreditLimtBal"
        __ctrl.Attributes("style") = "color: Blue; padding-left: 15px;"
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl, System.Web.UI.IParserAccessor)
        ' As with the other label, this whitespace child is all that renders until code sets the
        ' text.
        __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(""&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                            "))

        Return __ctrl
    End Function

End Class
End Namespace
