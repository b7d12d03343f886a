<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J09004画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J09004画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label_年度１" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="J0211MK" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:TextBox ID="J0211" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:Label ID="J0221MK" runat="server" />
<asp:Label ID="Label23" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:TextBox ID="J0221" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="J0232MK" runat="server" />
<asp:Label ID="J0233MK" runat="server" />
<asp:Label ID="Label30" runat="server" />
<asp:Label ID="Label31" runat="server" />
<asp:Label ID="Label32" runat="server" />
<asp:Label ID="Label33" runat="server" />
<asp:TextBox ID="J0231" runat="server" />
<asp:TextBox ID="J0232" runat="server" />
<asp:TextBox ID="J0233" runat="server" />
<asp:Label ID="Label37" runat="server" />
<asp:Label ID="Label38" runat="server" />
<asp:Label ID="Label39" runat="server" />
<asp:Label ID="Label40" runat="server" />
<asp:Label ID="Label41" runat="server" />
<asp:Label ID="Label42" runat="server" />
<asp:Label ID="Label43" runat="server" />
<asp:Label ID="J0311MK" runat="server" />
<asp:Label ID="Label45" runat="server" />
<asp:Label ID="Label46" runat="server" />
<asp:TextBox ID="J0311" runat="server" />
<asp:Label ID="Label48" runat="server" />
<asp:Label ID="Label49" runat="server" />
<asp:Label ID="Label50" runat="server" />
<asp:Label ID="J0321MK" runat="server" />
<asp:Label ID="Label52" runat="server" />
<asp:Label ID="Label53" runat="server" />
<asp:TextBox ID="J0321" runat="server" />
<asp:Label ID="Label55" runat="server" />
<asp:Label ID="Label56" runat="server" />
<asp:Label ID="J0332MK" runat="server" />
<asp:Label ID="J0333MK" runat="server" />
<asp:Label ID="Label59" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:Label ID="Label61" runat="server" />
<asp:Label ID="Label62" runat="server" />
<asp:TextBox ID="J0331" runat="server" />
<asp:TextBox ID="J0332" runat="server" />
<asp:TextBox ID="J0333" runat="server" />
<asp:Label ID="Label66" runat="server" />
<asp:Label ID="Label67" runat="server" />
<asp:Label ID="Label68" runat="server" />
<asp:Label ID="Label69" runat="server" />
<asp:Label ID="Label70" runat="server" />
<asp:Label ID="Label71" runat="server" />
<asp:Label ID="Label72" runat="server" />
<asp:Label ID="Label73" runat="server" />
<asp:Label ID="Label74" runat="server" />
<asp:Label ID="J0511MK" runat="server" />
<asp:Label ID="Label76" runat="server" />
<asp:Label ID="Label77" runat="server" />
<asp:TextBox ID="J0511" runat="server" />
<asp:Label ID="Label79" runat="server" />
<asp:Label ID="Label80" runat="server" />
<asp:Label ID="Label81" runat="server" />
<asp:Label ID="J0521MK" runat="server" />
<asp:Label ID="Label83" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:TextBox ID="J0521" runat="server" />
<asp:Label ID="Label86" runat="server" />
<asp:Label ID="Label87" runat="server" />
<asp:Label ID="Label88" runat="server" />
<asp:Label ID="Label89" runat="server" />
<asp:Label ID="Label90" runat="server" />
<asp:Label ID="Label91" runat="server" />
<asp:TextBox ID="J0531" runat="server" />
<asp:TextBox ID="J0532" runat="server" />
<asp:TextBox ID="J0533" runat="server" />
<asp:Label ID="Label95" runat="server" />
<asp:Label ID="Label96" runat="server" />
<asp:Label ID="Label97" runat="server" />
<asp:Label ID="Label98" runat="server" />
<asp:Label ID="Label99" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label110" runat="server" />
<asp:Label ID="Label111" runat="server" />
</form>
</body>
</html>
