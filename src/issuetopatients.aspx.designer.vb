Partial Public Class NS_IssuetoPatientDup
    Inherits System.Web.UI.Page

    '''<summary>
    '''hdnMode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnMode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidIpNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidIpNo As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSaCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSaCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidInhouse control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidInhouse As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPtCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPtCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPtcSex control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPtcSex As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAddress1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAddress1 As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidAddress2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidAddress2 As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidpatName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidpatName As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCuCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCuCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidScCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidScCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidcopaybasedon control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidcopaybasedon As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidCoparPer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidCoparPer As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidITCODE control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidITCODE As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidins_slno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidins_slno As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidPC_CNTRCODE control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPC_CNTRCODE As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''HidCrLmtPntNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HidCrLmtPntNo As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnouIpno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnouIpno As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnQtyLse control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnQtyLse As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnOutletContinue control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnOutletContinue As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnAuthorMand control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAuthorMand As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCategMand control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCategMand As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnCancelRight control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnCancelRight As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnAdmitDays control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAdmitDays As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnAdmitTime control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAdmitTime As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnAdmitdate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnAdmitdate As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnMaxView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnMaxView As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdntaxChanged control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdntaxChanged As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidVscSlno control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidVscSlno As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdnLooseQtyOnly control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnLooseQtyOnly As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''txtPatNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtPatNo As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''HdnPatSearch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HdnPatSearch As System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''Div_Patient_ID control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Patient_ID As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Div_Patient_Name control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Patient_Name As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_IpNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_IpNo As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Div_Issue_Number control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Issue_Number As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_AdmitDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_AdmitDate As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_NursingStation control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_NursingStation As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_RoomType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_RoomType As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Div_Room control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Room As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''divLbl_BedNo control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLbl_BedNo As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''pOutletAlertMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents pOutletAlertMessage As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtissueDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtissueDate As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Div_Admission_Date control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Admission_Date As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtDisAuthority control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDisAuthority As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidDisAuth control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidDisAuth As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Div_Room_Type control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Room_Type As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtDoc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDoc As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''HidDocCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents HidDocCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Div_Nursing_Station control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Nursing_Station As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtDisCateg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtDisCateg As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hdnDisCategCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdnDisCategCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''divCategory control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divCategory As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtIssuedBy control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtIssuedBy As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Div_Doctor_Name control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Doctor_Name As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''ChkInsurance control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents ChkInsurance As System.Web.UI.HtmlControls.HtmlInputCheckBox

    '''<summary>
    '''txtinsch control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtinsch As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Div_Bed_Number control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div_Bed_Number As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Seltype control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Seltype As System.Web.UI.HtmlControls.HtmlSelect

    '''<summary>
    '''TxtSurType control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtSurType As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidTypeCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidTypeCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hidSurCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidSurCode As System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''Div1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div1 As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''TxtCustomer control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents TxtCustomer As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''Div2 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Div2 As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''lblscheme control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents lblscheme As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''CreditLimtMsg control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CreditLimtMsg As System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''txtnoninsured control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtnoninsured As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcopayment control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcopayment As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtpatpayable control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtpatpayable As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtcredit control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtcredit As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''PatPayTax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents PatPayTax As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCessCh control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCessCh As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CusPayTax control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents CusPayTax As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtCessCr control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtCessCr As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''totPatPayAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents totPatPayAmount As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''totCusPayAmount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents totCusPayAmount As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtgrosssales control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txtgrosssales As System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''hidPrevGross control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hidPrevGross As System.Web.UI.HtmlControls.HtmlInputHidden

End Class
