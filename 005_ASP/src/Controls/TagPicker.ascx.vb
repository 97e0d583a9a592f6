Namespace TicketDesk.Controls
    Public Class TagPicker
        Inherits UserControl

        Protected WithEvents ScriptManagerProxy1 As ScriptManagerProxy
        Protected WithEvents TagsTextBox As TextBox
        Protected WithEvents TagsPanel As UpdatePanel
        Protected WithEvents autoComplete1 As AjaxControlToolkit.AutoCompleteExtender

        ' The tags, separated by commas.
        Public Property TagList As String
            Get
                ' The text is returned exactly as typed; the commas are not split, trimmed or
                ' checked here, so the callers get the raw string.
                Return TagsTextBox.Text
            End Get
            Set(ByVal value As String)
                TagsTextBox.Text = value
            End Set
        End Property
    End Class
End Namespace
