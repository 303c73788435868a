<%@ Page Language="VB" AutoEventWireup="false" CodeFile="BloodBankInfoforNS.aspx.vb"
    Inherits="BloodBank_BloodBankInfoforNS" %>

<!DOCTYPE html PUBLIC "-//W3C//DTD XHTML 1.0 Transitional//EN" "http://www.w3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd">
<html xmlns="http://www.w3.org/1999/xhtml">
<head runat="server">
    <title>Blood Bank :: Donor Registration. </title>
    <link rel="shortcut icon" href="../Img/favicon.ico" />
    <link href="../css/EMRStyle.css" rel="stylesheet" type="text/css" />
    <link href="../CSS/EMRPatientRecord.css" rel="stylesheet" type="text/css" />
    <link href="../jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css" rel="stylesheet" />
    <script src="../node_modules/jquery/dist/jquery.min.js" type="text/javascript"></script>
    <script type="text/javascript">
        // A click on a request's row shows its bags: the row's code and date go into the hidden
        // fields that btnStatusProcess posts back.
        $(document).on('click', '#DIVrepeater1 tr.TableData', function () {
            $('#hidReuestCode').val($(this).find('input[id*="hidRequestCode"]').val());
            $('#hidRequestDate').val($(this).find('input[id*="hidRequestDate"]').val());
            $('#btnStatusProcess').click();
        });
    </script>
