<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GFDMENU2" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GFDMENU2</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="年月" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:TextBox ID="TNAME" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label12" runat="server" />
<asp:CheckBox ID="ﾈｯﾄﾜｰｸ対応" runat="server" AutoPostBack="True" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="処理1" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:RadioButton ID="入出1" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:RadioButton ID="入出2" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:Label ID="Label29" runat="server" />
<asp:RadioButton ID="内容1" runat="server" AutoPostBack="True" GroupName="内容_G" />
<asp:RadioButton ID="内容2" runat="server" AutoPostBack="True" GroupName="内容_G" />
<asp:Button ID="事業月報保険者" runat="server" Text="事業月報保険者" />
<asp:Button ID="報告対象保険者選択" runat="server" Text="報告対象保険者選択" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel3" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="確認YesNo" runat="server" TargetControlID="DummyButton" PopupControlID="pnl確認YesNo" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<asp:Panel ID="pnl確認YesNo" runat="server">
 <asp:Panel ID="Panel9" runat="server"></asp:Panel>
 <asp:Panel ID="Panel5" runat="server">
  <asp:Label ID="Label3" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel7" runat="server">
  <asp:Label ID="確認MES1" runat="server" />
  <asp:Label ID="確認MES2" runat="server" />
  <asp:Button ID="確認YES" runat="server" Text="確認YES" OnClientClick="return kl_click('Button2');" />
  <asp:Button ID="確認NO" runat="server" Text="確認NO" OnClientClick="return kl_close(this);" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
  <asp:Label ID="Label2" runat="server" />
  <asp:Label ID="Label7" runat="server" />
  <asp:Label ID="実行MES" runat="server" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button2" runat="server" Text="Button2" style="display:none" />
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:Button ID="Button4" runat="server" Text="Button4" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="ｽｳﾁ16" runat="server" />
<asp:HiddenField ID="ｽｳﾁ18" runat="server" />
<asp:HiddenField ID="TUKI" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="ﾈｯﾄ選択" runat="server" />
<asp:HiddenField ID="NETWORK" runat="server" />
<asp:HiddenField ID="NETREPORT" runat="server" />
<asp:HiddenField ID="HSCD" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="内容1_SV" runat="server" />
<asp:HiddenField ID="内容2_SV" runat="server" />
<asp:HiddenField ID="ﾈｯﾄﾜｰｸ対応_SV" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:HiddenField ID="確認番号" runat="server" />
<asp:HiddenField ID="継続番号" runat="server" />
</form>
<script type="text/javascript">
function kl_click(id){var b=document.getElementById(id);if(b)b.click();return false;}
function kl_close(b){var p=b;while(p&&p.tagName!="DIV")p=p.parentNode;while(p&&p.parentNode&&p.parentNode.tagName=="DIV")p=p.parentNode;if(p)p.style.display="none";return false;}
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
