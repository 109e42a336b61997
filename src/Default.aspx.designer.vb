Partial Public Class _Default

    Protected WithEvents ddlLayout As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents ddlIcon As Global.System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtTitle As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtMessage As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtCommandName As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents txtCommandArgument As Global.System.Web.UI.WebControls.TextBox
    Protected WithEvents btnShow As Global.System.Web.UI.WebControls.Button
    Protected WithEvents lblResult As Global.System.Web.UI.WebControls.Label
    Protected WithEvents popup As Global.GenericPopupMobile

End Class
