' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' Clicking TargetControlID asks ConfirmText; No cancels the click.

Public Class ConfirmButtonExtender
    Inherits ExtenderControlBase

    Public Property ConfirmText As String

    Protected Overrides Function GetScript() As String
        Return "var t=document.getElementById(" & ClientIdOf(TargetControlID) & ");" &
            "if(t.confirmButton)return;t.confirmButton=true;var o=t.onclick;" &
            "t.onclick=function(e){if(!window.confirm(" & Js(ConfirmText) & "))return false;return o?o.call(this,e):true;};"
    End Function
End Class
