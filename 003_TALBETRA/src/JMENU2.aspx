<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU2" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU2</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label17" runat="server" />
<asp:Label ID="Label19" runat="server" />
<asp:Label ID="Label20" runat="server" />
<asp:Label ID="Label21" runat="server" />
<asp:TextBox ID="NENDO" runat="server" />
<asp:TextBox ID="TCD" runat="server" />
<asp:TextBox ID="TNM" runat="server" />
<asp:Label ID="事前MSG" runat="server" />
<asp:Label ID="留意" runat="server" />
<asp:Button ID="ヘルプ" runat="server" Text="ヘルプ" />
<asp:Button ID="データ入出力" runat="server" Text="データ入出力" />
<asp:Button ID="転記元確認" runat="server" Text="転記元確認" />
<asp:Button ID="集計チェック" runat="server" Text="集計チェック" />
<asp:Button ID="進行状況確認" runat="server" Text="進行状況確認" />
<asp:Button ID="事業名設定" runat="server" Text="事業名設定" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:TextBox ID="HCD" runat="server" AutoPostBack="True" />
<asp:TextBox ID="HNM" runat="server" />
<asp:Label ID="ﾁｪｯｸ日時" runat="server" />
<asp:Label ID="印刷日時" runat="server" />
<asp:RadioButton ID="処理1" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理2" runat="server" AutoPostBack="True" GroupName="処理_G" Checked="True" />
<asp:RadioButton ID="処理3" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理4" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理5" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理6" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:TextBox ID="状況1" runat="server" />
<asp:TextBox ID="状況2" runat="server" />
<asp:TextBox ID="状況3" runat="server" />
<asp:TextBox ID="矢1" runat="server" />
<asp:TextBox ID="矢2" runat="server" />
<asp:Button ID="様03" runat="server" Text="様03" />
<asp:Button ID="様04" runat="server" Text="様04" />
<asp:Button ID="年B" runat="server" Text="年B" />
<asp:Button ID="年C1" runat="server" Text="年C1" />
<asp:Button ID="年C2" runat="server" Text="年C2" />
<asp:Button ID="年C3" runat="server" Text="年C3" />
<asp:Button ID="年CB" runat="server" Text="年CB" />
<asp:Button ID="年G" runat="server" Text="年G" />
<asp:Button ID="様0500" runat="server" Text="様0500" />
<asp:Button ID="様0500H" runat="server" Text="様0500H" />
<asp:Button ID="様0501" runat="server" Text="様0501" />
<asp:Button ID="様0501H" runat="server" Text="様0501H" />
<asp:Button ID="様0502" runat="server" Text="様0502" />
<asp:Button ID="様0502H" runat="server" Text="様0502H" />
<asp:Button ID="様070110F" runat="server" Text="様070110F" />
<asp:Button ID="様070110FZ" runat="server" Text="様070110FZ" />
<ajaxToolkit:ModalPopupExtender ID="実行中" runat="server" TargetControlID="DummyButton" PopupControlID="実行中Dialog" />
<asp:Panel ID="実行中Dialog" runat="server">
 <asp:Panel ID="panel99" runat="server">
  <asp:Image ID="Image2" runat="server" AlternateText="Image2" />
 </asp:Panel>
