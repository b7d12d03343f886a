<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.H_CHK完" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>H_CHK完</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:CheckBox ID="印刷F" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:TextBox ID="SYS" runat="server" />
<asp:TextBox ID="ﾁｪｯｸ未F" runat="server" />
<asp:TextBox ID="完了F" runat="server" />
<asp:TextBox ID="ﾌﾛｯﾋﾟｨF" runat="server" />
<asp:TextBox ID="ﾁｪｯｸ日付" runat="server" />
<asp:TextBox ID="ﾁｪｯｸ時間" runat="server" />
<asp:TextBox ID="訂正日" runat="server" />
<asp:TextBox ID="訂正時間" runat="server" />
<asp:TextBox ID="訂正報年月" runat="server" />
<asp:TextBox ID="訂正報TCD" runat="server" />
<asp:TextBox ID="訂正報HCD" runat="server" />
<asp:TextBox ID="FLG" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:DropDownList ID="youshiki01" runat="server" />
<asp:TextBox ID="koumoku01" runat="server" />
<asp:DropDownList ID="kategori01" runat="server" />
<asp:TextBox ID="naiyou01" runat="server" />
<asp:DropDownList ID="youshiki02" runat="server" />
<asp:TextBox ID="koumoku02" runat="server" />
<asp:DropDownList ID="kategori02" runat="server" />
<asp:TextBox ID="naiyou02" runat="server" />
<asp:DropDownList ID="youshiki03" runat="server" />
<asp:TextBox ID="koumoku03" runat="server" />
<asp:DropDownList ID="kategori03" runat="server" />
<asp:TextBox ID="naiyou03" runat="server" />
<asp:DropDownList ID="youshiki04" runat="server" />
<asp:TextBox ID="koumoku04" runat="server" />
<asp:DropDownList ID="kategori04" runat="server" />
<asp:TextBox ID="naiyou04" runat="server" />
<asp:DropDownList ID="youshiki05" runat="server" />
<asp:TextBox ID="koumoku05" runat="server" />
<asp:DropDownList ID="kategori05" runat="server" />
<asp:TextBox ID="naiyou05" runat="server" />
<asp:DropDownList ID="youshiki06" runat="server" />
<asp:TextBox ID="koumoku06" runat="server" />
<asp:DropDownList ID="kategori06" runat="server" />
<asp:TextBox ID="naiyou06" runat="server" />
<asp:DropDownList ID="youshiki07" runat="server" />
<asp:TextBox ID="koumoku07" runat="server" />
<asp:DropDownList ID="kategori07" runat="server" />
<asp:TextBox ID="naiyou07" runat="server" />
<asp:DropDownList ID="youshiki08" runat="server" />
<asp:TextBox ID="koumoku08" runat="server" />
<asp:DropDownList ID="kategori08" runat="server" />
<asp:TextBox ID="naiyou08" runat="server" />
<asp:DropDownList ID="youshiki09" runat="server" />
<asp:TextBox ID="koumoku09" runat="server" />
<asp:DropDownList ID="kategori09" runat="server" />
<asp:TextBox ID="naiyou09" runat="server" />
<asp:DropDownList ID="youshiki10" runat="server" />
<asp:TextBox ID="koumoku10" runat="server" />
<asp:DropDownList ID="kategori10" runat="server" />
<asp:TextBox ID="naiyou10" runat="server" />
<asp:DropDownList ID="youshiki11" runat="server" />
<asp:TextBox ID="koumoku11" runat="server" />
<asp:DropDownList ID="kategori11" runat="server" />
<asp:TextBox ID="naiyou11" runat="server" />
<asp:DropDownList ID="youshiki12" runat="server" />
<asp:TextBox ID="koumoku12" runat="server" />
<asp:DropDownList ID="kategori12" runat="server" />
<asp:TextBox ID="naiyou12" runat="server" />
<asp:DropDownList ID="youshiki13" runat="server" />
<asp:TextBox ID="koumoku13" runat="server" />
<asp:DropDownList ID="kategori13" runat="server" />
<asp:TextBox ID="naiyou13" runat="server" />
<asp:DropDownList ID="youshiki14" runat="server" />
<asp:TextBox ID="koumoku14" runat="server" />
<asp:DropDownList ID="kategori14" runat="server" />
<asp:TextBox ID="naiyou14" runat="server" />
<asp:DropDownList ID="youshiki15" runat="server" />
<asp:TextBox ID="koumoku15" runat="server" />
<asp:DropDownList ID="kategori15" runat="server" />
<asp:TextBox ID="naiyou15" runat="server" />
<asp:Button ID="終了ボタン" runat="server" Text="終了ボタン" />
</form>
</body>
</html>