</head>
<body>
    <div id="divPatientTitle" runat="server" class="TitleDisplay">
        Blood Request Status
    </div>
    <form id="form1" runat="server">
    <asp:ScriptManager ID="ScriptManager1" runat="server">
    </asp:ScriptManager>
    <asp:UpdatePanel ID="UPDpanel" runat="server" Style="width : 100%; height: 100%; box-sizing : border-box;">
        <ContentTemplate>
            <div id="DIVrepeater1" class="content" style="height: 95%; width: 100%;">
                <asp:Repeater ID="rptBloodBagStock" runat="server">
                    <HeaderTemplate>
                        <div style="float: left; width: 100%; height: 23px; overflow: hidden;">
                            <table class="ContainerTable" style="width: 97.5%; margin-top: 5px; margin-left: 2px;">
                                <tr class="TableHeader" style="height: 25px;">
                                    <td style="width: 8%; color: White" align="center">
                                        Sl #
                                    </td>
                                    <td style="width: 12%; color: White; " align="left">
                                        Request Code
                                    </td>
                                    <td style="width: 20%; color: White; " align="left">
                                        Request Date
                                    </td>
                                    <td style="width: 20%; color: White; display: none;" align="left">
                                        Required Date
                                    </td>
                                    <td style="display: none; width: 25%; color: White; " align="left">
                                        Requested Component
                                    </td>
                                    <td style="width: 10%; color: White; " align="left">
                                        Department
                                    </td>
                                    <td style="width: 15%; color: Blue" align="center">
                                        Transfusion Record
                                    </td>
                                </tr>
                            </table>
                        </div>
                        <div id="DivGrid" style="float: left; width: 100%; height: 234px; overflow: auto;">
                            <table class="ContainerTable" style="width: 97.5%; margin-bottom: 5px; margin-left: 2px;">
                    </HeaderTemplate>
                    <ItemTemplate>
                        <tr class="TableData" id=' <%#"SelectedDonorRow" & Container.DataItem("BR_CODE")%>'
                            style="height: 30px; cursor: pointer;">
                            <td style="width: 8%; " align="center">
                                <%# Container.DataItem("SLno")%>
                                <input id="hidSLno" runat="server" type="hidden" value=' <%#Container.DataItem("SLno")%>' />
                            </td>
                            <td style="width: 12%; " align="left">
                                <%# Container.DataItem("BR_CODE")%>
                                <input id="hidRequestCode" runat="server" type="hidden" value=' <%#Container.DataItem("BR_CODE")%>' />
                            </td>
                            <td style="width: 20%;" align="left">
                                <%# Container.DataItem("BR_REQUESTEDDT")%>
                                <input id="hidRequestDate" runat="server" type="hidden" value=' <%#Container.DataItem("BR_REQUESTEDDT")%>' />
                            </td>
                            <td style="width: 20%; " align="left">
                                <%# Container.DataItem("BR_REQUIREDDT")%>
                                <input id="hidPatientName" runat="server" type="hidden" value=' <%#Container.DataItem("BR_REQUIREDDT")%>' />
                            </td>
                            <td style="width: 25%; " align="left">
                                <%#Replace(Container.DataItem("RequstedComponents"), "-nbsp-", " - ")%>
                                <input id="hidIPNO" runat="server" type="hidden" value=' <%#Replace(Container.DataItem("RequstedComponents"), "-nbsp-", " - ")%>' />
                            </td>
                            <td style="width: 10%; " align="left">
                                <%# Container.DataItem("USC_NAME")%>
                                <input id="hidIndication" runat="server" type="hidden" value=' <%#Container.DataItem("USC_NAME")%>' />
                            </td>
                            <td style="width: 15%;" align="center">
                                <input id="btnViewStatus" type="button" runat="server" class="NewButton" title="Click to view transfusion record"
                                    value="Transfusion Record" style="margin-top: 0px" autocomplete="off" />
                            </td>
                            
                        </tr>
                    </ItemTemplate>
                    <FooterTemplate>
                        </table>
                    </FooterTemplate>
                </asp:Repeater>
                <asp:Label ID="LBLnodataApproved" runat="server" Text="No Blood Requisition Found"
                    Style="font-weight: bold;" ForeColor="Red"></asp:Label>
                                <div>
                <asp:Label ID="LBLdetail" runat="server" Style="float: left; padding: 0px 0px 5px 0px;"></asp:Label>                        
                                <asp:GridView ID="grdStatusInfo" runat="server" CssClass="CommonTable dataTable" Width="100%" GridLines="None" AutoGenerateColumns="False">
                                    <Columns>
                                        <asp:BoundField HeaderText="Sl#" DataField="SlNo" />
                                        <asp:BoundField HeaderText="Bag #" DataField="BagNo" />
                                        <asp:BoundField HeaderText="Blood Group" DataField="BLOODGROUP" />
                                        <asp:BoundField HeaderText="Issued Status" DataField="ISStatus" />
                                        <asp:BoundField HeaderText="Cross Match Status" DataField="CMStatus" />
                                        <asp:BoundField HeaderText="Process Status" DataField="Processstat" />
                                        <asp:BoundField HeaderText="Return Status" DataField="Returnstat" />
                                        <asp:BoundField HeaderText="Remarks" DataField="Remarks" />
                                    </Columns>
                                </asp:GridView>
                                    </div>
                                        <span id="spanDonorCount" runat="server" class="UserName" visible="true" style="border-radius: 10px 10px 10px 10px;margin-right: 20px;"></span>
                    <span id="spnCount" runat="server" class="UserName" visible="false" style="border-radius: 10px 10px 10px 10px; margin-right: 20px;"></span>
                    <input id="btnRegistration" runat="server" type="button" visible="false" value="Save" class="NewButton"
                                style="height: 35px; width: 50px;" />
                    <input id="btnRegClose" runat="server" type="button" visible="false" class="NewButton" value="Close"
                        style="height: 35px; width: 50px;" />
                    <input id="hidReuestCode" runat="server" type="hidden" />
                    <input id="hidRequestDate" runat="server" type="hidden" />
                    <input id="btnStatusProcess" runat="server" type="button" style="display: none;" value="button" />
                </div>
            </ContentTemplate>
    </asp:UpdatePanel>
    </div>
            </div>
    <input id="btnCloseImgUpload" runat="server" type="submit" class="NewButton" value="Back"
        style="display: none; right: 3%; position: absolute; margin-top: 6px" />
    <iframe id="divPhotoCapture" style="padding: 0px 0px 0px 0px; display: none;"></iframe>
    <iframe id="dvprint" style="width: 700px; height: 600px; border: 0px; display: none">
        </iframe>
    </form>
</body>
</html>
