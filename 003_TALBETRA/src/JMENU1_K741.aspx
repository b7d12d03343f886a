<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU1_K741" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU1_K741</title></head>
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
<br />
<asp:Label ID="有無Y070414" runat="server" />
<asp:Label ID="有無Y070415F" runat="server" />
<asp:Label ID="有無Y070415" runat="server" />
<asp:Label ID="有無Y070416F" runat="server" />
<asp:Label ID="有無Y070416" runat="server" />
<asp:Label ID="有無Y070417F" runat="server" />
<asp:Label ID="有無Y070417" runat="server" />
<asp:Label ID="有無Y070418F" runat="server" />
<asp:Label ID="有無Y070418" runat="server" />
<asp:Label ID="有無Y070419F" runat="server" />
<asp:Label ID="有無Y070419" runat="server" />
<asp:Label ID="有無Y07041AF" runat="server" />
<asp:Label ID="有無Y07041A" runat="server" />
<asp:CheckBox ID="SEL_116" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_117" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_118" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_119" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_120" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_121" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_122" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_123" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_124" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_125" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_126" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_127" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_226" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_227" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_228" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_229" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_230" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_231" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_249" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_250" runat="server" AutoPostBack="True" />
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
<asp:Label ID="lbl報告" runat="server" />
<asp:RadioButton ID="処理1" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理2" runat="server" AutoPostBack="True" GroupName="処理_G" Checked="True" />
<asp:RadioButton ID="処理3" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理4" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理5" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理6" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:TextBox ID="状況1" runat="server" />
<asp:TextBox ID="状況2" runat="server" />
<asp:TextBox ID="状況3" runat="server" />
<asp:TextBox ID="状況4" runat="server" />
<asp:TextBox ID="矢1" runat="server" />
<asp:TextBox ID="矢2" runat="server" />
<asp:TextBox ID="矢3" runat="server" />
<asp:Button ID="様070411F" runat="server" Text="様070411F" />
<asp:Button ID="様070411" runat="server" Text="様070411" />
<asp:Button ID="様070412F" runat="server" Text="様070412F" />
<asp:Button ID="様070412" runat="server" Text="様070412" />
<asp:Button ID="様070413F" runat="server" Text="様070413F" />
<asp:Button ID="様070413" runat="server" Text="様070413" />
<asp:Button ID="様070414F" runat="server" Text="様070414F" />
<asp:Button ID="様070414" runat="server" Text="様070414" />
<asp:Button ID="様070415F" runat="server" Text="様070415F" />
<asp:Button ID="様070415" runat="server" Text="様070415" />
<asp:Button ID="様070416F" runat="server" Text="様070416F" />
<asp:Button ID="様070416" runat="server" Text="様070416" />
<asp:Button ID="様070417F" runat="server" Text="様070417F" />
<asp:Button ID="様070417" runat="server" Text="様070417" />
<asp:Button ID="様070418F" runat="server" Text="様070418F" />
<asp:Button ID="様070418" runat="server" Text="様070418" />
<asp:Button ID="様070419F" runat="server" Text="様070419F" />
<asp:Button ID="様070419" runat="server" Text="様070419" />
<asp:Button ID="様07041AF" runat="server" Text="様07041AF" />
<asp:Button ID="様07041A" runat="server" Text="様07041A" />
<asp:Label ID="有無Y070411F" runat="server" />
<asp:Label ID="有無Y070411" runat="server" />
<asp:Label ID="有無Y070412F" runat="server" />
<asp:Label ID="有無Y070412" runat="server" />
<asp:Label ID="有無Y070413F" runat="server" />
<asp:Label ID="有無Y070413" runat="server" />
<asp:Label ID="有無Y070414F" runat="server" />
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
