<%@ Page AutoEventWireup="false" Inherits="TALBETRA.HCD選択" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>保険者選択</title></head>
<body>
<form id="form1" runat="server">
<asp:ListBox ID="HCDLIST" runat="server" Rows="20" />
<asp:Button ID="表示" runat="server" Text="エラー表示" />
<asp:Button ID="終了" runat="server" Text="終了" />
</form>
</body>
</html>
