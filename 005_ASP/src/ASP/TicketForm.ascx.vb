Namespace ASP
    ''' <summary>
    ''' Builds the ticket form's children in code. Each builder method creates one control, stores
    ''' it in the field inherited from TicketDesk.Controls.TicketForm and returns it.
    ''' __BuildControlTree then adds the controls in a fixed order, and __Render__control1 depends
    ''' on that order because it reads them back by index.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()>
    Public Class controls_ticketform_ascx
        Inherits TicketDesk.Controls.TicketForm

        ''' <summary>
        ''' Shared across all instances. The constructor sets it to True the first time any instance
        ''' is created, and nothing else in this class reads it.
        ''' </summary>
        Private Shared __initialized As Boolean

        <DebuggerNonUserCode()>
        Public Sub New()
            ' Records the control's app-relative path, which the framework uses when it resolves
            ' "~/" paths for this control.
            MyBase.AppRelativeVirtualPath = "~/Controls/TicketForm.ascx"
            If Not __initialized Then
                __initialized = True
            End If
        End Sub

        ''' <summary>
        ''' Casts the request's profile to ProfileCommon. CType throws InvalidCastException if the
        ''' profile object is of another type.
        ''' </summary>
        Protected ReadOnly Property Profile As ProfileCommon
            Get
                Return CType(Me.Context.Profile, ProfileCommon)
            End Get
        End Property

        Protected ReadOnly Property ApplicationInstance As System.Web.HttpApplication
            Get
                Return Me.Context.ApplicationInstance
            End Get
        End Property

        <DebuggerNonUserCode()>
        Private Function __BuildControlScriptManager1() As ScriptManager
            ' Each builder assigns the new control to the inherited field before returning it, so
            ' the code-behind can use the control by name.
            Dim manager As New ScriptManager()
            ScriptManager1 = manager
            manager.TemplateControl = Me
            manager.ID = "ScriptManager1"
            Return manager
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitleRequiredValidator() As RequiredFieldValidator
            Dim validator As New RequiredFieldValidator()
            TitleRequiredValidator = validator
            validator.TemplateControl = Me
            ' The theme skin is applied before the properties below are set, so the values set
            ' here override the skin.
            validator.ApplyStyleSheetSkin(Me.Page)
            validator.ID = "TitleRequiredValidator"
            ' Names its target by ID, so TitleTextBox must have this ID and sit in the same naming
            ' container, which is this control.
            validator.ControlToValidate = "TitleTextBox"
            validator.ErrorMessage = "Please enter a title."
            validator.Text = "*"
            Return validator
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTitleTextBox() As TextBox
            Dim textBox As New TextBox()
            TitleTextBox = textBox
            textBox.TemplateControl = Me
            textBox.ApplyStyleSheetSkin(Me.Page)
            textBox.ID = "TitleTextBox"
            ' 100% of the table cell the render method places it in.
            textBox.Width = New Unit(100.0R, UnitType.Percentage)
            Return textBox
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTypeDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            TypeDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me.Page)
            dropDown.ID = "TypeDropDownList"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlCategoryDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            CategoryDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me.Page)
            dropDown.ID = "CategoryDropDownList"
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControl__control3() As ListItem
            ' A placeholder entry whose empty value stands for no priority chosen.
            Dim item As New ListItem()
            item.Text = "-"
            item.Value = ""
            Return item
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControl__control2(ByVal __ctrl As ListItemCollection)
            Dim item As ListItem = __BuildControl__control3()
            __ctrl.Add(item)
        End Sub

        <DebuggerNonUserCode()>
        Private Function __BuildControlPriorityDropDownList() As DropDownList
            Dim dropDown As New DropDownList()
            PriorityDropDownList = dropDown
            dropDown.TemplateControl = Me
            dropDown.ApplyStyleSheetSkin(Me.Page)
            dropDown.ID = "PriorityDropDownList"
            ' Keeps the "-" entry added below when the list is later data bound; without it,
            ' binding would replace the entry.
            dropDown.AppendDataBoundItems = True
            __BuildControl__control2(dropDown.Items)
            Return dropDown
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlDetailsEditor() As controls_editdetails_ascx
            Dim editDetails As New controls_editdetails_ascx()
            DetailsEditor = editDetails
            ' Connects the nested user control to the page so that it runs its own initialization
            ' and builds its own children.
            editDetails.InitializeAsUserControl(Me.Page)
            editDetails.ID = "DetailsEditor"
            Return editDetails
        End Function

        <DebuggerNonUserCode()>
        Private Function __BuildControlTagPickerControl() As controls_tagpicker_ascx
            Dim picker As New controls_tagpicker_ascx()
            TagPickerControl = picker
            picker.InitializeAsUserControl(Me.Page)
            picker.ID = "TagPickerControl"
            Return picker
        End Function

        <DebuggerNonUserCode()>
        Private Sub __BuildControlTree(ByVal __ctrl As controls_ticketform_ascx)
            ' Children are added as indexes 0 to 7. The render method reads them by these
            ' positions, so changing this order would put fields in the wrong table cells.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControlScriptManager1())
            parser.AddParsedSubObject(__BuildControlTitleRequiredValidator())
            parser.AddParsedSubObject(__BuildControlTitleTextBox())
            parser.AddParsedSubObject(__BuildControlTypeDropDownList())
            parser.AddParsedSubObject(__BuildControlCategoryDropDownList())
            parser.AddParsedSubObject(__BuildControlPriorityDropDownList())
            parser.AddParsedSubObject(__BuildControlDetailsEditor())
            parser.AddParsedSubObject(__BuildControlTagPickerControl())
            ' Replaces default child rendering with __Render__control1, which writes the
            ' surrounding table markup between the children.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __Render__control1))
        End Sub

        ''' <summary>
        ''' Writes the script manager (index 0) before the table. The "Title:" label, the validator
        ''' (1) and the textbox (2) share the first row. Type (3), category (4) and priority (5)
        ''' each take a row. The details editor (6) and the tag picker (7) span both columns.
        ''' </summary>
        Private Sub __Render__control1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "<table style=""width:100%;"">" & vbCrLf & "    <tr>" & vbCrLf & "        <td style=""white-space:nowrap;"">Title:")
            parameterContainer.Controls(1).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "        <td style=""width:100%;"">")
            parameterContainer.Controls(2).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "    <tr>" & vbCrLf & "        <td>Type:</td>" & vbCrLf & "        <td>")
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "    <tr>" & vbCrLf & "        <td>Category:</td>" & vbCrLf & "        <td>")
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "    <tr>" & vbCrLf & "        <td>Priority:</td>" & vbCrLf & "        <td>")
            parameterContainer.Controls(5).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "    <tr>" & vbCrLf & "        <td colspan=""2"">")
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "    <tr>" & vbCrLf & "        <td colspan=""2"">")
            parameterContainer.Controls(7).RenderControl(__w)
            __w.Write("</td>" & vbCrLf & "    </tr>" & vbCrLf & "</table>" & vbCrLf)
        End Sub

        <DebuggerNonUserCode()>
        Protected Overrides Sub FrameworkInitialize()
            ' The tree is built right after base initialization, so all children exist before
            ' later page events run.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
