' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' Renders each pane's Header and Content with the css classes set; the SelectedIndex pane is open
' and a header click opens its pane in the browser. The open pane is posted back in a hidden field,
' so it stays open across postbacks.

Public Enum AutoSize
    None = 0
End Enum

Public Class Accordion
    Inherits WebControl
    Implements IPostBackDataHandler

    Private _panes As AccordionPaneCollection

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub

    Public Property SelectedIndex As Integer
    Public Property HeaderCssClass As String
    Public Property HeaderSelectedCssClass As String
    Public Property ContentCssClass As String
    ' With RequireOpenedPane False, a click on the open pane's header closes it.
    Public Property RequireOpenedPane As Boolean = True
    ' A header click only switches panes; links in the header are not followed.
    Public Property SuppressHeaderPostbacks As Boolean
    ' Accepted; panes switch at once, each as high as its content.
    Public Property FadeTransitions As Boolean
    Public Property FramesPerSecond As Integer
    Public Property TransitionDuration As Integer
    Public Property AutoSize As AutoSize

    Public ReadOnly Property Panes As AccordionPaneCollection
        Get
            If _panes Is Nothing Then _panes = New AccordionPaneCollection(Me)
            Return _panes
        End Get
    End Property

    Private ReadOnly Property PaneList As List(Of AccordionPane)
        Get
            Return Controls.OfType(Of AccordionPane)().ToList()
        End Get
    End Property

    Private Function HeaderClass(ByVal selected As Boolean) As String
        If selected AndAlso Not String.IsNullOrEmpty(HeaderSelectedCssClass) Then Return HeaderSelectedCssClass
        Return HeaderCssClass
    End Function

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        MyBase.OnPreRender(e)
        Dim ids As New List(Of String)
        For Each pane As AccordionPane In PaneList
            ids.Add("[" & Js(pane.HeaderContainer.ClientID) & "," & Js(pane.ContentContainer.ClientID) & "]")
        Next
        Dim script As String = "(function(){var f=document.getElementById(" & Js(ClientID & "_SelectedIndex") & ");" &
            "var ids=[" & String.Join(",", ids) & "],hc=" & Js(HeaderClass(False)) & ",hsc=" & Js(HeaderClass(True)) & ";" &
            "function select(i){for(var k=0;k<ids.length;k++){document.getElementById(ids[k][0]).className=(k===i?hsc:hc);" &
            "document.getElementById(ids[k][1]).style.display=(k===i?'':'none');}f.value=i;}" &
            "ids.forEach(function(p,i){document.getElementById(p[0]).onclick=function(){" &
            "select(i===+f.value&&!" & If(RequireOpenedPane, "true", "false") & "?-1:i);return " & If(SuppressHeaderPostbacks, "false", "true") & ";};});})();"
        ScriptManager.RegisterStartupScript(Me, GetType(Accordion), ClientID, script, True)
    End Sub

    Protected Overrides Sub RenderContents(ByVal writer As HtmlTextWriter)
        writer.AddAttribute(HtmlTextWriterAttribute.Type, "hidden")
        writer.AddAttribute(HtmlTextWriterAttribute.Id, ClientID & "_SelectedIndex")
        writer.AddAttribute(HtmlTextWriterAttribute.Name, UniqueID)
        writer.AddAttribute(HtmlTextWriterAttribute.Value, SelectedIndex.ToString(CultureInfo.InvariantCulture))
        writer.RenderBeginTag(HtmlTextWriterTag.Input)
        writer.RenderEndTag()
        Dim index As Integer = 0
        For Each pane As AccordionPane In PaneList
            pane.HeaderContainer.CssClass = HeaderClass(index = SelectedIndex)
            pane.ContentContainer.CssClass = ContentCssClass
            If index = SelectedIndex Then
                pane.ContentContainer.Style.Remove(HtmlTextWriterStyle.Display)
            Else
                pane.ContentContainer.Style(HtmlTextWriterStyle.Display) = "none"
            End If
            pane.RenderControl(writer)
            index += 1
        Next
    End Sub

    Private Function LoadPostData(ByVal postDataKey As String, ByVal postCollection As System.Collections.Specialized.NameValueCollection) As Boolean Implements IPostBackDataHandler.LoadPostData
        Dim posted As Integer
        If Integer.TryParse(postCollection(postDataKey), NumberStyles.Integer, CultureInfo.InvariantCulture, posted) Then SelectedIndex = posted
        Return False
    End Function

    Private Sub RaisePostDataChangedEvent() Implements IPostBackDataHandler.RaisePostDataChangedEvent
    End Sub

    Private Shared Function Js(ByVal value As String) As String
        Return HttpUtility.JavaScriptStringEncode(value, True)
    End Function
End Class

Public Class AccordionPane
    Inherits WebControl

    Friend ReadOnly HeaderContainer As New Panel()
    Friend ReadOnly ContentContainer As New Panel()

    Public Sub New()
        MyBase.New(HtmlTextWriterTag.Div)
    End Sub

    Public Property Header As ITemplate
    Public Property Content As ITemplate

    ' The templates are built at Init, so the controls in them take part in view state and postback.
    Protected Overrides Sub OnInit(ByVal e As EventArgs)
        MyBase.OnInit(e)
        EnsureChildControls()
    End Sub

    Protected Overrides Sub CreateChildControls()
        HeaderContainer.ID = ID & "_header"
        ContentContainer.ID = ID & "_content"
        If Header IsNot Nothing Then Header.InstantiateIn(HeaderContainer)
        If Content IsNot Nothing Then Content.InstantiateIn(ContentContainer)
        Controls.Add(HeaderContainer)
        Controls.Add(ContentContainer)
    End Sub
End Class

Public Class AccordionPaneCollection
    Private ReadOnly _owner As Accordion

    Friend Sub New(ByVal owner As Accordion)
        _owner = owner
    End Sub

    Public Sub Add(ByVal pane As AccordionPane)
        _owner.Controls.Add(pane)
    End Sub
End Class
