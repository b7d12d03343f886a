<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GCHK4" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GCHK4</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:TextBox ID="TUKI" runat="server" />
<asp:TextBox ID="TCD" runat="server" />
<asp:TextBox ID="TNM" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="MSG" runat="server" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:TextBox ID="HCD" runat="server" />
<asp:TextBox ID="HNM" runat="server" />
<asp:CheckBox ID="複保" runat="server" AutoPostBack="True" />
<asp:Button ID="月A" runat="server" Text="月A" />
<asp:Button ID="月BZ" runat="server" Text="月BZ" />
<asp:Button ID="月B" runat="server" Text="月B" />
<asp:Button ID="月C1" runat="server" Text="月C1" />
<asp:Button ID="月C2" runat="server" Text="月C2" />
<asp:Button ID="月C3" runat="server" Text="月C3" />
<asp:Button ID="月EZ" runat="server" Text="月EZ" />
<asp:Button ID="月E" runat="server" Text="月E" />
<asp:Button ID="月F1" runat="server" Text="月F1" />
<asp:Button ID="月F2" runat="server" Text="月F2" />
<asp:Button ID="複数保険者設定" runat="server" Text="複数保険者設定" />
<asp:Button ID="一括処理" runat="server" Text="一括処理" />
</form>
</body>
</html>
