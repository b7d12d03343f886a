<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU2_K711" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU2_K711</title></head>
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
<asp:Button ID="様070111F" runat="server" Text="様070111F" />
<asp:Button ID="様070111" runat="server" Text="様070111" />
<asp:Button ID="様070112F" runat="server" Text="様070112F" />
<asp:Button ID="様070112" runat="server" Text="様070112" />
<asp:Button ID="様070113F" runat="server" Text="様070113F" />
<asp:Button ID="様070113" runat="server" Text="様070113" />
<asp:Button ID="様070114F" runat="server" Text="様070114F" />
<asp:Button ID="様070114" runat="server" Text="様070114" />
<asp:Button ID="様070115F" runat="server" Text="様070115F" />
<asp:Button ID="様070115" runat="server" Text="様070115" />
<asp:Button ID="様070116F" runat="server" Text="様070116F" />
<asp:Button ID="様070116" runat="server" Text="様070116" />
<asp:Button ID="様070117F" runat="server" Text="様070117F" />
<asp:Button ID="様070117" runat="server" Text="様070117" />
<asp:Button ID="様070118F" runat="server" Text="様070118F" />
<asp:Button ID="様070118" runat="server" Text="様070118" />
<asp:Button ID="様070119F" runat="server" Text="様070119F" />
<asp:Button ID="様070119" runat="server" Text="様070119" />
<asp:Button ID="様07011AF" runat="server" Text="様07011AF" />
<asp:Button ID="様07011A" runat="server" Text="様07011A" />
<asp:Label ID="有無Y070111F" runat="server" />
<asp:Label ID="有無Y070111" runat="server" />
<asp:Label ID="有無Y070112F" runat="server" />
<asp:Label ID="有無Y070112" runat="server" />
<asp:Label ID="有無Y070113F" runat="server" />
<asp:Label ID="有無Y070113" runat="server" />
<asp:Label ID="有無Y070114F" runat="server" />
<asp:Label ID="有無Y070114" runat="server" />
<asp:Label ID="有無Y070115F" runat="server" />
<asp:Label ID="有無Y070115" runat="server" />
<asp:Label ID="有無Y070116F" runat="server" />
<asp:Label ID="有無Y070116" runat="server" />
<asp:Label ID="有無Y070117F" runat="server" />
<asp:Label ID="有無Y070117" runat="server" />
<asp:Label ID="有無Y070118F" runat="server" />
<asp:Label ID="有無Y070118" runat="server" />
<asp:Label ID="有無Y070119F" runat="server" />
<asp:Label ID="有無Y070119" runat="server" />
<asp:Label ID="有無Y07011AF" runat="server" />
<asp:Label ID="有無Y07011A" runat="server" />
<asp:CheckBox ID="SEL_017" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_018" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_019" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_020" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_021" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_022" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_023" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_024" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_025" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_026" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_027" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_028" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_193" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_194" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_195" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_196" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_197" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_198" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_238" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_239" runat="server" AutoPostBack="True" />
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
