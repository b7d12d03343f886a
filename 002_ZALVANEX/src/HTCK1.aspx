<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.HTCK1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>一括チェック終了</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="Label1" runat="server" Text="一括チェック処理が終了しました。" /><br />
<asp:CheckBox ID="チェック完了" runat="server" Text="チェック完了" />
<asp:Button ID="終了" runat="server" Text="終了" />
</form>
</body>
</html>
