' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' The panel PopupControlID stays hidden until TargetControlID is clicked, then shows centred over a
' BackgroundCssClass backdrop; CancelControlID hides it again. Show() opens it when the page loads.

Public Class ModalPopupExtender
    Inherits ExtenderControlBase

    Private _show As Boolean

    Public Property PopupControlID As String
    Public Property BackgroundCssClass As String
    Public Property CancelControlID As String
    Public Property DropShadow As Boolean
    ' Accepted; the popup is not dragged.
    Public Property PopupDragHandleControlID As String

    ' Opens the popup when this response reaches the browser.
    Public Sub Show()
        _show = True
    End Sub

    Protected Overrides Function GetScript() As String
        Return "var t=document.getElementById(" & ClientIdOf(TargetControlID) & "),p=document.getElementById(" & ClientIdOf(PopupControlID) & ")," &
            "c=document.getElementById(" & ClientIdOf(CancelControlID) & ");" &
            "var b=document.getElementById(p.id+'_backgroundElement');" &
            "if(!b){b=document.createElement('div');b.id=p.id+'_backgroundElement';document.body.appendChild(b);}" &
            "b.className=" & Js(BackgroundCssClass) & ";" &
            "b.style.cssText='display:none;position:fixed;left:0;top:0;width:100%;height:100%;z-index:10000';" &
            "if(" & Js(DropShadow) & ")p.style.boxShadow='5px 5px 5px #808080';" &
            "function show(){b.style.display='block';p.style.display='block';p.style.position='fixed';p.style.zIndex='10001';" &
            "p.style.left=Math.max(0,(window.innerWidth-p.offsetWidth)/2)+'px';p.style.top=Math.max(0,(window.innerHeight-p.offsetHeight)/2)+'px';}" &
            "function hide(){b.style.display='none';p.style.display='none';}" &
            "t.onclick=function(){show();return false;};" &
            "if(c)c.onclick=function(){hide();return false;};" &
            If(_show, "show();", "")
    End Function
End Class
