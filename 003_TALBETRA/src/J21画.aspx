<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J21画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J21画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:TextBox ID="J0013" runat="server" />
<asp:TextBox ID="J0014" runat="server" />
<asp:TextBox ID="J0016" runat="server" />
<asp:TextBox ID="J0081" runat="server" />
<asp:TextBox ID="J0082" runat="server" />
<asp:TextBox ID="J0083" runat="server" />
<asp:TextBox ID="J0084" runat="server" />
<asp:TextBox ID="J0086" runat="server" />
<asp:TextBox ID="J0031" runat="server" />
<asp:TextBox ID="J0032" runat="server" />
<asp:TextBox ID="J0033" runat="server" />
<asp:TextBox ID="J0034" runat="server" />
<asp:TextBox ID="J0036" runat="server" />
<asp:TextBox ID="J0041" runat="server" />
<asp:TextBox ID="J0042" runat="server" />
<asp:TextBox ID="J0043" runat="server" />
<asp:TextBox ID="J0044" runat="server" />
<asp:TextBox ID="J0046" runat="server" />
<asp:TextBox ID="J0051" runat="server" />
<asp:TextBox ID="J0052" runat="server" />
<asp:TextBox ID="J0053" runat="server" />
<asp:TextBox ID="J0054" runat="server" />
<asp:TextBox ID="J0056" runat="server" />
<asp:TextBox ID="J0061" runat="server" />
<asp:TextBox ID="J0062" runat="server" />
<asp:TextBox ID="J0063" runat="server" />
<asp:TextBox ID="J0064" runat="server" />
<asp:TextBox ID="J0066" runat="server" />
<asp:TextBox ID="J0071" runat="server" />
<asp:TextBox ID="J0072" runat="server" />
<asp:TextBox ID="J0073" runat="server" />
<asp:TextBox ID="J0074" runat="server" />
<asp:TextBox ID="J0076" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
