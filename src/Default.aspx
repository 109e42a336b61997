<%@ Page Language="vb" AutoEventWireup="false" CodeBehind="Default.aspx.vb" Inherits="_Default" %>
<%@ Register Src="~/genericpopupmobile.ascx" TagPrefix="uc" TagName="GenericPopupMobile" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>GenericPopupMobile</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<p>
<asp:DropDownList ID="ddlLayout" runat="server">
<asp:ListItem>OK</asp:ListItem><asp:ListItem>OKCancel</asp:ListItem><asp:ListItem>YesNo</asp:ListItem><asp:ListItem>ConfirmCancel</asp:ListItem>
</asp:DropDownList>
<asp:DropDownList ID="ddlIcon" runat="server">
<asp:ListItem>QuestionShield</asp:ListItem><asp:ListItem>InfoShield</asp:ListItem><asp:ListItem>WarningShield</asp:ListItem>
<asp:ListItem>GoodShield</asp:ListItem><asp:ListItem>ErrorShield</asp:ListItem><asp:ListItem>DatabaseStatus</asp:ListItem>
</asp:DropDownList>
</p>
<p>Title <asp:TextBox ID="txtTitle" runat="server" /> Message <asp:TextBox ID="txtMessage" runat="server" /></p>
<p>Command <asp:TextBox ID="txtCommandName" runat="server" /> Argument <asp:TextBox ID="txtCommandArgument" runat="server" /></p>
<asp:Button ID="btnShow" runat="server" Text="Show" />
<asp:UpdatePanel ID="updResult" runat="server"><ContentTemplate>
<p><asp:Label ID="lblResult" runat="server" /></p>
</ContentTemplate></asp:UpdatePanel>
<uc:GenericPopupMobile ID="popup" runat="server" />
</form>
</body>
</html>
