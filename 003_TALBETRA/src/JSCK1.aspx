<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JSCK1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JSCK1</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label2" runat="server" />
<asp:CheckBox ID="チェック完了" runat="server" />
<asp:Button ID="終了" runat="server" Text="終了" />
</form>
</body>
</html>
