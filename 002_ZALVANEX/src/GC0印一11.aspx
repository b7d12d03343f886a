<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GC0印一11" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GC0印一11</title></head>
<body>
<form id="form1" runat="server" defaultbutton="DummySubmitButton">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="DummySubmitButton" runat="server" Text="DummySubmitButton" style="display:none" />
<rsweb:ReportViewer ID="ReportViewer1" runat="server" />
<asp:ObjectDataSource ID="ObjectDataSource1" runat="server" />
</form>
</body>
</html>
