<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GMENU21" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GMENU21</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:TextBox ID="NENDO" runat="server" />
<asp:DropDownList ID="NenGetsuY" runat="server" />
<asp:DropDownList ID="NenGetsuM" runat="server" />
<asp:TextBox ID="TCD" runat="server" />
<asp:TextBox ID="TNM" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label18" runat="server" />
<asp:Label ID="Label37" runat="server" />
<asp:Label ID="Label54" runat="server" />
<asp:Label ID="Label56" runat="server" />
<asp:Label ID="Label60" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="留意1" runat="server" />
<asp:Label ID="留意2" runat="server" />
<asp:Button ID="ヘルプ" runat="server" Text="ヘルプ" />
<asp:Button ID="データ入出力" runat="server" Text="データ入出力" />
<asp:Button ID="特殊チェック" runat="server" Text="特殊チェック" />
<asp:Button ID="進行状況確認" runat="server" Text="進行状況確認" />
<asp:Button ID="CSV出力" runat="server" Text="CSV出力" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:TextBox ID="HCD" runat="server" AutoPostBack="True" />
<asp:TextBox ID="HNM" runat="server" />
<asp:Label ID="ﾁｪｯｸ日時" runat="server" />
<asp:Label ID="印刷日時" runat="server" />
<asp:RadioButton ID="処理1" runat="server" AutoPostBack="True" GroupName="処理_G" Checked="True" />
<asp:RadioButton ID="処理2" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理3" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理4" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:TextBox ID="開始月" runat="server" />
<asp:TextBox ID="終了月" runat="server" />
<asp:TextBox ID="状況1" runat="server" />
<asp:TextBox ID="状況2" runat="server" />
<asp:TextBox ID="状況3" runat="server" />
<asp:TextBox ID="矢1" runat="server" />
<asp:TextBox ID="矢2" runat="server" />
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
<asp:Label ID="有無A" runat="server" />
<asp:Label ID="有無BZ" runat="server" />
<asp:Label ID="有無B" runat="server" />
<asp:Label ID="有無C1" runat="server" />
<asp:Label ID="有無C2" runat="server" />
<asp:Label ID="有無C3" runat="server" />
<asp:Label ID="有無EZ" runat="server" />
<asp:Label ID="有無E" runat="server" />
<asp:Label ID="有無F1" runat="server" />
<asp:Label ID="有無F2" runat="server" />
<asp:CheckBox ID="SEL_001" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_002" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_003" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_004" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_005" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_006" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_007" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_008" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_009" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_010" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="E経理" runat="server" AutoPostBack="True" />
<asp:Button ID="月C般" runat="server" Text="月C般" />
<asp:Button ID="月F般" runat="server" Text="月F般" />
<asp:Button ID="月70般" runat="server" Text="月70般" />
<asp:CheckBox ID="複保" runat="server" AutoPostBack="True" />
<asp:Button ID="複数保険者設定" runat="server" Text="複数保険者設定" />
<asp:Button ID="一括処理" runat="server" Text="一括処理" />
</form>
</body>
</html>
