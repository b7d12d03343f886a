<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU2_K722" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU2_K722</title></head>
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
<br />
<asp:Label ID="有無Y070227F" runat="server" />
<asp:Label ID="有無Y070227" runat="server" />
<asp:Label ID="有無Y070228F" runat="server" />
<asp:Label ID="有無Y070228" runat="server" />
<asp:Label ID="有無Y070229F" runat="server" />
<asp:Label ID="有無Y070229" runat="server" />
<asp:Label ID="有無Y07022AF" runat="server" />
<asp:Label ID="有無Y07022A" runat="server" />
<asp:CheckBox ID="SEL_058" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_059" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_060" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_061" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_062" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_063" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_064" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_065" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_066" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_067" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_068" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_069" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_208" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_209" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_210" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_211" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_212" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_213" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_243" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_244" runat="server" AutoPostBack="True" />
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
<asp:Button ID="様070221F" runat="server" Text="様070221F" />
<asp:Button ID="様070221" runat="server" Text="様070221" />
<asp:Button ID="様070222F" runat="server" Text="様070222F" />
<asp:Button ID="様070222" runat="server" Text="様070222" />
<asp:Button ID="様070223F" runat="server" Text="様070223F" />
<asp:Button ID="様070223" runat="server" Text="様070223" />
<asp:Button ID="様070224F" runat="server" Text="様070224F" />
<asp:Button ID="様070224" runat="server" Text="様070224" />
<asp:Button ID="様070225F" runat="server" Text="様070225F" />
<asp:Button ID="様070225" runat="server" Text="様070225" />
<asp:Button ID="様070226F" runat="server" Text="様070226F" />
<asp:Button ID="様070226" runat="server" Text="様070226" />
<asp:Button ID="様070227F" runat="server" Text="様070227F" />
<asp:Button ID="様070227" runat="server" Text="様070227" />
<asp:Button ID="様070228F" runat="server" Text="様070228F" />
<asp:Button ID="様070228" runat="server" Text="様070228" />
<asp:Button ID="様070229F" runat="server" Text="様070229F" />
<asp:Button ID="様070229" runat="server" Text="様070229" />
<asp:Button ID="様07022AF" runat="server" Text="様07022AF" />
<asp:Button ID="様07022A" runat="server" Text="様07022A" />
<asp:Label ID="有無Y070221F" runat="server" />
<asp:Label ID="有無Y070221" runat="server" />
<asp:Label ID="有無Y070222F" runat="server" />
<asp:Label ID="有無Y070222" runat="server" />
<asp:Label ID="有無Y070223F" runat="server" />
<asp:Label ID="有無Y070223" runat="server" />
<asp:Label ID="有無Y070224F" runat="server" />
<asp:Label ID="有無Y070224" runat="server" />
<asp:Label ID="有無Y070225F" runat="server" />
<asp:Label ID="有無Y070225" runat="server" />
<asp:Label ID="有無Y070226F" runat="server" />
<asp:Label ID="有無Y070226" runat="server" />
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
