<%@ Control Language="VB" AutoEventWireup="false" CodeBehind="TicketCategoriesEditor.ascx.vb"
    Inherits="TicketDesk.Admin.Controls.TicketCategoriesEditor" %>
        <asp:ScriptManagerProxy ID="TicketCategoriesEditorScriptManagerProxy" runat="server" />
<asp:UpdatePanel ID="TicketCategoriesEditorUpdatePanel" runat="server">
            <ContentTemplate>
        <table>
            <tbody>
                <tr>
                    <td>
                        <div class="reorderList" style="width: 100%;">
                            <asp:ReorderList ID="TicketCategoriesOrderList" runat="server" AllowReorder="true" LayoutType="Table"
                                CallbackCssStyle="reorderListCallbackStyle" ItemInsertLocation="Beginning" 
                                ShowInsertItem="True" DragHandleAlignment="Left" PostBackOnReorder="True"
                                OnItemReorder="TicketCategoriesOrderList_ItemReorder" OnInsertCommand="TicketCategoriesOrderList_InsertCommand"
                                OnUpdateCommand="TicketCategoriesOrderList_UpdateCommand">
                                <DragHandleTemplate>
                                    <div class="DragHandle">
                                        &nbsp;</div>
                                </DragHandleTemplate>
                                <ItemTemplate>
                                    <asp:Label ID="CategoryName" runat="server" Text='<%# Container.DataItem %>' />
                                    <asp:ImageButton ID="RenameCategory" runat="server" ToolTip="Edit Category" ImageUrl="~/Controls/Images/edit.gif"
                                        CommandName="edit" />
                                </ItemTemplate>
                                <EditItemTemplate>
                                    <asp:Panel ID="ButtonGroupPanel" runat="server" DefaultButton="SaveCategory">
                                        <asp:TextBox ID="CategoryNameTextBox" runat="server" Text='<%# Container.DataItem %>' />
                                        <asp:ImageButton ID="SaveCategory" runat="server" ToolTip="Save Category" ImageUrl="~/Controls/Images/save.gif"
                                            CommandName="update" /></asp:Panel>
                                </EditItemTemplate>
                                <InsertItemTemplate>
                                    <asp:Panel ID="ButtonGroupPanel" runat="server" DefaultButton="AddCategory">
                                        <asp:TextBox ID="AddCategoryNameTextBox" runat="server" />
                                        <asp:Button ID="AddCategory" runat="server" Text="Add" CommandName="insert" />
                                    </asp:Panel>
                                </InsertItemTemplate>
                            </asp:ReorderList>
                            <asp:Label ID="Message" runat="server" CssClass="WarningText" /><asp:literal runat="server" text="<%$Resources:XWorks, ctrlTicketCategoryEditorDescription %>" />
                        </div>
                    </td>
                </tr>
            </tbody>
        </table>
</ContentTemplate>
</asp:UpdatePanel>
