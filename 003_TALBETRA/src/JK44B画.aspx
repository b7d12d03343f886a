<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JK44B画" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JK44B画</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="NENDO" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="J0011" runat="server" />
<asp:TextBox ID="J0012" runat="server" />
<asp:TextBox ID="J0021" runat="server" />
<asp:TextBox ID="J0041" runat="server" />
<asp:TextBox ID="J0042" runat="server" />
<asp:TextBox ID="J0061" runat="server" />
<asp:TextBox ID="J0062" runat="server" />
<asp:TextBox ID="J0071" runat="server" />
<asp:TextBox ID="J0072" runat="server" />
<asp:TextBox ID="J0081" runat="server" />
<asp:TextBox ID="J0082" runat="server" />
<asp:TextBox ID="J0101" runat="server" />
<asp:TextBox ID="J0102" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
