' Stand-in for AjaxControlToolkit's ModalPopupExtender, which no registry here serves; only the members that
' GenericPopupMobile uses. The panel named by PopupControlID renders hidden unless Show() was called in this
' request, and then as a modal popup over the page; in the browser a component registered under BehaviorID
' hides it again.
Namespace AjaxControlToolkit

    Public Class ModalPopupExtender
        Inherits Control

        Private shown As Boolean

        Public Property TargetControlID As String
        Public Property PopupControlID As String
        Public Property BehaviorID As String

        Public Sub Show()
            shown = True
        End Sub

        Protected Overrides Sub OnPreRender(ByVal e As EventArgs)
            MyBase.OnPreRender(e)
            ' The panel's style lives in its view state, so each request sets it anew.
            Dim popup As WebControl = CType(NamingContainer.FindControl(PopupControlID), WebControl)
            If shown Then
                popup.Style("display") = "block"
                popup.Style("position") = "fixed"
                popup.Style("left") = "50%"
                popup.Style("top") = "50%"
                popup.Style("transform") = "translate(-50%,-50%)"
                popup.Style("z-index") = "10001"
            Else
                popup.Style("display") = "none"
            End If
            ScriptManager.RegisterStartupScript(Me, GetType(ModalPopupExtender), ClientID, String.Format(
                "(function(){{var c=$find('{0}');if(c)c.dispose();c=new Sys.Component();c.set_id('{0}');" &
                "c.hide=function(){{$get('{1}').style.display='none';var b=$get('{2}');if(b)b.style.display='none';}};" &
                "Sys.Application.addComponent(c);}})();", BehaviorID, popup.ClientID, ClientID), True)
        End Sub

        ' The modal background that covers the page behind a shown popup.
        Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
            If shown Then
                writer.Write("<div id=""{0}"" style=""position:fixed;left:0;top:0;width:100%;height:100%;background:#000;opacity:.5;z-index:10000""></div>", ClientID)
            End If
        End Sub

    End Class

End Namespace
