<%@ Page AutoEventWireup="false" Inherits="TALBETRA.J05公印" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>J05公印</title></head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<rsweb:ReportViewer ID="ReportViewer1" runat="server" />
<asp:ObjectDataSource ID="ObjectDataSource1" runat="server" />
</form>
</body>
</html>
