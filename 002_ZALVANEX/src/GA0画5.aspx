<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GA0画5" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GA0画5</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="様式名" runat="server" />
<asp:Label ID="年月" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="A8" runat="server" /><asp:Label ID="A8MK" runat="server" />
<asp:TextBox ID="A16" runat="server" /><asp:Label ID="A16MK" runat="server" />
<asp:TextBox ID="A20" runat="server" /><asp:Label ID="A20MK" runat="server" />
<asp:TextBox ID="A36" runat="server" /><asp:Label ID="A36MK" runat="server" />
<asp:TextBox ID="A37" runat="server" /><asp:Label ID="A37MK" runat="server" />
<asp:TextBox ID="A38" runat="server" /><asp:Label ID="A38MK" runat="server" />
<asp:TextBox ID="A39" runat="server" /><asp:Label ID="A39MK" runat="server" />
<asp:TextBox ID="A40" runat="server" /><asp:Label ID="A40MK" runat="server" />
<asp:TextBox ID="A41" runat="server" /><asp:Label ID="A41MK" runat="server" />
<asp:TextBox ID="A42" runat="server" /><asp:Label ID="A42MK" runat="server" />
<asp:TextBox ID="A43" runat="server" /><asp:Label ID="A43MK" runat="server" />
<asp:TextBox ID="A44" runat="server" /><asp:Label ID="A44MK" runat="server" />
<asp:TextBox ID="A45" runat="server" /><asp:Label ID="A45MK" runat="server" />
<asp:TextBox ID="A46" runat="server" /><asp:Label ID="A46MK" runat="server" />
<asp:TextBox ID="A47" runat="server" /><asp:Label ID="A47MK" runat="server" />
<asp:TextBox ID="A48" runat="server" /><asp:Label ID="A48MK" runat="server" />
<asp:TextBox ID="A56" runat="server" /><asp:Label ID="A56MK" runat="server" />
<asp:TextBox ID="A57" runat="server" /><asp:Label ID="A57MK" runat="server" />
<asp:TextBox ID="A58" runat="server" /><asp:Label ID="A58MK" runat="server" />
<asp:TextBox ID="A113" runat="server" /><asp:Label ID="A113MK" runat="server" />
<asp:TextBox ID="A120" runat="server" /><asp:Label ID="A120MK" runat="server" />
<asp:TextBox ID="A121" runat="server" /><asp:Label ID="A121MK" runat="server" />
<asp:TextBox ID="A122" runat="server" /><asp:Label ID="A122MK" runat="server" />
<asp:TextBox ID="A123" runat="server" /><asp:Label ID="A123MK" runat="server" />
<asp:TextBox ID="A126" runat="server" /><asp:Label ID="A126MK" runat="server" />
<asp:TextBox ID="A127" runat="server" /><asp:Label ID="A127MK" runat="server" />
<asp:TextBox ID="A128" runat="server" /><asp:Label ID="A128MK" runat="server" />
<asp:TextBox ID="A150" runat="server" /><asp:Label ID="A150MK" runat="server" />
<asp:TextBox ID="A151" runat="server" /><asp:Label ID="A151MK" runat="server" />
<asp:TextBox ID="A152" runat="server" /><asp:Label ID="A152MK" runat="server" />
<asp:TextBox ID="A153" runat="server" /><asp:Label ID="A153MK" runat="server" />
<asp:TextBox ID="A170" runat="server" /><asp:Label ID="A170MK" runat="server" />
<asp:TextBox ID="A171" runat="server" /><asp:Label ID="A171MK" runat="server" />
<asp:TextBox ID="備考01" runat="server" />
<asp:TextBox ID="備考02" runat="server" />
<asp:TextBox ID="備考03" runat="server" />
<asp:Label ID="エラー表示" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
