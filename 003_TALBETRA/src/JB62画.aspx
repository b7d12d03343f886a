<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JB62画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JB62画</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:TextBox ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:TextBox ID="JB0014" runat="server" />
<asp:TextBox ID="JB0015" runat="server" />
<asp:TextBox ID="JB0016" runat="server" />
<asp:TextBox ID="JB0017" runat="server" />
<asp:TextBox ID="JB0018" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:Label ID="Label25" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="Label28" runat="server" />
<asp:Label ID="Label29" runat="server" />
<asp:TextBox ID="Text001" runat="server" />
<asp:TextBox ID="JB0021" runat="server" />
<asp:TextBox ID="JB0022" runat="server" />
<asp:TextBox ID="JB0024" runat="server" />
<asp:TextBox ID="JB0025" runat="server" />
<asp:TextBox ID="JB0026" runat="server" />
<asp:TextBox ID="JB0027" runat="server" />
<asp:TextBox ID="JB0028" runat="server" />
<asp:Label ID="Label38" runat="server" />
<asp:Label ID="Label39" runat="server" />
<asp:Label ID="Label40" runat="server" />
<asp:TextBox ID="JB0031" runat="server" />
<asp:TextBox ID="JB0032" runat="server" />
<asp:TextBox ID="JB0034" runat="server" />
<asp:TextBox ID="JB0035" runat="server" />
<asp:TextBox ID="JB0036" runat="server" />
<asp:TextBox ID="JB0037" runat="server" />
<asp:TextBox ID="JB0038" runat="server" />
<asp:Label ID="Label48" runat="server" />
<asp:TextBox ID="Text002" runat="server" />
<asp:Label ID="Label50" runat="server" />
<asp:Label ID="Label51" runat="server" />
<asp:Label ID="Label52" runat="server" />
<asp:Label ID="Label53" runat="server" />
<asp:TextBox ID="JB0041" runat="server" />
<asp:Label ID="Label55" runat="server" />
<asp:Label ID="Label56" runat="server" />
<asp:TextBox ID="JB0051" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:TextBox ID="JB0061" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:Label ID="Label61" runat="server" />
<asp:Label ID="Label62" runat="server" />
<asp:Label ID="Label63" runat="server" />
<asp:Label ID="Label64" runat="server" />
<asp:Label ID="Label65" runat="server" />
<asp:Label ID="Label66" runat="server" />
<asp:Label ID="Label67" runat="server" />
<asp:Label ID="Label68" runat="server" />
<asp:Label ID="Label69" runat="server" />
<asp:Label ID="Label70" runat="server" />
<asp:Label ID="Label71" runat="server" />
<asp:Label ID="Label72" runat="server" />
<asp:Label ID="Label73" runat="server" />
<asp:Label ID="Label74" runat="server" />
<asp:Label ID="Label75" runat="server" />
<asp:TextBox ID="JB0073" runat="server" />
<asp:TextBox ID="JB0074" runat="server" />
<asp:TextBox ID="JB0075" runat="server" />
<asp:TextBox ID="JB0076" runat="server" />
<asp:TextBox ID="JB0077" runat="server" />
<asp:TextBox ID="JB0078" runat="server" />
<asp:Label ID="Label82" runat="server" />
<asp:Label ID="Label83" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:Label ID="Label85" runat="server" />
<asp:Label ID="Label86" runat="server" />
<asp:Label ID="Label87" runat="server" />
<asp:Label ID="Label88" runat="server" />
<asp:TextBox ID="Text003" runat="server" />
<asp:TextBox ID="JB0081" runat="server" />
<asp:TextBox ID="JB0083" runat="server" />
<asp:TextBox ID="JB0084" runat="server" />
<asp:TextBox ID="JB0085" runat="server" />
<asp:TextBox ID="JB0086" runat="server" />
<asp:TextBox ID="JB0087" runat="server" />
<asp:TextBox ID="JB0088" runat="server" />
<asp:Label ID="Label97" runat="server" />
<asp:Label ID="Label98" runat="server" />
<asp:TextBox ID="JB0091" runat="server" />
<asp:TextBox ID="JB0093" runat="server" />
<asp:TextBox ID="JB0094" runat="server" />
<asp:TextBox ID="JB0095" runat="server" />
<asp:TextBox ID="JB0096" runat="server" />
<asp:TextBox ID="JB0097" runat="server" />
<asp:TextBox ID="JB0098" runat="server" />
<asp:Label ID="Label106" runat="server" />
<asp:TextBox ID="Text004" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="Label115" runat="server" />
<asp:Label ID="Label116" runat="server" />
</form>
</body>
</html>
