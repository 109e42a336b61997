' Shows a modal message popup with a title, message, icon and result buttons, then turns the
' clicked button back into a typed result event for the hosting page. ShowPopup lays out the
' buttons for the chosen layout, stores the caller's command name and argument in hidden fields,
' and opens the modal extender. On postback, RaisePopUpComplete reads those hidden fields and the
' clicked button's CommandArgument, parses that argument as the numeric result, and raises
' PopUpComplete. The hidden fields carry the caller's context across the round trip, so a result
' only means something after ShowPopup has run.
Imports System

Partial Public Class GenericPopupMobile
    Inherits System.Web.UI.UserControl

    ''' <summary>
    ''' ShowPopup lays out OK, OKCancel, YesNo and ConfirmCancel; for any other value the Select
    ''' matches nothing, so labels and buttons keep whatever the markup or an earlier call left,
    ''' though the popup still opens.
    ''' </summary>
    Public Enum PopUpButton
        OK = 0
        OKCancel = 1
        AbortRetryIgnore = 2
        YesNoCancel = 3
        YesNo = 4
        RetryCancel = 5
        ConfirmCancel = 6
    End Enum
    ''' <summary>
    ''' Each value is turned into an image path by GetPopUpIcon.
    ''' </summary>
    Public Enum PopUpIcon
        QuestionShield = 0
        InfoShield = 1
        WarningShield = 2
        GoodShield = 3
        ErrorShield = 4
        DatabaseStatus = 5
    End Enum
    ''' <summary>
    ''' Raised once for each button Command postback, carrying the caller's command name and
    ''' argument plus the parsed result.
    ''' </summary>
    Public Event PopUpComplete(ByVal sender As Object, ByVal e As PopUpCompleteEventArgs)

    ''' <summary>
    ''' commandName and commandArgument are never shown to the user; they travel back in the event
    ''' so a page with several popups can tell which request a click answers.
    ''' </summary>
    Public Sub ShowPopup(ByVal enumButton As PopUpButton, ByVal enumIcon As PopUpIcon, ByVal title As String, ByVal message As String, ByVal commandName As String, ByVal commandArgument As String)
        Dim popupWidth As Integer = 280

        ' The thank-you row is hidden on every call, and the browser-side clicks that an earlier
        ' popup set are put back to the markup's.
        trThankYou.Visible = False
        btnResult1.OnClientClick = String.Empty
        ' Returning false after the client-side hide keeps the close button from posting back, so
        ' closing raises no event unless a layout below replaces this.
        btnCloseWindow.OnClientClick = "$find('mdlPopUpImSure').hide(); return false;"
        ' Hidden fields keep these values in the form, so they come back on the postback from a
        ' button click.
        hdnCommandName.Value = commandName
        hdnCommandArgument.Value = commandArgument

        Select Case enumButton
            Case PopUpButton.OK
                lblPopupTitle.Text = title
                lblPopupBodyTitle.Text = message
                imgPopUp.ImageUrl = GetPopUpIcon(enumIcon)
                pnlAreYouSure.Width = popupWidth
                trPopUpRow1.Visible = True
                lblPopupBodyTitle.Visible = True
                lblPopupBodyTitle.CssClass = String.Empty
                btnResult1.Visible = True
                btnResult1.ToolTip = "OK"
                btnResult1.Text = "OK"
                ' With no commandName, OK only hides the popup in the browser and no event is
                ' raised; with one, both OK and the close button post back with result OK, so
                ' closing counts as OK.
                If String.IsNullOrEmpty(commandName) Then
                    btnResult1.OnClientClick = "$find('mdlPopUpImSure').hide(); return false;"
                Else
                    btnResult1.CommandName = "OK"
                    ' ToString("D") writes the enum's numeric value rather than its name, which is
                    ' the form RaisePopUpComplete reads with Integer.Parse.
                    btnResult1.CommandArgument = PopUpCompleteEventArgs.PopUpResult.OK.ToString("D")
                    btnCloseWindow.OnClientClick = String.Empty
                    btnCloseWindow.CommandName = "OK"
                    btnCloseWindow.CommandArgument = PopUpCompleteEventArgs.PopUpResult.OK.ToString("D")
                End If
                btnResult2.Visible = False
                btnResult3.Visible = False
                tdImagePopuUp.Visible = True
                imgPopUp.ToolTip = String.Empty
            ' In this and the later two layouts the close button keeps the client-side hide set at
            ' the top, so closing with it raises no event.
            Case PopUpButton.OKCancel
                lblPopupTitle.Text = title
                lblPopupBodyTitle.Text = message
                imgPopUp.ImageUrl = GetPopUpIcon(enumIcon)
                pnlAreYouSure.Width = popupWidth
                trPopUpRow1.Visible = True
                lblPopupBodyTitle.Visible = True
                lblPopupBodyTitle.CssClass = String.Empty
                btnResult1.Visible = True
                btnResult1.Text = "OK"
                btnResult1.ToolTip = "Click here to continue"
                btnResult1.CommandName = "OK"
                btnResult1.CommandArgument = PopUpCompleteEventArgs.PopUpResult.OK.ToString("D")
                btnResult2.Visible = True
                btnResult2.Text = "Cancel"
                btnResult2.ToolTip = "Click here to cancel"
                btnResult2.CommandName = "Cancel"
                btnResult2.CommandArgument = PopUpCompleteEventArgs.PopUpResult.Cancel.ToString("D")
                btnResult3.Visible = False
                tdImagePopuUp.Visible = True
                imgPopUp.ToolTip = String.Empty
            Case PopUpButton.YesNo
                lblPopupTitle.Text = title
                lblPopupBodyTitle.Text = message
                imgPopUp.ImageUrl = GetPopUpIcon(enumIcon)
                pnlAreYouSure.Width = popupWidth
                trPopUpRow1.Visible = True
                lblPopupBodyTitle.Visible = True
                lblPopupBodyTitle.CssClass = String.Empty
                btnResult1.Visible = True
                btnResult1.Text = "Yes"
                btnResult1.ToolTip = "Click here to continue"
                btnResult1.CommandName = "Yes"
                btnResult1.CommandArgument = PopUpCompleteEventArgs.PopUpResult.Yes.ToString("D")
                btnResult2.Visible = True
                btnResult2.Text = "No"
                btnResult2.ToolTip = "Click here to cancel"
                btnResult2.CommandName = "No"
                btnResult2.CommandArgument = PopUpCompleteEventArgs.PopUpResult.No.ToString("D")
                btnResult3.Visible = False
                tdImagePopuUp.Visible = True
                imgPopUp.ToolTip = String.Empty
            Case PopUpButton.ConfirmCancel
                lblPopupTitle.Text = title
                lblPopupBodyTitle.Text = message
                imgPopUp.ImageUrl = GetPopUpIcon(enumIcon)
                pnlAreYouSure.Width = popupWidth
                trPopUpRow1.Visible = True
                lblPopupBodyTitle.Visible = True
                lblPopupBodyTitle.CssClass = String.Empty
                btnResult1.Visible = True
                btnResult1.Text = "Confirm"
                btnResult1.ToolTip = "Click here to confirm"
                btnResult1.CommandName = "Confirm"
                btnResult1.CommandArgument = PopUpCompleteEventArgs.PopUpResult.Confirm.ToString("D")
                btnResult2.Visible = True
                btnResult2.Text = "Cancel"
                btnResult2.ToolTip = "Click here to cancel"
                btnResult2.CommandName = "Cancel"
                btnResult2.CommandArgument = PopUpCompleteEventArgs.PopUpResult.Cancel.ToString("D")
                btnResult3.Visible = False
                tdImagePopuUp.Visible = True
                imgPopUp.ToolTip = String.Empty
        End Select

        ' Show asks the modal extender to open the panel when the page renders in the browser.
        extImSurePopUp.Show()
        tblPopUpTable.Visible = True

    End Sub
    ''' <summary>
    ''' Every button posts back here, so each CommandArgument must be an integer string;
    ''' Integer.Parse throws FormatException on anything else, including an empty argument.
    ''' </summary>
    Protected Sub RaisePopUpComplete(ByVal sender As Object, ByVal e As System.Web.UI.WebControls.CommandEventArgs) Handles btnCloseWindow.Command, btnResult1.Command, btnResult2.Command, btnResult3.Command
        Dim e2 As New PopUpCompleteEventArgs
        ' These values come from the last ShowPopup call, not from the clicked button.
        e2.CommandName = hdnCommandName.Value
        e2.CommandArgument = hdnCommandArgument.Value
        ' The number is cast without a range check, so a value outside PopUpResult still reaches
        ' handlers as that number.
        e2.Result = CType(Integer.Parse(CStr(e.CommandArgument)), PopUpCompleteEventArgs.PopUpResult)

        RaiseEvent PopUpComplete(Me, e2)

    End Sub
    ''' <summary>
    ''' Returns an app-relative path, which the Image control resolves against the site root.
    ''' </summary>
    Private Function GetPopUpIcon(ByVal enumIcon As PopUpIcon) As String
        Dim returnPath As String

        Select Case enumIcon
            Case PopUpIcon.QuestionShield
                returnPath = "~/Images/Question-Shield.png"
            Case PopUpIcon.InfoShield
                returnPath = "~/Images/Info-Shield.png"
            Case PopUpIcon.WarningShield
                returnPath = "~/Images/Warning-Shield.png"
            Case PopUpIcon.GoodShield
                returnPath = "~/Images/Good-Shield.png"
            Case PopUpIcon.ErrorShield
                returnPath = "~/Images/Error-Shield.png"
            Case PopUpIcon.DatabaseStatus
                returnPath = "~/Images/db_status.png"
            ' Values outside the enum, for example CType(9, PopUpIcon), fall back to the info
            ' image.
            Case Else
                returnPath = "~/Images/Info-Shield.png"
        End Select

        Return returnPath
    End Function

End Class
