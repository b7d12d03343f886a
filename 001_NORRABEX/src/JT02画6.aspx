<%@ Page AutoEventWireup="false" Inherits="NORRABEX.JT02画6" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JT02画6</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:TextBox ID="DIV" runat="server" />
<asp:TextBox ID="月S" runat="server" />
<asp:Label ID="年月範囲1" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:TextBox ID="STUKI" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:TextBox ID="ETUKI" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:TextBox ID="J004" runat="server" AutoPostBack="True" />
<asp:Label ID="J14MK" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:Label ID="Label22" runat="server" />
<asp:TextBox ID="J014" runat="server" />
<asp:TextBox ID="J101" runat="server" />
<asp:TextBox ID="J105" runat="server" />
<asp:TextBox ID="J102" runat="server" />
<asp:TextBox ID="J103" runat="server" />
<asp:Label ID="Label29" runat="server" />
<asp:Label ID="Label30" runat="server" />
<asp:Label ID="J24MK" runat="server" />
<asp:Label ID="Label32" runat="server" />
<asp:Label ID="Label33" runat="server" />
<asp:Label ID="Label34" runat="server" />
<asp:Label ID="Label35" runat="server" />
<asp:TextBox ID="J294" runat="server" />
<asp:Label ID="J54MK" runat="server" />
<asp:Label ID="Label38" runat="server" />
<asp:Label ID="Label39" runat="server" />
<asp:Label ID="Label40" runat="server" />
<asp:Label ID="Label41" runat="server" />
<asp:Label ID="Label42" runat="server" />
<asp:Label ID="Label43" runat="server" />
<asp:Label ID="Label44" runat="server" />
<asp:Label ID="Label45" runat="server" />
<asp:Label ID="Label46" runat="server" />
<asp:Label ID="Label47" runat="server" />
<asp:Label ID="Label48" runat="server" />
<asp:TextBox ID="J005" runat="server" AutoPostBack="True" />
<asp:Label ID="Label50" runat="server" />
<asp:Label ID="Label51" runat="server" />
<asp:TextBox ID="J015" runat="server" AutoPostBack="True" />
<asp:TextBox ID="J121" runat="server" />
<asp:TextBox ID="J122" runat="server" />
<asp:TextBox ID="J123" runat="server" />
<asp:TextBox ID="J124" runat="server" />
<asp:Label ID="Label57" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:Label ID="Label59" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:Label ID="Label61" runat="server" />
<asp:Label ID="Label62" runat="server" />
<asp:TextBox ID="J295" runat="server" />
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
<asp:Label ID="Label76" runat="server" />
<asp:Label ID="Label77" runat="server" />
<asp:TextBox ID="J061" runat="server" />
<asp:TextBox ID="J062" runat="server" />
<asp:TextBox ID="J063" runat="server" />
<asp:TextBox ID="J064" runat="server" />
<asp:TextBox ID="J065" runat="server" />
<asp:Label ID="J61MK" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:Label ID="Label85" runat="server" />
<asp:Label ID="Label86" runat="server" />
<asp:Label ID="Label87" runat="server" />
<asp:Label ID="Label88" runat="server" />
<asp:Label ID="Label89" runat="server" />
<asp:Label ID="Label90" runat="server" />
<asp:Label ID="Label91" runat="server" />
<asp:TextBox ID="エラー数" runat="server" />
<asp:TextBox ID="J071" runat="server" AutoPostBack="True" />
<asp:TextBox ID="J072" runat="server" AutoPostBack="True" />
<asp:TextBox ID="J073" runat="server" />
<asp:TextBox ID="J074" runat="server" />
<asp:TextBox ID="J075" runat="server" />
<asp:Label ID="Label97" runat="server" />
<asp:Label ID="J71MK" runat="server" />
<asp:Label ID="Label99" runat="server" />
<asp:Label ID="Label100" runat="server" />
<asp:Label ID="Label101" runat="server" />
<asp:Label ID="Label102" runat="server" />
<asp:Label ID="Label103" runat="server" />
<asp:Label ID="Label104" runat="server" />
<asp:Label ID="Label105" runat="server" />
<asp:Label ID="Label106" runat="server" />
<asp:TextBox ID="J081" runat="server" />
<asp:TextBox ID="J082" runat="server" />
<asp:TextBox ID="J083" runat="server" />
<asp:TextBox ID="J084" runat="server" />
<asp:TextBox ID="J085" runat="server" />
<asp:Label ID="Label113" runat="server" />
<asp:Label ID="Label114" runat="server" />
<asp:Label ID="Label115" runat="server" />
<asp:Label ID="Label116" runat="server" />
<asp:Label ID="Label117" runat="server" />
<asp:Label ID="Label118" runat="server" />
<asp:TextBox ID="J141" runat="server" />
<asp:TextBox ID="J142" runat="server" />
<asp:TextBox ID="J143" runat="server" />
<asp:TextBox ID="J144" runat="server" />
<asp:TextBox ID="J145" runat="server" />
<asp:Label ID="Label124" runat="server" />
<asp:Label ID="Label125" runat="server" />
<asp:Label ID="Label126" runat="server" />
<asp:Label ID="Label127" runat="server" />
<asp:Label ID="Label128" runat="server" />
<asp:Label ID="Label129" runat="server" />
<asp:TextBox ID="J091" runat="server" />
<asp:TextBox ID="J092" runat="server" />
<asp:TextBox ID="J093" runat="server" />
<asp:TextBox ID="J094" runat="server" />
<asp:TextBox ID="J095" runat="server" />
<asp:Label ID="Label135" runat="server" />
<asp:Label ID="J91MK" runat="server" />
<asp:Label ID="Label137" runat="server" />
<asp:Label ID="Label138" runat="server" />
<asp:Label ID="Label139" runat="server" />
<asp:Label ID="Label140" runat="server" />
<asp:Label ID="Label141" runat="server" />
<asp:Label ID="Label142" runat="server" />
<asp:Label ID="Label143" runat="server" />
<asp:Label ID="Label148" runat="server" />
<asp:Label ID="Label156" runat="server" />
<asp:Label ID="Label157" runat="server" />
<asp:TextBox ID="Text001" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:TextBox ID="エラー表示" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label154" runat="server" />
<asp:Label ID="Label155" runat="server" />
</form>
</body>
</html>
