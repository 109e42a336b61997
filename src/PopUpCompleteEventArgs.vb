''' <summary>
''' What GenericPopupMobile reports with PopUpComplete: the caller's command data and the button's result.
''' </summary>
Public Class PopUpCompleteEventArgs
    Inherits EventArgs

    Public Enum PopUpResult
        OK = 0
        Cancel = 1
        Yes = 2
        No = 3
        Confirm = 4
    End Enum

    Public Property CommandName As String
    Public Property CommandArgument As String
    Public Property Result As PopUpResult

End Class
