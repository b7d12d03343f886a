<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.報告選択GS" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>集計対象保険者選択</title></head>
<body>
<form id="form1" runat="server">
<asp:CheckBoxList ID="HCDLIST" runat="server" />
<asp:Button ID="実行ボタン" runat="server" Text="実行" />
<asp:Button ID="中断ボタン" runat="server" Text="中断" />
</form>
</body>
</html>
