<%@ Page AutoEventWireup="false" Inherits="NORRABEX.進行状況BH" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>進行状況BH</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<rsweb:ReportViewer ID="ReportViewer1" runat="server" />
</form>
</body>
</html>
