<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU2_K721" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU2_K721</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:TextBox ID="NENDO" runat="server" />
<asp:TextBox ID="TCD" runat="server" />
<asp:TextBox ID="TNM" runat="server" />
<asp:Label ID="事前MSG" runat="server" />
<asp:Label ID="留意" runat="server" />
<asp:Button ID="ヘルプ" runat="server" Text="ヘルプ" />
<asp:Button ID="事業名設定" runat="server" Text="事業名設定" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:TextBox ID="HCD" runat="server" AutoPostBack="True" />
<asp:TextBox ID="HNM" runat="server" />
<asp:Label ID="ﾁｪｯｸ日時" runat="server" />
<asp:Label ID="印刷日時" runat="server" />
<asp:RadioButton ID="処理1" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理2" runat="server" AutoPostBack="True" GroupName="処理_G" Checked="True" />
<asp:RadioButton ID="処理3" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理4" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理5" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理6" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:TextBox ID="状況1" runat="server" />
<asp:TextBox ID="状況2" runat="server" />
<asp:TextBox ID="状況3" runat="server" />
<asp:TextBox ID="矢1" runat="server" />
<asp:TextBox ID="矢2" runat="server" />
<asp:Button ID="様070211F" runat="server" Text="様070211F" />
<asp:Button ID="様070211FZ" runat="server" Text="様070211FZ" />
<asp:Button ID="様070211" runat="server" Text="様070211" />
<asp:Button ID="様070212F" runat="server" Text="様070212F" />
<asp:Button ID="様070212FZ" runat="server" Text="様070212FZ" />
<asp:Button ID="様070212" runat="server" Text="様070212" />
<asp:Button ID="様070213F" runat="server" Text="様070213F" />
<asp:Button ID="様070213FZ" runat="server" Text="様070213FZ" />
<asp:Button ID="様070213" runat="server" Text="様070213" />
<asp:Button ID="様070214F" runat="server" Text="様070214F" />
<asp:Button ID="様070214FZ" runat="server" Text="様070214FZ" />
<asp:Button ID="様070214" runat="server" Text="様070214" />
<asp:Button ID="様070215F" runat="server" Text="様070215F" />
<asp:Button ID="様070215FZ" runat="server" Text="様070215FZ" />
<asp:Button ID="様070215" runat="server" Text="様070215" />
<asp:Button ID="様070216F" runat="server" Text="様070216F" />
<asp:Button ID="様070216FZ" runat="server" Text="様070216FZ" />
<asp:Button ID="様070216" runat="server" Text="様070216" />
<asp:Button ID="様070217F" runat="server" Text="様070217F" />
<asp:CheckBox ID="SEL_053" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_054" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_055" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_199" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_200" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_201" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_202" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_203" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_204" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_205" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_206" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_207" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_240" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_241" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_242" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="複保" runat="server" AutoPostBack="True" />
<asp:Button ID="複数保険者設定" runat="server" Text="複数保険者設定" />
<asp:Button ID="一括処理" runat="server" Text="一括処理" />
<asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="HCD_SV" runat="server" />
<asp:HiddenField ID="HNM_SV" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:HiddenField ID="様式" runat="server" />
<asp:HiddenField ID="CSV" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="様式名称" runat="server" />
<br />
<asp:Button ID="様070217FZ" runat="server" Text="様070217FZ" />
<asp:Button ID="様070217" runat="server" Text="様070217" />
<asp:Button ID="様070218F" runat="server" Text="様070218F" />
<asp:Button ID="様070218FZ" runat="server" Text="様070218FZ" />
<asp:Button ID="様070218" runat="server" Text="様070218" />
<asp:Button ID="様070219F" runat="server" Text="様070219F" />
<asp:Button ID="様070219FZ" runat="server" Text="様070219FZ" />
<asp:Button ID="様070219" runat="server" Text="様070219" />
<asp:Button ID="様07021AF" runat="server" Text="様07021AF" />
<asp:Button ID="様07021AFZ" runat="server" Text="様07021AFZ" />
<asp:Button ID="様07021A" runat="server" Text="様07021A" />
<asp:Label ID="有無Y070211F" runat="server" />
<asp:Label ID="有無Y070211FZ" runat="server" />
<asp:Label ID="有無Y070211" runat="server" />
<asp:Label ID="有無Y070212F" runat="server" />
<asp:Label ID="有無Y070212FZ" runat="server" />
<asp:Label ID="有無Y070212" runat="server" />
<asp:Label ID="有無Y070213F" runat="server" />
<asp:Label ID="有無Y070213FZ" runat="server" />
<asp:Label ID="有無Y070213" runat="server" />
<asp:Label ID="有無Y070214F" runat="server" />
<asp:Label ID="有無Y070214FZ" runat="server" />
<asp:Label ID="有無Y070214" runat="server" />
<asp:Label ID="有無Y070215F" runat="server" />
<asp:Label ID="有無Y070215FZ" runat="server" />
<asp:Label ID="有無Y070215" runat="server" />
<asp:Label ID="有無Y070216F" runat="server" />
<asp:Label ID="有無Y070216FZ" runat="server" />
<asp:Label ID="有無Y070216" runat="server" />
<asp:Label ID="有無Y070217F" runat="server" />
<asp:Label ID="有無Y070217FZ" runat="server" />
<asp:Label ID="有無Y070217" runat="server" />
<asp:Label ID="有無Y070218F" runat="server" />
<asp:Label ID="有無Y070218FZ" runat="server" />
<asp:Label ID="有無Y070218" runat="server" />
<asp:Label ID="有無Y070219F" runat="server" />
<asp:Label ID="有無Y070219FZ" runat="server" />
<asp:Label ID="有無Y070219" runat="server" />
<asp:Label ID="有無Y07021AF" runat="server" />
<asp:Label ID="有無Y07021AFZ" runat="server" />
<asp:Label ID="有無Y07021A" runat="server" />
<asp:CheckBox ID="SEL_038" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_039" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_040" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_041" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_042" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_043" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_044" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_045" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_046" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_047" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_048" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_049" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_050" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_051" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_052" runat="server" AutoPostBack="True" />
</form>
<script type="text/javascript">
function kl_state(){
 var m=document.getElementById("MSG_STR"),k=document.getElementById("MSG_KBN"),p=document.getElementById("処理");
 if(m&&m.value!==""){var s=m.value;m.value="";if(k)k.value="";alert(s);}
 if(p&&p.value!==""){
  var b=document.getElementById("Button3"),d=document.getElementById("実行中Dialog"),dl=(p.value=="ダウンロード");
  if(d&&!dl)d.style.display="block";
  if(b){b.click();if(dl){p.value="";var x=document.getElementById("DWNAME"),y=document.getElementById("DWPATH");if(x)x.value="";if(y)y.value="";}}
 }
}
if(window.addEventListener)window.addEventListener("load",kl_state);else window.attachEvent("onload",kl_state);
if(typeof(Sys)!=="undefined"&&Sys.WebForms&&Sys.WebForms.PageRequestManager)Sys.WebForms.PageRequestManager.getInstance().add_endRequest(kl_state);
</script>
</body>
</html>
