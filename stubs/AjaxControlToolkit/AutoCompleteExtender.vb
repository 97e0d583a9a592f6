' Stand-in for the AjaxControlToolkit (NuGet does not serve it), written from the site's callers.
' After MinimumPrefixLength characters typed in TargetControlID (the part after the last of
' DelimiterCharacters), asks ServicePath/ServiceMethod as ASP.NET AJAX script services take it (a JSON
' POST of prefixText and count, answered {"d": [...]}) and lists the answers under the box; picking
' one (click, or arrows and Enter) puts it in place of the typed part.

Public Class AutoCompleteExtender
    Inherits ExtenderControlBase

    Public Property ServicePath As String
    Public Property ServiceMethod As String
    Public Property MinimumPrefixLength As Integer = 3
    ' Milliseconds after the last key before the service is asked.
    Public Property CompletionInterval As Integer = 1000
    Public Property EnableCaching As Boolean = True
    Public Property CompletionSetCount As Integer = 10
    Public Property FirstRowSelected As Boolean
    Public Property DelimiterCharacters As String
    ' Accepted; the list shows and hides without animation.
    Public Property Animations As String

    Protected Overrides Function GetScript() As String
        Return "var t=document.getElementById(" & ClientIdOf(TargetControlID) & ");" &
            "if(t.autoComplete)return;t.autoComplete=true;" &
            "var url=" & Js(ResolveUrl(ServicePath) & "/" & ServiceMethod) & ",delims=" & Js(If(DelimiterCharacters, "")) & "," &
            "cache=" & If(EnableCaching, "{}", "null") & ",timer=null,sel=-1,items=[];" &
            "var list=document.createElement('ul');list.style.cssText='display:none;position:absolute;z-index:1000;margin:0;padding:0;list-style:none;background:#fff;border:1px solid #808080';" &
            "t.parentNode.insertBefore(list,t.nextSibling);" &
            "function parts(){var v=t.value,i=-1;for(var k=0;k<delims.length;k++)i=Math.max(i,v.lastIndexOf(delims.charAt(k)));" &
            "var last=v.substring(i+1),lead=last.match(/^\s*/)[0];return {before:v.substring(0,i+1)+lead,prefix:last.substring(lead.length)};}" &
            "function hide(){list.style.display='none';items=[];sel=-1;}" &
            "function mark(i){sel=i;for(var k=0;k<list.childNodes.length;k++)list.childNodes[k].style.background=(k===i?'#c0c0e0':'');}" &
            "function pick(i){t.value=parts().before+items[i];hide();}" &
            "function show(words){items=words||[];list.innerHTML='';if(!items.length){hide();return;}" &
            "items.forEach(function(w,i){var li=document.createElement('li');li.textContent=w;li.style.cssText='padding:1px 4px;cursor:pointer';" &
            "li.onmousedown=function(e){e.preventDefault();pick(i);};list.appendChild(li);});" &
            "list.style.display='block';mark(" & Js(FirstRowSelected) & "?0:-1);}" &
            "function ask(q){if(cache&&cache.hasOwnProperty(q)){show(cache[q]);return;}" &
            "var x=new XMLHttpRequest();x.open('POST',url,true);x.setRequestHeader('Content-Type','application/json; charset=utf-8');" &
            "x.onreadystatechange=function(){if(x.readyState!==4||x.status!==200)return;" &
            "var r=JSON.parse(x.responseText),w=(r&&r.d!==undefined)?r.d:r;if(cache)cache[q]=w;if(parts().prefix===q)show(w);};" &
            "x.send(JSON.stringify({prefixText:q,count:" & Js(CompletionSetCount) & "}));}" &
            "t.addEventListener('input',function(){clearTimeout(timer);var q=parts().prefix;" &
            "if(q.length<" & Js(MinimumPrefixLength) & "){hide();return;}timer=setTimeout(function(){ask(q);}," & Js(CompletionInterval) & ");});" &
            "t.addEventListener('keydown',function(e){if(!items.length)return;" &
            "if(e.key==='ArrowDown'){mark(Math.min(sel+1,items.length-1));e.preventDefault();}" &
            "else if(e.key==='ArrowUp'){mark(Math.max(sel-1,0));e.preventDefault();}" &
            "else if(e.key==='Enter'&&sel>=0){pick(sel);e.preventDefault();}" &
            "else if(e.key==='Escape'){hide();}});" &
            "t.addEventListener('blur',hide);"
    End Function
End Class
