<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J09005画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J09005画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="J0111" runat="server" />
<asp:Label ID="J0111MK" runat="server" />
<asp:TextBox ID="J0121" runat="server" />
<asp:Label ID="J0121MK" runat="server" />
<asp:TextBox ID="J0131" runat="server" />
<asp:TextBox ID="J0132" runat="server" />
<asp:Label ID="J0132MK" runat="server" />
<asp:TextBox ID="J0133" runat="server" />
<asp:Label ID="J0133MK" runat="server" />
<asp:TextBox ID="J0211" runat="server" />
<asp:Label ID="J0211MK" runat="server" />
<asp:TextBox ID="J0221" runat="server" />
<asp:Label ID="J0221MK" runat="server" />
<asp:TextBox ID="J0231" runat="server" />
<asp:TextBox ID="J0232" runat="server" />
<asp:Label ID="J0232MK" runat="server" />
<asp:TextBox ID="J0233" runat="server" />
<asp:Label ID="J0233MK" runat="server" />
<asp:TextBox ID="J0311" runat="server" />
<asp:Label ID="J0311MK" runat="server" />
<asp:TextBox ID="J0321" runat="server" />
<asp:Label ID="J0321MK" runat="server" />
<asp:TextBox ID="J0331" runat="server" />
<asp:TextBox ID="J0332" runat="server" />
<asp:Label ID="J0332MK" runat="server" />
<asp:TextBox ID="J0333" runat="server" />
<asp:Label ID="J0333MK" runat="server" />
<asp:TextBox ID="J0411" runat="server" />
<asp:Label ID="J0411MK" runat="server" />
<asp:TextBox ID="J0421" runat="server" />
<asp:Label ID="J0421MK" runat="server" />
<asp:TextBox ID="J0431" runat="server" />
<asp:TextBox ID="J0432" runat="server" />
<asp:Label ID="J0432MK" runat="server" />
<asp:TextBox ID="J0433" runat="server" />
<asp:Label ID="J0433MK" runat="server" />
<asp:TextBox ID="J0511" runat="server" />
<asp:Label ID="J0511MK" runat="server" />
<asp:TextBox ID="J0521" runat="server" />
<asp:Label ID="J0521MK" runat="server" />
<asp:TextBox ID="J0531" runat="server" />
<asp:TextBox ID="J0532" runat="server" />
<asp:TextBox ID="J0533" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
