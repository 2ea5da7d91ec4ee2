Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup
    
    ''' <summary>
    ''' Builds the footer's read-only txtTaxAmount box, which __BuildControl__control100 appends to
    ''' the footer row. The DebuggerNonUserCode attribute makes the debugger step over this builder
    ''' and its siblings. Code that finds this box with FindControl on the footer item depends on
    ''' the ID set below, so renaming it breaks those lookups.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control134() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        
        ' Setting TemplateControl to the page ties the box to this page's template context, even
        ' though its parent will be a repeater item rather than the page.
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "text"
        ' The tax and cess boxes both get tabindex 7. Browsers visit equal tabindex values in
        ' document order, so txtTaxAmount comes first because control100 appends it before
        ' txtCessAmount.
        __ctrl.Attributes("tabindex") = "7"
        __ctrl.ID = "txtTaxAmount"
        __ctrl.Attributes("class") = "input_allocate4 NumTxt lblDecimal"
        __ctrl.Attributes("style") = "width: 82%; text-align: right;"
        ' MaxLength becomes the maxlength attribute and only limits what a user types. With
        ' readonly set on the next line, the value can only come from script or server code, and
        ' neither path is held to nine characters.
        __ctrl.MaxLength = 9
        ' A readonly input is still posted with the form, unlike a disabled one. Any value that
        ' client script writes here therefore reaches the server on postback.
        __ctrl.Attributes("readonly") = "readonly"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds txtCessAmount with the same attributes as txtTaxAmount. control100 places it in the
    ''' same table cell, right after the tax box, with only a whitespace literal between them.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control135() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        
        ' Like every footer control, it points TemplateControl at the page before any other
        ' setting is applied.
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "text"
        __ctrl.Attributes("tabindex") = "7"
        __ctrl.ID = "txtCessAmount"
        __ctrl.Attributes("class") = "input_allocate4 NumTxt lblDecimal"
        __ctrl.Attributes("style") = "width: 82%; text-align: right;"
        __ctrl.MaxLength = 9
        __ctrl.Attributes("readonly") = "readonly"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds the footer's add button, which control100 places in its own 2% wide cell after the
    ''' tax and cess boxes.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control136() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        
        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton
        __ctrl = New Global.System.Web.UI.WebControls.ImageButton
        
        __ctrl.TemplateControl = Me
        ' ApplyStyleSheetSkin runs before the explicit settings below. ImageUrl, CssClass and
        ' ToolTip therefore override any skin values instead of being overwritten by them.
        __ctrl.ApplyStyleSheetSkin(Me)
        ' This relative URL is resolved by the browser against the page's own folder. The clear
        ' button's "~" path is instead resolved on the server from the application root, so moving
        ' the page to another folder affects only this image.
        __ctrl.ImageUrl = "../Img/OK.png"
        ' ImageButton exposes TabIndex as Short, which is why the value is converted. Tab stop 8
        ' follows the tax and cess boxes' shared 7, so the keyboard reaches this button next.
        __ctrl.TabIndex = CType(8,Short)
        __ctrl.Attributes("Style") = "padding: 2px; margin-top: 0px;"
        ' A click inside a repeater bubbles up to the repeater's ItemCommand event carrying this
        ' CommandName. That is how the handler tells "AddRow" apart from the neighbouring
        ' "ClearRow" button, so renaming either string means changing the comparison there too.
        __ctrl.CommandName = "AddRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "imgAdd"
        __ctrl.ToolTip = "Add Item"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds the footer's clear button. It mirrors the add button except for its image, command,
    ''' ID, tooltip and tab stop 9, and sits in the next 2% cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control137() As Global.System.Web.UI.WebControls.ImageButton
        Dim ctrl As Global.System.Web.UI.WebControls.ImageButton
        
        Dim __ctrl As Global.System.Web.UI.WebControls.ImageButton
        __ctrl = New Global.System.Web.UI.WebControls.ImageButton
        
        __ctrl.TemplateControl = Me
        ' Applying the skin first again lets the settings below take precedence over the theme.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ImageUrl = "~/img/Clear.png"
        __ctrl.TabIndex = CType(9,Short)
        __ctrl.Attributes("Style") = "padding: 2px; margin-top: 0px;"
        ' ItemCommand receives "ClearRow" from this button, in the same way the add button
        ' delivers "AddRow".
        __ctrl.CommandName = "ClearRow"
        __ctrl.CssClass = "NewButton"
        __ctrl.ID = "ImgClear"
        __ctrl.ToolTip = "Clear Item"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds hidTotalValue, the first of three hidden inputs in the footer's last cell. Hidden
    ''' inputs render nothing visible, but their values are posted, so they can pass numbers between
    ''' client script and server code.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control138() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidTotalValue"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds hidTaxperItem, which control100 appends directly after hidTotalValue in the same
    ''' cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control139() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidTaxperItem"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds hidCessPerItem, the last control appended to the footer before the closing markup of
    ''' the row and table.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control140() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidCessPerItem"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Fills the repeater's footer template. It receives the RepeaterItem that
    ''' CompiledTemplateBuilder creates for the footer and appends children through IParserAccessor,
    ''' which adds each one to the container's Controls collection in call order. The rendered HTML
    ''' follows that order exactly, so moving a call moves its element on the page and can push it
    ''' into a different table cell.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control100(ByVal __ctrl As Global.System.Web.UI.Control)
        ' The cast always succeeds, because Control implements IParserAccessor. AddParsedSubObject
        ' is the same entry point the page parser uses for markup children, so literals and
        ' controls interleave exactly as written here.
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        ' Opens the footer row trfoottab and its first 30% cell. This literal must come before the
        ' first control so that the inputs are nested inside that cell.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        <tr id=""trfoottab"" bgcolor=""#f0efef"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 30%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        ' control101 is the only visible text box in the first cell. The twenty-two hidden inputs
        ' appended after it, control102 through control123, share the same cell and add no visible
        ' width.
        Dim __ctrl1 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl1 = Me.__BuildControl__control101()
        __parser.AddParsedSubObject(__ctrl1)
        
        ' Whitespace-only literals like this one keep the output spaced as in the page source.
        ' Removing them can change the gap a browser draws between inline elements, but it does
        ' not change posted values.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl2 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl2 = Me.__BuildControl__control102()
        __parser.AddParsedSubObject(__ctrl2)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl3 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl3 = Me.__BuildControl__control103()
        __parser.AddParsedSubObject(__ctrl3)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl4 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl4 = Me.__BuildControl__control104()
        __parser.AddParsedSubObject(__ctrl4)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl5 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl5 = Me.__BuildControl__control105()
        __parser.AddParsedSubObject(__ctrl5)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl6 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl6 = Me.__BuildControl__control106()
        __parser.AddParsedSubObject(__ctrl6)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl7 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl7 = Me.__BuildControl__control107()
        __parser.AddParsedSubObject(__ctrl7)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl8 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl8 = Me.__BuildControl__control108()
        __parser.AddParsedSubObject(__ctrl8)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl9 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl9 = Me.__BuildControl__control109()
        __parser.AddParsedSubObject(__ctrl9)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl10 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl10 = Me.__BuildControl__control110()
        __parser.AddParsedSubObject(__ctrl10)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl11 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl11 = Me.__BuildControl__control111()
        __parser.AddParsedSubObject(__ctrl11)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl12 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl12 = Me.__BuildControl__control112()
        __parser.AddParsedSubObject(__ctrl12)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl13 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl13 = Me.__BuildControl__control113()
        __parser.AddParsedSubObject(__ctrl13)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl14 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl14 = Me.__BuildControl__control114()
        __parser.AddParsedSubObject(__ctrl14)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl15 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl15 = Me.__BuildControl__control115()
        __parser.AddParsedSubObject(__ctrl15)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl16 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl16 = Me.__BuildControl__control116()
        __parser.AddParsedSubObject(__ctrl16)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl17 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl17 = Me.__BuildControl__control117()
        __parser.AddParsedSubObject(__ctrl17)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl18 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl18 = Me.__BuildControl__control118()
        __parser.AddParsedSubObject(__ctrl18)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl19 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl19 = Me.__BuildControl__control119()
        __parser.AddParsedSubObject(__ctrl19)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl20 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl20 = Me.__BuildControl__control120()
        __parser.AddParsedSubObject(__ctrl20)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl21 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl21 = Me.__BuildControl__control121()
        __parser.AddParsedSubObject(__ctrl21)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl22 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl22 = Me.__BuildControl__control122()
        __parser.AddParsedSubObject(__ctrl22)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl23 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl23 = Me.__BuildControl__control123()
        __parser.AddParsedSubObject(__ctrl23)
        
        ' Closes the first cell and opens a right-aligned 10% cell. Each later literal of this
        ' shape ends one column and starts the next, so the number of cells in the row equals the
        ' number of these boundary literals plus one.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl24 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl24 = Me.__BuildControl__control124()
        __parser.AddParsedSubObject(__ctrl24)
        
        ' Opens the next 10% column for control125. That box shares its cell with the hidden
        ' control126 appended after it.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl25 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl25 = Me.__BuildControl__control125()
        __parser.AddParsedSubObject(__ctrl25)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        ' control126 is hidden, so this column shows only control125 even though it holds two
        ' inputs.
        Dim __ctrl26 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl26 = Me.__BuildControl__control126()
        __parser.AddParsedSubObject(__ctrl26)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl27 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl27 = Me.__BuildControl__control127()
        __parser.AddParsedSubObject(__ctrl27)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl28 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl28 = Me.__BuildControl__control128()
        __parser.AddParsedSubObject(__ctrl28)
        
        ' This column is 18% wide, unlike the 10% columns around it, and holds control129 alone.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 18%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl29 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl29 = Me.__BuildControl__control129()
        __parser.AddParsedSubObject(__ctrl29)
        
        ' Opens another right-aligned 10% cell, this time for control130.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl30 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl30 = Me.__BuildControl__control130()
        __parser.AddParsedSubObject(__ctrl30)
        
        ' This literal is not inline. It is read from the page's stored markup resource using the
        ' offset and size arguments, so changing its text means editing the page markup rather
        ' than this call.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(80764, 259, True))
        
        Dim __ctrl31 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl31 = Me.__BuildControl__control131()
        __parser.AddParsedSubObject(__ctrl31)
        
        ' This cell is styled display: none. control132 and control133 are still rendered and
        ' posted back, but they stay invisible to the user.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 10%; text-align: right; display: none;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl32 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl32 = Me.__BuildControl__control132()
        __parser.AddParsedSubObject(__ctrl32)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl33 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl33 = Me.__BuildControl__control133()
        __parser.AddParsedSubObject(__ctrl33)
        
        ' A second resource-based block, read in the same way as the earlier one. It sits between
        ' control133 and the tax box, so whatever it renders lies between those two controls.
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81023, 260, True))
        
        Dim __ctrl34 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl34 = Me.__BuildControl__control134()
        __parser.AddParsedSubObject(__ctrl34)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl35 As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl35 = Me.__BuildControl__control135()
        __parser.AddParsedSubObject(__ctrl35)
        
        ' Closes the cell that holds the tax and cess boxes and opens the narrow 2% cell for the
        ' add button.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 2%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl36 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl36 = Me.__BuildControl__control136()
        __parser.AddParsedSubObject(__ctrl36)
        
        ' Gives the clear button its own 2% cell directly after the add button's cell.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td style=""width: 2%;"">" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl37 As Global.System.Web.UI.WebControls.ImageButton
        __ctrl37 = Me.__BuildControl__control137()
        __parser.AddParsedSubObject(__ctrl37)
        
        ' The final cell has no width set and holds only the three hidden inputs, so it takes up
        ' as little space as the table allows.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            <td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl38 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl38 = Me.__BuildControl__control138()
        __parser.AddParsedSubObject(__ctrl38)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl39 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl39 = Me.__BuildControl__control139()
        __parser.AddParsedSubObject(__ctrl39)
        
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                                "))
        
        Dim __ctrl40 As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl40 = Me.__BuildControl__control140()
        __parser.AddParsedSubObject(__ctrl40)
        
        ' Ends the footer row and also closes the table element. This footer must therefore remain
        ' the last thing the repeater renders, because any markup added after this literal falls
        ' outside the table.
        __parser.AddParsedSubObject(New Global.System.Web.UI.LiteralControl("" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                            </td>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        </tr>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                        </table>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "                                                    "))
    End Sub
    
    ''' <summary>
    ''' Creates the RptMedicine repeater and attaches its header, item and footer templates. The
    ''' templates are only recorded here; their controls are built later, when the repeater binds
    ''' data or rebuilds its items from view state on postback.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlRptMedicine() As Global.System.Web.UI.WebControls.Repeater
        Dim ctrl As Global.System.Web.UI.WebControls.Repeater
        
        Dim __ctrl As Global.System.Web.UI.WebControls.Repeater
        __ctrl = New Global.System.Web.UI.WebControls.Repeater
        ' The field is assigned before the templates are attached. Page code that reads
        ' RptMedicine therefore uses the same instance that sits in the control tree.
        Me.RptMedicine = __ctrl
        
        ' CompiledTemplateBuilder wraps a BuildTemplateMethod delegate, and its InstantiateIn
        ' calls that delegate with a fresh container. The header delegate runs once, the item
        ' delegate once per data row, and the footer delegate once.
        __ctrl.HeaderTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control14))
        
        __ctrl.ItemTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control15))
        
        ' The footer is filled by __BuildControl__control100, so the tax, cess, add and clear
        ' controls exist once per repeater, not once per row.
        __ctrl.FooterTemplate = New System.Web.UI.CompiledTemplateBuilder(New System.Web.UI.BuildTemplateMethod(AddressOf Me.__BuildControl__control100))
        
        ' RepeaterItem is a naming container. Controls inside these templates, such as
        ' txtTaxAmount, get client IDs prefixed by this ID and by their item, and server code must
        ' reach them with FindControl on the item rather than as page fields.
        __ctrl.ID = "RptMedicine"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds hidSalesTax at page level and stores it in a field. Code-behind can read it directly,
    ''' unlike the footer's hidden inputs, which live inside a repeater item.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidSalesTax() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        ' This field assignment is what lets page code use hidSalesTax by name.
        Me.hidSalesTax = __ctrl
        
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidSalesTax"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds hidSalesCess, the page-level partner of hidSalesTax. It is likewise kept in a field
    ''' so server code can reach it without FindControl.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControlhidSalesCess() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Me.hidSalesCess = __ctrl
        
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidSalesCess"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Fills the given container with a single static markup block read from the page resource. The
    ''' block holds no server controls, so nothing inside it can be found with FindControl or keeps
    ''' view state.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Sub __BuildControl__control141(ByVal __ctrl As Global.System.Web.UI.Control)
        Dim __parser As System.Web.UI.IParserAccessor = CType(__ctrl,System.Web.UI.IParserAccessor)
        
        __parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(81283, 2909, True))
    End Sub
    
    ''' <summary>
    ''' Builds the chksel checkbox. Its onclick calls the client function CheckChange and passes the
    ''' element itself as this, so the script gets the clicked box without looking it up by ID.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control143() As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputCheckBox
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "checkbox"
        __ctrl.ID = "chksel"
        ' The handler is an attribute string, so renaming the script function requires changing
        ' this text as well.
        __ctrl.Attributes("onclick") = "CheckChange(this);"
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Builds the LblBBatchCode label. It starts empty, and its text is filled in only when data
    ''' binding reaches it.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control144() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        
        __ctrl.TemplateControl = Me
        ' The skin is applied before the ID and the binding handler are set, matching the order
        ' used by the other skinned controls.
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LblBBatchCode"
        ' The handler runs when DataBind reaches this label inside a repeater item. Without this
        ' line the label would render empty.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control144
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Fills the label from the BatchCode column of the current item's data. BindingContainer is
    ''' the RepeaterItem that holds the label, and the cast throws InvalidCastException if the label
    ''' is ever placed in another kind of container.
    ''' </summary>
    Public Sub __DataBinding__control144(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        
        target = CType(sender,System.Web.UI.WebControls.Label)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        ' DataItem is indexed late-bound by column name, so a missing BatchCode column fails only
        ' at run time. Convert.ToString turns DBNull or Nothing into an empty string, so a null
        ' batch code shows as a blank label rather than raising an error.
        target.Text = System.Convert.ToString(Container.DataItem("BatchCode"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds LblBExpiryDate, which is bound in the same way from the BExpDate column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control145() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LblBExpiryDate"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control145
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Sets the label to the BExpDate value converted with the current culture. If the value is a
    ''' DateTime, its text follows the server thread's culture, so the day and month order can
    ''' change between deployments.
    ''' </summary>
    Public Sub __DataBinding__control145(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        
        target = CType(sender,System.Web.UI.WebControls.Label)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Text = System.Convert.ToString(Container.DataItem("BExpDate"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds the TxtBQty box, which shows the BQty value as right-aligned, read-only text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control146() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TxtBQty"
        __ctrl.Attributes("type") = "Text"
        __ctrl.Attributes("style") = "text-align: right; width: 75%;"
        ' Being readonly rather than disabled, the bound quantity is still posted back with the
        ' form.
        __ctrl.Attributes("readonly") = "readonly"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control146
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Copies BQty into the box's value attribute. A DBNull quantity becomes an empty string, not
    ''' zero.
    ''' </summary>
    Public Sub __DataBinding__control146(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Value = System.Convert.ToString(Container.DataItem("BQty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds hidBActQty, a hidden input bound from BActQty. That value is posted next to the
    ''' visible quantity without being shown.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control147() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidBActQty"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control147
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Sets the hidden value from BActQty using the same culture-based conversion as the visible
    ''' boxes.
    ''' </summary>
    Public Sub __DataBinding__control147(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Value = System.Convert.ToString(Container.DataItem("BActQty"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds the read-only TxtBLoose box, bound from the BLoose column.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control148() As Global.System.Web.UI.HtmlControls.HtmlInputText
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputText
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputText
        
        __ctrl.TemplateControl = Me
        __ctrl.ID = "TxtBLoose"
        __ctrl.Attributes("type") = "Text"
        ' The style string contains a line break and spaces before border: none. CSS treats them
        ' as ordinary whitespace, so the borderless rule still applies.
        __ctrl.Attributes("style") = "text-align: right; width: 50%;"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"                                                                    border: none;"
        __ctrl.Attributes("readonly") = "readonly"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control148
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Writes BLoose into the value attribute, with null data giving an empty box.
    ''' </summary>
    Public Sub __DataBinding__control148(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputText
        
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputText)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Value = System.Convert.ToString(Container.DataItem("BLoose"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds hidBActLoose, the hidden counterpart that is bound from BActLoose.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control149() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidBActLoose"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control149
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Stores BActLoose as a string, so any numeric work on it must parse the posted text again.
    ''' </summary>
    Public Sub __DataBinding__control149(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Value = System.Convert.ToString(Container.DataItem("BActLoose"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds LblBtype, which shows the BType value as plain label text.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control150() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LblBtype"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control150
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Uses the same BindingContainer cast and null-to-empty conversion as the other label
    ''' handlers.
    ''' </summary>
    Public Sub __DataBinding__control150(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        
        target = CType(sender,System.Web.UI.WebControls.Label)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        target.Text = System.Convert.ToString(Container.DataItem("BType"), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds LblBMrp, whose text is a number formatted to a configurable count of decimal places.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control151() As Global.System.Web.UI.WebControls.Label
        Dim ctrl As Global.System.Web.UI.WebControls.Label
        
        Dim __ctrl As Global.System.Web.UI.WebControls.Label
        __ctrl = New Global.System.Web.UI.WebControls.Label
        
        __ctrl.TemplateControl = Me
        __ctrl.ApplyStyleSheetSkin(Me)
        __ctrl.ID = "LblBMrp"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control151
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Me.Eval evaluates against the page's current data item. During repeater binding that is this
    ''' item's row, so the same BMrp column is read without going through the Container variable.
    ''' </summary>
    Public Sub __DataBinding__control151(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.WebControls.Label
        
        target = CType(sender,System.Web.UI.WebControls.Label)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        ' CDbl converts BMrp, and ToString("F" & n) formats it with n decimal places taken from
        ' hidInvdecimalcount. For example, 12.345 with "2" gives "F2" and "12.35", and 12.4 with
        ' "0" gives "12". An empty count yields plain "F", which uses the culture's default
        ' digits. A DBNull BMrp makes CDbl throw InvalidCastException, and a non-numeric count
        ' makes the format string throw FormatException.
        target.Text = System.Convert.ToString(CDbl(Me.Eval("BMrp")).ToString("F" & hidInvdecimalcount.Value & ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds hidBMRP, a hidden copy of BMrp formatted separately from the visible label.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control152() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidBMRP"
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control152
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
    ''' <summary>
    ''' Reads BMrp through Me.Eval, just like the label handler, but it takes the decimal count from
    ''' hdndecimalcount rather than hidInvdecimalcount.
    ''' </summary>
    Public Sub __DataBinding__control152(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Container As System.Web.UI.WebControls.RepeaterItem
        Dim target As System.Web.UI.HtmlControls.HtmlInputHidden
        
        target = CType(sender,System.Web.UI.HtmlControls.HtmlInputHidden)
        Container = CType(target.BindingContainer,System.Web.UI.WebControls.RepeaterItem)
        
        ' Because the two counts come from different fields, the label and this hidden value can
        ' differ. For example, with 12.345, a label count of "2" and a count of "3" here, the page
        ' shows "12.35" and posts "12.345". The number is formatted with the current culture, so
        ' the decimal separator may be a comma.
        target.Value = System.Convert.ToString(CDbl(Me.Eval("BMrp")).ToString("F" & hdndecimalcount.Value & ""), System.Globalization.CultureInfo.CurrentCulture)
    End Sub
    
    ''' <summary>
    ''' Builds hidBOrgMrp, a hidden input whose value is filled when the repeater item binds.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Private Function __BuildControl__control153() As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        Dim ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        Dim __ctrl As Global.System.Web.UI.HtmlControls.HtmlInputHidden
        __ctrl = New Global.System.Web.UI.HtmlControls.HtmlInputHidden
        
        __ctrl.TemplateControl = Me
        __ctrl.Attributes("type") = "hidden"
        __ctrl.ID = "hidBOrgMrp"
        ' Wires the DataBinding event to __DataBinding__control153. The input's value therefore
        ' stays empty until that handler runs during binding.
        AddHandler __ctrl.DataBinding, AddressOf Me.__DataBinding__control153
        
        ctrl = __ctrl
        Return ctrl
    End Function
    
End Class
End Namespace
