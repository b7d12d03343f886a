<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GNERR様" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>チェック結果</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:ListBox ID="KBNLIST" runat="server" Rows="20" />
<asp:Button ID="詳細" runat="server" Text="詳細" />
<asp:Button ID="全エラー1" runat="server" Text="全エラー" />
<asp:Button ID="全エラー2" runat="server" Text="×エラー" />
<asp:Button ID="終了" runat="server" Text="終了" />
</form>
</body>
</html>
