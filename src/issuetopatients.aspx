<%@ Page EnableEventValidation="false" MaintainScrollPositionOnPostback="true" Language="VB" MasterPageFile="~/MPMenu.master" AutoEventWireup="true" Inherits="NS_IssuetoPatientDup" Title="NS-Issue To Patients" CodeFile="issuetopatients.aspx.vb" %>

<asp:Content ID="Content1" ContentPlaceHolderID="MainContent" runat="Server">
    <style type="text/css">
        .master_content_div {
            margin-top: 25px;
        }
    </style>
    <div class="master_content_div">
        <div runat="server" id="ContentDiv1" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
            <div style="margin: 5px 5px;">
                <div style="padding: 5px 0px">
                    <div runat="server" id="TitleDiv1" class="page_title">
                        Issue To Patients
                    </div>
                </div>
                <div style="float: right; margin: 3px 2%;">
                    <a class="nav" href="issuetopatientslists.aspx">Back to Issue List </a>|
                    <a class="nav" href="DepartmentIssueFront_new.aspx">Back to Front End </a>|
                    <a href="#docrefresh" onclick="javascript:location.reload(true);">Refresh</a>
                </div>
                <div id="ContentDiv2" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <div style="align-content: flex-start; display: flex; flex-direction: row;">
                        <div style="width: auto; margin-right: 5px; margin: 10px 5px;">
                            <asp:Label ID="lblSplAcc" runat="server" Text="Spl A/c Type" Visible="false" Enabled="true"></asp:Label>
                        </div>
                        <div style="width: auto; margin: 10px 5px;">
                            <asp:DropDownList runat="server" ID="ddlSplAcc" Visible="false" Enabled="true" Width="183px" Height="22px"></asp:DropDownList>
                        </div>
                        <div style="width: auto; margin-right: 5px; margin: 10px 5px;">
                            <asp:Label ID="lblSalesTypeCr" runat="server" Text="Sales Type" Visible="false" Enabled="true"></asp:Label>
                        </div>
                        <div style="width: auto; margin: 10px 5px;">
                            <asp:DropDownList runat="server" ID="ddlSalesTypeCr" Enabled="true" Visible="false" Width="183px" Height="22px"></asp:DropDownList>
                        </div>
                    </div>
                </div>
                <div runat="server" id="Div2" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%; text-align: right;">
                        <tr>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label ID="Label4" runat="server">Invoice No</asp:Label></td>
                            <td style="width: 5%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtInvoiceNoCr" Enabled="false" Width="120px"></asp:TextBox>
                            </td>
                            <td style="width: 18%; text-align: right;">
                                <asp:Label ID="Label1" runat="server">Invoice Date</asp:Label></td>
                            <td style="width: 9%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtInvoiceDateCr" Enabled="false" Width="100px"></asp:TextBox></td>
                            <td style="width: 45%; text-align: right;">Customer </td>
                            <td style="width: 10%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtCustomerCr" Width="100%" Enabled="true" AutoPostBack="true" OnTextChanged="txtCustomerCr_TextChanged"></asp:TextBox>
                            </td>
                            <td style="width: 6%; text-align: left;">
                                <asp:ImageButton runat="server" ID="BtnCustLookup" ToolTip="Click to view Customer List" ImageAlign="Middle" ImageUrl="~/Images/ButtonImages/search.gif" />
                                <asp:Image runat="server" ID="imgTCustomerCr" ImageAlign="Middle" ImageUrl="~/images/search.gif" Style="cursor: pointer; display: none" /></td>
                        </tr>
                    </table>
                </div>
                <div runat="server" id="Div3" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%; text-align: right">
                        <tr>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label runat="server" ID="Label7">Due Date</asp:Label></td>
                            <td style="width: 5%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtDueDateCr" Width="100px" onblur="return fillDuePayDate('due',this,CompNo,'','','other')"></asp:TextBox><asp:Image runat="server" ID="DueDateCr" ToolTip="Click to view Calender" ImageAlign="Middle" ImageUrl="~/images/Calender_Small.gif" />
                                <asp:RegularExpressionValidator ID="RegularExpressionValidator5" runat="server" ControlToValidate="txtDueDateCr"
                                    SetFocusOnError="True" ErrorMessage="<br> Please Enter in DD-MMM-YYYY format." Display="Dynamic" ValidationGroup="header"
                                    ValidationExpression="^(0?[1-9]|[12][0-9]|3[01])[\/\-](0?[1-9]|1[012])[\/\-]\d{4}$"></asp:RegularExpressionValidator>
                            </td>
                            <td style="width: 10%; text-align: right;">
                                <asp:Label runat="server" ID="Label9">Pay Date</asp:Label></td>
                            <td style="width: 10%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtPayDateCr" Width="100px" onblur="return fillDuePayDate('pay',this,CompNo,'','','other')"></asp:TextBox><asp:Image runat="server" ID="PayDateCr" ToolTip="Click to view Calender" ImageAlign="Middle" ImageUrl="~/images/Calender_Small.gif" />
                                <asp:RegularExpressionValidator ID="RegularExpressionValidator3" runat="server" ControlToValidate="txtPayDateCr"
                                    SetFocusOnError="True" ErrorMessage="<br> Please Enter in DD-MMM-YYYY format." Display="Dynamic" ValidationGroup="header"
                                    ValidationExpression="^(0?[1-9]|[12][0-9]|3[01])[\/\-](0?[1-9]|1[012])[\/\-]\d{4}$"></asp:RegularExpressionValidator>
                            </td>
                            <td style="width: 5%; text-align: right;">Doctor</td>
                            <td style="width: 15%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" BorderStyle="Solid" BorderWidth="1px" ID="txtdoctorCr" AutoPostBack="true" OnTextChanged="txtdoctorCr_TextChanged"></asp:TextBox>
                                <asp:RequiredFieldValidator runat="server" ErrorMessage="Doctor Required" ValidationGroup="header" ControlToValidate="txtdoctorCr" Display="Dynamic"></asp:RequiredFieldValidator>
                            </td>
                            <td style="width: 7%; text-align: left;">
                                <asp:Image runat="server" ID="imgDocCr" ToolTip="Click to view details" ImageUrl="~/Images/ButtonImages/search.gif" /></td>
                            <td style="width: 7%; text-align: right;">Credit Days</td>
                            <td style="width: 20%; text-align: left;">
                                <asp:TextBox ID="txtCreditDayDr" Width="50px" runat="server" Enabled="false"></asp:TextBox>
                                <asp:TextBox ID="txtCreditDays" Width="50px" runat="server" Enabled="false"></asp:TextBox>
                                <asp:Label ID="lblcreditdays" runat="server">Days</asp:Label></td>
                        </tr>
                    </table>
                </div>
                <div runat="server" id="Div4" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%; text-align: right">
                        <tr>
                            <td style="width: 3%; text-align: right;">A/C No</td>
                            <td style="width: 5%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtAcNoCr" Width="100%" Enabled="true" AutoPostBack="true" OnTextChanged="txtAcNoCr_TextChanged"></asp:TextBox>
                                <asp:RequiredFieldValidator runat="server" ErrorMessage="A/C No Required" ValidationGroup="header" ControlToValidate="txtAcNoCr" Display="Dynamic"></asp:RequiredFieldValidator>
                            </td>
                            <td style="width: 17%; text-align: left;">
                                <asp:Image runat="server" ID="imgTAcNoCr" ImageAlign="Middle" ImageUrl="~/Images/ButtonImages/search.gif" /></td>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label ID="Label10" runat="server" Text="Name"></asp:Label></td>
                            <td style="width: 15%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtNameCr" Width="100%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox></td>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label ID="Label2" runat="server" Text="Address"></asp:Label></td>
                            <td style="width: 15%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtAddrCr1" Width="95%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox></td>
                            <td style="width: 3%; text-align: right;">
                                <asp:Label ID="Label3" runat="server" Text="Addr.2"></asp:Label></td>
                            <td style="width: 15%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtAddrCr2" Width="100%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox></td>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label ID="Label5" runat="server" Text="Addr.3"></asp:Label></td>
                            <td style="width: 17%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtAddrCr3" Width="98%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox></td>
                        </tr>
                    </table>
                </div>
                <div runat="server" id="Div5" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%; text-align: right">
                        <tr>
                            <td style="width: 4%; text-align: right;">GSTIN&nbsp;No</td>
                            <td style="width: 9%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtgstNoCr" Width="98%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox>
                            </td>
                            <td style="width: 4%; text-align: right;">DL No 1</td>
                            <td style="width: 9%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtdlnocr1" Width="100%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox>
                            </td>
                            <td style="width: 10%; text-align: left; padding-left: 5px;">
                                <asp:Label ID="Label6" runat="server" Text="Valid upto" Font-Size="7pt" Font-Names="Verdana"></asp:Label>
                                <asp:TextBox runat="server" ID="txtvaliduptocr1" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox>
                            </td>
                            <td style="width: 4%; text-align: right;">DL No 2</td>
                            <td style="width: 9%; text-align: left; padding-left: 5px;">
                                <asp:TextBox runat="server" ID="txtdlnocr2" Width="100%" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox>
                            </td>
                            <td style="width: 10%; text-align: left; padding-left: 5px;">
                                <asp:Label ID="Label11" runat="server" Text="Valid upto" Font-Size="7pt" Font-Names="Verdana"></asp:Label>
                                <asp:TextBox runat="server" ID="txtvaliduptocr2" ReadOnly="true" BackColor="PaleGoldenrod"></asp:TextBox>
                            </td>
                            <td style="width: 4%; text-align: right;">
                                <asp:Label ID="Label12" runat="server" Text="Branch"></asp:Label>
                            </td>
                            <td style="width: 15%; text-align: left; padding-left: 5px;">
                                <asp:DropDownList runat="server" ID="ddlBranchCr" Width="99%" Enabled="False" />
                            </td>
                        </tr>
                    </table>
                </div>
                <div runat="server" id="Div6" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%;">
                        <tr>
                            <td style="text-align: right; width: 6%;">
                                <asp:Label runat="server">Sales Rep</asp:Label></td>
                            <td style="text-align: left; width: 11%;">
                                <asp:DropDownList runat="server" ID="ddSalesRepCr" Width="98%">
                                </asp:DropDownList>
                            </td>
                            <td style="text-align: right; width: 6%;">
                                <asp:Label runat="server">Supplier</asp:Label></td>
                            <td style="text-align: left; width: 11%;">
                                <asp:DropDownList runat="server" ID="ddlSupplierNCr" Width="98%">
                                </asp:DropDownList>
                            </td>
                            <td style="text-align: right; width: 12%;">
                                <asp:Label runat="server">S/P Inv No</asp:Label></td>
                            <td style="text-align: left; width: 14%;">
                                <asp:TextBox runat="server" ID="txtSupInvNoCr" Width="41%">
                                </asp:TextBox><asp:Label runat="server">S/P Run No</asp:Label>
                                <asp:DropDownList runat="server" ID="ddlSupRunNoCr" Width="49%">
                                </asp:DropDownList>
                            </td>
                            <td style="text-align: right; width: 8%;">
                                <asp:Label runat="server">S/P Date</asp:Label></td>
                            <td style="text-align: left; width: 22%;">
                                <asp:TextBox runat="server" ID="txtSupDateCr" Width="40%">
                                </asp:TextBox><asp:Image runat="server" ID="SupDateCr" ToolTip="Click to view Calender" ImageAlign="Middle" ImageUrl="~/images/Calender_Small.gif" />
                                &nbsp;&nbsp;<asp:Label runat="server">Days</asp:Label>
                                <asp:TextBox runat="server" Width="16%" ID="txtSupCreditDaysCr" Enabled="false">
                                </asp:TextBox></td>
                        </tr>
                    </table>
                </div>
                <div id="hidData" runat="server" style="margin-top: 0px; width: 100%; box-sizing: border-box;">
                    <table style="width: 100%;">
                        <tr>
                            <td style="text-align: right; width: 4%; vertical-align: middle;">Non-Insured</td>
                            <td style="width: 1%; text-align: center; padding-left: 3px;">:</td>
                            <td style="width: 1%; text-align: left;">
                                <input type="text" id="txtnoninsured" runat="server" readonly="readonly"
                                    style="width: 100%; height: 17px; text-align: right;" /></td>
                            <td style="width: 3%; text-align: right; vertical-align: middle;">Co-Payment</td>
                            <td style="width: 1%; text-align: center; padding-left: 3px;">:</td>
                            <td style="width: 1%; text-align: left;">
                                <input type="text" id="txtcopayment" runat="server" readonly="readonly" style="width: 100%; height: 17px;" /></td>
                            <td style="width: 11%; text-align: right; vertical-align: middle;">Patient Payable</td>
                            <td style="width: 1%; text-align: center; padding-left: 3px;">:</td>
                            <td style="width: 1%; text-align: left;">
                                <input type="text" runat="server" id="txtpatpayable" class="textalign" readonly="readonly"
                                    style="width: 100%; height: 17px;" />
                            </td>
                            <td style="text-align:right;">
                                <input type="text" runat="server" id="txtcredit" class="textalign" readonly="readonly"
                                    style="width: 100%; height: 17px;" /></td>
                            <td style="width: 25%; text-align: center;">
                                <input type="text" runat="server" id="PatPayTax" style="width: 44%;" />
                                <input type="text" runat="server" id="txtCessCh" style="width: 20%;" />
                            </td>
                            <td style="width: 25%;text-align:right;">
                                <input type="text" runat="server" id="CusPayTax" style="width: 44%;" />
                                <input type="text" runat="server" id="txtCessCr" style="width: 20%;" />&nbsp;
                                Customer Paid Tax</td>
                            <td style="width: 5%; text-align: right;">
                                <input type="text" runat="server" id="totPatPayAmount" style="width: 100%; text-align: right;" />
                            </td>
                            <td style="width: 25%;text-align:right;">
                                <input type="text" runat="server" id="totCusPayAmount" style="width: 100%; text-align: right;" />&nbsp;Tot Cus Pay</td>
                            <td style="text-align: right; width: 5%;">Grossamt&nbsp;</td>
                            <td style="text-align: center; width: 8%;">
                                <input type="text" id="txtgrosssales" runat="server" readonly="readonly"
                                    style="width: 80%; height: 17px; text-align: right;" />
                                <input type="hidden" id="hidPrevGross" runat="server" />
                            </td>
                            <td>
                                <input type="text" id="txtdiscount" runat="server" readonly="readonly"
                                    style="width: 80%; height: 17px; text-align: right;" />
                                <input type="hidden" id="hidPrevDiscount" runat="server" />
                            </td>
                            <td>
                                <input type="text" id="txtnetsales" runat="server" readonly="readonly"
                                    style="width: 50%; height: 17px; text-align: right;" />
                                <asp:Label ID="lblSales" runat="server">Net Sales</asp:Label>
                                <input type="text" id="txtcess" runat="server" readonly="readonly" value="0" style="width: 20%; height: 17px;" />
                            </td>
                            <td style="text-align: right;">
                                <input type="text" id="txtsalestax" runat="server" readonly="readonly"
                                    style="width: 80%; height: 17px; text-align: right;" />
                                <input type="hidden" id="hidPrevSaletax" runat="server" />
                            </td>
                            <td style="text-align: right;">
                                <input type="text" id="txtfinalamt" runat="server" readonly="readonly"
                                    style="width: 100%; height: 17px; text-align: right;" /></td>
                            <td style="text-align: left; width: 10%; padding-left: 5px;">
                                <span id="lblcopaybasedon" runat="server">Co-Pay Based on</span></td>
                        </tr>
                    </table>
                    <asp:Repeater ID="RptMedicine" runat="server">
                        <HeaderTemplate>
                            <table style="width: 100%;" class="RepeaterTable">
                                <tr class="RepeaterHeader">
                                    <td style="text-align: center; width: 3%;">Sl.No.</td>
                                    <td style="text-align: center; width: 2%;">S.A.t</td>
                                    <td style="text-align: center; width: 9%;">Item Name</td>
                                    <td style="text-align: center; width: 2%;">Pack</td>
                                    <td style="text-align: center; width: 2%;">Pack No</td>
                                    <td style="text-align: center; width: 6%;">Batch No</td>
                                    <td style="text-align: center; width: 7%;">Exp Date</td>
                                    <td style="text-align: center; width: 8%;">MRP</td>
                                    <td style="text-align: center; width: 4%;">Qty</td>
                                    <td style="text-align: center; width: 4%;">BQty</td>
                                    <td style="text-align: center; width: 9%;">Sale Price</td>
                                    <td style="text-align: center; width: 8%;">C.Price</td>
                                    <td style="text-align: center; width: 10%;">Net Amt</td>
                                    <td style="text-align: center; width: 2%;">P.F</td>
                                    <td style="text-align: center; width: 3%;">M.F</td>
                                    <td style="text-align: center; width: 3%;">D.F</td>
                                    <td style="text-align: left; width: 4%;">Dis</td>
                                    <td style="text-align: left; width: 4%;">NS</td>
                                    <td style="text-align: left; width: 4%;">Spl</td>
                                    <td style="text-align: left; width: 4%;">Tax</td>
                                </tr>
                        </HeaderTemplate>
                        <ItemTemplate>
                            <tr class="RepeaterRow">
                                <td style="text-align: center; width: 3%;">
                                    <%#Container.ItemIndex+1 %>.
                                    <input type="hidden" id="hidslno" value='<%#DataBinder.Eval(Container.DataItem, "slno")%>' />
                                    <input type="hidden" id="hidSlnoCr" value='<%#DataBinder.Eval(Container.DataItem, "Slno")%>' />
                                    <input type="hidden" id="hiditemcode" value='<%#DataBinder.Eval(Container.DataItem, "itemcode")%>' />
                                    <input type="hidden" id="hidcldgno" value='<%#DataBinder.Eval(Container.DataItem, "cldgno")%>' />
                                    <input type="hidden" id="hidtaxcategory" value='<%#DataBinder.Eval(Container.DataItem, "taxcategory")%>' />
                                </td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblsal"></asp:Label></td>
                                <td style="text-align: left; width: 10%;">
                                    <asp:Label runat="server" ID="lblitemnameCr"></asp:Label></td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblpackCr"></asp:Label>
                                    <input type="hidden" id="hidpaytype" value='<%#DataBinder.Eval(Container.DataItem, "pay_type")%>' />
                                    <input type="hidden" id="hidPayGrpNo" value='<%#DataBinder.Eval(Container.DataItem, "PayGrpNo")%>' />
                                </td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblPackNo"></asp:Label>
                                </td>
                                <td style="text-align: left; width: 7%;">
                                    <asp:TextBox ID="txtissdbatch" runat="server" Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: left;"></asp:TextBox>
                                    <asp:TextBox ID="txtSBatch" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: left;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 8%;">
                                    <asp:TextBox ID="txtissddate" runat="server" Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: left;"></asp:TextBox>
                                    <asp:TextBox ID="txtSDate" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: left;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 9%;">
                                    <input type="hidden" id="issdrate" value='<%#DataBinder.Eval(Container.DataItem, "rate")%>' />
                                    <input type="hidden" id="hidmrp" value='<%#DataBinder.Eval(Container.DataItem, "mrp")%>' />
                                    <asp:TextBox ID="txtmrp" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" ReadOnly="True"></asp:TextBox>
                                    <asp:TextBox ID="txtMrpTx" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: right;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <input type="hidden" id="issdQuantity" value='<%#DataBinder.Eval(Container.DataItem, "quantity")%>' />
                                    <asp:TextBox ID="txtqty" runat="server" Width="90%" EnableViewState="true" CssClass="TXTBOX" Style="text-align: right;" MaxLength="5"></asp:TextBox>

                                </td>
                                <td style="text-align:center; width: 4%;">
                                    <asp:TextBox ID="TxtBaseQty" runat="server" Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: right;" MaxLength="5"></asp:TextBox>
                                    <asp:TextBox ID="hidbaseqty" value='<%#DataBinder.Eval(Container.DataItem, "baseqty")%>' runat="server" visible="false"  Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: right;" MaxLength="5"></asp:TextBox>
                                </td>

                                <td style="text-align: center; width: 8%;">
                                    <input type="hidden" id="hidtxtnetamt" value='<%#DataBinder.Eval(Container.DataItem, "netamt")%>' />
                                    <asp:TextBox ID="txtspl" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" ReadOnly="True"></asp:TextBox>
                                    <asp:TextBox ID="txtSalePriceTx" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: right;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:TextBox ID="TxtCprice" runat="server" Width="85%" CssClass="TXTBOX" EnableViewState="true" Style="text-align: right;"></asp:TextBox>
                                    <input type="hidden" id="issdgrossamount" value='<%#DataBinder.Eval(Container.DataItem, "grossamount")%>' />
                                    <input type="hidden" id="issddiscountamount" value='<%#DataBinder.Eval(Container.DataItem, "discountamount")%>' />
                                    <input type="hidden" id="issdnetamount" value='<%#DataBinder.Eval(Container.DataItem, "netamount")%>' />
                                    <input type="hidden" id="hidpurprice" value='<%#DataBinder.Eval(Container.DataItem, "purrate")%>' />
                                    <input type="hidden" id="hidvat" value='<%#DataBinder.Eval(Container.DataItem, "vat")%>' />
                                </td>
                                <td style="text-align: center; width: 9%;">
                                    <asp:TextBox ID="txtnetamt" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" CssClass="TXTBOX"></asp:TextBox>
                                    <input type="hidden" id="hidissqty" value='<%#DataBinder.Eval(Container.DataItem, "quantity")%>' />
                                    <input type="hidden" id="hidedittoggle" value='<%#DataBinder.Eval(Container.DataItem, "toggle")%>' />
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <input type="hidden" id="hidpfcode" value='<%#DataBinder.Eval(Container.DataItem, "pfeeitemcode")%>' />
                                    <asp:TextBox ID="txtpf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <input type="hidden" id="hidmfcode" value='<%#DataBinder.Eval(Container.DataItem, "mfeeitemcode")%>' />
                                    <asp:TextBox ID="txtmf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <input type="hidden" id="hiddfcode" value='<%#DataBinder.Eval(Container.DataItem, "dfeeitemcode")%>' />
                                    <asp:TextBox ID="txtdf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <input type="hidden" id="issddiscount" value='<%#DataBinder.Eval(Container.DataItem, "discountpercent")%>' />
                                    <input type="hidden" id="hiddiscountcode" value="" />
                                    <asp:TextBox ID="txtdis" runat="server" Width="85%" EnableViewState="true" CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 8%;">
                                    <input type="hidden" id="issdinterest" value='<%#DataBinder.Eval(Container.DataItem, "interest")%>' />
                                    <asp:TextBox ID="txtns" runat="server" Width="85%" EnableViewState="true"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <input type="hidden" id="HidItSlno" value='<%#DataBinder.Eval(Container.DataItem, "Slno")%>' />
                                    <input type="hidden" id="hidItemCode" value="" />
                                    <asp:TextBox ID="txtispl" runat="server" Width="85%" EnableViewState="true"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <input type="hidden" id="hidenterprice" value='<%#DataBinder.Eval(Container.DataItem, "enterprice")%>' />
                                    <asp:TextBox ID="txttax" runat="server" Width="85%" EnableViewState="true" Style="text-align: left;"
                                        MaxLength="3" CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: right; width: 4%; display: none;" class="hidTaxFieldtd">
                                    <input type="hidden" id="hidtaxvalueval" value='<%#DataBinder.Eval(Container.DataItem, "taxvalue")%>' />
                                    <asp:TextBox ID="taxFields" runat="server" Width="90%" EnableViewState="true" Style="text-align: right;"
                                        MaxLength="10" CssClass="TXTBOX"></asp:TextBox>
                                </td>
                            </tr>
                        </ItemTemplate>
                        <FooterTemplate>
                            </table>
                        </FooterTemplate>
                    </asp:Repeater>
                    <input type="hidden" id="hidSalesTax" runat="server" />
                    <input type="hidden" id="hidSalesCess" runat="server" />
                    <asp:Repeater ID="RptBatchDet" runat="server">
                        <HeaderTemplate>
                            <table style="width: 100%;" class="RepeaterTable">
                                <tr class="RepeaterHeader">
                                    <td style="text-align: center; width: 3%;">Sl.No.</td>
                                    <td style="text-align: center; width: 2%;">S.A.t</td>
                                    <td style="text-align: center; width: 9%;">Item Name</td>
                                    <td style="text-align: center; width: 2%;">Pack</td>
                                    <td style="text-align: center; width: 2%;">Pack No</td>
                                    <td style="text-align: center; width: 6%;">Batch No</td>
                                    <td style="text-align: center; width: 7%;">Exp Date</td>
                                    <td style="text-align: center; width: 8%;">MRP</td>
                                    <td style="text-align: center; width: 4%;">Qty</td>
                                    <td style="text-align: center; width: 4%;">BQty</td>
                                    <td style="text-align: center; width: 9%;">Sale Price</td>
                                    <td style="text-align: center; width: 8%;">C.Price</td>
                                    <td style="text-align: center; width: 10%;">Net Amt</td>
                                    <td style="text-align: center; width: 2%;">P.F</td>
                                    <td style="text-align: center; width: 3%;">M.F</td>
                                    <td style="text-align: center; width: 3%;">D.F</td>
                                    <td style="text-align: left; width: 4%;">Dis</td>
                                    <td style="text-align: left; width: 4%;">NS</td>
                                    <td style="text-align: left; width: 4%;">Spl</td>
                                    <td style="text-align: left; width: 4%;">Tax</td>
                                </tr>
                        </HeaderTemplate>
                        <ItemTemplate>
                            <tr class="RepeaterRow">
                                <td style="text-align: center; width: 3%;">
                                    <%#Container.ItemIndex+1 %>.
                                <asp:HiddenField ID="hidslno" Value='<%#DataBinder.Eval(Container.DataItem, "slno")%>' runat="server" />
                                    <asp:HiddenField ID="hidSlnoCr" Value='<%#DataBinder.Eval(Container.DataItem, "Slno")%>' runat="server" />
                                    <asp:HiddenField ID="hiditemcode" Value='<%#DataBinder.Eval(Container.DataItem, "itemcode")%>' runat="server" />
                                    <asp:HiddenField ID="hidcldgno" Value='<%#DataBinder.Eval(Container.DataItem, "cldgno")%>' runat="server" />
                                    <asp:HiddenField ID="hidtaxcategory" Value='<%#DataBinder.Eval(Container.DataItem, "taxcategory")%>' runat="server" />

                                </td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblsal"></asp:Label></td>
                                <td style="text-align: left; width: 10%;">
                                    <asp:Label runat="server" ID="lblitemnameCr"></asp:Label>
                                </td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblpackCr"></asp:Label>
                                    <asp:HiddenField ID="hidpaytype" Value='<%#DataBinder.Eval(Container.DataItem, "pay_type")%>' runat="server" />
                                    <asp:HiddenField ID="hidPayGrpNo" Value='<%#DataBinder.Eval(Container.DataItem, "PayGrpNo")%>' runat="server" />
                                </td>
                                <td style="text-align: center; width: 2%;">
                                    <asp:Label runat="server" ID="lblPackNo"></asp:Label>
                                </td>
                                <td style="text-align: left; width: 7%;">
                                    <asp:TextBox ID="txtissdbatch" runat="server" Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: left;"></asp:TextBox>
                                    <asp:TextBox ID="txtSBatch" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: left;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 8%;">
                                    <asp:TextBox ID="txtissddate" runat="server" Width="85%" EnableViewState="true" ReadOnly="True" Style="text-align: left;"></asp:TextBox>
                                    <asp:TextBox ID="txtSDate" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: left;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 9%;">
                                    <asp:HiddenField ID="issdrate" Value='<%#DataBinder.Eval(Container.DataItem, "rate")%>' runat="server" />
                                    <asp:HiddenField ID="hidmrp" Value='<%#DataBinder.Eval(Container.DataItem, "mrp")%>' runat="server" />
                                    <asp:TextBox ID="txtmrp" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" ReadOnly="True"></asp:TextBox>
                                    <asp:TextBox ID="txtMrpTx" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: right;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:HiddenField ID="issdQuantity" Value='<%#DataBinder.Eval(Container.DataItem, "quantity")%>' runat="server" />
                                    <asp:TextBox ID="txtqty" runat="server" Width="90%" EnableViewState="true" CssClass="TXTBOX" Style="text-align: right;" MaxLength="5"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:TextBox ID="txtbasedqty" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" ReadOnly="True"  MaxLength="5"></asp:TextBox>
                                    <asp:HiddenField ID="hidbaseqty" Value='<%#DataBinder.Eval(Container.DataItem, "baseqty")%>' runat="server" />
                                </td>
                                <td style="text-align: center; width: 8%;">
                                    <asp:HiddenField ID="hidtxtnetamt" Value='<%#DataBinder.Eval(Container.DataItem, "netamt")%>' runat="server" />
                                    <asp:TextBox ID="txtspl" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" ReadOnly="True"></asp:TextBox>
                                    <asp:TextBox ID="txtSalePriceTx" runat="server" Width="85%" EnableViewState="true" Visible="false" Style="text-align: right;"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:TextBox ID="TxtCprice" runat="server" Width="85%" EnableViewState="true" CssClass="TXTBOX" Style="text-align: right;"></asp:TextBox>
                                    <asp:HiddenField ID="issdgrossamount" Value='<%#DataBinder.Eval(Container.DataItem, "grossamount")%>' runat="server" />
                                    <asp:HiddenField ID="issddiscountamount" Value='<%#DataBinder.Eval(Container.DataItem, "discountamount")%>' runat="server" />
                                    <asp:HiddenField ID="issdnetamount" Value='<%#DataBinder.Eval(Container.DataItem, "netamount")%>' runat="server" />
                                    <asp:HiddenField ID="hidpurprice" Value='<%#DataBinder.Eval(Container.DataItem, "purrate")%>' runat="server" />
                                    <asp:HiddenField ID="hidvat" Value='<%#DataBinder.Eval(Container.DataItem, "vat")%>' runat="server" />
                                </td>
                                <td style="text-align: center; width: 9%;">
                                    <asp:TextBox ID="txtnetamt" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;" CssClass="TXTBOX"></asp:TextBox>
                                    <asp:HiddenField ID="hidissqty" Value='<%#DataBinder.Eval(Container.DataItem, "quantity")%>' runat="server" />
                                    <asp:HiddenField ID="hidedittoggle" Value='<%#DataBinder.Eval(Container.DataItem, "toggle")%>' runat="server" />
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:HiddenField ID="hidpfcode" Value='<%#DataBinder.Eval(Container.DataItem, "pfeeitemcode")%>' runat="server" />
                                    <asp:TextBox ID="txtpf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:HiddenField ID="hidmfcode" Value='<%#DataBinder.Eval(Container.DataItem, "mfeeitemcode")%>' runat="server" />
                                    <asp:TextBox ID="txtmf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: center; width: 4%;">
                                    <asp:HiddenField ID="hiddfcode" Value='<%#DataBinder.Eval(Container.DataItem, "dfeeitemcode")%>' runat="server" />
                                    <asp:TextBox ID="txtdf" runat="server" Width="85%" EnableViewState="true" Style="text-align: right;"
                                        CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <asp:HiddenField ID="issddiscount" Value='<%#DataBinder.Eval(Container.DataItem, "discountpercent")%>' runat="server" />
                                    <asp:HiddenField ID="hiddiscountcode" runat="server" Value="" />
                                    <asp:TextBox ID="txtdis" runat="server" Width="85%" EnableViewState="true" CssClass="TXTBOX"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 8%;">
                                    <asp:HiddenField ID="issdinterest" Value='<%#DataBinder.Eval(Container.DataItem, "interest")%>' runat="server" />
                                    <asp:TextBox ID="txtns" runat="server" Width="85%" EnableViewState="true"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <asp:HiddenField ID="HidItSlno" Value='<%#DataBinder.Eval(Container.DataItem, "Slno")%>' runat="server" />
                                    <asp:HiddenField ID="hidItemCode" runat="server" Value="" />
                                    <asp:TextBox ID="txtispl" runat="server" Width="85%" EnableViewState="true"></asp:TextBox>
                                </td>
                                <td style="text-align: left; width: 4%;">
                                    <asp:HiddenField ID="hidenterprice" Value='<%#DataBinder.Eval(Container.DataItem, "enterprice")%>' runat="server" />
                                    <asp:TextBox ID="txttax" runat="server" Width="85%" EnableViewState="true" Style="text-align: left;"
                                        MaxLength="3" CssClass="TXTBOX" AutoPostBack="true"></asp:TextBox>
                                </td>
                                <td style="text-align: right;" class="hidTaxFieldtd">
                                    <input type="text" runat="server" id="taxFields" value='<%# Container.DataItem("TaxAmountVal")%>' />
                                    <input id="txtCessAmount" runat="server" type="Text" style="text-align: right; width: 98%;
                                                                    border: none;" readonly="readonly" value='<%# Container.DataItem("CessAmountVal")%>' />
                                </td>
                            </tr>
                        </ItemTemplate>
                        <FooterTemplate>
                            </table>
                        </FooterTemplate>
                    </asp:Repeater>
                </div>
                <input type="hidden" id="hidprevReqNo" runat="server" />
                <input type="hidden" id="hidPrevBmNo" runat="server" />
                <input type="hidden" id="hidEditTax" runat="server" />
                <input type="hidden" id="hidEditCess" runat="server" />
                <table>
                    <tr>
                        <td>
                            <a><u><b>
                                <asp:Label runat="server">Requisition No/Bill Nos</asp:Label></b></u></a>
                        <div style="width: 100%; height: 65px; overflow: auto; background-color: #F4F4F4; border: 1px solid #ccc;">
                            <asp:Repeater ID="RptBatchNo" runat="server">
                                <ItemTemplate>
                                    <input type="hidden" id="HidItSlno" runat="server" value='<%# Container.DataItem("Slno")%>' />
                                    <a style="font-family: Arial; font-size: 10px; color: Black; font-weight: bold;">
                                        <asp:Label ID="lblBM_NO" runat="server" Text='<%# Container.DataItem("IssueNo")%>'></asp:Label>-<asp:Label
                                            ID="lblBMD_DATE" runat="server" Text='<%# Container.DataItem("RequestDate")%>'>
                                        </asp:Label>-
                            <asp:Label ID="lblHOC_PTNAME" runat="server" Text='<%# Container.DataItem("PatientName")%>'></asp:Label>
                                        <input id="hdnIP_NO" type="hidden" runat="server" value='<%# Container.DataItem("IpNumber")%>' />
                                        <br />
                                        <asp:Label ID="lblReqNo" runat="server" Text='<%# Container.DataItem("ReqNo")%>'></asp:Label>&nbsp&nbsp&nbsp
                                    </a>
                                </ItemTemplate>
                                <SeparatorTemplate>
                                    <hr />
                                </SeparatorTemplate>
                            </asp:Repeater>
                        </div>
                        </td>
                    </tr>
                </table>
                <asp:HiddenField ID="hiditemremoved" runat="server" Value="" />
                <asp:HiddenField ID="hidissuedPer" runat="server" />
            </div>
        </div>
    </div>
</asp:Content>
