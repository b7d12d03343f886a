<%@ Page AutoEventWireup="false" Inherits="TALBETRA.進行状況J" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>進行状況J</title></head>
<body>
<form id="form1" runat="server">
<rsweb:ReportViewer ID="ReportViewer1" runat="server" />
</form>
</body>
</html>
