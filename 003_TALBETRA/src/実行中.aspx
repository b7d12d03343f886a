<%@ Page AutoEventWireup="false" Inherits="TALBETRA.実行中" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>実行中</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate>
 <asp:Label ID="lbMess" runat="server" />
 <asp:Timer ID="Timer1" runat="server" Interval="1000" />
 <asp:Label ID="lbMess2" runat="server" />
</ContentTemplate></asp:UpdatePanel>
</form>
</body>
</html>
