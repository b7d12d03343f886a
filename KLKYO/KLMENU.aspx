<%@ Page AutoEventWireup="false" Inherits="KLKYO.KLMENU" %>
<!DOCTYPE html>
<html>
<head><meta charset="utf-8" /><title>メニュー</title></head>
<body>
<form id="form1" runat="server">
<h1>メニュー</h1>
<p><asp:Label ID="USERINFO" runat="server" /></p>
<asp:Literal ID="MENUS" runat="server" />
<p><a href="login.aspx">ログイン画面へ</a></p>
</form>
</body>
</html>
