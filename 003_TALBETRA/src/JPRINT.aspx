<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JPRINT" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JPRINT</title>
<script type="text/javascript">
function exec_timer(){var e=document.getElementById("exeMess");if(!e)return;var n=0;if(window.kl_t)clearInterval(window.kl_t);window.kl_t=setInterval(function(){n=(n+1)%10;e.value="処理中"+new Array(n+1).join("・");},1000);}
</script>
</head>
<body>
<form id="form1" runat="server">
<asp:Label ID="lbMess" runat="server" />
<asp:TextBox ID="Param" runat="server" />
<asp:TextBox ID="exeMess" runat="server" />
<asp:Button ID="ExeBtn" runat="server" Text="ExeBtn" />
</form>
</body>
</html>
