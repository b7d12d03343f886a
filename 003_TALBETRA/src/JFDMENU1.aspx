<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JFDMENU1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JFDMENU1</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server" enctype="multipart/form-data">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="年度" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:TextBox ID="TNAME" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label20" runat="server" />
<asp:FileUpload ID="FileUp市" runat="server" />
<asp:FileUpload ID="FileUp県" runat="server" />
<asp:UpdatePanel ID="UpdatePanel3" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:TextBox ID="HNAME" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:CheckBox ID="圧縮ファイル" runat="server" />
<asp:CheckBox ID="ﾈｯﾄﾜｰｸ報告" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="処理1" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:RadioButton ID="提出1" runat="server" AutoPostBack="True" GroupName="提出_G" />
<asp:RadioButton ID="提出2" runat="server" AutoPostBack="True" GroupName="提出_G" />
<asp:Label ID="Label26" runat="server" />
<asp:RadioButton ID="入出1" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:RadioButton ID="入出2" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:Label ID="Label37" runat="server" />
<asp:RadioButton ID="出力先1" runat="server" GroupName="出力先_G" />
<asp:RadioButton ID="出力先2" runat="server" GroupName="出力先_G" />
<asp:Label ID="Label24" runat="server" />
<asp:RadioButton ID="種別1" runat="server" GroupName="種別_G" />
<asp:RadioButton ID="種別2" runat="server" GroupName="種別_G" />
<asp:Button ID="事業月報保険者" runat="server" Text="事業月報保険者" />
<asp:Button ID="報告ボタン" runat="server" Text="報告ボタン" />
<asp:Button ID="条件ボタン" runat="server" Text="条件ボタン" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="高額JFD1" runat="server" TargetControlID="DummyButton" PopupControlID="pnlJFD1" />
<ajaxToolkit:ModalPopupExtender ID="高額JFD3" runat="server" TargetControlID="DummyButton" PopupControlID="pnlJFD3" />
<ajaxToolkit:ModalPopupExtender ID="YesNo" runat="server" TargetControlID="DummyButton" PopupControlID="pnlYesNo" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<ajaxToolkit:ModalPopupExtender ID="終了確認" runat="server" TargetControlID="DummyButton" PopupControlID="pnl終了確認" />
<asp:Panel ID="pnlJFD1" runat="server">
 <asp:Panel ID="pnl1" runat="server"></asp:Panel>
 <asp:Panel ID="Panel2" runat="server">
  <asp:Label ID="Label2" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel3" runat="server">
  <asp:Label ID="Label3" runat="server" />
  <asp:Label ID="給付率" runat="server" />
  <asp:Label ID="Label8" runat="server" />
  <asp:Label ID="提出MES1" runat="server" />
  <asp:Label ID="提出MES2" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel1" runat="server">
  <asp:Label ID="Label10" runat="server" />
  <asp:Button ID="btnOk1" runat="server" Text="btnOk1" OnClientClick="return kl_click('Button2');" />
  <asp:Button ID="btnCancel1" runat="server" Text="btnCancel1" OnClientClick="return kl_close(this);" />
  <asp:Label ID="Label11" runat="server" />
  <asp:Label ID="注意1" runat="server" />
  <asp:Label ID="注意2" runat="server" />
  <asp:Label ID="注意3" runat="server" />
  <asp:Label ID="注意4" runat="server" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="pnlJFD3" runat="server">
 <asp:Panel ID="pnl3" runat="server"></asp:Panel>
 <asp:Panel ID="Panel7" runat="server">
  <asp:Label ID="Label15" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel9" runat="server">
  <asp:Label ID="Label16" runat="server" />
  <asp:Label ID="給付率31" runat="server" />
  <asp:Label ID="給付率32" runat="server" />
  <asp:Label ID="Label18" runat="server" />
  <asp:Label ID="提出MES31" runat="server" />
  <asp:Label ID="提出MES32" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel10" runat="server">
  <asp:Label ID="Label22" runat="server" />
  <asp:Button ID="btnOk3" runat="server" Text="btnOk3" OnClientClick="return kl_click('Button4');" />
  <asp:Button ID="btnCancel3" runat="server" Text="btnCancel3" OnClientClick="return kl_click('Button5');" />
  <asp:Label ID="Label23" runat="server" />
  <asp:Label ID="注意31" runat="server" />
  <asp:Label ID="注意32" runat="server" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="pnlYesNo" runat="server">
 <asp:Panel ID="pnlY" runat="server"></asp:Panel>
 <asp:Panel ID="Panel6" runat="server">
  <asp:Label ID="Label14" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel8" runat="server">
  <asp:Label ID="YesNoMes" runat="server" />
  <asp:Button ID="btnYes" runat="server" Text="btnYes" OnClientClick="return kl_click('Button4');" />
  <asp:Button ID="btnNo" runat="server" Text="btnNo" OnClientClick="return kl_click('Button5');" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="pnl終了確認" runat="server">
 <asp:Panel ID="Panel4" runat="server"></asp:Panel>
 <asp:Panel ID="Panel5" runat="server">
  <asp:Label ID="Label27" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel11" runat="server">
  <asp:Label ID="確認MES21" runat="server" />
  <asp:Label ID="確認MES22" runat="server" />
  <asp:Button ID="確認Yes" runat="server" Text="確認Yes" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button2" runat="server" Text="Button2" style="display:none" />
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:Button ID="Button4" runat="server" Text="Button4" style="display:none" />
<asp:Button ID="Button5" runat="server" Text="Button5" style="display:none" />
<asp:Button ID="市町村読込実行" runat="server" Text="市町村読込実行" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="HCD_SV" runat="server" />
<asp:HiddenField ID="HNM_SV" runat="server" />
<asp:HiddenField ID="opt2" runat="server" />
<asp:HiddenField ID="opt3" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="高率01" runat="server" />
<asp:HiddenField ID="高率02" runat="server" />
<asp:HiddenField ID="率使用" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:HiddenField ID="継続番号" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="YES処理" runat="server" />
<asp:HiddenField ID="NO処理" runat="server" />
<asp:HiddenField ID="upPATH" runat="server" />
<asp:HiddenField ID="upNAME" runat="server" />
<asp:HiddenField ID="ﾈｯﾄ選択" runat="server" />
<asp:HiddenField ID="NETWORK" runat="server" />
<asp:HiddenField ID="NETREPORT" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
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
