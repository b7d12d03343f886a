<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU2_K732" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU2_K732</title></head>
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
<asp:Label ID="有無Y070327F" runat="server" />
<asp:Label ID="有無Y070327" runat="server" />
<asp:Label ID="有無Y070328F" runat="server" />
<asp:Label ID="有無Y070328" runat="server" />
<asp:Label ID="有無Y070329F" runat="server" />
<asp:Label ID="有無Y070329" runat="server" />
<asp:Label ID="有無Y07032AF" runat="server" />
<asp:Label ID="有無Y07032A" runat="server" />
<asp:CheckBox ID="SEL_094" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_095" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_096" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_097" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_098" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_099" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_100" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_101" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_102" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_103" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_104" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_105" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_220" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_221" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_222" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_223" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_224" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_225" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_247" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_248" runat="server" AutoPostBack="True" />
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
<asp:Button ID="様070321F" runat="server" Text="様070321F" />
<asp:Button ID="様070321" runat="server" Text="様070321" />
<asp:Button ID="様070322F" runat="server" Text="様070322F" />
<asp:Button ID="様070322" runat="server" Text="様070322" />
<asp:Button ID="様070323F" runat="server" Text="様070323F" />
<asp:Button ID="様070323" runat="server" Text="様070323" />
<asp:Button ID="様070324F" runat="server" Text="様070324F" />
<asp:Button ID="様070324" runat="server" Text="様070324" />
<asp:Button ID="様070325F" runat="server" Text="様070325F" />
<asp:Button ID="様070325" runat="server" Text="様070325" />
<asp:Button ID="様070326F" runat="server" Text="様070326F" />
<asp:Button ID="様070326" runat="server" Text="様070326" />
<asp:Button ID="様070327F" runat="server" Text="様070327F" />
<asp:Button ID="様070327" runat="server" Text="様070327" />
<asp:Button ID="様070328F" runat="server" Text="様070328F" />
<asp:Button ID="様070328" runat="server" Text="様070328" />
<asp:Button ID="様070329F" runat="server" Text="様070329F" />
<asp:Button ID="様070329" runat="server" Text="様070329" />
<asp:Button ID="様07032AF" runat="server" Text="様07032AF" />
<asp:Button ID="様07032A" runat="server" Text="様07032A" />
<asp:Label ID="有無Y070321F" runat="server" />
<asp:Label ID="有無Y070321" runat="server" />
<asp:Label ID="有無Y070322F" runat="server" />
<asp:Label ID="有無Y070322" runat="server" />
<asp:Label ID="有無Y070323F" runat="server" />
<asp:Label ID="有無Y070323" runat="server" />
<asp:Label ID="有無Y070324F" runat="server" />
<asp:Label ID="有無Y070324" runat="server" />
<asp:Label ID="有無Y070325F" runat="server" />
<asp:Label ID="有無Y070325" runat="server" />
<asp:Label ID="有無Y070326F" runat="server" />
<asp:Label ID="有無Y070326" runat="server" />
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
