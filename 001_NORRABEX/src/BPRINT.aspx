<%@ Page AutoEventWireup="false" Inherits="NORRABEX.BPRINT" %>
<!DOCTYPE html>
<html>
<head runat="server"><title>印刷</title>
<script type="text/javascript">
function exec_timer() {
  var m = document.getElementById('exeMess');
  if (!m) return;
  m.value = m.value.length >= 20 ? '' : m.value + '■';
  setTimeout(exec_timer, 500);
}
</script>
</head>
<body>
<form id="form1" runat="server">
<asp:Label ID="lbMess" runat="server" Text="印刷処理実行中" />
<asp:TextBox ID="exeMess" runat="server" ReadOnly="true" />
<asp:TextBox ID="Param" runat="server" />
<asp:Button ID="ExeBtn" runat="server" Text="ExeBtn" />
</form>
</body>
</html>
