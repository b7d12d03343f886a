<%@ Page AutoEventWireup="false" Inherits="TALBETRA.複数選択" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>複数保険者設定</title></head>
<body>
<form id="form1" runat="server">
<asp:CheckBoxList ID="HCDLIST" runat="server" />
<asp:Button ID="設定" runat="server" Text="設定" />
<asp:Button ID="戻る" runat="server" Text="戻る" />
</form>
</body>
</html>
