Namespace TicketDesk.Controls
    Public Class EditDetails
        Inherits UserControl

        Protected WithEvents DetailsTextBox As TextBox

        ''' <summary>
        ''' The property reads and writes the text box itself, so a value set once is carried
        ''' through postbacks by the text box.
        ''' </summary>
        Public Property Details As String
            Get
                Return DetailsTextBox.Text
            End Get
            Set(ByVal value As String)
                DetailsTextBox.Text = value
            End Set
        End Property
    End Class
End Namespace
