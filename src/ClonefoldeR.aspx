<%@ Page Language="VB" AutoEventWireup="False" CodeBehind="ClonefoldeR.aspx.vb" 
    Inherits="passwords_shared_clonefolder" EnableViewState="true" EnableEventValidation="true" ValidateRequest="true" ViewStateEncryptionMode="Always" Culture="auto" UICulture="auto" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head id="Head1" runat="server">
<link rel="stylesheet" type="text/css" href="~/App_Themes/stylesheet-8000.css" />
<script type="text/javascript" src="/App_JScript/jquery-1.9.1.min.js"></script>
<script type="text/javascript" src="/App_JScript/cs_library-8136.min.js"></script>
    <title></title>
    <asp:Literal ID="litHead" runat="server"></asp:Literal>
         <telerik:RadCodeBlock ID="RadCodeBlock1" runat="server">
    <script type="text/javascript">
        function pageLoad() {

            //Give the RadComboBox focus - we need a delay for IE8 - seems to be a known issue
            setTimeout(function () {
                document.getElementById('<%=FolderName.ClientID %>').focus();
            }, 500);
        }

        function FolderSaved(PasswordListID, Redirect, Permissions) {

            var NavFrom = '<%=Session("NavigatedFrom")%>';
            if (NavFrom == "tree") {
                var mywindow = window.open("/Navigation/Passwords/Default.aspx", "_parent");
            }
            else {
                var mywindow = window.open("/Passwords/Default.aspx", "_parent");
            }

        }

        function ResetFolderDetails() {
                        document.getElementById('<%=FolderName.ClientID %>').value = document.getElementById('OriginalFolderName').value;
                        document.getElementById('<%=FolderDescription.ClientID %>').value = document.getElementById('OriginalFolderDescription').value;
        }
    </script>
    </telerik:RadCodeBlock>
    
