Option Strict On
Option Explicit On

Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
Partial Public Class ns_issuetopatients_aspx
    Inherits Global.NS_IssuetoPatientDup

    ''' <summary>
    ''' Builds the cancel-remarks text area and stores it in the txtCancelRemarks field before
    ''' returning it, so page code can reach it once the tree is built.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControltxtCancelRemarks() As HtmlTextArea
        Dim result As HtmlTextArea
        Dim ctrl As HtmlTextArea = New HtmlTextArea()
        txtCancelRemarks = ctrl
        ctrl.ID = "txtCancelRemarks"
        CType(ctrl, IAttributeAccessor).SetAttribute("class", "AppSearchText Mandatory")
        CType(ctrl, IAttributeAccessor).SetAttribute("placeholder", "")
        ctrl.Rows = 10
        CType(ctrl, IAttributeAccessor).SetAttribute("maxlength", "500")
        CType(ctrl, IAttributeAccessor).SetAttribute("style", "margin: 5px; width: 90%;")
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the form and its children in markup order: each child follows the whitespace literal
    ''' before it, so the rendered HTML keeps the order of these calls.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Function __BuildControlform1() As HtmlForm
        Dim result As HtmlForm
        Dim ctrl As HtmlForm = New HtmlForm()
        ' The field is assigned before any children are attached, so page code can reach form1
        ' whatever happens later in this method.
        form1 = ctrl
        ctrl.ID = "form1"
        CType(ctrl, IAttributeAccessor).SetAttribute("autocomplete", "off")
        Dim scriptManager As ScriptManager
        Dim loadMessage As UpdateProgress
        Dim updatePanel As UpdatePanel
        Dim gstIpPatient As HtmlInputHidden, nillTaxCode As HtmlInputHidden, nillTaxDesc As HtmlInputHidden
        Dim nameControl As HtmlGenericControl
        Dim cancelRemarks As HtmlTextArea
        Dim parser As IParserAccessor = ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        scriptManager = __BuildControlScriptManager1()
        parser.AddParsedSubObject(scriptManager)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        loadMessage = __BuildControldivLoadMessage()
        parser.AddParsedSubObject(loadMessage)
        ' Takes a run of markup from the page's string resource block at this offset and length,
        ' so it depends on SetStringResourcePointer having run in FrameworkInitialize.
        parser.AddParsedSubObject(Me.CreateResourceBasedLiteralControl(101601, 417, True))
        updatePanel = __BuildControlUpdatePanel1()
        parser.AddParsedSubObject(updatePanel)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    <div class=""Clear"">" & vbCrLf & "    </div>" & vbCrLf & "    "))
        gstIpPatient = __BuildControlhfGSTTIpPatient()
        parser.AddParsedSubObject(gstIpPatient)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        nillTaxCode = __BuildControlhdnmhcNillTaxCode()
        parser.AddParsedSubObject(nillTaxCode)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    "))
        nillTaxDesc = __BuildControlhdnMhcNillTaxDesc()
        parser.AddParsedSubObject(nillTaxDesc)
        ' DivCancel starts with display none, so the name control and the cancel remarks stay
        ' hidden until something changes that style.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "    <div id=""DivCancel"" style=""height: auto; display: none;"">" & vbCrLf & "        "))
        nameControl = __BuildControlname()
        parser.AddParsedSubObject(nameControl)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        "))
        cancelRemarks = __BuildControltxtCancelRemarks()
        parser.AddParsedSubObject(cancelRemarks)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "    </div>" & vbCrLf & "    "))
        result = ctrl
        Return result
    End Function

    ''' <summary>
    ''' Builds the whole page: culture first, then the doctype literal, the head, and the form
    ''' wrapped in body tags.
    ''' </summary>
    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(ByVal __ctrl As ns_issuetopatients_aspx)
        ' Culture is set before any control is created, so culture-dependent formatting applies to
        ' the whole tree.
        InitializeCulture()
        Dim head As HtmlHead
        Dim form As HtmlForm
        Dim parser As IParserAccessor = __ctrl
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
        head = __BuildControl__control2()
        parser.AddParsedSubObject(head)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
        form = __BuildControlform1()
        parser.AddParsedSubObject(form)
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    ''' <summary>
    ''' The resource pointer must be set before the tree is built because the form reads
    ''' resource-based literals.
    ''' </summary>
    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        Me.SetStringResourcePointer(__stringResource, 0)
        __BuildControlTree(Me)
        AddWrappedFileDependencies(__fileDependencies)
        ' Turns on request validation, so posted form, query and cookie values are checked when
        ' they are read.
        Request.ValidateInput()
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Dim result As Integer = 1024510907
        Return result
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(ByVal context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
