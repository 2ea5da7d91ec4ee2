Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    Partial Public Class ns_issuetopatients_aspx
        Inherits Global.NS_IssuetoPatientDup

        ''' <summary>
        ''' Each builder here follows one pattern: it creates a single control, stores it in the
        ''' page field of the same name, sets its ID and markup attributes, and returns it.
        ''' Container builders call their child builders and append the results in order, so every
        ''' field a container owns is filled once that container's builder has run.
        ''' DebuggerNonUserCode makes the debugger step over these bodies.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnAdmitDays() As HtmlInputHidden
            Dim result As HtmlInputHidden
            ' The HtmlInputHidden constructor already makes the input a hidden one, so the
            ' explicit type attribute written below repeats that value rather than changing it.
            Dim ctrl As New HtmlInputHidden()
            ' The field is bound to the new instance before any property is set, so the page field
            ' and the returned control are the same object.
            hdnAdmitDays = ctrl
            ctrl.ID = "hdnAdmitDays"
            ' SetAttribute is reached through IAttributeAccessor because HtmlControl implements
            ' that interface explicitly; without the cast the call does not compile.
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same shape as the admit-days builder; the input starts with no value and posts back
        ''' whatever value it carries when the form is submitted.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnAdmitTime() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnAdmitTime = ctrl
            ' The ID string must match exactly what any lookup by ID uses, so renaming the field
            ' without changing this string would leave the two out of step.
            ctrl.ID = "hdnAdmitTime"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Note the lowercase "d" in this ID, which sets it apart from the admit-time and
        ''' admit-days inputs and from the admit-date label div; a lookup by ID must use this exact
        ''' spelling.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnAdmitdate() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnAdmitdate = ctrl
            ctrl.ID = "hdnAdmitdate"
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Here the type attribute is written before the ID, the reverse of the earlier builders;
        ''' the two settings are independent, so the order has no effect on the result.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnMaxView() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnMaxView = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnMaxView"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Starts empty like the other hidden inputs; nothing in this builder sets or reads its
        ''' value.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdntaxChanged() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdntaxChanged = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ' The camel-case "tax" in the ID is kept as is; any lookup by ID needs this exact
            ' spelling.
            ctrl.ID = "hdntaxChanged"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input with no initial value; only its ID and field binding are set here.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidVscSlno() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidVscSlno = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidVscSlno"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Unlike the other hidden inputs in this class, this one starts with a value, so a
        ''' postback carries "N" unless the value is changed before the form is submitted.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnLooseQtyOnly() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnLooseQtyOnly = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnLooseQtyOnly"
            ' Value is written as the value attribute, so "N" is rendered in the markup and sent
            ' back with the form as the default.
            ctrl.Value = "N"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Patient-number entry box; its builder is called only from the Div_Patient_ID builder,
        ''' which places it ahead of the search button.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtPatNo() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtPatNo = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtPatNo"
            ctrl.Name = "txtPatNo"
            ' "Mandatory" is only a CSS class name on the element; nothing in this builder checks
            ' that the box is filled in.
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            ' MaxLength is rendered as the maxlength attribute, so the browser stops typing after
            ' 10 characters; a posted value is not cut to that length by this setting.
            ctrl.MaxLength = 10
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The input is rendered with type "button", not "submit", so a click does not submit the
        ''' form by itself, and this builder attaches no server-side click handler.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlHdnPatSearch() As HtmlInputButton
            Dim result As HtmlInputButton
            Dim ctrl As New HtmlInputButton()
            HdnPatSearch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "button")
            ctrl.ID = "HdnPatSearch"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "NewButton")
            ' For an input button the value attribute is the caption shown, so the button reads
            ' "Search".
            ctrl.Value = "Search"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Groups the patient-number box and the Search button in one bold div; the two children
        ''' render in the order they are appended.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Patient_ID() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Patient_ID = ctrl
            ctrl.ID = "Div_Patient_ID"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold")
            Dim patNoText As HtmlInputText
            Dim searchButton As HtmlInputButton
            ' Children are appended through IParserAccessor.AddParsedSubObject, the same route the
            ' page uses when it builds controls from markup, so each one joins the div's Controls
            ' collection in sequence.
            Dim parser As IParserAccessor = ctrl
            ' The LiteralControl holds only a line break and spaces; it keeps the rendered HTML
            ' laid out like the markup and has no effect on behaviour.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ' Calling the child builder here is also what fills the txtPatNo field; if this call
            ' were removed, that field would stay Nothing.
            patNoText = __BuildControltxtPatNo()
            parser.AddParsedSubObject(patNoText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            searchButton = __BuildControlHdnPatSearch()
            parser.AddParsedSubObject(searchButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' The div starts with nothing but a whitespace literal, so any text it shows must be added
        ''' after this builder has run.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Patient_Name() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Patient_Name = ctrl
            ctrl.ID = "Div_Patient_Name"
            ' The style carries a trailing semicolon that the patient-ID div's style lacks; CSS
            ' accepts both forms and the result is identical.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Another bold div that holds only whitespace when built; it gets no content from this
        ''' class.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivLbl_IpNo() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_IpNo = ctrl
            ctrl.ID = "divLbl_IpNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Differs from its neighbours only in its style, which sets the text colour to black
        ''' instead of making it bold; it also starts out empty.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Issue_Number() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Issue_Number = ctrl
            ctrl.ID = "Div_Issue_Number"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "color: black;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Bold div that holds only whitespace when built; the page field lets other code reach it
        ''' by name.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivLbl_AdmitDate() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_AdmitDate = ctrl
            ctrl.ID = "divLbl_AdmitDate"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same empty bold-div pattern; its ID is what any lookup by ID has to use.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivLbl_NursingStation() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_NursingStation = ctrl
            ctrl.ID = "divLbl_NursingStation"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Empty bold div, built the same way as the other label divs in this class.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivLbl_RoomType() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_RoomType = ctrl
            ctrl.ID = "divLbl_RoomType"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Empty bold div; the field and the ID share one spelling, so either can be used to reach
        ''' it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Room() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Room = ctrl
            ctrl.ID = "Div_Room"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Last of the empty bold label divs; like the others, it contains only a whitespace
        ''' literal after it is built.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivLbl_BedNo() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divLbl_BedNo = ctrl
            ctrl.ID = "divLbl_BedNo"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' A p element, not a div, whose whole content is a fixed yes/no question shown as bold
        ''' text; unlike the label divs, its text is set right here.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlpOutletAlertMessage() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("p")
            pOutletAlertMessage = ctrl
            ctrl.ID = "pOutletAlertMessage"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            Dim parser As IParserAccessor = ctrl
            ' The message sits inside a single LiteralControl along with its surrounding line
            ' breaks, so changing the wording means editing this one string.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    This patient is not admitted in this ward, Do you want to continue?" & vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Issue-date box that the user cannot type into; whatever value it shows has to be set by
        ''' code.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtissueDate() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtissueDate = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtissueDate"
            ' A readonly input still posts its value with the form, unlike a disabled one, so
            ' whatever date ends up in the box reaches the server.
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Issue Date")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Wraps only the issue-date box, using the bedshift_popup_txt2 class with its border
        ''' switched off and black text.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Admission_Date() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Admission_Date = ctrl
            ctrl.ID = "Div_Admission_Date"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            ' A line break and indentation are embedded inside the style string; CSS ignores
            ' whitespace between declarations, so both rules still apply.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                    color: black;")
            Dim issueDateText As HtmlInputText
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            issueDateText = __BuildControltxtissueDate()
            parser.AddParsedSubObject(issueDateText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Free-text discount-authority box with no length limit and no Mandatory class, so an
        ''' empty entry is allowed as far as this builder goes.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtDisAuthority() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDisAuthority = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDisAuthority"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Discount Authority")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden partner of the discount-authority box; it is appended right after that box in the
        ''' same div and starts with no value.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidDisAuth() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidDisAuth = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidDisAuth"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Holds the discount-authority text box followed by its hidden input, with whitespace
        ''' literals between them; both fields are filled when this builder runs.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Room_Type() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Room_Type = ctrl
            ctrl.ID = "Div_Room_Type"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            ' The !important flag makes this 95% width override any width that the
            ' bedshift_popup_txt2 class sets without it.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                    width: 95% !important;")
            Dim authorityText As HtmlInputText
            Dim authorityHidden As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            authorityText = __BuildControltxtDisAuthority()
            parser.AddParsedSubObject(authorityText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            authorityHidden = __BuildControlhidDisAuth()
            parser.AddParsedSubObject(authorityHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Doctor-name box marked with the Mandatory class and sized at 97% width; like the patient
        ''' number, that class does not check anything here.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtDoc() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDoc = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDoc"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Doctor Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input appended right after the doctor-name box; the two are always built together
        ''' through the Div_Nursing_Station builder.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlHidDocCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            HidDocCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "HidDocCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Contains the doctor-name box and its hidden companion; unlike some sibling divs it sets
        ''' no width override, only border: none.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Nursing_Station() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Nursing_Station = ctrl
            ctrl.ID = "Div_Nursing_Station"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim doctorText As HtmlInputText
            Dim doctorHidden As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            ' The text box is built and appended before the hidden input, so it comes first in the
            ' rendered HTML.
            doctorText = __BuildControltxtDoc()
            parser.AddParsedSubObject(doctorText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            doctorHidden = __BuildControlHidDocCode()
            parser.AddParsedSubObject(doctorHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Discount-category text box; no readonly, length limit or Mandatory class is set on it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtDisCateg() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtDisCateg = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtDisCateg"
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Discount Category")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input paired with the discount-category box and appended straight after it.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhdnDisCategCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hdnDisCategCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hdnDisCategCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Same layout as the discount-authority div: bedshift_popup_txt2, no border, a 95% width
        ''' forced with !important, then the text box and its hidden input in that order.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControldivCategory() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            divCategory = ctrl
            ctrl.ID = "divCategory"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                    width: 95% !important;")
            Dim categoryText As HtmlInputText
            Dim categoryHidden As HtmlInputHidden
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            categoryText = __BuildControltxtDisCateg()
            parser.AddParsedSubObject(categoryText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            categoryHidden = __BuildControlhdnDisCategCode()
            parser.AddParsedSubObject(categoryHidden)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Issued-by box: required-looking through the Mandatory class and capped in length.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtIssuedBy() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtIssuedBy = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtIssuedBy"
            ' The browser accepts at most 25 characters; longer input is blocked at typing time
            ' only.
            ctrl.MaxLength = 25
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "Mandatory")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Issued By")
            ' text-transform: uppercase changes only how the text looks; the posted value keeps
            ' whatever case the user typed.
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 97%; text-transform: uppercase;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Wraps only the issued-by box, with its border switched off.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Doctor_Name() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Doctor_Name = ctrl
            ctrl.ID = "Div_Doctor_Name"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;")
            Dim issuedByText As HtmlInputText
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            issuedByText = __BuildControltxtIssuedBy()
            parser.AddParsedSubObject(issuedByText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Insurance checkbox that the user cannot toggle in the browser.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlChkInsurance() As HtmlInputCheckBox
            Dim result As HtmlInputCheckBox
            Dim ctrl As New HtmlInputCheckBox()
            ChkInsurance = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "checkbox")
            ctrl.ID = "ChkInsurance"
            ' Returning false from the click handler cancels the click's default action, so a user
            ' click leaves the box's checked state unchanged; only code can change it.
            CType(ctrl, IAttributeAccessor).SetAttribute("onclick", "return false;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Readonly insurance-scheme box, so like the issue date its content has to be supplied by
        ''' code, yet it still posts back with the form.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControltxtinsch() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            txtinsch = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "txtinsch"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Insurance Scheme")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 98%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Wraps only the insurance-scheme box, with the same no-border, forced 95% width styling
        ''' as the discount divs.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlDiv_Bed_Number() As HtmlGenericControl
            Dim result As HtmlGenericControl
            Dim ctrl As New HtmlGenericControl("div")
            Div_Bed_Number = ctrl
            ctrl.ID = "Div_Bed_Number"
            CType(ctrl, IAttributeAccessor).SetAttribute("class", "bedshift_popup_txt2")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "border: none;" & vbCrLf & "                                    width: 95% !important;")
            Dim schemeText As HtmlInputText
            Dim parser As IParserAccessor = ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
            schemeText = __BuildControltxtinsch()
            parser.AddParsedSubObject(schemeText)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                "))
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Builds a standalone list option (value "D", text "Direct"); it is not stored in any
        ''' field and is only reachable through Seltype's Items.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control12() As ListItem
            Dim result As ListItem
            Dim item As New ListItem()
            item.Value = "D"
            item.Text = "Direct"
            result = item
            Return result
        End Function

        ''' <summary>
        ''' Second option for Seltype, with value "S" and text "Surgery"; the value, not the text,
        ''' is what gets posted.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControl__control13() As ListItem
            Dim result As ListItem
            Dim item As New ListItem()
            item.Value = "S"
            item.Text = "Surgery"
            result = item
            Return result
        End Function

        ''' <summary>
        ''' Dropdown with exactly two options, Direct then Surgery; with no option marked selected,
        ''' the browser shows the first one, so an untouched form posts "D".
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlSeltype() As HtmlSelect
            Dim result As HtmlSelect
            Dim ctrl As New HtmlSelect()
            Seltype = ctrl
            ctrl.ID = "Seltype"
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 30%;")
            ' The Direct option is built and appended before Surgery, and that order decides both
            ' the display order and the default selection.
            Dim directItem As ListItem = __BuildControl__control12()
            Dim surgeryItem As ListItem
            Dim parser As IParserAccessor = ctrl
            ' Adding a ListItem through AddParsedSubObject places it in the select's Items
            ' collection rather than among generic child controls.
            parser.AddParsedSubObject(directItem)
            surgeryItem = __BuildControl__control13()
            parser.AddParsedSubObject(surgeryItem)
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Readonly surgery-name box at 58% width; it gets no parent here, so where it renders
        ''' depends on which container it is added to.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlTxtSurType() As HtmlInputText
            Dim result As HtmlInputText
            Dim ctrl As New HtmlInputText()
            TxtSurType = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "text")
            ctrl.ID = "TxtSurType"
            CType(ctrl, IAttributeAccessor).SetAttribute("readonly", "readonly")
            CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "Surgery Name")
            CType(ctrl, IAttributeAccessor).SetAttribute("style", "width: 58%;")
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input with no initial value; like TxtSurType, the control returned has no parent
        ''' until it is added to one.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidTypeCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidTypeCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidTypeCode"
            result = ctrl
            Return result
        End Function

        ''' <summary>
        ''' Hidden input that starts empty; this builder only binds the field, sets the type and ID,
        ''' and returns the control.
        ''' </summary>
        <DebuggerNonUserCode>
        Private Function __BuildControlhidSurCode() As HtmlInputHidden
            Dim result As HtmlInputHidden
            Dim ctrl As New HtmlInputHidden()
            hidSurCode = ctrl
            CType(ctrl, IAttributeAccessor).SetAttribute("type", "hidden")
            ctrl.ID = "hidSurCode"
            result = ctrl
            Return result
        End Function
    End Class
End Namespace
