<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J01画1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J01画1</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="J0061" runat="server" />
<asp:Label ID="J0061MK" runat="server" />
<asp:TextBox ID="J0062" runat="server" />
<asp:Label ID="J0062MK" runat="server" />
<asp:TextBox ID="J0063" runat="server" />
<asp:Label ID="J0063MK" runat="server" />
<asp:TextBox ID="J0064" runat="server" />
<asp:Label ID="J0064MK" runat="server" />
<asp:TextBox ID="J0065" runat="server" />
<asp:Label ID="J0065MK" runat="server" />
<asp:TextBox ID="J0066" runat="server" />
<asp:Label ID="J0066MK" runat="server" />
<asp:TextBox ID="J0071" runat="server" />
<asp:Label ID="J0071MK" runat="server" />
<asp:TextBox ID="J0072" runat="server" />
<asp:Label ID="J0072MK" runat="server" />
<asp:TextBox ID="J0073" runat="server" />
<asp:TextBox ID="J0074" runat="server" />
<asp:TextBox ID="J0081" runat="server" />
<asp:Label ID="J0081MK" runat="server" />
<asp:TextBox ID="J0082" runat="server" />
<asp:TextBox ID="J0083" runat="server" />
<asp:TextBox ID="J0084" runat="server" />
<asp:TextBox ID="J0091" runat="server" />
<asp:Label ID="J0091MK" runat="server" />
<asp:TextBox ID="J0092" runat="server" />
<asp:TextBox ID="J0093" runat="server" />
<asp:TextBox ID="J0094" runat="server" />
<asp:TextBox ID="J0121" runat="server" />
<asp:Label ID="J0121MK" runat="server" />
<asp:TextBox ID="J0122" runat="server" />
<asp:TextBox ID="J0123" runat="server" />
<asp:TextBox ID="J0124" runat="server" />
<asp:TextBox ID="J0141" runat="server" />
<asp:Label ID="J0141MK" runat="server" />
<asp:TextBox ID="J0142" runat="server" />
<asp:TextBox ID="J0143" runat="server" />
<asp:TextBox ID="J0144" runat="server" />
<asp:TextBox ID="J0171" runat="server" />
<asp:Label ID="J0171MK" runat="server" />
<asp:TextBox ID="J0172" runat="server" />
<asp:Label ID="J0172MK" runat="server" />
<asp:TextBox ID="J0173" runat="server" />
<asp:TextBox ID="J0174" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
