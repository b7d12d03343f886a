<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J0600B公画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J0600B公画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Text006" runat="server" />
<asp:Label ID="Text005" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:TextBox ID="J5222" runat="server" />
<asp:TextBox ID="J5223" runat="server" />
<asp:TextBox ID="J5225" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:Label ID="Label22" runat="server" />
<asp:Label ID="Label23" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:Label ID="Label25" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="Label28" runat="server" />
<asp:Label ID="Label29" runat="server" />
<asp:Label ID="Label30" runat="server" />
<asp:Label ID="Text003" runat="server" />
<asp:Label ID="Text004" runat="server" />
<asp:TextBox ID="J5241" runat="server" />
<asp:TextBox ID="J5252" runat="server" />
<asp:TextBox ID="J5264" runat="server" />
<asp:Label ID="Label36" runat="server" />
<asp:Label ID="J5241MK" runat="server" />
<asp:Label ID="J5252MK" runat="server" />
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
<asp:Label ID="Label49" runat="server" />
<asp:Label ID="Label50" runat="server" />
<asp:Label ID="Label51" runat="server" />
<asp:Label ID="Label52" runat="server" />
<asp:Label ID="Text001" runat="server" />
<asp:Label ID="Text002" runat="server" />
<asp:TextBox ID="J5211" runat="server" />
<asp:TextBox ID="J5212" runat="server" />
<asp:TextBox ID="J5214" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:Label ID="J5211MK" runat="server" />
<asp:Label ID="J5212MK" runat="server" />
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
<asp:Label ID="Text007" runat="server" />
<asp:Label ID="Text009" runat="server" />
<asp:TextBox ID="J5301" runat="server" />
<asp:TextBox ID="J5302" runat="server" />
<asp:TextBox ID="J5303" runat="server" />
<asp:Label ID="Label81" runat="server" />
<asp:Label ID="J5301MK" runat="server" />
<asp:Label ID="J5302MK" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:Label ID="Label85" runat="server" />
<asp:Label ID="Label86" runat="server" />
<asp:Label ID="Label87" runat="server" />
<asp:Label ID="Label88" runat="server" />
<asp:Label ID="Label89" runat="server" />
<asp:Label ID="Label90" runat="server" />
<asp:Label ID="Label91" runat="server" />
<asp:Label ID="Label92" runat="server" />
<asp:Label ID="Label93" runat="server" />
<asp:Label ID="Label94" runat="server" />
<asp:Label ID="Label95" runat="server" />
<asp:Label ID="Label96" runat="server" />
<asp:Label ID="Label97" runat="server" />
<asp:Label ID="Text008" runat="server" />
<asp:Label ID="Text010" runat="server" />
<asp:TextBox ID="J5311" runat="server" />
<asp:TextBox ID="J5312" runat="server" />
<asp:TextBox ID="J5313" runat="server" />
<asp:Label ID="Label103" runat="server" />
<asp:Label ID="J5311MK" runat="server" />
<asp:Label ID="J5312MK" runat="server" />
<asp:Label ID="Label106" runat="server" />
<asp:Label ID="Label107" runat="server" />
<asp:Label ID="Label108" runat="server" />
<asp:Label ID="Label109" runat="server" />
<asp:Label ID="Label110" runat="server" />
<asp:Label ID="Label111" runat="server" />
<asp:Label ID="Label112" runat="server" />
<asp:Label ID="Label113" runat="server" />
<asp:Label ID="Label114" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label123" runat="server" />
<asp:Label ID="Label124" runat="server" />
</form>
</body>
</html>
