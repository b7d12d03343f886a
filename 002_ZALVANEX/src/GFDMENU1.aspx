<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GFDMENU1" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GFDMENU1</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server" enctype="multipart/form-data">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="年月" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:TextBox ID="TNAME" runat="server" />
<asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label20" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:FileUpload ID="FileUp市" runat="server" />
<asp:FileUpload ID="FileUp県" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:TextBox ID="HNAME" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:CheckBox ID="圧縮ファイル" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="ﾈｯﾄﾜｰｸ報告" runat="server" AutoPostBack="True" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="処理1" runat="server" />
<asp:Label ID="Label24" runat="server" />
<asp:TextBox ID="開始年月" runat="server" />
<asp:Label ID="Label25" runat="server" />
<asp:TextBox ID="終了年月" runat="server" />
<asp:Label ID="Label26" runat="server" />
<asp:RadioButton ID="入出1" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:RadioButton ID="入出2" runat="server" AutoPostBack="True" GroupName="入出_G" />
<asp:Label ID="Label37" runat="server" />
<asp:RadioButton ID="出力先1" runat="server" GroupName="出力先_G" />
<asp:RadioButton ID="出力先2" runat="server" GroupName="出力先_G" />
<asp:Label ID="Label29" runat="server" />
<asp:RadioButton ID="形式1" runat="server" AutoPostBack="True" GroupName="形式_G" />
<asp:RadioButton ID="形式2" runat="server" AutoPostBack="True" GroupName="形式_G" />
<asp:Label ID="Label31" runat="server" />
<asp:RadioButton ID="保険者1" runat="server" AutoPostBack="True" GroupName="保険者_G" />
<asp:RadioButton ID="保険者2" runat="server" AutoPostBack="True" GroupName="保険者_G" />
<asp:Label ID="Label34" runat="server" />
<asp:RadioButton ID="種別1" runat="server" GroupName="種別_G" />
<asp:RadioButton ID="種別2" runat="server" GroupName="種別_G" />
<asp:Label ID="Label36" runat="server" />
<asp:RadioButton ID="様式1" runat="server" AutoPostBack="True" GroupName="様式_G" />
<asp:RadioButton ID="様式2" runat="server" AutoPostBack="True" GroupName="様式_G" />
<asp:CheckBox ID="月報Ａ表" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:CheckBox ID="月報Ｂ表" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:CheckBox ID="月報Ｃ表" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:CheckBox ID="月報Ｄ表" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:CheckBox ID="月報Ｅ表" runat="server" AutoPostBack="True" />
<asp:Label ID="Label19" runat="server" />
<asp:CheckBox ID="月報Ｆ表" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label40" runat="server" />
<asp:RadioButton ID="状況1" runat="server" GroupName="状況_G" />
<asp:Label ID="Label15" runat="server" />
<asp:RadioButton ID="状況2" runat="server" GroupName="状況_G" />
<asp:Label ID="Label18" runat="server" />
<asp:Button ID="事業月報保険者" runat="server" Text="事業月報保険者" />
<asp:Button ID="報告ボタン" runat="server" Text="報告ボタン" />
<asp:Button ID="条件ボタン" runat="server" Text="条件ボタン" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel3" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<ajaxToolkit:ModalPopupExtender ID="確認YesNo" runat="server" TargetControlID="DummyButton" PopupControlID="pnl確認YesNo" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<ajaxToolkit:ModalPopupExtender ID="終了確認" runat="server" TargetControlID="DummyButton" PopupControlID="pnl終了確認" />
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
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
 </asp:Panel>
</asp:Panel>
<asp:Panel ID="pnl終了確認" runat="server">
 <asp:Panel ID="Panel2" runat="server"></asp:Panel>
 <asp:Panel ID="Panel3" runat="server">
  <asp:Label ID="Label2" runat="server" />
 </asp:Panel>
 <asp:Panel ID="Panel4" runat="server">
  <asp:Label ID="確認MES21" runat="server" />
  <asp:Label ID="確認MES22" runat="server" />
 </asp:Panel>
 <asp:Button ID="Button1" runat="server" Text="Button1" />
</asp:Panel>
<asp:Button ID="Button2" runat="server" Text="Button2" style="display:none" />
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:Button ID="Button4" runat="server" Text="Button4" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="ｽｳﾁ16" runat="server" />
<asp:HiddenField ID="ｽｳﾁ21" runat="server" />
<asp:HiddenField ID="opt1" runat="server" />
<asp:HiddenField ID="opt2" runat="server" />
<asp:HiddenField ID="opt3" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="ﾈｯﾄ選択" runat="server" />
<asp:HiddenField ID="NETWORK" runat="server" />
<asp:HiddenField ID="NETREPORT" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="YES処理" runat="server" />
<asp:HiddenField ID="NO処理" runat="server" />
<asp:HiddenField ID="確認番号" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:HiddenField ID="ﾌﾛｯﾋﾟｨF" runat="server" />
<asp:HiddenField ID="特ﾁｪｯｸF" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="HCD_SV" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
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
