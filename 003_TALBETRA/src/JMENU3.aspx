<%@ Page AutoEventWireup="false" Inherits="TALBETRA.JMENU3" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>JMENU3</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:TextBox ID="NENDO" runat="server" />
<asp:TextBox ID="TCD" runat="server" />
<asp:TextBox ID="TNM" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:TextBox ID="業務内容" runat="server" />
<asp:Label ID="留意" runat="server" />
<asp:Button ID="ヘルプ" runat="server" Text="ヘルプ" />
<asp:Button ID="データ出力" runat="server" Text="データ出力" />
<asp:Button ID="保険者処理" runat="server" Text="保険者処理" />
<asp:Button ID="進行状況確認" runat="server" Text="進行状況確認" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate></ContentTemplate></asp:UpdatePanel>
<asp:Label ID="ﾁｪｯｸ日時" runat="server" />
<asp:Label ID="印刷日時" runat="server" />
<asp:RadioButton ID="処理1" runat="server" AutoPostBack="True" GroupName="処理_G" Checked="True" />
<asp:RadioButton ID="処理2" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理3" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理4" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:RadioButton ID="処理5" runat="server" AutoPostBack="True" GroupName="処理_G" />
<asp:TextBox ID="状況1" runat="server" />
<asp:TextBox ID="状況2" runat="server" />
<asp:TextBox ID="状況3" runat="server" />
<asp:TextBox ID="状況4" runat="server" />
<asp:TextBox ID="状況5" runat="server" />
<asp:TextBox ID="矢1" runat="server" />
<asp:TextBox ID="矢2" runat="server" />
<asp:TextBox ID="矢3" runat="server" />
<asp:TextBox ID="矢4" runat="server" />
<asp:Button ID="年B県" runat="server" Text="年B県" />
<asp:Button ID="年B市" runat="server" Text="年B市" />
<asp:Button ID="年B組" runat="server" Text="年B組" />
<asp:Button ID="年C1県" runat="server" Text="年C1県" />
<asp:Button ID="年C1市" runat="server" Text="年C1市" />
<asp:Button ID="年C1組" runat="server" Text="年C1組" />
<asp:Button ID="年C2県" runat="server" Text="年C2県" />
<asp:Button ID="年C2市" runat="server" Text="年C2市" />
<asp:Button ID="年C2組" runat="server" Text="年C2組" />
<asp:Button ID="年C3県" runat="server" Text="年C3県" />
<asp:Button ID="年C3市" runat="server" Text="年C3市" />
<asp:Button ID="年C3組" runat="server" Text="年C3組" />
<asp:Button ID="年CB県" runat="server" Text="年CB県" />
<asp:Button ID="年CB市" runat="server" Text="年CB市" />
<asp:Button ID="年CB組" runat="server" Text="年CB組" />
<asp:Button ID="別0401" runat="server" Text="別0401" />
<asp:Button ID="別0402" runat="server" Text="別0402" />
<asp:Button ID="別0403" runat="server" Text="別0403" />
<asp:Button ID="別0404" runat="server" Text="別0404" />
<br />
<asp:Button ID="様07025" runat="server" Text="様07025" />
<asp:Button ID="様07026" runat="server" Text="様07026" />
<asp:Button ID="様07031" runat="server" Text="様07031" />
<asp:Button ID="様07032" runat="server" Text="様07032" />
<asp:Button ID="様07033" runat="server" Text="様07033" />
<asp:Button ID="様07034" runat="server" Text="様07034" />
<asp:Button ID="様07035" runat="server" Text="様07035" />
<asp:Button ID="様07036" runat="server" Text="様07036" />
<asp:Button ID="様07041" runat="server" Text="様07041" />
<asp:Button ID="様07043" runat="server" Text="様07043" />
<asp:Button ID="様07045" runat="server" Text="様07045" />
<asp:Button ID="様07046" runat="server" Text="様07046" />
<asp:Button ID="様06B" runat="server" Text="様06B" />
<asp:Button ID="様0901" runat="server" Text="様0901" />
<asp:Button ID="様0902" runat="server" Text="様0902" />
<asp:Button ID="様0903" runat="server" Text="様0903" />
<asp:Button ID="様0904" runat="server" Text="様0904" />
<asp:Button ID="様0905" runat="server" Text="様0905" />
<asp:Button ID="様0906" runat="server" Text="様0906" />
<asp:Button ID="様10" runat="server" Text="様10" />
<asp:Button ID="様01" runat="server" Text="様01" />
<asp:Button ID="交0401" runat="server" Text="交0401" />
<asp:Button ID="交0401B" runat="server" Text="交0401B" />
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
<asp:CheckBox ID="SEL_016" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_017" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_018" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_019" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_020" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_021" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_022" runat="server" AutoPostBack="True" />
<br />
<asp:CheckBox ID="SEL_023" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_024" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_025" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_026" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_027" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_028" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_029" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_088" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_089" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_090" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_030" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_031" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_032" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_033" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_034" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_035" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_036" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_037" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_038" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_039" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_040" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_041" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_042" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_043" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_044" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_045" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_046" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_047" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_048" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_049" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_050" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_051" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_052" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_053" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_054" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_055" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_056" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_057" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_058" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_059" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_060" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_061" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_062" runat="server" AutoPostBack="True" />
<br />
<asp:CheckBox ID="SEL_063" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_064" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_065" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_066" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_067" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_068" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_069" runat="server" AutoPostBack="True" />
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
<asp:CheckBox ID="SEL_080" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_081" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_082" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_083" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_084" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_085" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_086" runat="server" AutoPostBack="True" />
<asp:CheckBox ID="SEL_087" runat="server" AutoPostBack="True" />
<asp:Button ID="集計保険者" runat="server" Text="集計保険者" />
<asp:Button ID="一括処理" runat="server" Text="一括処理" />
<br />
<asp:Button ID="別0405" runat="server" Text="別0405" />
<asp:Button ID="別0406" runat="server" Text="別0406" />
<asp:Button ID="別0407" runat="server" Text="別0407" />
<asp:Button ID="別0408" runat="server" Text="別0408" />
<asp:Button ID="別0409" runat="server" Text="別0409" />
<asp:Button ID="別0412" runat="server" Text="別0412" />
<asp:Button ID="別0413" runat="server" Text="別0413" />
<asp:Button ID="別0414" runat="server" Text="別0414" />
<asp:Button ID="別0415" runat="server" Text="別0415" />
<asp:Button ID="別0417" runat="server" Text="別0417" />
<asp:Button ID="別0418" runat="server" Text="別0418" />
<asp:Button ID="別0419" runat="server" Text="別0419" />
<asp:Button ID="別0420" runat="server" Text="別0420" />
<asp:Button ID="別0501" runat="server" Text="別0501" />
<asp:Button ID="別05021" runat="server" Text="別05021" />
<asp:Button ID="別05022" runat="server" Text="別05022" />
<asp:Button ID="別05023" runat="server" Text="別05023" />
<asp:Button ID="別05024" runat="server" Text="別05024" />
<asp:Button ID="別05025" runat="server" Text="別05025" />
<asp:Button ID="別05026" runat="server" Text="別05026" />
<asp:Button ID="別0503" runat="server" Text="別0503" />
<asp:Button ID="別0504" runat="server" Text="別0504" />
<asp:Button ID="別0505" runat="server" Text="別0505" />
<asp:Button ID="別0506" runat="server" Text="別0506" />
<asp:Button ID="別0507" runat="server" Text="別0507" />
<asp:Button ID="別0508" runat="server" Text="別0508" />
<asp:Button ID="別0509" runat="server" Text="別0509" />
<asp:Button ID="別0510" runat="server" Text="別0510" />
<asp:Button ID="別0511" runat="server" Text="別0511" />
<asp:Button ID="別0512" runat="server" Text="別0512" />
<asp:Button ID="別0513" runat="server" Text="別0513" />
<asp:Button ID="別0601市" runat="server" Text="別0601市" />
<asp:Button ID="別0601組" runat="server" Text="別0601組" />
<asp:Button ID="別0602市" runat="server" Text="別0602市" />
<asp:Button ID="別0602組" runat="server" Text="別0602組" />
<asp:Button ID="別0801" runat="server" Text="別0801" />
<asp:Button ID="別0802" runat="server" Text="別0802" />
<asp:Button ID="年G" runat="server" Text="年G" />
<asp:Button ID="様05" runat="server" Text="様05" />
<asp:Button ID="様05H" runat="server" Text="様05H" />
<asp:Button ID="様07011" runat="server" Text="様07011" />
<asp:Button ID="様07013" runat="server" Text="様07013" />
<asp:Button ID="様07015" runat="server" Text="様07015" />
<asp:Button ID="様07016" runat="server" Text="様07016" />
<asp:Button ID="様07021" runat="server" Text="様07021" />
<asp:Button ID="様07022" runat="server" Text="様07022" />
<asp:Button ID="様07023" runat="server" Text="様07023" />
<asp:Button ID="様07024" runat="server" Text="様07024" />
</form>
</body>
</html>
