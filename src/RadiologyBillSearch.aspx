<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="RadiologyBillSearch.aspx.vb" Inherits="Radiology_RadiologyBillSearch" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title></title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../css/NSStyle.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <script type="text/javascript" src="../Script/jquery.tablesorter.min.js"></script>
    <script type="text/javascript" src="../Script/jquery-1.6.1.min.js"></script>
    <script type="text/javascript" src="../Script/DateTimePickerJs.js"></script>
    <script type="text/javascript" src="../Script/Validation.js"></script>
    <script type="text/javascript" src="../Script/json2.js"></script>
    <script type="text/javascript" src="../jqueryui/js/jquery-ui-1.9.2.custom.js"></script>
    <link href="../CSS/jquery-DT-pagination.css" rel="stylesheet" type="text/css" />
    <script type="text/javascript" src="../Script/Common.js"></script>
    <script src="Scripts/RadiologyBillSearch.js" type="text/javascript"></script>
    <script type="text/javascript" src="../Script/EventHandling.js"></script>
</head>
<body>
    <form id="form1" runat="server">
        <asp:ScriptManager ID="scripmanager1" runat="server">
        </asp:ScriptManager>
             <asp:UpdateProgress ID="divLoadMessage" runat="server">
            <ProgressTemplate>
                <div class="divLoadStatus" style="top:28px">
                    Processing.. Please Wait...</div>
            </ProgressTemplate>
        </asp:UpdateProgress>
          
    <div class="Content">
        <Div class="Slide">
               Bill Details</Div>
       
        <asp:UpdatePanel ID="UpdParameter" runat="server">
            <ContentTemplate>
