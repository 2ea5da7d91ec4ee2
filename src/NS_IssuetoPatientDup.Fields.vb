' Declares the server controls and helper objects used by the rest of this partial page class.
' Hidden inputs carry tax, discount, reason and patient values with each form post, buttons raise
' server events, and an UpdatePanel with an UpdateProgress lets parts of the page refresh through
' asynchronous postbacks. The three fields at the end are created anew with every page instance.
Imports System.Web.Services
Imports System
Imports System.Data
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports Microsoft.VisualBasic
Imports Cylaza.Mediware.CAS.Domain

Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' WithEvents lets handlers elsewhere in the partial class attach to these controls with
    ''' Handles clauses, and each name must match the id of a runat=server element in the page
    ''' markup.
    ''' </summary>
    Protected WithEvents ScriptManager1 As Global.System.Web.UI.ScriptManager
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress
    ''' <summary>
    ''' A hidden input's value travels with the form post, so a value set by the server or by client
    ''' script can be read back on the next postback.
    ''' </summary>
    Protected WithEvents hidTaxReq As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents TaxCalInpatient As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidGstIn As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidAllowTax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfreason As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidScStatus As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPatDoCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPatBedCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPrevDiscount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidPrevSaletax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblcopaybasedon As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents hidSalesTax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidSalesCess As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEditTax As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidEditCess As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents btDeleteBillDetl As Global.System.Web.UI.HtmlControls.HtmlInputButton
    Protected WithEvents btndummy As Global.System.Web.UI.WebControls.Button
    Protected WithEvents btnCopayDummy As Global.System.Web.UI.WebControls.Button
    Protected WithEvents BtnCalculate As Global.System.Web.UI.WebControls.Button
    Protected WithEvents BtnRedraw As Global.System.Web.UI.WebControls.Button
    Protected WithEvents LoadPatient As Global.System.Web.UI.WebControls.Button
    Protected WithEvents MsgButton As Global.System.Web.UI.WebControls.Button
    Protected WithEvents SummaryDiv As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents UpdatePanel1 As Global.System.Web.UI.UpdatePanel
    Protected WithEvents name As Global.System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents txtCancelRemarks As Global.System.Web.UI.HtmlControls.HtmlTextArea
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' ASP.NET builds a new Page object for each request, so these fields start fresh each time and
    ''' keep nothing between postbacks unless other code stores it.
    ''' </summary>
    Dim _genFun As New GenFunction()
    Dim _issuetoPatBll As New IPIssuetoPatientsBLL()
    Dim _DtChildtab As New DataTable()



End Class
