<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.HT01印9" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>HT01印9</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<rsweb:ReportViewer ID="ReportViewer1" runat="server" />
<asp:ObjectDataSource ID="ObjectDataSource1" runat="server" />
</form>
</body>
</html>
