Option Strict On
Option Explicit On

Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Assembles one block of a data-entry template made of text inputs, hidden fields, image
    ''' buttons, a Repeater and static markup, and builds the text and hidden inputs that such a
    ''' template uses. __BuildControl__control15 receives a container and appends children to it one
    ''' at a time through IParserAccessor. It interleaves controls returned by builder calls with
    ''' whitespace literals, table-cell literals and two resource-based literal blocks, so the order
    ''' of those calls is the order in which the HTML renders. Each remaining function creates one
    ''' new HtmlInputText or HtmlInputHidden, marks this page as its TemplateControl, sets its ID
    ''' and the HTML attributes that styling and client script depend on, and returns it. The input
    ''' builders keep no state, and every call returns a fresh control, so each container that is
    ''' built gets its own instances.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControl__control15(ByVal ctrl As Control)
        ' The first child is a data-bound literal, so whatever text it evaluates to when DataBind
        ' runs is written before the first hidden field.
        Dim control16 As DataBoundLiteralControl = __BuildControl__control16()
        ' Going through IParserAccessor adds children the same way markup parsing does; for an
        ' ordinary Control, AddParsedSubObject appends the object to ctrl.Controls in call order.
        Dim parser As IParserAccessor = ctrl
        ' parser is ctrl itself, so a ctrl of Nothing fails here with a NullReferenceException
        ' before any child is added.
        parser.AddParsedSubObject(control16)
        Dim control17 As HtmlInputHidden = __BuildControl__control17()
        parser.AddParsedSubObject(control17)
        ' Whitespace literals only reproduce the markup's indentation, but each one still takes a
        ' slot in ctrl.Controls, so adding or removing one shifts the position of every later
        ' child for code that reads Controls by index.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control18 As HtmlInputHidden = __BuildControl__control18()
        parser.AddParsedSubObject(control18)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control19 As HtmlInputHidden = __BuildControl__control19()
        parser.AddParsedSubObject(control19)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control20 As HtmlInputHidden = __BuildControl__control20()
        parser.AddParsedSubObject(control20)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control21 As HtmlInputHidden = __BuildControl__control21()
        parser.AddParsedSubObject(control21)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control22 As HtmlInputHidden = __BuildControl__control22()
        parser.AddParsedSubObject(control22)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control23 As HtmlInputHidden = __BuildControl__control23()
        parser.AddParsedSubObject(control23)
        ' This data-bound literal sits directly between two hidden fields with no whitespace
        ' literal around it, so its evaluated text is emitted immediately after control23's tag
        ' and immediately before control25's.
        Dim control24 As DataBoundLiteralControl = __BuildControl__control24()
        parser.AddParsedSubObject(control24)
        Dim control25 As HtmlInputHidden = __BuildControl__control25()
        parser.AddParsedSubObject(control25)
        Dim control26 As DataBoundLiteralControl = __BuildControl__control26()
        parser.AddParsedSubObject(control26)
        Dim control27 As HtmlInputHidden = __BuildControl__control27()
        parser.AddParsedSubObject(control27)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control28 As HtmlInputHidden = __BuildControl__control28()
        parser.AddParsedSubObject(control28)
        Dim control29 As DataBoundLiteralControl = __BuildControl__control29()
        parser.AddParsedSubObject(control29)
        Dim control30 As HtmlInputHidden = __BuildControl__control30()
        parser.AddParsedSubObject(control30)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control31 As HtmlInputHidden = __BuildControl__control31()
        parser.AddParsedSubObject(control31)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control32 As HtmlInputHidden = __BuildControl__control32()
        parser.AddParsedSubObject(control32)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control33 As HtmlInputHidden = __BuildControl__control33()
        parser.AddParsedSubObject(control33)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control34 As HtmlInputHidden = __BuildControl__control34()
        parser.AddParsedSubObject(control34)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control35 As HtmlInputHidden = __BuildControl__control35()
        parser.AddParsedSubObject(control35)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control36 As HtmlInputHidden = __BuildControl__control36()
        parser.AddParsedSubObject(control36)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control37 As HtmlInputHidden = __BuildControl__control37()
        parser.AddParsedSubObject(control37)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control38 As HtmlInputHidden = __BuildControl__control38()
        parser.AddParsedSubObject(control38)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control39 As HtmlInputHidden = __BuildControl__control39()
        parser.AddParsedSubObject(control39)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control40 As HtmlInputHidden = __BuildControl__control40()
        parser.AddParsedSubObject(control40)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control41 As HtmlInputHidden = __BuildControl__control41()
        parser.AddParsedSubObject(control41)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control42 As HtmlInputHidden = __BuildControl__control42()
        parser.AddParsedSubObject(control42)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control43 As HtmlInputHidden = __BuildControl__control43()
        parser.AddParsedSubObject(control43)
        Dim control44 As DataBoundLiteralControl = __BuildControl__control44()
        parser.AddParsedSubObject(control44)
        Dim control45 As HtmlInputHidden = __BuildControl__control45()
        parser.AddParsedSubObject(control45)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control46 As HtmlInputHidden = __BuildControl__control46()
        parser.AddParsedSubObject(control46)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control47 As HtmlInputHidden = __BuildControl__control47()
        parser.AddParsedSubObject(control47)
        Dim control48 As DataBoundLiteralControl = __BuildControl__control48()
        parser.AddParsedSubObject(control48)
        Dim control49 As HtmlInputHidden = __BuildControl__control49()
        parser.AddParsedSubObject(control49)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control50 As HtmlInputHidden = __BuildControl__control50()
        parser.AddParsedSubObject(control50)
        Dim control51 As DataBoundLiteralControl = __BuildControl__control51()
        parser.AddParsedSubObject(control51)
        Dim control52 As HtmlInputHidden = __BuildControl__control52()
        parser.AddParsedSubObject(control52)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control53 As HtmlInputHidden = __BuildControl__control53()
        parser.AddParsedSubObject(control53)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control54 As HtmlInputHidden = __BuildControl__control54()
        parser.AddParsedSubObject(control54)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control55 As HtmlInputHidden = __BuildControl__control55()
        parser.AddParsedSubObject(control55)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control56 As HtmlInputHidden = __BuildControl__control56()
        parser.AddParsedSubObject(control56)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                                "))
        Dim control57 As HtmlInputHidden = __BuildControl__control57()
        parser.AddParsedSubObject(control57)
        ' This literal closes the table cell that holds all the hidden fields and opens a new
        ' cell, so the image button that follows renders in its own cell; moving a builder call
        ' across this literal moves that control into a different cell.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
        Dim control58 As ImageButton = __BuildControl__control58()
        parser.AddParsedSubObject(control58)
        ' Same cell break again, which gives the second image button a cell of its own after the
        ' first.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                                            </td>" & vbCrLf & "                                                            <td>" & vbCrLf & "                                                                "))
        Dim control59 As ImageButton = __BuildControl__control59()
        parser.AddParsedSubObject(control59)
        ' CreateResourceBasedLiteralControl takes static markup from the page's resource data by
        ' offset and length instead of from a string literal; this block starts at offset 80175
        ' with length 333, so it ends at 80175 + 333 = 80508, exactly where the block after the
        ' Repeater begins.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80175, 333, True))
        ' The Repeater is placed between the two static blocks, so any items it produces when
        ' data-bound render inside that surrounding markup; until it is bound it renders no items.
        Dim control60 As Repeater = __BuildControl__control60()
        parser.AddParsedSubObject(control60)
        ' The last static block starts at offset 80508 with length 256; the third argument True
        ' marks the resource text as ASCII-only, as it does for the block above.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80508, 256, True))
    End Sub

    ''' <summary>
    ''' Builds the first field in keyboard order (tabindex 1) and the only text input here that is
    ''' 90% wide rather than 80%; its Mandatory class is only a class name, and this builder adds no
    ''' server-side validation.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control101() As HtmlInputText
        Dim input As New HtmlInputText()
        ' Every builder sets TemplateControl to Me before returning, so the control reports this
        ' page as the template it belongs to.
        input.TemplateControl = Me
        ' IAttributeAccessor.SetAttribute writes into the control's Attributes collection, and
        ' those entries are rendered on the input tag as they are given.
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "1")
        ' ID is a property, not an attribute, so if the container is a naming container the
        ' rendered id and name may carry container prefixes; client script may then need the
        ' ClientID rather than this value.
        input.ID = "txtMedName"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 Mandatory")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 90%;")
        Return input
    End Function

    ''' <summary>
    ''' Hidden fields render nothing visible; their value is posted with the form and loaded back
    ''' into Value on postback, which lets a value carry from one request to the next.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control102() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxVal"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control103() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxCode"
        Return hidden
    End Function

    ''' <summary>
    ''' Produces the same kind of hidden field as its neighbours even though ID is assigned before
    ''' the type attribute; the order of these two steps changes neither the rendered type nor the
    ''' ID.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control104() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        hidden.ID = "hidActTaxCode"
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control105() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidMedCode"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control106() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidQoh"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control107() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidStockable"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control108() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidAmount"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control109() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' document.getElementById in the browser is case-sensitive, so script must use the
        ' lowercase 'hidbreakable' and 'hidbreakableQty' exactly as written.
        hidden.ID = "hidbreakable"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control110() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidbreakableQty"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control111() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidBatchRqd"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control112() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidDiscountPer"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control113() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' This is the first of five hidden fields in a row whose IDs start with hidFoot (BmcSlno,
        ' DocType, ItemSlno, DocNo, Scheme); hidFootSlno further down is a sixth, and none of them
        ' sets any attribute other than type.
        hidden.ID = "hidFootBmcSlno"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control114() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootDocType"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control115() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootItemSlno"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control116() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootDocNo"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control117() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootScheme"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control118() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        ' Lowercase like hidbreakable, so client lookups must use 'hidgst' exactly.
        hidden.ID = "hidgst"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control119() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxDesc"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control120() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxPer"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control121() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidCessper"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control122() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidTaxAmount"
        Return hidden
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control123() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidCessAmount"
        Return hidden
    End Function

    ''' <summary>
    ''' Second in keyboard order (tabindex 2), right after txtMedName.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control124() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "2")
        input.ID = "TxtQty"
        ' The handler's result is returned to the browser, so numOnly must return a boolean: false
        ' cancels the keystroke and true lets the character through.
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 Mandatory")
        ' Right alignment here and on the other numeric boxes lines up digits of different
        ' lengths, e.g. '5' and '120' share a right edge.
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        Return input
    End Function

    ''' <summary>
    ''' Configured like TxtQty with tabindex 3, except that its class list lacks Mandatory.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control125() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "3")
        input.ID = "txtLoose"
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control126() As HtmlInputHidden
        Dim hidden As New HtmlInputHidden()
        hidden.TemplateControl = Me
        DirectCast(hidden, IAttributeAccessor).SetAttribute("type", "hidden")
        hidden.ID = "hidFootSlno"
        Return hidden
    End Function

    ''' <summary>
    ''' Tab order does not follow builder order: this box has tabindex 5 while TxtDiscount, built
    ''' next, has 4, so Tab reaches TxtDiscount first wherever each one is placed in the markup.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control127() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "5")
        input.ID = "txtDiscountPer"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 NumTxt txtDecimalPer")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        ' maxlength 7 lets the browser accept up to 7 typed characters, e.g. '100.00' (6) or
        ' '9999.99' (7); the default '0.00' uses 4 of them.
        input.MaxLength = 7
        input.Value = "0.00"
        ' numDotOnly is the keypress handler on the two discount boxes, while the quantity boxes
        ' and the two co-payment boxes use numOnly; its result is returned so that false cancels
        ' the key.
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        Return input
    End Function

    <DebuggerNonUserCode()>
    Private Function __BuildControl__control128() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "4")
        input.ID = "TxtDiscount"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 NumTxt lblDecimal")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        ' maxlength 9 fits a value such as '999999.99', which is exactly 9 characters.
        input.MaxLength = 9
        input.Value = "0.00"
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numDotOnly(event)")
        Return input
    End Function

    ''' <summary>
    ''' Three inputs share tabindex 6 (this one, txtTaxPer and txtCessPer); in HTML, elements with
    ''' the same positive tabindex are visited in document order.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control129() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "6")
        input.ID = "txtCoper"
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 txtDecimalPer")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        input.Value = "0.00"
        Return input
    End Function

    ''' <summary>
    ''' Last in keyboard order (tabindex 7); it always starts at '0.00' when built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control130() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        input.ID = "txtcopayment"
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "7")
        DirectCast(input, IAttributeAccessor).SetAttribute("onkeypress", "return numOnly(event);")
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 lblDecimal")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        ' readonly stops the user from typing but, unlike disabled, the field still receives focus
        ' and its value is still posted with the form, so only script or server code changes it.
        DirectCast(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        input.Value = "0.00"
        Return input
    End Function

    ''' <summary>
    ''' Shares tabindex 5 with txtDiscountPer, so document order decides which of the two Tab
    ''' reaches first; it is left-aligned and starts empty, unlike the numeric boxes, which start at
    ''' '0.00'.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control131() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "5")
        input.ID = "txtTaxDesc"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 NumTxt Mandatory")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: left;")
        input.MaxLength = 9
        Return input
    End Function

    ''' <summary>
    ''' Read-only and starting at '0.00', so its value changes only through script or server code;
    ''' maxlength applies only to typing, so it does not limit values set by script.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control132() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "6")
        input.ID = "txtTaxPer"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 NumTxt")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;")
        input.MaxLength = 9
        input.Value = "0.00"
        DirectCast(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return input
    End Function

    ''' <summary>
    ''' Built like txtTaxPer, but its inline style ends with display:none, so it takes no space on
    ''' the page and cannot be reached with Tab while hidden, yet its value is still posted with the
    ''' form.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControl__control133() As HtmlInputText
        Dim input As New HtmlInputText()
        input.TemplateControl = Me
        DirectCast(input, IAttributeAccessor).SetAttribute("type", "text")
        DirectCast(input, IAttributeAccessor).SetAttribute("tabindex", "6")
        input.ID = "txtCessPer"
        DirectCast(input, IAttributeAccessor).SetAttribute("class", "input_allocate4 NumTxt")
        DirectCast(input, IAttributeAccessor).SetAttribute("style", "width: 80%; text-align: right;display:none;")
        input.MaxLength = 9
        input.Value = "0.00"
        DirectCast(input, IAttributeAccessor).SetAttribute("readonly", "readonly")
        Return input
    End Function

End Class
End Namespace
