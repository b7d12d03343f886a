<%@ Page AutoEventWireup="false" Inherits="TALBETRA.NET読選" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>NET読選</title></head>
<body id="bodyid" runat="server">
<form id="form1" runat="server">
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:CheckBoxList ID="読込F" runat="server" />
<asp:Button ID="実行ボタン" runat="server" Text="実行" />
<asp:Button ID="中断ボタン" runat="server" Text="中断" />
<asp:HiddenField ID="NENDO" runat="server" />
<asp:HiddenField ID="TCD_INI" runat="server" />
<asp:HiddenField ID="運用" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
</form>
<script type="text/javascript">
(function(){var m=document.getElementById("MSG_STR");if(m&&m.value!==""){var s=m.value;m.value="";alert(s);}})();
</script>
</body>
</html>
