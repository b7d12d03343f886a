<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JK45B画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JK45B画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:TextBox ID="J0071" runat="server" />
<asp:TextBox ID="J0072" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:TextBox ID="J0051" runat="server" />
<asp:TextBox ID="J0052" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:Label ID="Label25" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="Label28" runat="server" />
<asp:TextBox ID="J0111" runat="server" />
<asp:TextBox ID="J0112" runat="server" />
<asp:Label ID="Label31" runat="server" />
<asp:Label ID="Label32" runat="server" />
<asp:Label ID="Label33" runat="server" />
<asp:Label ID="Label34" runat="server" />
<asp:Label ID="Label35" runat="server" />
<asp:Label ID="Label36" runat="server" />
<asp:Label ID="Label37" runat="server" />
<asp:Label ID="Label38" runat="server" />
<asp:Label ID="Label39" runat="server" />
<asp:TextBox ID="J0031" runat="server" />
<asp:TextBox ID="J0032" runat="server" />
<asp:Label ID="Label42" runat="server" />
<asp:Label ID="Label43" runat="server" />
<asp:Label ID="Label44" runat="server" />
<asp:Label ID="Label45" runat="server" />
<asp:Label ID="Label46" runat="server" />
<asp:TextBox ID="J0091" runat="server" />
<asp:TextBox ID="J0092" runat="server" />
<asp:Label ID="Label49" runat="server" />
<asp:Label ID="Label50" runat="server" />
<asp:Label ID="Label51" runat="server" />
<asp:Label ID="Label52" runat="server" />
<asp:Label ID="Label53" runat="server" />
<asp:TextBox ID="J0061" runat="server" />
<asp:TextBox ID="J0062" runat="server" />
<asp:Label ID="Label56" runat="server" />
<asp:Label ID="Label57" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:Label ID="Label59" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:TextBox ID="J0121" runat="server" />
<asp:TextBox ID="J0122" runat="server" />
<asp:Label ID="Label63" runat="server" />
<asp:Label ID="Label64" runat="server" />
<asp:Label ID="Label65" runat="server" />
<asp:Label ID="Label66" runat="server" />
<asp:Label ID="Label67" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label76" runat="server" />
<asp:Label ID="Label77" runat="server" />
</form>
</body>
</html>
