<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.H_訂正報一覧" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>H_訂正報一覧</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label74" runat="server" />
<asp:Label ID="Label75" runat="server" />
<asp:Label ID="Label73" runat="server" />
<asp:TextBox ID="TCD1" runat="server" />
<asp:TextBox ID="TNAME1" runat="server" />
<asp:TextBox ID="HNAME1" runat="server" />
<asp:TextBox ID="HCD1" runat="server" />
<asp:TextBox ID="年月1" runat="server" />
<asp:Panel ID="Panel1" runat="server">
 <asp:Table ID="tblData1" runat="server" />
 <asp:Table ID="tblData" runat="server" />
</asp:Panel>
<asp:Button ID="終了" runat="server" Text="終了" />
</form>
</body>
</html>
