<%@ Page Language="VB" Theme="TicketDeskTheme" Title="TicketDesk Administration" MasterPageFile="~/Admin/Admin.Master" Inherits="TicketDesk.Admin.Default" %>

<asp:Content ID="Content1" runat="server" ContentPlaceHolderID="AdminContentPlaceHolder">
    <table class="AdminTable">
        <tbody>
            <tr>
                <td id="UsersTool" runat="server">
                    <div class="AdminItemContainer_Users">
                        <a href="UserRoles.aspx">Manage Users and Roles</a>
                    </div>
                </td>
            </tr>
        </tbody>
    </table>
</asp:Content>
