<%@ Control Language="vb" AutoEventWireup="false" Inherits="TicketDesk.Controls.ReOpenPopup" %>
<asp:ScriptManagerProxy ID="ScriptManagerProxy1" runat="server" />

<asp:Button ID="ShowReOpenButton" runat="server" CausesValidation="false" 
    Text="Re-Open" />
<ajaxToolkit:ModalPopupExtender ID="ReOpenModalPopupExtender" runat="server" 
    TargetControlID="ShowReOpenButton" PopupControlID="ReOpenPanel" 
    BackgroundCssClass="ModalBackground" CancelControlID="CancelReOpenButton" 
    DropShadow="True" PopupDragHandleControlID="ReOpenPanelHandle" 
    BehaviorID="reOpenBH">
</ajaxToolkit:ModalPopupExtender>
<asp:Panel ID="ReOpenPanel" runat="server" CssClass="ModalPopup" 
    Style="display: none;">
    <div style="border: solid 1px #A0A0A0;">
        <asp:Panel ID="ReOpenPanelHandle" runat="server" 
            Style="cursor: move; border-bottom: solid 1px #A0A0A0;">
            <div class="ModalPopupHandle">
                Do you want to re-open this ticket?<br />
                
            </div>
        </asp:Panel>
        <div style="padding:5px;">
           
           
            <br />
            Comments (required): <asp:RequiredFieldValidator 
                ID="CommentsRequiredValidator" runat="server" Display="Dynamic" 
                ControlToValidate="CommentsTextBox" ValidationGroup="ReOpenPopup" 
                Text="*" ErrorMessage="Comments are required" /><br />
            <asp:TextBox ID="CommentsTextBox" runat="server" ValidationGroup="ReOpenPopup" 
                TextMode="MultiLine" Rows="5" Width="100%"></asp:TextBox>
            <br />
             <asp:Button ID="ReOpenButton" runat="server" 
                OnClick="ReOpenButton_Click" Text="Re-Open Ticket" 
                ValidationGroup="ReOpenPopup" />
            <asp:Button ID="CancelReOpenButton" runat="server" 
                Text="Nevermind" CausesValidation="false" ValidationGroup="ReOpenPopup" />
        </div>
    </div>
</asp:Panel>
