<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.月報メモ" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>月報メモ</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:TextBox ID="年月" runat="server" />
<asp:Label ID="Label2" runat="server" />
<asp:TextBox ID="MOJI" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