</asp:Panel>
<asp:Button ID="Button3" runat="server" Text="Button3" style="display:none" />
<asp:HiddenField ID="userid" runat="server" />
<asp:HiddenField ID="menu" runat="server" />
<asp:HiddenField ID="年度_SV" runat="server" />
<asp:HiddenField ID="TCD_SV" runat="server" />
<asp:HiddenField ID="HCD_SV" runat="server" />
<asp:HiddenField ID="HNM_SV" runat="server" />
<asp:HiddenField ID="処理" runat="server" />
<asp:HiddenField ID="DWNAME" runat="server" />
<asp:HiddenField ID="DWPATH" runat="server" />
<asp:HiddenField ID="様式" runat="server" />
<asp:HiddenField ID="CSV" runat="server" />
<asp:HiddenField ID="MSG_STR" runat="server" />
<asp:HiddenField ID="MSG_KBN" runat="server" />
<asp:HiddenField ID="様式名称" runat="server" />
<br />
<asp:Button ID="様090060" runat="server" Text="様090060" />
<asp:Button ID="様090110" runat="server" Text="様090110" />
<asp:Button ID="様090111" runat="server" Text="様090111" />
<asp:Button ID="様090112" runat="server" Text="様090112" />
<asp:Button ID="様090120" runat="server" Text="様090120" />
<asp:Button ID="様090121" runat="server" Text="様090121" />
<asp:Button ID="様090122" runat="server" Text="様090122" />
<asp:Button ID="様090210" runat="server" Text="様090210" />
<asp:Button ID="様090220" runat="server" Text="様090220" />
<asp:Button ID="様10" runat="server" Text="様10" />
<asp:Button ID="様1101" runat="server" Text="様1101" />
<asp:Button ID="様1102" runat="server" Text="様1102" />
<asp:Button ID="様21" runat="server" Text="様21" />
<asp:Button ID="様0100" runat="server" Text="様0100" />
<asp:Button ID="様0102" runat="server" Text="様0102" />
<asp:Button ID="交0404" runat="server" Text="交0404" />
<asp:Button ID="交0404B" runat="server" Text="交0404B" />
<asp:Button ID="交0405" runat="server" Text="交0405" />
<asp:Button ID="交0405B" runat="server" Text="交0405B" />
<asp:Label ID="有無Y03" runat="server" />
<asp:Label ID="有無Y04" runat="server" />
<asp:Label ID="有無NB" runat="server" />
<asp:Label ID="有無NC1" runat="server" />
<asp:Label ID="有無NC2" runat="server" />
<asp:Label ID="有無NC3" runat="server" />
<asp:Label ID="有無NCB" runat="server" />
<asp:Label ID="有無NG" runat="server" />
<asp:Label ID="有無Y0500" runat="server" />
<asp:Label ID="有無Y0500H" runat="server" />
<asp:Label ID="有無Y0501" runat="server" />
<asp:Label ID="有無Y0501H" runat="server" />
<asp:Label ID="有無Y0502" runat="server" />
<asp:Label ID="有無Y0502H" runat="server" />
<asp:Label ID="有無Y070110F" runat="server" />
<asp:Label ID="有無Y070110FZ" runat="server" />
<asp:Label ID="有無Y070110" runat="server" />
<asp:Label ID="有無Y07011K" runat="server" />
<asp:Label ID="有無Y070130F" runat="server" />
<asp:Label ID="有無Y070130" runat="server" />
<asp:Label ID="有無Y070150F" runat="server" />
<asp:Label ID="有無Y070150" runat="server" />
<asp:Label ID="有無Y070160F" runat="server" />
<asp:Label ID="有無Y070160" runat="server" />
<asp:Label ID="有無Y070210F" runat="server" />
<asp:Label ID="有無Y070210FZ" runat="server" />
<asp:Label ID="有無Y070210" runat="server" />
<asp:Label ID="有無Y07021K" runat="server" />
<asp:Label ID="有無Y070220F" runat="server" />
<asp:Label ID="有無Y070220" runat="server" />
<asp:Label ID="有無Y07022K" runat="server" />
<asp:Label ID="有無Y070230F" runat="server" />
<asp:Label ID="有無Y070230" runat="server" />
<asp:Label ID="有無Y070240F" runat="server" />
<asp:Label ID="有無Y070240" runat="server" />
<asp:Label ID="有無Y070250F" runat="server" />
<asp:Label ID="有無Y070250" runat="server" />
<asp:Label ID="有無Y070260F" runat="server" />
<asp:Label ID="有無Y070260" runat="server" />
<asp:Label ID="有無Y070310F" runat="server" />
<asp:Label ID="有無Y070310" runat="server" />
<asp:Label ID="有無Y07031K" runat="server" />
<asp:Label ID="有無Y070320F" runat="server" />
<asp:Label ID="有無Y070320" runat="server" />
<asp:Label ID="有無Y07032K" runat="server" />
<br />
<asp:Label ID="有無Y070330F" runat="server" />
<asp:Label ID="有無Y070330" runat="server" />
<asp:Label ID="有無Y070340F" runat="server" />
<asp:Label ID="有無Y070340" runat="server" />
<asp:Label ID="有無Y070350F" runat="server" />
<asp:Label ID="有無Y070350" runat="server" />
<asp:Label ID="有無Y070360F" runat="server" />
<asp:Label ID="有無Y070360" runat="server" />
<asp:Label ID="有無Y070410F" runat="server" />
<asp:Label ID="有無Y070410" runat="server" />
<asp:Label ID="有無Y07041K" runat="server" />
<asp:Label ID="有無Y070430F" runat="server" />
<asp:Label ID="有無Y070430" runat="server" />
<asp:Label ID="有無Y070450F" runat="server" />
<asp:Label ID="有無Y070450" runat="server" />
<asp:Label ID="有無Y070460F" runat="server" />
<asp:Label ID="有無Y070460" runat="server" />
<asp:Label ID="有無Y080100F" runat="server" />
<asp:Label ID="有無Y080100" runat="server" />
<asp:Label ID="有無Y080210F" runat="server" />
<asp:Label ID="有無Y080210FZ" runat="server" />
<asp:Label ID="有無Y080210" runat="server" />
<asp:Label ID="有無Y080220F" runat="server" />
<asp:Label ID="有無Y080220" runat="server" />
<asp:Label ID="有無Y080310F" runat="server" />
<asp:Label ID="有無Y080310" runat="server" />
<asp:Label ID="有無Y080320F" runat="server" />
<asp:Label ID="有無Y080320" runat="server" />
<asp:Label ID="有無Y080400F" runat="server" />
<asp:Label ID="有無Y080400" runat="server" />
<asp:Label ID="有無Y060010" runat="server" />
<asp:Label ID="有無Y060010Z" runat="server" />
<asp:Label ID="有無Y060020" runat="server" />
<asp:Label ID="有無Y060030" runat="server" />
<asp:Label ID="有無Y060040" runat="server" />
<asp:Label ID="有無Y060050" runat="server" />
<asp:Label ID="有無Y060060" runat="server" />
<asp:Label ID="有無Y0600B0" runat="server" />
<asp:Label ID="有無Y060110" runat="server" />
<asp:Label ID="有無Y060110Z" runat="server" />
<asp:Label ID="有無Y060111" runat="server" />
<asp:Label ID="有無Y060111Z" runat="server" />
<asp:Label ID="有無Y060112" runat="server" />
<asp:Label ID="有無Y060112Z" runat="server" />
<asp:Label ID="有無Y060113" runat="server" />
<asp:Label ID="有無Y060113Z" runat="server" />
<asp:Label ID="有無Y060114" runat="server" />
<asp:Label ID="有無Y060114Z" runat="server" />
<asp:Label ID="有無Y060120" runat="server" />
<asp:Label ID="有無Y060121" runat="server" />
<asp:Label ID="有無Y060122" runat="server" />
<asp:Label ID="有無Y060123" runat="server" />
<asp:Label ID="有無Y060124" runat="server" />
<asp:Label ID="有無Y060210" runat="server" />
<asp:Label ID="有無Y060210Z" runat="server" />
<asp:Label ID="有無Y060220" runat="server" />
<asp:Label ID="有無Y060310" runat="server" />
<asp:Label ID="有無Y060310Z" runat="server" />
<asp:Label ID="有無Y060320" runat="server" />
<asp:Label ID="有無Y060400" runat="server" />
<asp:Label ID="有無Y090010" runat="server" />
<asp:Label ID="有無Y090020" runat="server" />
<asp:Label ID="有無Y090030" runat="server" />
<asp:Label ID="有無Y090040" runat="server" />
<asp:Label ID="有無Y090050" runat="server" />
<asp:Label ID="有無Y090060" runat="server" />
<asp:Label ID="有無Y090110" runat="server" />
<asp:Label ID="有無Y090111" runat="server" />
<asp:Label ID="有無Y090112" runat="server" />
<asp:Label ID="有無Y090120" runat="server" />
<asp:Label ID="有無Y090121" runat="server" />
<asp:Label ID="有無Y090122" runat="server" />
<asp:Label ID="有無Y090210" runat="server" />
<asp:Label ID="有無Y090220" runat="server" />
<br />
<asp:Label ID="有無Y10" runat="server" />
<asp:Label ID="有無Y1101" runat="server" />
<asp:Label ID="有無Y1102" runat="server" />
<asp:Label ID="有無Y21" runat="server" />
<asp:Label ID="有無Y0100" runat="server" />
<asp:Label ID="有無Y0102" runat="server" />
<asp:Label ID="有無K0404" runat="server" />
<asp:Label ID="有無K0404B" runat="server" />
<asp:Label ID="有無K0405" runat="server" />
<asp:Label ID="有無K0405B" runat="server" />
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
<asp:CheckBox ID="SEL_011" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_012" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_013" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_014" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_015" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_192" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_016" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_029" runat="server" />
<asp:CheckBox ID="SEL_030" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_031" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_032" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_033" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_034" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_035" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_036" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_037" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_056" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_057" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_070" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_071" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_072" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_073" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_074" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_075" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_076" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_077" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_078" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_079" runat="server" AutoPostBack="True" />
<br />
<asp:CheckBox ID="SEL_092" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_093" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_106" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_107" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_108" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_109" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_110" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_111" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_112" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_113" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_114" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_115" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_128" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_129" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_130" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_131" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_132" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_133" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_134" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_135" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_136" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_137" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_138" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_139" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_140" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_141" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_142" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_143" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_144" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_145" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_146" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_147" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_148" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_149" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_150" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_151" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_152" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_153" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_154" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_155" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_156" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_157" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_158" runat="server" AutoPostBack="True" />
<br />
<asp:CheckBox ID="SEL_159" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_160" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_232" runat="server" />
<asp:CheckBox ID="SEL_233" runat="server" />
<asp:CheckBox ID="SEL_251" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_252" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_161" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_162" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_163" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_234" runat="server" />
<asp:CheckBox ID="SEL_253" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_164" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_165" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_166" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_167" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_168" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_169" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_170" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_171" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_172" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_173" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_174" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_175" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_176" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_177" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_178" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_235" runat="server" />
<asp:CheckBox ID="SEL_179" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_180" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_236" runat="server" />
<asp:CheckBox ID="SEL_181" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_182" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_183" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_184" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_237" runat="server" />
<asp:CheckBox ID="SEL_185" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_186" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_187" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_188" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_189" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_190" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_191" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="複保" runat="server" AutoPostBack="True" />
<asp:Button ID="複数保険者設定" runat="server" Text="複数保険者設定" />
<asp:Button ID="一括処理" runat="server" Text="一括処理" />
<asp:UpdatePanel ID="UpdatePanel2" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Button ID="DummyButton" runat="server" Text="DummyButton" style="display:none" />
<br />
<asp:Button ID="様080100" runat="server" Text="様080100" />
<asp:Button ID="様080210F" runat="server" Text="様080210F" />
<asp:Button ID="様080210FZ" runat="server" Text="様080210FZ" />
<asp:Button ID="様080210" runat="server" Text="様080210" />
<asp:Button ID="様080220F" runat="server" Text="様080220F" />
<asp:Button ID="様080220" runat="server" Text="様080220" />
<asp:Button ID="様080310F" runat="server" Text="様080310F" />
<asp:Button ID="様080310" runat="server" Text="様080310" />
<asp:Button ID="様080320F" runat="server" Text="様080320F" />
<asp:Button ID="様080320" runat="server" Text="様080320" />
<asp:Button ID="様080400F" runat="server" Text="様080400F" />
<asp:Button ID="様080400" runat="server" Text="様080400" />
<asp:Button ID="様060010" runat="server" Text="様060010" />
<asp:Button ID="様060010Z" runat="server" Text="様060010Z" />
<asp:Button ID="様060020" runat="server" Text="様060020" />
<asp:Button ID="様060030" runat="server" Text="様060030" />
<asp:Button ID="様060040" runat="server" Text="様060040" />
<asp:Button ID="様060050" runat="server" Text="様060050" />
<asp:Button ID="様060060" runat="server" Text="様060060" />
<asp:Button ID="様0600B0" runat="server" Text="様0600B0" />
<asp:Button ID="様060110" runat="server" Text="様060110" />
<asp:Button ID="様060110Z" runat="server" Text="様060110Z" />
<asp:Button ID="様060111" runat="server" Text="様060111" />
<asp:Button ID="様060111Z" runat="server" Text="様060111Z" />
<asp:Button ID="様060112" runat="server" Text="様060112" />
<asp:Button ID="様060112Z" runat="server" Text="様060112Z" />
<asp:Button ID="様060113" runat="server" Text="様060113" />
<asp:Button ID="様060113Z" runat="server" Text="様060113Z" />
<asp:Button ID="様060114" runat="server" Text="様060114" />
<asp:Button ID="様060114Z" runat="server" Text="様060114Z" />
<asp:Button ID="様060120" runat="server" Text="様060120" />
<asp:Button ID="様060121" runat="server" Text="様060121" />
<asp:Button ID="様060122" runat="server" Text="様060122" />
<asp:Button ID="様060123" runat="server" Text="様060123" />
<asp:Button ID="様060124" runat="server" Text="様060124" />
<asp:Button ID="様060210" runat="server" Text="様060210" />
<asp:Button ID="様060210Z" runat="server" Text="様060210Z" />
<asp:Button ID="様060220" runat="server" Text="様060220" />
<asp:Button ID="様060310" runat="server" Text="様060310" />
<asp:Button ID="様060310Z" runat="server" Text="様060310Z" />
<asp:Button ID="様060320" runat="server" Text="様060320" />
<asp:Button ID="様060400" runat="server" Text="様060400" />
<asp:Button ID="様090010" runat="server" Text="様090010" />
<asp:Button ID="様090020" runat="server" Text="様090020" />
<asp:Button ID="様090030" runat="server" Text="様090030" />
<asp:Button ID="様090040" runat="server" Text="様090040" />
<asp:Button ID="様090050" runat="server" Text="様090050" />
<br />
<asp:Button ID="様070110" runat="server" Text="様070110" />
<asp:Button ID="様07011K" runat="server" Text="様07011K" />
<asp:Button ID="様070130F" runat="server" Text="様070130F" />
<asp:Button ID="様070130" runat="server" Text="様070130" />
<asp:Button ID="様070150F" runat="server" Text="様070150F" />
<asp:Button ID="様070150" runat="server" Text="様070150" />
<asp:Button ID="様070160F" runat="server" Text="様070160F" />
<asp:Button ID="様070160" runat="server" Text="様070160" />
<asp:Button ID="様070210F" runat="server" Text="様070210F" />
<asp:Button ID="様070210FZ" runat="server" Text="様070210FZ" />
<asp:Button ID="様070210" runat="server" Text="様070210" />
<asp:Button ID="様07021K" runat="server" Text="様07021K" />
<asp:Button ID="様070220F" runat="server" Text="様070220F" />
<asp:Button ID="様070220" runat="server" Text="様070220" />
<asp:Button ID="様07022K" runat="server" Text="様07022K" />
<asp:Button ID="様070230F" runat="server" Text="様070230F" />
<asp:Button ID="様070230" runat="server" Text="様070230" />
<asp:Button ID="様070240F" runat="server" Text="様070240F" />
<asp:Button ID="様070240" runat="server" Text="様070240" />
<asp:Button ID="様070250F" runat="server" Text="様070250F" />
<asp:Button ID="様070250" runat="server" Text="様070250" />
<asp:Button ID="様070260F" runat="server" Text="様070260F" />
<asp:Button ID="様070260" runat="server" Text="様070260" />
<asp:Button ID="様070310F" runat="server" Text="様070310F" />
<asp:Button ID="様070310" runat="server" Text="様070310" />
<asp:Button ID="様07031K" runat="server" Text="様07031K" />
<asp:Button ID="様070320F" runat="server" Text="様070320F" />
<asp:Button ID="様070320" runat="server" Text="様070320" />
<asp:Button ID="様07032K" runat="server" Text="様07032K" />
<asp:Button ID="様070330F" runat="server" Text="様070330F" />
<asp:Button ID="様070330" runat="server" Text="様070330" />
<asp:Button ID="様070340F" runat="server" Text="様070340F" />
<asp:Button ID="様070340" runat="server" Text="様070340" />
<asp:Button ID="様070350F" runat="server" Text="様070350F" />
<asp:Button ID="様070350" runat="server" Text="様070350" />
<asp:Button ID="様070360F" runat="server" Text="様070360F" />
<asp:Button ID="様070360" runat="server" Text="様070360" />
<asp:Button ID="様070410F" runat="server" Text="様070410F" />
<asp:Button ID="様070410" runat="server" Text="様070410" />
<asp:Button ID="様07041K" runat="server" Text="様07041K" />
<asp:Button ID="様070430F" runat="server" Text="様070430F" />
<asp:Button ID="様070430" runat="server" Text="様070430" />
<asp:Button ID="様070450F" runat="server" Text="様070450F" />
<asp:Button ID="様070450" runat="server" Text="様070450" />
<asp:Button ID="様070460F" runat="server" Text="様070460F" />
<asp:Button ID="様070460" runat="server" Text="様070460" />
<asp:Button ID="様080100F" runat="server" Text="様080100F" />
</form>
<script type="text/javascript">
function kl_state(){
 var m=document.getElementById("MSG_STR"),k=document.getElementById("MSG_KBN"),p=document.getElementById("処理");
 if(m&&m.value!==""){var s=m.value;m.value="";if(k)k.value="";alert(s);}
 if(p&&p.value!==""){
  var b=document.getElementById("Button3"),d=document.getElementById("実行中Dialog"),dl=(p.value=="ダウンロード");
  if(d&&!dl)d.style.display="block";
  if(b){b.click();if(dl){p.value="";var x=document.getElementById("DWNAME"),y=document.getElementById("DWPATH");if(x)x.value="";if(y)y.value="";}}
 }
}
if(window.addEventListener)window.addEventListener("load",kl_state);else window.attachEvent("onload",kl_state);
if(typeof(Sys)!=="undefined"&&Sys.WebForms&&Sys.WebForms.PageRequestManager)Sys.WebForms.PageRequestManager.getInstance().add_endRequest(kl_state);
</script>
</body>
</html>
