<%@ Control Language="VB" Inherits="TicketDesk.Controls.TicketList" %>

<div style="position: relative; float: right; margin-right:5px;">
    Items/page:<asp:DropDownList ID="PageSizeDropDownList" runat="server" TabIndex="1" AutoPostBack="True" OnLoad="PageSizeDropDownList_Load" OnSelectedIndexChanged="PageSizeDropDownList_SelectedIndexChanged">
        <asp:ListItem Text="10" Value="10" />
        <asp:ListItem Text="20" Value="20" />
        <asp:ListItem Text="30" Value="30" />
        <asp:ListItem Text="50" Value="50" />
        <asp:ListItem Text="100" Value="100" />
    </asp:DropDownList>
</div>
<div style="clear: both;">
    <asp:ListView ID="TicketListView" runat="server" OnSorted="TicketListView_Sorted">
        <AlternatingItemTemplate>
            <tr class="TicketListAltRow">
                <td>
                    <asp:Label ID="TicketIdLabel" runat="server" Text='<%# Eval("TicketId") %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="TypeLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Type"))) %>'></asp:Label>
                </td>
                <td style="white-space: normal;">
                    <asp:HyperLink ID="TitleLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Title"))) %>' NavigateUrl='<%# string.Format("~/ViewTicket.aspx?id={0}",Eval("TicketId")) %>'></asp:HyperLink>
                </td>
                <td>
                    <asp:Label ID="OwnerLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Eval("Owner"), String))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="AssignedToLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Eval("AssignedTo"),String))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CurrentStatusLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("CurrentStatus"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CategoryLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Category"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="PriorityLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Priority"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CreatedDateLabel" runat="server" Text='<%# DirectCast(Eval("CreatedDate"), DateTime).ToString("d") %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="LastUpdateDateLabel" runat="server" Text='<%# DirectCast(Eval("LastUpdateDate"), DateTime).ToString("d") %>'></asp:Label>
                </td>
            </tr>
        </AlternatingItemTemplate>
        <LayoutTemplate>
            <table runat="server" style="width: 100%; margin-top: 0px;" cellpadding="0" cellspacing="0">
                <tr>
                    <td>
                        <table id="itemPlaceholderContainer" class="TicketListTable" runat="server" border="0"
                            cellpadding="3">
                            <tr class="TicketListHeaderRow">
                                <th>
                                    <asp:LinkButton ID="TicketIdSortLink" runat="server" CssClass="SortLink" CommandName="Sort"
                                        CommandArgument="TicketId" Text="ID" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionTicketId" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="TypeSortLink" runat="server" CssClass="SortLink" CommandArgument="Type"
                                        CommandName="Sort" Text="Type" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionType" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th style="width: 100%; white-space: normal;">
                                    <asp:LinkButton ID="TitleSortLink" runat="server" CssClass="SortLink" CommandArgument="Title"
                                        CommandName="Sort" Text="Title" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionTitle" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="OwnerSortLink" runat="server" CssClass="SortLink" CommandArgument="Owner"
                                        CommandName="Sort" Text="Owner" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionOwner" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="AssignedToSortLink" runat="server" CssClass="SortLink" CommandArgument="AssignedTo"
                                        CommandName="Sort" Text="Assigned" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionAssignedTo" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="CurrentStatusSortLink" runat="server" CssClass="SortLink" CommandArgument="CurrentStatus"
                                        CommandName="Sort" Text="Status" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionCurrentStatus" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="CategorySortLink" runat="server" CssClass="SortLink" CommandArgument="Category"
                                        CommandName="Sort" Text="Category" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionCategory" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="PrioritySortLink" runat="server" CssClass="SortLink" CommandArgument="Priority"
                                        CommandName="Sort" Text="Priority" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionPriority" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="CreatedDateSortLink" runat="server" CssClass="SortLink" CommandArgument="CreatedDate"
                                        CommandName="Sort" Text="Created" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionCreatedDate" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                                <th>
                                    <asp:LinkButton ID="LastUpdateDateSortLink" runat="server" CssClass="SortLink" CommandArgument="LastUpdateDate"
                                        CommandName="Sort" Text="Updated" OnLoad="SortLinkLoading"></asp:LinkButton><asp:Label ID="SortDirectionLastUpdateDate" runat="server" CssClass="SortDirectionIndicator"></asp:Label>
                                </th>
                            </tr>
                            <tr id="itemPlaceholder" runat="server">
                            </tr>
                            <tr class="TicketListPagerRow">
                                <td colspan="10">
                                    <asp:DataPager ID="TicketListDataPager" runat="server" OnInit="TicketListDataPager_Load">
                                        <Fields>
                                            <asp:NextPreviousPagerField ButtonType="Link" ShowFirstPageButton="True" ShowNextPageButton="False"
                                                ShowPreviousPageButton="True" />
                                            <asp:NumericPagerField />
                                            <asp:NextPreviousPagerField ButtonType="Link" ShowLastPageButton="True" ShowNextPageButton="True"
                                                ShowPreviousPageButton="False" />
                                        </Fields>
                                    </asp:DataPager>
                                </td>
                            </tr>
                        </table>
                    </td>
                </tr>
            </table>
        </LayoutTemplate>
        <EmptyDataTemplate>
            <table style="width: 100%; background-color: #FFFFFF; margin-top: 20px;
                margin-bottom: 10px; border-collapse: collapse; border-color: #999999; border-style: solid;
                border-width: 1px;">
                <tr>
                    <td style="width: 100%; height: 75px; padding: 5px;">
                        No data was returned.
                    </td>
                </tr>
            </table>
        </EmptyDataTemplate>
        <ItemTemplate>
            <tr class="TicketListRow">
                <td>
                    <asp:Label ID="TicketIdLabel" runat="server" Text='<%# Eval("TicketId") %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="TypeLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Type"))) %>'></asp:Label>
                </td>
                <td style="white-space: normal;">
                    <asp:HyperLink ID="TitleLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Title"))) %>' NavigateUrl='<%# string.Format("~/ViewTicket.aspx?id={0}",Eval("TicketId")) %>'></asp:HyperLink>
                </td>
                <td>
                    <asp:Label ID="OwnerLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Eval("Owner"), String))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="AssignedToLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(TicketDesk.Engine.SecurityManager.GetUserDisplayName(DirectCast(Eval("AssignedTo"),String))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CurrentStatusLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("CurrentStatus"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CategoryLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Category"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="PriorityLabel" runat="server" Text='<%# HttpUtility.HtmlEncode(Convert.ToString(Eval("Priority"))) %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="CreatedDateLabel" runat="server" Text='<%# DirectCast(Eval("CreatedDate"), DateTime).ToString("d") %>'></asp:Label>
                </td>
                <td>
                    <asp:Label ID="LastUpdateDateLabel" runat="server" Text='<%# DirectCast(Eval("LastUpdateDate"), DateTime).ToString("d") %>'></asp:Label>
                </td>
            </tr>
        </ItemTemplate>
    </asp:ListView>
</div>
