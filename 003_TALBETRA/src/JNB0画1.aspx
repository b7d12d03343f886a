<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JNB0画1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JNB0画1</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="J0011MK" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:TextBox ID="J0013" runat="server" />
<asp:TextBox ID="J0014" runat="server" />
<asp:TextBox ID="J0015" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:Label ID="Label27" runat="server" />
<asp:Label ID="J0021MK" runat="server" />
<asp:Label ID="Label29" runat="server" />
<asp:Label ID="Label30" runat="server" />
<asp:Label ID="Label31" runat="server" />
<asp:Label ID="Label32" runat="server" />
<asp:Label ID="Label33" runat="server" />
<asp:Label ID="Label34" runat="server" />
<asp:TextBox ID="J0021" runat="server" />
<asp:TextBox ID="J0022" runat="server" />
<asp:TextBox ID="J0023" runat="server" />
<asp:TextBox ID="J0024" runat="server" />
<asp:TextBox ID="J0025" runat="server" />
<asp:Label ID="Label40" runat="server" />
<asp:Label ID="Label41" runat="server" />
<asp:Label ID="Label42" runat="server" />
<asp:Label ID="J0031MK" runat="server" />
<asp:Label ID="Label44" runat="server" />
<asp:Label ID="Label45" runat="server" />
<asp:Label ID="Label46" runat="server" />
<asp:Label ID="Label47" runat="server" />
<asp:Label ID="Label48" runat="server" />
<asp:Label ID="Label49" runat="server" />
<asp:TextBox ID="J0031" runat="server" />
<asp:TextBox ID="J0032" runat="server" />
<asp:TextBox ID="J0033" runat="server" />
<asp:TextBox ID="J0034" runat="server" />
<asp:TextBox ID="J0035" runat="server" />
<asp:Label ID="J0091MK" runat="server" />
<asp:Label ID="Label56" runat="server" />
<asp:Label ID="Label57" runat="server" />
<asp:Label ID="Label58" runat="server" />
<asp:Label ID="Label59" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:Label ID="Label61" runat="server" />
<asp:TextBox ID="J0091" runat="server" />
<asp:TextBox ID="J0092" runat="server" />
<asp:TextBox ID="J0093" runat="server" />
<asp:TextBox ID="J0094" runat="server" />
<asp:TextBox ID="J0095" runat="server" />
<asp:Label ID="J0041MK" runat="server" />
<asp:Label ID="Label68" runat="server" />
<asp:Label ID="Label69" runat="server" />
<asp:Label ID="Label70" runat="server" />
<asp:Label ID="Label71" runat="server" />
<asp:Label ID="Label72" runat="server" />
<asp:Label ID="Label73" runat="server" />
<asp:TextBox ID="J0041" runat="server" />
<asp:TextBox ID="J0042" runat="server" />
<asp:TextBox ID="J0043" runat="server" />
<asp:TextBox ID="J0044" runat="server" />
<asp:TextBox ID="J0045" runat="server" />
<asp:Label ID="Label79" runat="server" />
<asp:Label ID="Label80" runat="server" />
<asp:Label ID="Label81" runat="server" />
<asp:Label ID="Label82" runat="server" />
<asp:Label ID="Label83" runat="server" />
<asp:Label ID="Label84" runat="server" />
<asp:Label ID="年１" runat="server" />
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
<asp:Label ID="Label98" runat="server" />
<asp:Label ID="Label103" runat="server" />
<asp:Label ID="Label110" runat="server" />
<asp:Label ID="Label111" runat="server" />
<asp:Label ID="Label112" runat="server" />
<asp:Label ID="Label113" runat="server" />
<asp:Label ID="Label114" runat="server" />
<asp:Label ID="Label115" runat="server" />
<asp:Label ID="Label116" runat="server" />
<asp:Label ID="Label117" runat="server" />
<asp:Label ID="Label118" runat="server" />
<asp:Label ID="Label119" runat="server" />
<asp:Label ID="Label120" runat="server" />
<asp:Label ID="Label121" runat="server" />
<asp:TextBox ID="Text001" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label108" runat="server" />
<asp:Label ID="Label109" runat="server" />
</form>
</body>
</html>
