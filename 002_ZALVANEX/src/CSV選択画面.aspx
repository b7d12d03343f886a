<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.CSV選択画面" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>CSV選択画面</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Label ID="lblTITLE" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="Label7" runat="server" />
<asp:DropDownList ID="設定名" runat="server" AutoPostBack="True" />
<asp:Label ID="処理年月" runat="server" />
<asp:TextBox ID="開始年月" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:TextBox ID="終了年月" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:TextBox ID="G_NM101" runat="server" />
<asp:TextBox ID="G_NM102" runat="server" />
<asp:TextBox ID="G_NM103" runat="server" />
<asp:TextBox ID="G_NM104" runat="server" />
<asp:TextBox ID="G_NM105" runat="server" />
<asp:TextBox ID="G_NM106" runat="server" />
<asp:TextBox ID="G_NM107" runat="server" />
<asp:TextBox ID="G_NM108" runat="server" />
<asp:TextBox ID="G_NM109" runat="server" />
<asp:TextBox ID="G_NM110" runat="server" />
<asp:TextBox ID="G_NM111" runat="server" />
<asp:TextBox ID="G_NM112" runat="server" />
<asp:TextBox ID="G_NM113" runat="server" />
<asp:TextBox ID="G_NM114" runat="server" />
<asp:TextBox ID="G_NM115" runat="server" />
<asp:TextBox ID="G_NM116" runat="server" />
<asp:TextBox ID="G_NM117" runat="server" />
<asp:TextBox ID="G_NM118" runat="server" />
<asp:TextBox ID="G_NM119" runat="server" />
<asp:TextBox ID="G_NM120" runat="server" />
<asp:TextBox ID="G_NM121" runat="server" />
<asp:TextBox ID="G_NM122" runat="server" />
<asp:TextBox ID="G_NM201" runat="server" />
<asp:TextBox ID="G_NM202" runat="server" />
<asp:TextBox ID="G_NM203" runat="server" />
<asp:TextBox ID="G_NM204" runat="server" />
<asp:TextBox ID="G_NM205" runat="server" />
<asp:TextBox ID="G_NM206" runat="server" />
<asp:TextBox ID="G_NM207" runat="server" />
<asp:TextBox ID="G_NM208" runat="server" />
<asp:TextBox ID="G_NM209" runat="server" />
<asp:TextBox ID="G_NM210" runat="server" />
<asp:TextBox ID="G_NM211" runat="server" />
<asp:TextBox ID="G_NM212" runat="server" />
<asp:TextBox ID="G_NM213" runat="server" />
<asp:TextBox ID="G_NM214" runat="server" />
<asp:TextBox ID="G_NM215" runat="server" />
<asp:TextBox ID="G_NM216" runat="server" />
<asp:TextBox ID="G_NM217" runat="server" />
<asp:TextBox ID="G_NM218" runat="server" />
<asp:TextBox ID="G_NM219" runat="server" />
<asp:TextBox ID="G_NM220" runat="server" />
<asp:TextBox ID="G_NM221" runat="server" />
<asp:TextBox ID="G_NM222" runat="server" />
<asp:TextBox ID="G_NM301" runat="server" />
<asp:TextBox ID="G_NM302" runat="server" />
<asp:TextBox ID="G_NM303" runat="server" />
<asp:TextBox ID="G_NM304" runat="server" />
<asp:TextBox ID="G_NM305" runat="server" />
<asp:TextBox ID="G_NM306" runat="server" />
<asp:TextBox ID="G_NM307" runat="server" />
<asp:TextBox ID="G_NM308" runat="server" />
<asp:TextBox ID="G_NM309" runat="server" />
<asp:TextBox ID="G_NM310" runat="server" />
<asp:TextBox ID="G_NM311" runat="server" />
<asp:TextBox ID="G_NM312" runat="server" />
<asp:TextBox ID="G_NM313" runat="server" />
<asp:TextBox ID="G_NM314" runat="server" />
<asp:TextBox ID="G_NM315" runat="server" />
<asp:TextBox ID="G_NM316" runat="server" />
<asp:TextBox ID="G_NM317" runat="server" />
<asp:TextBox ID="G_NM318" runat="server" />
<asp:TextBox ID="G_NM319" runat="server" />
<asp:TextBox ID="G_NM320" runat="server" />
<asp:TextBox ID="G_NM321" runat="server" />
<asp:TextBox ID="G_NM322" runat="server" />
<asp:TextBox ID="G_NM401" runat="server" />
<asp:TextBox ID="G_NM402" runat="server" />
<asp:TextBox ID="G_NM403" runat="server" />
<asp:TextBox ID="G_NM404" runat="server" />
<asp:TextBox ID="G_NM405" runat="server" />
<asp:TextBox ID="G_NM406" runat="server" />
<asp:TextBox ID="G_NM407" runat="server" />
<asp:TextBox ID="G_NM408" runat="server" />
<asp:TextBox ID="G_NM409" runat="server" />
<asp:TextBox ID="G_NM410" runat="server" />
<asp:TextBox ID="G_NM411" runat="server" />
<asp:TextBox ID="G_NM412" runat="server" />
<asp:TextBox ID="G_NM413" runat="server" />
<asp:TextBox ID="G_NM414" runat="server" />
<asp:TextBox ID="G_NM415" runat="server" />
<asp:TextBox ID="G_NM416" runat="server" />
<asp:TextBox ID="G_NM417" runat="server" />
<asp:TextBox ID="G_NM418" runat="server" />
<asp:TextBox ID="G_NM419" runat="server" />
<asp:TextBox ID="G_NM420" runat="server" />
<asp:TextBox ID="G_NM421" runat="server" />
<asp:TextBox ID="G_NM422" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="NENDO" runat="server" />
<asp:HiddenField ID="TUKI" runat="server" />
<asp:HiddenField ID="保険者名" runat="server" />
<asp:HiddenField ID="TCD_INI" runat="server" />
<asp:HiddenField ID="HCD_INI" runat="server" />
<asp:HiddenField ID="NOW_PAGE" runat="server" />
<asp:HiddenField ID="MENU" runat="server" />
<asp:HiddenField ID="月年" runat="server" />
<asp:HiddenField ID="解除" runat="server" />
<asp:HiddenField ID="TOP_NO" runat="server" />
<asp:HiddenField ID="LAST_NO" runat="server" />
<asp:HiddenField ID="TOP_SRT" runat="server" />
<asp:HiddenField ID="LAST_SRT" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="SEQ" runat="server" />
<asp:HiddenField ID="NO101" runat="server" />
<asp:HiddenField ID="NO102" runat="server" />
<asp:HiddenField ID="NO103" runat="server" />
<asp:HiddenField ID="NO104" runat="server" />
<asp:HiddenField ID="NO105" runat="server" />
<asp:HiddenField ID="NO106" runat="server" />
<asp:HiddenField ID="NO107" runat="server" />
<asp:HiddenField ID="NO108" runat="server" />
<asp:HiddenField ID="NO109" runat="server" />
<asp:HiddenField ID="NO110" runat="server" />
<asp:HiddenField ID="NO111" runat="server" />
<asp:HiddenField ID="NO112" runat="server" />
<asp:HiddenField ID="NO113" runat="server" />
<asp:HiddenField ID="NO114" runat="server" />
<asp:HiddenField ID="NO115" runat="server" />
<asp:HiddenField ID="NO116" runat="server" />
<asp:HiddenField ID="NO117" runat="server" />
<asp:HiddenField ID="NO118" runat="server" />
<asp:HiddenField ID="NO119" runat="server" />
<asp:HiddenField ID="NO120" runat="server" />
<asp:HiddenField ID="NO121" runat="server" />
<asp:HiddenField ID="NO122" runat="server" />
<asp:HiddenField ID="NO201" runat="server" />
<asp:HiddenField ID="NO202" runat="server" />
<asp:HiddenField ID="NO203" runat="server" />
<asp:HiddenField ID="NO204" runat="server" />
<asp:HiddenField ID="NO205" runat="server" />
<asp:HiddenField ID="NO206" runat="server" />
<asp:HiddenField ID="NO207" runat="server" />
<asp:HiddenField ID="NO208" runat="server" />
<asp:HiddenField ID="NO209" runat="server" />
<asp:HiddenField ID="NO210" runat="server" />
<asp:HiddenField ID="NO211" runat="server" />
<asp:HiddenField ID="NO212" runat="server" />
<asp:HiddenField ID="NO213" runat="server" />
<asp:HiddenField ID="NO214" runat="server" />
<asp:HiddenField ID="NO215" runat="server" />
<asp:HiddenField ID="NO216" runat="server" />
<asp:HiddenField ID="NO217" runat="server" />
<asp:HiddenField ID="NO218" runat="server" />
<asp:HiddenField ID="NO219" runat="server" />
<asp:HiddenField ID="NO220" runat="server" />
<asp:HiddenField ID="NO221" runat="server" />
<asp:HiddenField ID="NO222" runat="server" />
<asp:HiddenField ID="NO301" runat="server" />
<asp:HiddenField ID="NO302" runat="server" />
<asp:HiddenField ID="NO303" runat="server" />
<asp:HiddenField ID="NO304" runat="server" />
<asp:HiddenField ID="NO305" runat="server" />
<asp:HiddenField ID="NO306" runat="server" />
<asp:HiddenField ID="NO307" runat="server" />
<asp:HiddenField ID="NO308" runat="server" />
<asp:HiddenField ID="NO309" runat="server" />
<asp:HiddenField ID="NO310" runat="server" />
<asp:HiddenField ID="NO311" runat="server" />
<asp:HiddenField ID="NO312" runat="server" />
<asp:HiddenField ID="NO313" runat="server" />
<asp:HiddenField ID="NO314" runat="server" />
<asp:HiddenField ID="NO315" runat="server" />
<asp:HiddenField ID="NO316" runat="server" />
<asp:HiddenField ID="NO317" runat="server" />
<asp:HiddenField ID="NO318" runat="server" />
<asp:HiddenField ID="NO319" runat="server" />
<asp:HiddenField ID="NO320" runat="server" />
<asp:HiddenField ID="NO321" runat="server" />
<asp:HiddenField ID="NO322" runat="server" />
<asp:HiddenField ID="NO401" runat="server" />
<asp:HiddenField ID="NO402" runat="server" />
<asp:HiddenField ID="NO403" runat="server" />
<asp:HiddenField ID="NO404" runat="server" />
<asp:HiddenField ID="NO405" runat="server" />
<asp:HiddenField ID="NO406" runat="server" />
<asp:HiddenField ID="NO407" runat="server" />
<asp:HiddenField ID="NO408" runat="server" />
<asp:HiddenField ID="NO409" runat="server" />
<asp:HiddenField ID="NO410" runat="server" />
<asp:HiddenField ID="NO411" runat="server" />
<asp:HiddenField ID="NO412" runat="server" />
<asp:HiddenField ID="NO413" runat="server" />
<asp:HiddenField ID="NO414" runat="server" />
<asp:HiddenField ID="NO415" runat="server" />
<asp:HiddenField ID="NO416" runat="server" />
<asp:HiddenField ID="NO417" runat="server" />
<asp:HiddenField ID="NO418" runat="server" />
<asp:HiddenField ID="NO419" runat="server" />
<asp:HiddenField ID="NO420" runat="server" />
<asp:HiddenField ID="NO421" runat="server" />
<asp:HiddenField ID="NO422" runat="server" />
<asp:HiddenField ID="SRTMAX" runat="server" />
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:Label ID="Label464" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="Label465" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Button ID="出力開始" runat="server" Text="出力開始" />
<asp:Button ID="前頁" runat="server" Text="前頁" />
<asp:Button ID="次頁" runat="server" Text="次頁" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:Button ID="修正" runat="server" Text="修正" />
<asp:Button ID="新規" runat="server" Text="新規" />
<asp:Button ID="削除" runat="server" Text="削除" />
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
