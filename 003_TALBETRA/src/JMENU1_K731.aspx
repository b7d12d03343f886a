<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU1_K731" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU1_K731</title></head>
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
<asp:Label ID="有無Y070314" runat="server" />
<asp:Label ID="有無Y070315F" runat="server" />
<asp:Label ID="有無Y070315" runat="server" />
<asp:Label ID="有無Y070316F" runat="server" />
<asp:Label ID="有無Y070316" runat="server" />
<asp:Label ID="有無Y070317F" runat="server" />
<asp:Label ID="有無Y070317" runat="server" />
<asp:Label ID="有無Y070318F" runat="server" />
<asp:Label ID="有無Y070318" runat="server" />
<asp:Label ID="有無Y070319F" runat="server" />
<asp:Label ID="有無Y070319" runat="server" />
<asp:Label ID="有無Y07031AF" runat="server" />
<asp:Label ID="有無Y07031A" runat="server" />
<asp:CheckBox ID="SEL_080" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_081" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_082" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_083" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_084" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_085" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_086" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_087" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_088" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_089" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_090" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_091" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_214" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_215" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_216" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_217" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_218" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_219" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_245" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_246" runat="server" AutoPostBack="True" />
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
<asp:Button ID="様070311F" runat="server" Text="様070311F" />
<asp:Button ID="様070311" runat="server" Text="様070311" />
<asp:Button ID="様070312F" runat="server" Text="様070312F" />
<asp:Button ID="様070312" runat="server" Text="様070312" />
<asp:Button ID="様070313F" runat="server" Text="様070313F" />
<asp:Button ID="様070313" runat="server" Text="様070313" />
<asp:Button ID="様070314F" runat="server" Text="様070314F" />
<asp:Button ID="様070314" runat="server" Text="様070314" />
<asp:Button ID="様070315F" runat="server" Text="様070315F" />
<asp:Button ID="様070315" runat="server" Text="様070315" />
<asp:Button ID="様070316F" runat="server" Text="様070316F" />
<asp:Button ID="様070316" runat="server" Text="様070316" />
<asp:Button ID="様070317F" runat="server" Text="様070317F" />
<asp:Button ID="様070317" runat="server" Text="様070317" />
<asp:Button ID="様070318F" runat="server" Text="様070318F" />
<asp:Button ID="様070318" runat="server" Text="様070318" />
<asp:Button ID="様070319F" runat="server" Text="様070319F" />
<asp:Button ID="様070319" runat="server" Text="様070319" />
<asp:Button ID="様07031AF" runat="server" Text="様07031AF" />
<asp:Button ID="様07031A" runat="server" Text="様07031A" />
<asp:Label ID="有無Y070311F" runat="server" />
<asp:Label ID="有無Y070311" runat="server" />
<asp:Label ID="有無Y070312F" runat="server" />
<asp:Label ID="有無Y070312" runat="server" />
<asp:Label ID="有無Y070313F" runat="server" />
<asp:Label ID="有無Y070313" runat="server" />
<asp:Label ID="有無Y070314F" runat="server" />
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