</head>
<body>
    <form id="form1" runat="server">
     <telerik:RadScriptManager ID="RadScriptManager1" runat="server" AsyncPostBackTimeout="3600"></telerik:RadScriptManager>
     <telerik:RadToolTipManager ID="RadToolTipManager1" runat="Server" Skin="Silk"
        AutoTooltipify="true" OffsetY="15" AutoCloseDelay="20000" Position="BottomRight">
    </telerik:RadToolTipManager>
     <telerik:RadAjaxManager ID="RadAjaxManager1" runat="server" AsyncPostBackTimeout="3600">
     <AjaxSettings>
            <telerik:AjaxSetting AjaxControlID="SaveAddButton">
                <UpdatedControls>
                    <telerik:AjaxUpdatedControl ControlID="SaveAddButton" UpdatePanelRenderMode="Inline" />
                </UpdatedControls>
            </telerik:AjaxSetting>
        </AjaxSettings>
    </telerik:RadAjaxManager>
    <div id="outerPageContainer" class="outerPageContainer">
        <telerik:RadAjaxPanel ID="MainPanel" runat="server" Width="100%" Height="100%" CssClass="mainPanel">
        <div id="innerPageContainer" class="innerPageContainer" style="overflow: visible;">
        <div id="paddingContainer" class="paddingContainer">
         <div class="title"><asp:Image ID="Image2" runat="server" ImageUrl="~/images/black-password-folders-16.png" ImageAlign="Baseline" style="margin-right: 7px;" />
            Folder Clone (<span class="folderTitleName">FolderName</span>)
        </div>
        <telerik:RadTabStrip ID="RadTabStrip1" runat="server" Orientation="HorizontalTop" SelectedIndex="0" MultiPageID="RadMultiPage1" Skin="Metro" Width="677px" CausesValidation="False">
                <Tabs>
                    <telerik:RadTab runat="server" Text="Folder Details" >
                    </telerik:RadTab>
                </Tabs>
            </telerik:RadTabStrip>
                        <!-- no spaces between the tabstrip and multipage, in order to remove unnecessary whitespace -->
                        <telerik:RadMultiPage ID="RadMultiPage1" SelectedIndex="0" runat="server" Width="675px" CssClass="multiPage">

                        <!-- Beginning of Folder Details Tab -->

                            <telerik:RadPageView ID="FolderDetailsPage" runat="server">
                                <div id="FolderDetailsDiv" style="padding: 10px 0 0 10px;">
                                    <table style="padding: 0px; border: 0px;">
                                        <tr>
                                            <td style="height: 35px; width: 135px;">
                                            <asp:Label ID="Label12" runat="server" Text="Site Location"></asp:Label><span class="requiredField">*</span></td>
                                            <td style="height: 25px; vertical-align: top;">
                                                    <telerik:RadComboBox runat="server" ID="Sites" Skin="Metro" Width="454px" MaxHeight="300px" DropDownWidth="454px" NoWrap="true" Filter="Contains" AllowCustomText="False" MarkFirstMatch="False"></telerik:RadComboBox>
                                            </td>
                                        </tr>
                                        <tr>
                                            <td style="height: 35px; width: 135px;">
                                            <asp:Label ID="Label1" runat="server" Text="Folder Name"></asp:Label><span class="requiredField">*</span>
                                            </td>
                                            <td style="height: 35px;"><asp:TextBox id="FolderName" runat="server" width="450px" maxlength="50"></asp:TextBox>
                                            </td>
                                        </tr>
                                        <tr>
                                            <td style="height: 35px; width: 135px;"><asp:Label ID="Label3" runat="server" Text="Description"></asp:Label>
                                            </td>
                                            <td style="height: 35px;"><asp:TextBox id="FolderDescription" runat="server" width="450px" maxlength="255"></asp:TextBox>
                                            </td>
                                        </tr>
                                    </table>
                                    <br /><br />
                                    <asp:RadioButtonList ID="CloneOptionsButton" runat="server" RepeatDirection="Horizontal">
                                        <asp:ListItem Value="1" Selected="True" Text="All nested Folders and Password Lists"></asp:ListItem>
                                        <asp:ListItem Value="2" Text="Just the nested Folders"></asp:ListItem>
                                    </asp:RadioButtonList>
                                    <br /><br />
                                    <div id="ManageFolderPermissionsDiv" runat="server">
                                        <strong>Apply the following permissions:</strong><br />
                                        <asp:RadioButtonList ID="PermissionsButton" runat="server" RepeatDirection="Horizontal">
                                            <asp:ListItem Value="1" Selected="True" Text="Clone current permissions"></asp:ListItem>
                                            <asp:ListItem Value="2" Text="Only for my account"></asp:ListItem>
                                            <asp:ListItem Value="3" Text="None"></asp:ListItem>
                                        </asp:RadioButtonList>

                                        <div id="PropagatePermissionsAlert" runat="server" visible="false">
                                            <br />
                                            <table style="padding: 0px; border: 0px;">
                                                <tr>
                                                    <td><asp:Image ID="Image17" runat="server" ImageUrl="~/images/red-info-16.png" ImageAlign="AbsBottom" />&nbsp;When permissions for items within are updated, the new permission values will not automaticaly flow down to items within this folder. Once the folder has been created, use the 'Manage Folder Permissions' option to propagate the permissions updates to all items within the folder.</td>
                                                </tr>
                                            </table>
                                        </div>
                                    </div>
                                </div>
                            </telerik:RadPageView>

                        <!-- End of Folder Details Tab -->

                        </telerik:RadMultiPage>
                </td></tr>
                <tr><td>
                    <div style="float: left; padding-top: 5px;">
                        <asp:Label ID="StatusLabel" runat="server" Text="Status:&nbsp;" style="float: left;"></asp:Label><asp:Image ID="loadingImage1" runat="server" ImageUrl="~/images/loading.gif" CssClass="" style="display: none; padding-left: 10px; padding-top: 1px;" />
                    </div>
                    <div style="float: right; padding-top: 5px;">
                        <asp:LinkButton ID="SaveButton" runat="server" CssClass="stLink2" OnClientClick="updateStatus();">Save</asp:LinkButton>
                        <asp:LinkButton ID="SaveAddButton" runat="server" CssClass="stLink2" OnClientClick="updateStatus();">Save & Clone Again</asp:LinkButton>
                        <asp:LinkButton ID="CancelButton" runat="server" CssClass="stLink2" CausesValidation="False">Cancel</asp:LinkButton>
                    </div>
                </td></tr>
                </table>
         
         <!-- Beginning Hidden Fields -->
        <asp:TextBox Style="display: none;" ID="HiddenSelectedTreeNode" runat="server" /> <!-- Used so we can store the selected tree node value from the page /navigation/passwords/aspx -->
        <!-- End Hidden Fields -->

        <asp:RequiredFieldValidator runat="server" ID="RequiredFieldValidator1" Display="None" ErrorMessage="Folder is a required field" ControlToValidate="FolderName"></asp:RequiredFieldValidator>
        <asp:ValidationSummary runat="server" ID="ValidationSummary1" ShowMessageBox="True" ShowSummary="False" Height="67px" />

        </div>
        </div>
       </telerik:RadAjaxPanel>

        </div>

         <!-- Beginning of Hidden Fields -->
        <asp:TextBox Style="display: none;" ID="OriginalFolderName" runat="server"></asp:TextBox>
        <asp:TextBox Style="display: none;" ID="OriginalFolderDescription" runat="server"></asp:TextBox>
        <!-- End Of Hidden Fields -->
        
    </form>
</body>
</html>