<table>
                            <tr>
                                <td style="width: 26%">
                                    <label for="txtPtNo">
                                        Patient No</label>
                                    <input id="txtPtNo" runat="server" type="text" onblur="GetNumber(this,10);" autofocus="" maxlength="10"
                                        class="Search" style="width:90%" autocomplete="off"/>
                                </td>
                                <td>
                                    <label for="txtFromDate">
                                        From Date</label><input id="txtFromDate" runat="server" class="Search" type="text"
                                            readonly="" style="width: 71%;" />
                                </td>
                                <td>
                                    <label for="txtToDate">
                                        To Date</label><input id="txtToDate" runat="server" class="Search" type="text" readonly=""
                                            style="width: 76%;" />
                                </td>
                                <td style="width:25%">
                                    <label for="txtInvestigation">
                                        Investigation</label>
                                    <input id="txtInvestigation" runat="server" type="text" class="Search" style="width: 90%;" />
                                        <input id="hidInvestigation" runat="server" type="hidden" />
                                </td>
                                <td style="width:24%">
                                    <input type="button" id="btnSearch" style=" margin-top: 2%;
                                    margin-left: 0px; margin-bottom: 7px" title="Click To Search List" runat="server" value="Search [Alt+R]"
                                        class="NewButton" accesskey="r" />
                                   
                                    <input type="button" id="btnClear" style=" margin-top: 2%;
                                    margin-left: 0px; margin-bottom: 7px " value="Clear [Alt+C]" runat="server" class="NewButton" accesskey="c" />
                                </td>
                                <td style="width: 26%">
                                    <label for="txtBillNo">
                                        Bill No</label>
                                    <input id="txtBillNo" runat="server" class="Search" type="text" onblur="GetBIllNumber(this);" maxlength="6"
                                        style="width: 90%; " />
                                       
                                </td>
                                <td style="">
                                    <label for="txtPtName">
                                        Name </label></td><td><input id="txtPtName" class="Search" runat="server" style="width: 71%;" type="text" />
                                </td>
                                <td style="">
                                    <label for="txtDoctor">
                                        Doctor </label></td><td><input id="txtDoctor" runat="server" class="Search" type="text" style="width: 76%;" />
                                        <input id="HidDoctor" runat="server" type="hidden" />
                                </td>
                                <td style="">
                                    <label for="cmbSearch">
                                        Search  </label></td><td><select id="cmbSearch" runat="server" class="Search" style="width:94%">
                                            <option Selected="True" value="AW">Anywhere</option>
                                            <option value="ED">End</option>
                                            <option value="EX">Exact</option>
                                            <option value="ST">Start</option>
                                        </select>
                                </td>
                            </tr>
                        </table>
                        
                        <asp:Repeater ID="RptBillDetails" runat="server">
                                <HeaderTemplate>
                            <table>
                            <thead><tr><th>Sl No</th><th>Patient No</th><th>Name</th><th>Sex</th><th>Bill No</th><th>Bill Date</th><th>Ca/Cr</th><th>Investigation</th><th>Order No</th><th>Status</th></tr></thead>
                            <tbody>
                                </HeaderTemplate>
                                <ItemTemplate>
                                <tr onclick="CollectSample(this);">
                                    <td style="text-align:center">
                                        <%#Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)%>
                                        <input id="hidSlno" runat="server" type="hidden"  value='<%#Convert.ToString(Container.ItemIndex + 1, System.Globalization.CultureInfo.CurrentCulture)%>' />
                                    </td>
                                    <td style="">
                                        <%#Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)%>
                                        <input id="hidPtno" runat="server" type="hidden" value='<%#Convert.ToString(Container.DataItem("PT_NO"), System.Globalization.CultureInfo.CurrentCulture)%>' />
                                    </td>
                                    <td style="width:10%">
                                        <%#Convert.ToString(Container.DataItem("PTC_NAME"), System.Globalization.CultureInfo.CurrentCulture)%>
                                    </td>
                                    <td style="">
                                        <%#Convert.ToString(Container.DataItem("PTC_SEX"), System.Globalization.CultureInfo.CurrentCulture)%>
                                    </td>
                                    <td style="">
                                        <%#Convert.ToString(Container.DataItem("bm_no"), System.Globalization.CultureInfo.CurrentCulture)%>
                                        <input id="hidBillNo" runat="server" type="hidden" value='<%#Convert.ToString(Container.DataItem("bm_no"), System.Globalization.CultureInfo.CurrentCulture)%>' />
                                        <input id="hidBillSlno" runat="server" type="hidden" value='<%#Convert.ToString(Container.DataItem("BMC_SLNO"), System.Globalization.CultureInfo.CurrentCulture)%>' />
                                    </td>
                                    <td style="">
                                        <%#Convert.ToString(CDate(Container.DataItem("bmd_date")).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture), System.Globalization.CultureInfo.CurrentCulture)%>
                                        <input id="hidBillDate" runat="server" type="hidden" value='<%#Convert.ToString(Container.DataItem("bmd_date"), System.Globalization.CultureInfo.CurrentCulture)%>' />
                                    </td>
                                    <td style="">
                                        <%#Convert.ToString(Container.DataItem("bmc_cacr"), System.Globalization.CultureInfo.CurrentCulture)%>
                                    </td>
                                    <td style="width:20% !important">
                                        <%#Convert.ToString(Container.DataItem("pdc_desc"), System.Globalization.CultureInfo.CurrentCulture)%>
                                    </td>
                                    <td class="OrdrActnce" style="">
                                        <%#Convert.ToString(Container.DataItem("bdc_radorderno"), System.Globalization.CultureInfo.CurrentCulture)%>
                                    </td>
                                    <td style="width:10% !important">
                                        <div title="Cancelled" class="Cancel" style='<%#Convert.ToString(IIf(Container.DataItem("BMC_CANCEL") = "C", "display:inline-block;", "display:none; "), System.Globalization.CultureInfo.CurrentCulture)%>float: right; position: relative;'>
                                            CN
                                        </div>

                                        <div title="Refunded" class="Refund" style='<%#Convert.ToString(IIf(Container.DataItem("BDN_REFUNDAMT") > 0, "display:inline-block;", "display:none; "), System.Globalization.CultureInfo.CurrentCulture)%>float: right; position: relative;'>
                                            RF
                                        </div>
                                    </td>
                                </tr>
                            </ItemTemplate>
                            <FooterTemplate>
                            </tbody>
                                </table>
                            </FooterTemplate>
                        </asp:Repeater>
                         <Div class="Slide" style="position:relative;top:470px">
              
            </Div>
            </ContentTemplate>
        </asp:UpdatePanel>
        </div>
    </form>
</body>
</html>
