<%@ Page Language="VB" Title="Manage User Roles" MasterPageFile="~/TicketDeskMain.Master" AutoEventWireup="false" Theme="TicketDeskTheme" CodeBehind="UserRoles.aspx.vb" Inherits="TicketDesk.UserRoles" %>

<asp:Content ID="Content1" ContentPlaceHolderID="MainContentPlaceHolder" runat="server">
    <div class="Main">
        <div class="SectionTitle">
            Manage User Roles
        </div>
        <div class="InfoText">
            Use the controls below to manage user roles for users in your system. Note that changing
            user roles will be effective the next time the user logs in.
        </div>
        <div class="Content">
            <table style="width: 100%;">
                <tbody>
                    <tr>
                        <td style="width: 420px; vertical-align: top;">
                            <asp:ScriptManager runat="server">
                            </asp:ScriptManager>
                            <asp:ListBox ID="UserListBox" runat="server" Style="width: 100%; font-size:larger;" AutoPostBack="True"
                                OnSelectedIndexChanged="UserListBox_SelectedIndexChanged"></asp:ListBox>
                        </td>
                        <td style="vertical-align: top; padding-left: 10px;">
                            <asp:Panel ID="UserRolesPanel" runat="server" Visible="False">
                                <div class="BodyBlock">
                                    <div class="BlockTitle">
                                        Current Roles
                                    </div>
                                    <div class="BlockBody">
                                        <asp:CheckBoxList ID="UserRolesList" runat="server" AutoPostBack="True" OnSelectedIndexChanged="UserRolesList_SelectedIndexChanged">
                                        </asp:CheckBoxList>
                                        <asp:Label ID="MessageLabel" runat="server" style="color:#ff0000;"></asp:Label>
                                        <br />
                                    </div>
                                    <div class="BlockBody">
                                    <asp:Button ID="DeleteUserButton" runat="server" Text="Delete User" /> 
                                    <cc1:ConfirmButtonExtender ID="DeleteUserConfirm" runat="server" 
                                            ConfirmText="Are you sure you would like to delete this user (this action cannot be undone)?" 
                                            TargetControlID="DeleteUserButton">
                                        </cc1:ConfirmButtonExtender>
                                    </div>
                                </div>
                            </asp:Panel>
                        </td>
                    </tr>
                </tbody>
            </table>
        </div>
    </div>
</asp:Content>
