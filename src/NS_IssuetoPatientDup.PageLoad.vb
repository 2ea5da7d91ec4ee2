' Loads an inpatient issue page and pushes server settings into hidden fields and client scripts
' for the browser code to read. Each request first checks the session, then loads the outlet's
' issue counter and tax flags. On the first load only, it parses the admit date, fills the patient
' and the grids, and stores the discount mandatory flags. On every request it then reloads the GST
' parameters, the cancel right and the decimal counts. It ends by turning the discount authority
' and category fields on or off to match the discount value.
Imports Cylaza.Mediware.CAS.Core
Imports Cylaza.Mediware.CAS.Domain
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data

Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Inventory decimal places, sent to the client through hidInvdecimalcount; a hospital value of
    ''' 0 becomes 3.
    ''' </summary>
    Dim invDecimalcount As Decimal

    Protected WithEvents hidTaxOnNet As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hfmhcode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hidInvdecimalcount As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents lblSales As Global.System.Web.UI.WebControls.Label
    Protected WithEvents hfGSTTIpPatient As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnmhcNillTaxCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden
    Protected WithEvents hdnMhcNillTaxDesc As Global.System.Web.UI.HtmlControls.HtmlInputHidden

#Region "Page Load Event"


    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Runs before any Session value below is read.
        _genFun.CheckSession()

        Dim _nurseStationBLL As New NurseStationBLL

        ' This is IP counter please see the value 
        LoadInpatientInfo()

        Dim admitDt As Date
        If Not IsPostBack Then
            ' The AdmitDate request value is parsed as dd/MM/yyyy and sent back as yyyy/MM/dd with
            ' the invariant culture, so the client always gets one fixed format.
            _genFun.ConvertToDate(Request("AdmitDate"), admitDt, "dd/MM/yyyy")
            hdnAdmitDays.Value = admitDt.ToString("yyyy/MM/dd", System.Globalization.CultureInfo.InvariantCulture)

            ' With MenuFrom "MM" the add button is disabled and no patient is loaded. Otherwise
            ' the patient is filled, and an empty issue number raises the counter error.
            If Request("MenuFrom") = "MM" Then
                _genFun.RunScript(Me, "$('#RptMedicine_imgAdd').attr('disabled','disabled');", True)
            Else
                FillPatientInfo()
                If Div_Issue_Number.InnerText = "" Then
                    _genFun.RunScript(Me, "ShowError('Error','Set Counter for Outlet');", False)
                End If
            End If

            FillRepeater() 'Fill grid view repeater control

            FillBatchRepeater()

            If Request("MenuFrom") = "MM" Then
                txtPatNo.Focus()
            End If

            ' Session("UserName") must be set, because ToString on a missing value throws.
            txtIssuedBy.Value = Session("UserName").ToString.Trim.ToUpper


            ' Only the first row is used. The hidden flags are posted back, so later requests
            ' still have them for the discount toggle at the end.
            Dim dtDisc As DataTable = _nurseStationBLL.GetDiscDetls()
            If dtDisc.Rows.Count > 0 Then
                Me.hdnAuthorMand.Value = dtDisc.Rows(0)("AuthorityMand").ToString()
                Me.hdnCategMand.Value = dtDisc.Rows(0)("CategoryMand").ToString()
            End If


        End If

        ' This runs on postbacks as well. DBNull columns fall back to "N" for the flags and "" for
        ' the nil tax code and description.
        Dim dtGstNetTax As DataTable = _issuetoPatBll.GetGstParameters(CStr(Session("HoCode")))
        If dtGstNetTax.Rows.Count > 0 Then
            gstNetTax = IIf(IsDBNull(dtGstNetTax.Rows(0)("TaxOnNet")), "N", dtGstNetTax.Rows(0)("TaxOnNet"))
            hidTaxOnNet.Value = gstNetTax
            hfGSTTIpPatient.Value = IIf(IsDBNull(dtGstNetTax.Rows(0)("MHC_PHTAXCALCINPATIENTMODE")), "N", dtGstNetTax.Rows(0)("MHC_PHTAXCALCINPATIENTMODE"))

            hdnmhcNillTaxCode.Value = IIf(IsDBNull(dtGstNetTax.Rows(0)("MHC_NILTXCODE")), "", dtGstNetTax.Rows(0)("MHC_NILTXCODE"))
            hdnMhcNillTaxDesc.Value = IIf(IsDBNull(dtGstNetTax.Rows(0)("TXC_DESC")), "", dtGstNetTax.Rows(0)("TXC_DESC"))

            gstExist = IIf(IsDBNull(dtGstNetTax.Rows(0)("ITMGST")), "N", dtGstNetTax.Rows(0)("ITMGST"))
            hidMhcGst.Value = gstExist

            ' The label only changes to "Tax" when ITMGST is "Y".
            If gstExist = "Y" Then
                lblSales.Text = "Tax"
            End If

        End If


        LoadSpecificRights()
        _genFun.RunScript(Me, "LoadDatePicker();", True)

        Dim _settingsBLL As New SettingsBLL
        Dim hospitalSettingsInfo As HospitalSettingsDto = _settingsBLL.GetHospitalSettings()
        decimalCount = hospitalSettingsInfo.HospitalDecimal

        Dim _hospitalBLL As New HospitalBLL
        Dim _searchCriteria As New Criteria
        ' Takes the first hospital record returned for empty criteria.
        Dim hospitalDTO As HospitalDto = _hospitalBLL.Retrieve(_searchCriteria)(0)
        invDecimalcount = If(hospitalDTO.Hon_Inventorydecimal = 0, 3, hospitalDTO.Hon_Inventorydecimal)

        hfmhcode.Value = Session("HoCode").ToString()

        hdndecimalcount.Value = decimalCount
        hidInvdecimalcount.Value = invDecimalcount

        ' Val gives 0 for an empty or non-numeric value, so that case takes the disabling branch.
        ' Any positive discount enables both fields and marks each one mandatory if its flag is
        ' "Y".
        If Val(txtdiscount.Value) > 0 Then
            _genFun.RunScript(Me, "$('#txtDisAuthority').removeAttr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtDisCateg').removeAttr('disabled', 'disabled');", True)
            If Me.hdnAuthorMand.Value = "Y" Then
                _genFun.RunScript(Me, "$('#txtDisAuthority').addClass('Mandatory');", True)
            End If
            If Me.hdnCategMand.Value = "Y" Then
                _genFun.RunScript(Me, "$('#txtDisCateg').addClass('Mandatory');", True)
            End If
        Else
            _genFun.RunScript(Me, "$('#txtDisAuthority').attr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtDisCateg').attr('disabled', 'disabled');", True)
            _genFun.RunScript(Me, "$('#txtDisAuthority').removeClass('Mandatory');", True)
            _genFun.RunScript(Me, "$('#txtDisCateg').removeClass('Mandatory');", True)
        End If

    End Sub

    ''' <summary>The outlet's issue counter and the settings of the outlet the page reads.</summary>
    Private Sub LoadInpatientInfo()
        ' An EntryFrom of "CA" selects the CA outlet session value instead of the normal outlet.
        Dim outlet As String = If(Request("EntryFrom") = "CA", Session("CAPHOuCode"), Session("OutletCode"))
        Dim counter As DataTable = _issuetoPatBll.GetIssueCounter(outlet)
        ' Left empty when the outlet has no counter row.
        hidPC_CNTRCODE.Value = If(counter.Rows.Count > 0, counter.Rows(0)("PC_CNTRCODE"), "")
        Dim outletParam As NurseStationDto = New NurseStationBLL().GetNurseParam(outlet)
        hidAllowTax.Value = outletParam.AllowTax
        hdnLooseQtyOnly.Value = outletParam.LooseQtyOnly
    End Sub

    ''' <summary>The signed-in user's right to cancel issues: Y or N.</summary>
    Private Sub LoadSpecificRights()
        Dim rights As DataTable = New SettingsBLL().GetSpecificRights(Session("UserCode"))
        ' Defaults to "N" when the user has no rights row.
        hdnCancelRight.Value = If(rights.Rows.Count > 0, rights.Rows(0)("CancelRight"), "N")
    End Sub

#End Region


End Class
