' Shows a required multi-line details box. The tree holds a RequiredFieldValidator and the text
' box, and the render delegate writes a "Details:" caption, the validator's "*", a line break and
' then the box.
Imports System.Web.UI
Imports System.Web.UI.WebControls
Namespace ASP
	<System.Runtime.CompilerServices.CompilerGlobalScope()>
	Public Class controls_editdetails_ascx
		Inherits TicketDesk.Controls.EditDetails

		Private Shared __initialized As Boolean

		<System.Diagnostics.DebuggerNonUserCode()>
		Public Sub New()
			MyBase.AppRelativeVirtualPath = "~/Controls/EditDetails.ascx"
			If Not __initialized Then
				__initialized = True
			End If
		End Sub

		Protected ReadOnly Property Profile() As ProfileCommon
			Get
				Return DirectCast(Me.Context.Profile, ProfileCommon)
			End Get
		End Property

		Protected ReadOnly Property ApplicationInstance() As System.Web.HttpApplication
			Get
				Return Me.Context.ApplicationInstance
			End Get
		End Property

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControl__control2() As RequiredFieldValidator
			Dim validator As New RequiredFieldValidator()
			validator.ApplyStyleSheetSkin(Me.Page)
			validator.ErrorMessage = "Please include some details."
			validator.Text = "*"
			validator.ControlToValidate = "DetailsTextBox"
			Return validator
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Function __BuildControlDetailsTextBox() As TextBox
			Dim textBox As New TextBox()
			DetailsTextBox = textBox
			textBox.ApplyStyleSheetSkin(Me.Page)
			textBox.ID = "DetailsTextBox"
			textBox.TextMode = TextBoxMode.MultiLine
			textBox.Rows = 15
			DirectCast(textBox, IAttributeAccessor).SetAttribute("style", "width:100%")
			Return textBox
		End Function

		<System.Diagnostics.DebuggerNonUserCode()>
		Private Sub __BuildControlTree(ByVal __ctrl As controls_editdetails_ascx)
			Dim validator As RequiredFieldValidator = __BuildControl__control2()
			Dim parser As IParserAccessor = __ctrl
			parser.AddParsedSubObject(validator)
			Dim textBox As TextBox = __BuildControlDetailsTextBox()
			parser.AddParsedSubObject(textBox)
			__ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
		End Sub

		''' <summary>
		''' The caption and line break are written directly here, not held as child controls, so
		''' they exist only in this render method.
		''' </summary>
		Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
			__w.Write(vbCrLf & vbCrLf & "Details:")
			parameterContainer.Controls(0).RenderControl(__w)
			__w.Write("<br />" & vbCrLf)
			parameterContainer.Controls(1).RenderControl(__w)
			__w.Write(vbCrLf)
		End Sub

		<System.Diagnostics.DebuggerNonUserCode()>
		Protected Overrides Sub FrameworkInitialize()
			MyBase.FrameworkInitialize()
			__BuildControlTree(Me)
		End Sub
	End Class
End Namespace
