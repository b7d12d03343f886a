<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GCSVCRT" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GCSVCRT</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server" defaultbutton="Button1">
<asp:ScriptManager ID="ScriptManager2" runat="server" />
<asp:Button ID="Button1" runat="server" Text="Button1" style="display:none" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="新規修正" runat="server" />
<asp:Label ID="Label51" runat="server" />
<asp:TextBox ID="設定名" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label52" runat="server" />
<asp:ListBox ID="lstIN" runat="server" SelectionMode="Multiple" />
<asp:Label ID="Label53" runat="server" />
<asp:ListBox ID="lstOUT" runat="server" SelectionMode="Multiple" />
<asp:Button ID="BtnA" runat="server" Text="BtnA" />
<asp:Button ID="BtnB" runat="server" Text="BtnB" />
<asp:Button ID="BtnB2" runat="server" Text="BtnB2" />
<asp:Button ID="BtnC1" runat="server" Text="BtnC1" />
<asp:Button ID="BtnC2" runat="server" Text="BtnC2" />
<asp:Button ID="BtnC3" runat="server" Text="BtnC3" />
<asp:Button ID="BtnE" runat="server" Text="BtnE" />
<asp:Button ID="BtnF1" runat="server" Text="BtnF1" />
<asp:Button ID="BtnF2" runat="server" Text="BtnF2" />
<asp:Button ID="BtnH" runat="server" Text="BtnH" />
<asp:Button ID="BtnR" runat="server" Text="BtnR" />
<asp:Button ID="BtnL" runat="server" Text="BtnL" />
<asp:Button ID="BtnU" runat="server" Text="BtnU" />
<asp:Button ID="BtnD" runat="server" Text="BtnD" />
<asp:Button ID="全選択" runat="server" Text="全選択" />
<asp:HiddenField ID="IN位置" runat="server" />
<asp:HiddenField ID="OUT位置" runat="server" />
<asp:Button ID="全解除" runat="server" Text="全解除" />
<asp:Button ID="保存" runat="server" Text="保存" />
<asp:Button ID="キャンセル" runat="server" Text="キャンセル" />
<asp:Button ID="別名保存" runat="server" Text="別名保存" />
<asp:UpdatePanel ID="UpdatePanel3" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="確認YesNo" runat="server" TargetControlID="DummyButton" PopupControlID="pnl確認YesNo" />
<asp:Panel ID="pnl確認YesNo" runat="server">
 <asp:Panel ID="Panel9" runat="server"></asp:Panel>
 <asp:Panel ID="Panel5" runat="server">
  <asp:Label ID="Label3" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel7" runat="server">
  <asp:Label ID="確認MES1" runat="server" />
  <asp:Label ID="確認MES2" runat="server" />
  <asp:Button ID="確認YES" runat="server" Text="確認YES" OnClientClick="return kl_click('Button2');" />
  <asp:Button ID="確認NO" runat="server" Text="確認NO" OnClientClick="return kl_click('Button4');" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button2" runat="server" Text="Button2" style="display:none" />
<asp:Button ID="Button4" runat="server" Text="Button4" style="display:none" />
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="NENDO" runat="server" />
<asp:HiddenField ID="TUKI" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="保険者名" runat="server" />
<asp:HiddenField ID="処理内容" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="確認番号" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="HCD_SV" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="MODE" runat="server" />
<asp:HiddenField ID="KIND" runat="server" />
<asp:HiddenField ID="TEIGINO" runat="server" />
</form>
<script type="text/javascript">
function kl_click(id){var b=document.getElementById(id);if(b)b.click();return false;}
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
