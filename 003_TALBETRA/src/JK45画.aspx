<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JK45画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JK45画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="J0002" runat="server" />
<asp:TextBox ID="J0003" runat="server" />
<asp:TextBox ID="J0004" runat="server" />
<asp:TextBox ID="J0153" runat="server" />
<asp:TextBox ID="J0154" runat="server" />
<asp:TextBox ID="J0151" runat="server" />
<asp:TextBox ID="J0152" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:TextBox ID="J0013" runat="server" />
<asp:TextBox ID="J0014" runat="server" />
<asp:TextBox ID="J0021" runat="server" />
<asp:TextBox ID="J0022" runat="server" />
<asp:TextBox ID="J0023" runat="server" />
<asp:TextBox ID="J0024" runat="server" />
<asp:TextBox ID="J0031" runat="server" />
<asp:TextBox ID="J0032" runat="server" />
<asp:TextBox ID="J0033" runat="server" />
<asp:TextBox ID="J0034" runat="server" />
<asp:TextBox ID="J0041" runat="server" />
<asp:TextBox ID="J0042" runat="server" />
<asp:TextBox ID="J0043" runat="server" />
<asp:TextBox ID="J0044" runat="server" />
<asp:TextBox ID="J0081" runat="server" />
<asp:TextBox ID="J0082" runat="server" />
<asp:TextBox ID="J0083" runat="server" />
<asp:TextBox ID="J0084" runat="server" />
<asp:TextBox ID="J0091" runat="server" />
<asp:TextBox ID="J0092" runat="server" />
<asp:TextBox ID="J0093" runat="server" />
<asp:TextBox ID="J0094" runat="server" />
<asp:TextBox ID="J0101" runat="server" />
<asp:TextBox ID="J0102" runat="server" />
<asp:TextBox ID="J0103" runat="server" />
<asp:TextBox ID="J0104" runat="server" />
<asp:TextBox ID="J0111" runat="server" />
<asp:TextBox ID="J0112" runat="server" />
<asp:TextBox ID="J0113" runat="server" />
<asp:TextBox ID="J0114" runat="server" />
<asp:TextBox ID="J0121" runat="server" />
<asp:TextBox ID="J0122" runat="server" />
<asp:TextBox ID="J0123" runat="server" />
<asp:TextBox ID="J0124" runat="server" />
<asp:TextBox ID="J0131" runat="server" />
<asp:TextBox ID="J0132" runat="server" />
<asp:TextBox ID="J0133" runat="server" />
<asp:TextBox ID="J0134" runat="server" />
<asp:TextBox ID="J0181" runat="server" />
<asp:TextBox ID="J0182" runat="server" />
<asp:TextBox ID="J0183" runat="server" />
<asp:TextBox ID="J0184" runat="server" />
<asp:TextBox ID="J0191" runat="server" />
<asp:TextBox ID="J0192" runat="server" />
<asp:TextBox ID="J0193" runat="server" />
<asp:TextBox ID="J0194" runat="server" />
<asp:TextBox ID="J0201" runat="server" />
<asp:TextBox ID="J0202" runat="server" />
<asp:TextBox ID="J0203" runat="server" />
<asp:TextBox ID="J0204" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
