Namespace TicketDesk.Services
    ' The TagPicker's auto-complete service: the known tags that start with the typed text.
    <System.Web.Script.Services.ScriptService()>
    Public Class TagsAutoComplete
        Inherits System.Web.Services.WebService

        ''' <summary>
        ''' ScriptService on the class lets the browser call this method with JSON, which the
        ''' AutoCompleteExtender posts.
        ''' </summary>
        <System.Web.Services.WebMethod()>
        Public Function GetTagCompletionList(ByVal prefixText As String, ByVal count As Integer) As String()
            Using context As New Engine.Linq.TicketDataDataContext()
                ' The prefix is matched ignoring case, names that differ only in case become one,
                ' and the rest are sorted and cut to count. For example, prefix "net" over
                ' "Network", "network" and "NetApp" gives two names.
                Return context.TicketTags.Select(Function(t) t.TagName).Where(Function(n) n.StartsWith(prefixText, StringComparison.OrdinalIgnoreCase)) _
                    .Distinct(StringComparer.OrdinalIgnoreCase).OrderBy(Function(n) n).Take(count).ToArray()
            End Using
        End Function
    End Class
End Namespace
