' Stand-in for AjaxControlToolkit's CalendarExtender, which no package source here serves:
' a click on the PopupButtonID control opens the browser's own date picker and puts the
' chosen date, as yyyy-MM-dd, into the TargetControlID text box, with no postback.
Namespace AjaxControlToolkit
    Public Class CalendarExtender
        Inherits Control

        Public Property TargetControlID As String
        Public Property PopupButtonID As String

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            Dim button As ImageButton = NamingContainer.FindControl(PopupButtonID)
            Dim target As Control = NamingContainer.FindControl(TargetControlID)

            button.OnClientClick = "var t=document.getElementById('" & target.ClientID & "'),d=document.createElement('input');" &
                "d.type='date';d.value=t.value;d.style.cssText='position:absolute;opacity:0;width:0;height:0';" &
                "this.parentNode.insertBefore(d,this.nextSibling);d.onchange=function(){t.value=d.value;d.parentNode.removeChild(d)};" &
                "d.showPicker();return false;"
        End Sub
    End Class
End Namespace
