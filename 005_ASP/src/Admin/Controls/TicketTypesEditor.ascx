<%@ Control Language="VB" AutoEventWireup="false" CodeBehind="TicketTypesEditor.ascx.vb"
    Inherits="TicketDesk.Admin.Controls.TicketTypesEditor" %>
        <asp:ScriptManagerProxy ID="TicketTypesEditorScriptManagerProxy" runat="server" />
<asp:UpdatePanel ID="TicketTypesEditorUpdatePanel" runat="server">
    <ContentTemplate>
        <table>
            <tbody>
                <tr>
                    <td>
                        <div class="reorderList" style="width: 100%;">
                            <asp:ReorderList ID="TicketTypesOrderList" runat="server" AllowReorder="true" LayoutType="Table"
                                CallbackCssStyle="reorderListCallbackStyle" ItemInsertLocation="Beginning" 
                                ShowInsertItem="True" DragHandleAlignment="Left" PostBackOnReorder="True"
                                OnItemReorder="TicketTypesOrderList_ItemReorder" OnInsertCommand="TicketTypesOrderList_InsertCommand"
                                OnUpdateCommand="TicketTypesOrderList_UpdateCommand">
                                <DragHandleTemplate>
                                    <div class="DragHandle">
                                        &nbsp;</div>
                                </DragHandleTemplate>
                                <ItemTemplate>
                                    <asp:Label ID="TypeName" runat="server" Text='<%# Container.DataItem %>' />
                                    <asp:ImageButton ID="RenameType" runat="server" ToolTip="Edit Type" ImageUrl="~/Controls/Images/edit.gif"
                                        CommandName="edit" />
                                </ItemTemplate>
                                <EditItemTemplate>
                                    <asp:Panel ID="ButtonGroupPanel" runat="server" DefaultButton="SaveType">
                                        <asp:TextBox ID="TypeNameTextBox" runat="server" Text='<%# Container.DataItem %>' />
                                        <asp:ImageButton ID="SaveType" runat="server" ToolTip="Save Type" ImageUrl="~/Controls/Images/save.gif"
                                            CommandName="update" /></asp:Panel>
                                </EditItemTemplate>
                                <InsertItemTemplate>
                                    <asp:Panel ID="ButtonGroupPanel" runat="server" DefaultButton="AddType">
                                        <asp:TextBox ID="AddTypeNameTextBox" runat="server" />
                                        <asp:Button ID="AddType" runat="server" Text="Add" CommandName="insert" /></asp:Panel>
                                </InsertItemTemplate>
                            </asp:ReorderList>
                            <asp:Label ID="Message" runat="server" CssClass="WarningText" /><asp:literal runat="server" text="<%$Resources:XWorks, ctrlTicketTypeEditorDescription %>" />
                        </div>
                    </td>
                </tr>
            </tbody>
        </table>
    </ContentTemplate>
</asp:UpdatePanel>
