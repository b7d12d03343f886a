<%@ Page AutoEventWireup="false" Inherits="KLKYO.login" %>
<!DOCTYPE html>
<html>
<head><meta charset="utf-8" /><title>ログイン</title></head>
<body>
<form id="form1" runat="server">
<h1>ログイン</h1>
<p><asp:Label ID="MSG" runat="server" ForeColor="Red" /></p>
<table>
<tr><td>ユーザーＩＤ</td><td><asp:TextBox ID="USERID" runat="server" /></td></tr>
<tr><td>都道府県番号</td><td><asp:TextBox ID="TCD" runat="server" /></td></tr>
<tr><td>保険者番号</td><td><asp:TextBox ID="HCD" runat="server" /> (0: 県)</td></tr>
<tr><td>年月</td><td><asp:TextBox ID="NENGETSU" runat="server" /> yyyy/MM/01</td></tr>
<tr><td>年度</td><td><asp:TextBox ID="NENDO" runat="server" /> yyyy/01/01</td></tr>
<tr><td>区分</td><td><asp:TextBox ID="DIV" runat="server" /></td></tr>
<tr><td>権限</td><td><asp:TextBox ID="GKEN" runat="server" /></td></tr>
<tr><td>保険者番号変更 (1: 可)</td><td><asp:TextBox ID="GGAP" runat="server" /></td></tr>
<tr><td>ＤＢ番号</td><td><asp:TextBox ID="DBNO" runat="server" /></td></tr>
<tr><td>オプション１</td><td><asp:TextBox ID="GOPT1" runat="server" /></td></tr>
<tr><td>オプション２</td><td><asp:TextBox ID="GOPT2" runat="server" /></td></tr>
<tr><td>gkis</td><td><asp:TextBox ID="GKIS" runat="server" /></td></tr>
<tr><td>オプション３ (1,2: ロック確認)</td><td><asp:TextBox ID="GOPT3" runat="server" /></td></tr>
</table>
<asp:Button ID="LOGIN" runat="server" Text="ログイン" />
</form>
</body>
</html>
