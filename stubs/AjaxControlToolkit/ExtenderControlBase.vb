' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' The extenders' common base: an ExtenderControl (it needs the page's ScriptManager) whose work in
' the browser is a plain inline script registered at PreRender.

Public MustInherit Class ExtenderControlBase
    Inherits ExtenderControl

    ' Accepted; no client script looks the behaviour up by this name.
    Public Property BehaviorID As String

    Protected Overrides Function GetScriptDescriptors(ByVal targetControl As Control) As IEnumerable(Of ScriptDescriptor)
        Return New ScriptDescriptor() {}
    End Function

    Protected Overrides Function GetScriptReferences() As IEnumerable(Of ScriptReference)
        Return New ScriptReference() {}
    End Function

    Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
        ' Checks TargetControlID and the ScriptManager.
        MyBase.OnPreRender(e)
        ScriptManager.RegisterStartupScript(Me, GetType(ExtenderControlBase), ClientID, "(function(){" & GetScript() & "})();", True)
    End Sub

    ' The script's body; it runs once the page (or the update panel holding the extender) is loaded.
    Protected MustOverride Function GetScript() As String

    ' The client id of a control named by id beside the extender, as a JavaScript string (null if none).
    Protected Function ClientIdOf(ByVal id As String) As String
        If String.IsNullOrEmpty(id) Then Return "null"
        Dim found As Control = FindControl(id)
        If found Is Nothing Then Throw New InvalidOperationException("The control '" & id & "' named by '" & Me.ID & "' could not be found.")
        Return Js(found.ClientID)
    End Function

    Protected Shared Function Js(ByVal value As String) As String
        Return HttpUtility.JavaScriptStringEncode(value, True)
    End Function

    Protected Shared Function Js(ByVal value As Boolean) As String
        Return If(value, "true", "false")
    End Function

    Protected Shared Function Js(ByVal value As Integer) As String
        Return value.ToString(CultureInfo.InvariantCulture)
    End Function
End Class
