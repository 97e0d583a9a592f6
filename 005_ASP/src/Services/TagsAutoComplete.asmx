<%@ WebService Class="TicketDesk.Services.TagsAutoComplete" %>
