<%@ Page Language="VB" Title="TicketDesk Users & Roles" MasterPageFile="~/Admin/Admin.Master" Theme="TicketDeskTheme" Inherits="TicketDesk.UserRoles" %>

<asp:Content ID="Content1" ContentPlaceHolderID="AdminContentPlaceHolder" runat="server">
    <asp:ScriptManager runat="server" />
    <div class="BlockContainer">
        <div class="BlockBody">
            <table>
                <tbody>
                    <tr>
                        <td>
                            <asp:ListBox runat="server" ID="UserListBox" Style="width: 100%; font-size: larger;"
                                AutoPostBack="true" OnSelectedIndexChanged="UserListBox_SelectedIndexChanged">
                            </asp:ListBox>
                        </td>
                        <td>
                            <asp:Panel ID="UserRolesPanel" runat="server" Visible="False">
                                <div class="BlockContainer">
                                    <div class="BlockHead">
                                        Available User Roles
                                    </div>
                                    <div class="BlockBody">
                                        <asp:CheckBoxList ID="UserRolesList" runat="server" AutoPostBack="True"
                                            OnSelectedIndexChanged="UserRolesList_SelectedIndexChanged" />
                                        <br />
                                    </div>
                                    <div class="BlockBody">
                                        <asp:Button ID="DeleteUserButton" runat="server" Text="Delete User"
                                            OnClick="DeleteUserButton_Click" />
                                        <ajaxToolkit:ConfirmButtonExtender ID="DeleteUserConfirm"
                                            ConfirmText="Are you sure you would like to delete this user (this action cannot be undone)?"
                                            TargetControlID="DeleteUserButton" runat="server" />
                                    </div>
                                </div>
                            </asp:Panel>
                            <asp:Label runat="server" ID="MessageLabel" Style="color: #ff0000;" />
                        </td>
                    </tr>
                </tbody>
            </table>
        </div>
    </div>
</asp:Content>
