<%@ Control Language="vb" AutoEventWireup="false" Inherits="TicketDesk.Controls.ResolvePopup"
    CodeBehind="ResolvePopup.ascx.vb" %>
<asp:ScriptManagerProxy ID="ScriptManagerProxy1" runat="server" />

<asp:Button ID="ShowResolveButton" runat="server" CausesValidation="false" 
    Text="Resolve" />
<ajaxToolkit:ModalPopupExtender ID="ResolveModalPopupExtender" runat="server" 
    TargetControlID="ShowResolveButton" PopupControlID="ResolvePanel" 
    BackgroundCssClass="ModalBackground" CancelControlID="CancelResolveButton" 
    DropShadow="True" PopupDragHandleControlID="ResolvePanelHandle" 
    BehaviorID="resolveBH">
</ajaxToolkit:ModalPopupExtender>
<asp:Panel ID="ResolvePanel" runat="server" CssClass="ModalPopup" 
    Style="display: none;">
    <div style="border: solid 1px #A0A0A0;">
        <asp:Panel ID="ResolvePanelHandle" runat="server" 
            Style="cursor: move; border-bottom: solid 1px #A0A0A0;">
            <div class="ModalPopupHandle">
                Do you want to resolve this ticket?<br />
            </div>
        </asp:Panel>
        <div style="padding:5px;">
            <br />
            Comments (required): <asp:RequiredFieldValidator 
                ID="CommentsRequiredValidator" runat="server" Display="Dynamic" 
                ControlToValidate="CommentsTextBox" ValidationGroup="ResolvePopup" 
                Text="*" ErrorMessage="Comments are required" /><br />
            <asp:TextBox ID="CommentsTextBox" runat="server" ValidationGroup="ResolvePopup" 
                TextMode="MultiLine" Rows="5" Width="100%"></asp:TextBox>
            <br />
             <asp:Button ID="ResolveButton" runat="server" 
                OnClick="ResolveButton_Click" Text="Resolve Ticket" 
                ValidationGroup="ResolvePopup" />
            <asp:Button ID="CancelResolveButton" runat="server" 
                Text="Nevermind" CausesValidation="false" ValidationGroup="ResolvePopup" />
        </div>
    </div>
</asp:Panel>
