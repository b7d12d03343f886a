<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JFDMENU2" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JFDMENU2</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="年度" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:TextBox ID="TNAME" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label12" runat="server" />
<asp:CheckBox ID="圧縮ファイル" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="処理1" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:RadioButton ID="提出1" runat="server" GroupName="提出_G" />
<asp:RadioButton ID="提出2" runat="server" GroupName="提出_G" />
<asp:Label ID="Label29" runat="server" />
<asp:RadioButton ID="入出1" runat="server" GroupName="入出_G" />
<asp:RadioButton ID="入出2" runat="server" GroupName="入出_G" />
<asp:Button ID="実行ボタン" runat="server" Text="実行ボタン" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="高額JFD2" runat="server" TargetControlID="DummyButton" PopupControlID="pnlJFD2" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<asp:Panel ID="pnlJFD2" runat="server">
 <asp:Panel ID="pnl2" runat="server"></asp:Panel>
 <asp:Panel ID="Panel7" runat="server">
  <asp:Label ID="Label15" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel9" runat="server">
  <asp:Label ID="Label16" runat="server" />
  <asp:Label ID="給付率21" runat="server" />
  <asp:Label ID="給付率22" runat="server" />
  <asp:Label ID="Label18" runat="server" />
  <asp:Label ID="提出MES21" runat="server" />
  <asp:Label ID="提出MES22" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel10" runat="server">
  <asp:Label ID="Label22" runat="server" />
  <asp:Button ID="btnOk2" runat="server" Text="btnOk2" OnClientClick="return kl_click('Button4');" />
  <asp:Button ID="btnCancel2" runat="server" Text="btnCancel2" OnClientClick="return kl_close(this);" />
  <asp:Label ID="Label23" runat="server" />
  <asp:Label ID="注意21" runat="server" />
  <asp:Label ID="注意22" runat="server" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
  <asp:Label ID="Label2" runat="server" />
  <asp:Label ID="Label8" runat="server" />
  <asp:Label ID="実行MES" runat="server" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:Button ID="Button4" runat="server" Text="Button4" style="display:none" />
<asp:Button ID="処理実行" runat="server" Text="処理実行" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="TNM_SV" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="高率01" runat="server" />
<asp:HiddenField ID="高率02" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="提出1_SV" runat="server" />
<asp:HiddenField ID="提出2_SV" runat="server" />
<asp:HiddenField ID="圧縮_SV" runat="server" />
<asp:HiddenField ID="継続番号" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="YES処理" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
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
