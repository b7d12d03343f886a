<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J03画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J03画</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:TextBox ID="J0021" runat="server" />
<asp:TextBox ID="J0022" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:TextBox ID="J0031" runat="server" />
<asp:TextBox ID="J0032" runat="server" />
<asp:Label ID="Label22" runat="server" />
<asp:Label ID="Label23" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:TextBox ID="J0041" runat="server" />
<asp:TextBox ID="J0042" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="Label28" runat="server" />
<asp:Label ID="Label29" runat="server" />
<asp:TextBox ID="J0051" runat="server" />
<asp:TextBox ID="J0052" runat="server" />
<asp:Label ID="Label32" runat="server" />
<asp:Label ID="Label33" runat="server" />
<asp:Label ID="Label34" runat="server" />
<asp:TextBox ID="J0061" runat="server" />
<asp:TextBox ID="J0062" runat="server" />
<asp:Label ID="Label37" runat="server" />
<asp:Label ID="Label38" runat="server" />
<asp:Label ID="Label39" runat="server" />
<asp:TextBox ID="J0071" runat="server" />
<asp:TextBox ID="J0072" runat="server" />
<asp:Label ID="Label42" runat="server" />
<asp:Label ID="Label43" runat="server" />
<asp:Label ID="Label44" runat="server" />
<asp:TextBox ID="J0081" runat="server" />
<asp:TextBox ID="J0082" runat="server" />
<asp:Label ID="Label47" runat="server" />
<asp:Label ID="Label48" runat="server" />
<asp:Label ID="Label49" runat="server" />
<asp:Label ID="Label50" runat="server" />
<asp:TextBox ID="J0091" runat="server" />
<asp:TextBox ID="J0092" runat="server" />
<asp:Label ID="Label53" runat="server" />
<asp:Label ID="Label54" runat="server" />
<asp:Label ID="Label55" runat="server" />
<asp:TextBox ID="J0101" runat="server" />
<asp:TextBox ID="J0102" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:Label ID="Label59" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:TextBox ID="J0111" runat="server" />
<asp:TextBox ID="J0112" runat="server" />
<asp:Label ID="Label63" runat="server" />
<asp:Label ID="Label64" runat="server" />
<asp:Label ID="Label65" runat="server" />
<asp:TextBox ID="J0121" runat="server" />
<asp:TextBox ID="J0122" runat="server" />
<asp:Label ID="Label68" runat="server" />
<asp:Label ID="Label69" runat="server" />
<asp:Label ID="Label70" runat="server" />
<asp:TextBox ID="J0131" runat="server" />
<asp:TextBox ID="J0132" runat="server" />
<asp:Label ID="Label73" runat="server" />
<asp:Label ID="Label74" runat="server" />
<asp:Label ID="Label75" runat="server" />
<asp:TextBox ID="J0141" runat="server" />
<asp:TextBox ID="J0142" runat="server" />
<asp:Label ID="Label78" runat="server" />
<asp:Label ID="Label79" runat="server" />
<asp:Label ID="Label80" runat="server" />
<asp:TextBox ID="J0151" runat="server" />
<asp:TextBox ID="J0152" runat="server" />
<asp:Label ID="Label83" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:Label ID="Label85" runat="server" />
<asp:Label ID="Label86" runat="server" />
<asp:Label ID="Label87" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label95" runat="server" />
<asp:Label ID="Label96" runat="server" />
</form>
</body>
</html>
