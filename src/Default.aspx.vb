''' <summary>
''' The start page: opens the popup with the chosen layout, icon and texts, and shows its answer.
''' </summary>
Partial Public Class _Default
    Inherits System.Web.UI.Page

    Protected Sub btnShow_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnShow.Click
        popup.ShowPopup(CType([Enum].Parse(GetType(GenericPopupMobile.PopUpButton), ddlLayout.SelectedValue), GenericPopupMobile.PopUpButton),
                        CType([Enum].Parse(GetType(GenericPopupMobile.PopUpIcon), ddlIcon.SelectedValue), GenericPopupMobile.PopUpIcon),
                        txtTitle.Text, txtMessage.Text, txtCommandName.Text, txtCommandArgument.Text)
    End Sub

    Protected Sub popup_PopUpComplete(ByVal sender As Object, ByVal e As PopUpCompleteEventArgs) Handles popup.PopUpComplete
        lblResult.Text = Server.HtmlEncode(String.Format("{0}, {1}, {2}", e.CommandName, e.CommandArgument, e.Result))
    End Sub

End Class
