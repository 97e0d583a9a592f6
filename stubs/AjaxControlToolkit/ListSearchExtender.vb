' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' Typing while the list TargetControlID has focus selects the first item that starts with what was
' typed; the typed text shows before the list in PromptCssClass and is forgotten when the list loses focus.

Public Class ListSearchExtender
    Inherits ExtenderControlBase

    Public Property PromptCssClass As String

    Protected Overrides Function GetScript() As String
        Return "var l=document.getElementById(" & ClientIdOf(TargetControlID) & ");" &
            "if(l.listSearch)return;l.listSearch=true;" &
            "var s='',pr=document.createElement('span');pr.className=" & Js(PromptCssClass) & ";pr.style.display='none';l.parentNode.insertBefore(pr,l);" &
            "function find(){pr.textContent=s;pr.style.display=s?'':'none';if(!s)return;var x=s.toLowerCase();" &
            "for(var i=0;i<l.options.length;i++){if(l.options[i].text.toLowerCase().indexOf(x)===0){l.selectedIndex=i;return;}}}" &
            "l.addEventListener('keydown',function(e){" &
            "if(e.key==='Backspace'){s=s.slice(0,-1);find();e.preventDefault();}" &
            "else if(e.key==='Escape'){s='';find();}" &
            "else if(e.key.length===1&&!e.ctrlKey&&!e.altKey&&!e.metaKey){s+=e.key;find();e.preventDefault();}});" &
            "l.addEventListener('blur',function(){s='';find();});"
    End Function
End Class
