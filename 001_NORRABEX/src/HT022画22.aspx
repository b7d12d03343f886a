<%@ Page AutoEventWireup="false" Inherits="NORRABEX.HT022画22" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>HT022画22</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="年月範囲1" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="H091" runat="server" />
<asp:TextBox ID="H092" runat="server" />
<asp:TextBox ID="H094" runat="server" />
<asp:TextBox ID="H095" runat="server" />
<asp:TextBox ID="H1061" runat="server" />
<asp:TextBox ID="H096" runat="server" />
<asp:TextBox ID="H1062" runat="server" />
<asp:TextBox ID="H098" runat="server" />
<asp:TextBox ID="H1063" runat="server" />
<asp:TextBox ID="H111" runat="server" />
<asp:TextBox ID="H112" runat="server" />
<asp:TextBox ID="H114" runat="server" />
<asp:TextBox ID="H115" runat="server" />
<asp:TextBox ID="H1071" runat="server" />
<asp:TextBox ID="H116" runat="server" />
<asp:TextBox ID="H1072" runat="server" />
<asp:TextBox ID="H118" runat="server" />
<asp:TextBox ID="H1073" runat="server" />
<asp:TextBox ID="H1081" runat="server" />
<asp:TextBox ID="H1082" runat="server" />
<asp:TextBox ID="H1083" runat="server" />
<asp:TextBox ID="H1084" runat="server" />
<asp:TextBox ID="H1085" runat="server" />
<asp:TextBox ID="H1086" runat="server" />
<asp:TextBox ID="H1087" runat="server" />
<asp:TextBox ID="H1088" runat="server" />
<asp:TextBox ID="H1091" runat="server" />
<asp:TextBox ID="H1092" runat="server" />
<asp:TextBox ID="H1093" runat="server" />
<asp:TextBox ID="H1094" runat="server" />
<asp:TextBox ID="H1095" runat="server" />
<asp:TextBox ID="H1096" runat="server" />
<asp:TextBox ID="H1097" runat="server" />
<asp:TextBox ID="H1098" runat="server" />
<asp:TextBox ID="H674" runat="server" />
<asp:TextBox ID="H675" runat="server" />
<asp:TextBox ID="H676" runat="server" />
<asp:TextBox ID="H677" runat="server" />
<asp:TextBox ID="H1101" runat="server" />
<asp:TextBox ID="H678" runat="server" />
<asp:TextBox ID="H1102" runat="server" />
<asp:TextBox ID="H679" runat="server" />
<asp:TextBox ID="H694" runat="server" />
<asp:TextBox ID="H695" runat="server" />
<asp:TextBox ID="H696" runat="server" />
<asp:TextBox ID="H697" runat="server" />
<asp:TextBox ID="H1111" runat="server" />
<asp:TextBox ID="H698" runat="server" />
<asp:TextBox ID="H1112" runat="server" />
<asp:TextBox ID="H699" runat="server" />
<asp:TextBox ID="H704" runat="server" />
<asp:TextBox ID="H705" runat="server" />
<asp:TextBox ID="H706" runat="server" />
<asp:TextBox ID="H707" runat="server" />
<asp:TextBox ID="H1121" runat="server" />
<asp:TextBox ID="H708" runat="server" />
<asp:TextBox ID="H1122" runat="server" />
<asp:TextBox ID="H709" runat="server" />
<asp:TextBox ID="H724" runat="server" />
<asp:TextBox ID="H725" runat="server" />
<asp:TextBox ID="H726" runat="server" />
<asp:TextBox ID="H727" runat="server" />
<asp:TextBox ID="H1131" runat="server" />
<asp:TextBox ID="H728" runat="server" />
<asp:TextBox ID="H1132" runat="server" />
<asp:TextBox ID="H729" runat="server" />
<asp:TextBox ID="H734" runat="server" />
<asp:TextBox ID="H735" runat="server" />
<asp:TextBox ID="H736" runat="server" />
<asp:TextBox ID="H737" runat="server" />
<asp:TextBox ID="H1141" runat="server" />
<asp:TextBox ID="H738" runat="server" />
<asp:TextBox ID="H1142" runat="server" />
<asp:TextBox ID="H739" runat="server" />
<asp:TextBox ID="H754" runat="server" />
<asp:TextBox ID="H755" runat="server" />
<asp:TextBox ID="H756" runat="server" />
<asp:TextBox ID="H757" runat="server" />
<asp:TextBox ID="H1151" runat="server" />
<asp:TextBox ID="H758" runat="server" />
<asp:TextBox ID="H1152" runat="server" />
<asp:TextBox ID="H759" runat="server" />
<asp:TextBox ID="H1161" runat="server" />
<asp:TextBox ID="H1171" runat="server" />
<asp:TextBox ID="エラー表示" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
