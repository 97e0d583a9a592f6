Namespace TicketDesk.Controls
    Public Class TagPicker
        Inherits System.Web.UI.UserControl

        Protected WithEvents ScriptManagerProxy1 As System.Web.UI.ScriptManagerProxy
        Protected WithEvents TagsTextBox As System.Web.UI.WebControls.TextBox
        Protected WithEvents TagsPanel As System.Web.UI.UpdatePanel
        Protected WithEvents autoComplete1 As AjaxControlToolkit.AutoCompleteExtender

        ' The tags, separated by commas.
        Public Property TagList As String
            Get
                Return TagsTextBox.Text
            End Get
            Set(ByVal value As String)
                TagsTextBox.Text = value
            End Set
        End Property
    End Class
End Namespace
