<%@ Control Language="vb" AutoEventWireup="false" Inherits="TicketDesk.Controls.ChangeOwnedByPopup" %>
<asp:ScriptManagerProxy ID="ScriptManagerProxy1" runat="server" />
    <asp:ImageButton ID="ShowChangeOwnedByButton" runat="server" 
            ImageUrl="~/Controls/Images/edit.gif" CausesValidation="false" 
            OnClick="ShowChangeOwnedByButton_Click" Text="..." />
<asp:Button ID="HiddenShowChangeOwnedByButton" runat="server" CausesValidation="false" 
    Text="ChangeOwnedBy" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="ChangeOwnedByModalPopupExtender" runat="server" 
    TargetControlID="HiddenShowChangeOwnedByButton" PopupControlID="ChangeOwnedByPanel" 
    BackgroundCssClass="ModalBackground" CancelControlID="CancelChangeOwnedByButton" 
    DropShadow="True" PopupDragHandleControlID="ChangeOwnedByPanelHandle" 
    BehaviorID="changeOwnedByBH">
</ajaxToolkit:ModalPopupExtender>
<asp:Panel ID="ChangeOwnedByPanel" runat="server" CssClass="ModalPopup" 
    Style="display: none;">
    <div style="border: solid 1px #A0A0A0;">
        <asp:Panel ID="ChangeOwnedByPanelHandle" runat="server" 
            Style="cursor: move; border-bottom: solid 1px #A0A0A0;">
            <div class="ModalPopupHandle">
                Change owner of the ticket:
            </div>
        </asp:Panel>
        <div style="padding:5px;">
           
           <br />
            <asp:DropDownList ID="ChangeOwnedByDropDownList" runat="server" Width="200px" 
                ValidationGroup="ChangeOwnedByPopup" AppendDataBoundItems="True">
            </asp:DropDownList>
            <asp:CompareValidator ID="CompareValidator3" runat="server" Operator="NotEqual" 
                    ValueToCompare="-" ControlToValidate="ChangeOwnedByDropDownList" 
                        Display="Dynamic" ErrorMessage="Please select a valid user for this ticket."
                ValidationGroup="ChangeOwnedByPopup">*</asp:CompareValidator>
            <ajaxToolkit:ListSearchExtender ID="ListSearchExtender1" runat="server" 
                PromptCssClass="ListSearch" TargetControlID="ChangeOwnedByDropDownList">
            </ajaxToolkit:ListSearchExtender>
            <br /><br />
            Comments (optional):<br />
            <asp:TextBox ID="CommentsTextBox" runat="server" TextMode="MultiLine" Rows="5" 
                Width="100%" ValidationGroup="ChangeOwnedByPopup"></asp:TextBox> 
            <br />
            <asp:Button ID="ChangeOwnedByButton" runat="server" 
                OnClick="ChangeOwnedByButton_Click" Text="Change Owner" 
                ValidationGroup="ChangeOwnedByPopup" />
            <asp:Button ID="CancelChangeOwnedByButton" runat="server" 
                Text="Nevermind" CausesValidation="false" ValidationGroup="ChangeOwnedByPopup" />
        </div>
    </div>
</asp:Panel>
