<%@ Page AutoEventWireup="false" Inherits="TALBETRA.HJERR様" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>HJERR様</title></head>
<body>
<form id="form1" runat="server" defaultbutton="ButtonDefault">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:Button ID="ButtonDefault" runat="server" Text="ButtonDefault" style="display:none" />
<asp:Label ID="見出し" runat="server" />
<asp:Label ID="Label4" runat="server" />
<asp:Label ID="Label5" runat="server" />
<asp:Label ID="Label6" runat="server" />
<asp:Label ID="Label7" runat="server" />
<asp:Label ID="Label8" runat="server" />
<asp:Label ID="Label9" runat="server" />
<asp:Label ID="Label10" runat="server" />
<asp:Label ID="Label11" runat="server" />
<asp:Label ID="Label1" runat="server" />
<asp:Label ID="Label2" runat="server" />
<asp:Label ID="Label3" runat="server" />
<asp:Label ID="Label12" runat="server" />
<asp:Label ID="Label13" runat="server" />
<asp:Label ID="Label14" runat="server" />
<asp:Label ID="Label15" runat="server" />
<asp:Label ID="Label16" runat="server" />
<asp:Button ID="詳細001" runat="server" Text="詳細001" />
<asp:Button ID="詳細002" runat="server" Text="詳細002" />
<asp:Button ID="詳細003" runat="server" Text="詳細003" />
<asp:Button ID="詳細004" runat="server" Text="詳細004" />
<asp:Button ID="詳細005" runat="server" Text="詳細005" />
<asp:Button ID="詳細006" runat="server" Text="詳細006" />
<asp:Button ID="詳細007" runat="server" Text="詳細007" />
<asp:Button ID="詳細008" runat="server" Text="詳細008" />
<asp:Button ID="詳細009" runat="server" Text="詳細009" />
<asp:Button ID="詳細010" runat="server" Text="詳細010" />
<asp:Button ID="詳細011" runat="server" Text="詳細011" />
<asp:Button ID="詳細012" runat="server" Text="詳細012" />
<asp:Button ID="詳細013" runat="server" Text="詳細013" />
<asp:Button ID="詳細014" runat="server" Text="詳細014" />
<asp:Button ID="詳細015" runat="server" Text="詳細015" />
<asp:Button ID="詳細016" runat="server" Text="詳細016" />
<asp:Button ID="詳細017" runat="server" Text="詳細017" />
<asp:Button ID="詳細018" runat="server" Text="詳細018" />
<asp:Button ID="詳細019" runat="server" Text="詳細019" />
<asp:Button ID="詳細020" runat="server" Text="詳細020" />
<asp:Button ID="詳細021" runat="server" Text="詳細021" />
<asp:Button ID="詳細022" runat="server" Text="詳細022" />
<asp:Button ID="詳細023" runat="server" Text="詳細023" />
<asp:Button ID="詳細024" runat="server" Text="詳細024" />
<asp:Button ID="詳細025" runat="server" Text="詳細025" />
<asp:Button ID="詳細026" runat="server" Text="詳細026" />
<asp:Button ID="詳細027" runat="server" Text="詳細027" />
<asp:Button ID="詳細028" runat="server" Text="詳細028" />
<asp:Button ID="詳細029" runat="server" Text="詳細029" />
<asp:Button ID="詳細030" runat="server" Text="詳細030" />
<asp:Button ID="詳細031" runat="server" Text="詳細031" />
<asp:Button ID="詳細032" runat="server" Text="詳細032" />
<asp:Button ID="詳細033" runat="server" Text="詳細033" />
<asp:Button ID="詳細034" runat="server" Text="詳細034" />
<asp:Button ID="詳細035" runat="server" Text="詳細035" />
<br />
<asp:TextBox ID="正誤185" runat="server" />
<asp:TextBox ID="正誤186" runat="server" />
<asp:TextBox ID="正誤187" runat="server" />
<asp:TextBox ID="正誤188" runat="server" />
<asp:TextBox ID="正誤189" runat="server" />
<asp:TextBox ID="正誤190" runat="server" />
<asp:TextBox ID="正誤191" runat="server" />
<asp:TextBox ID="正誤192" runat="server" />
<asp:TextBox ID="正誤193" runat="server" />
<asp:TextBox ID="正誤194" runat="server" />
<asp:TextBox ID="正誤195" runat="server" />
<asp:TextBox ID="正誤196" runat="server" />
<asp:TextBox ID="正誤197" runat="server" />
<asp:TextBox ID="正誤198" runat="server" />
<asp:TextBox ID="正誤199" runat="server" />
<asp:TextBox ID="正誤200" runat="server" />
<asp:TextBox ID="正誤201" runat="server" />
<asp:TextBox ID="正誤202" runat="server" />
<asp:TextBox ID="正誤203" runat="server" />
<asp:TextBox ID="正誤204" runat="server" />
<asp:TextBox ID="正誤205" runat="server" />
<asp:TextBox ID="正誤206" runat="server" />
<asp:TextBox ID="正誤207" runat="server" />
<asp:TextBox ID="正誤208" runat="server" />
<asp:TextBox ID="正誤209" runat="server" />
<asp:TextBox ID="正誤210" runat="server" />
<asp:TextBox ID="正誤211" runat="server" />
<asp:TextBox ID="正誤212" runat="server" />
<asp:TextBox ID="正誤213" runat="server" />
<asp:TextBox ID="正誤214" runat="server" />
<asp:TextBox ID="正誤215" runat="server" />
<asp:TextBox ID="正誤216" runat="server" />
<asp:TextBox ID="正誤217" runat="server" />
<asp:TextBox ID="正誤218" runat="server" />
<asp:TextBox ID="正誤219" runat="server" />
<asp:TextBox ID="正誤220" runat="server" />
<asp:TextBox ID="正誤221" runat="server" />
<asp:TextBox ID="正誤222" runat="server" />
<asp:TextBox ID="正誤223" runat="server" />
<asp:TextBox ID="正誤224" runat="server" />
<asp:TextBox ID="正誤225" runat="server" />
<asp:TextBox ID="正誤226" runat="server" />
<asp:TextBox ID="正誤227" runat="server" />
<asp:TextBox ID="正誤228" runat="server" />
<asp:TextBox ID="正誤229" runat="server" />
<asp:TextBox ID="正誤230" runat="server" />
<asp:TextBox ID="正誤231" runat="server" />
<asp:TextBox ID="正誤232" runat="server" />
<asp:TextBox ID="正誤233" runat="server" />
<asp:TextBox ID="正誤234" runat="server" />
<asp:TextBox ID="正誤235" runat="server" />
<asp:TextBox ID="正誤236" runat="server" />
<asp:TextBox ID="正誤237" runat="server" />
<asp:TextBox ID="正誤238" runat="server" />
<asp:TextBox ID="正誤239" runat="server" />
<asp:TextBox ID="正誤240" runat="server" />
<asp:TextBox ID="正誤241" runat="server" />
<asp:TextBox ID="正誤242" runat="server" />
<asp:TextBox ID="正誤243" runat="server" />
<asp:TextBox ID="正誤244" runat="server" />
<asp:TextBox ID="正誤245" runat="server" />
<asp:TextBox ID="正誤246" runat="server" />
<asp:TextBox ID="正誤247" runat="server" />
<asp:TextBox ID="正誤248" runat="server" />
<asp:TextBox ID="正誤249" runat="server" />
<asp:TextBox ID="正誤250" runat="server" />
<asp:TextBox ID="正誤251" runat="server" />
<asp:TextBox ID="正誤252" runat="server" />
<asp:TextBox ID="正誤253" runat="server" />
<asp:TextBox ID="正誤254" runat="server" />
<asp:TextBox ID="正誤255" runat="server" />
<asp:TextBox ID="正誤256" runat="server" />
<asp:TextBox ID="正誤257" runat="server" />
<asp:TextBox ID="正誤258" runat="server" />
<asp:TextBox ID="正誤259" runat="server" />
<asp:TextBox ID="正誤260" runat="server" />
<br />
<asp:Button ID="詳細036" runat="server" Text="詳細036" />
<asp:Button ID="詳細037" runat="server" Text="詳細037" />
<asp:Button ID="詳細038" runat="server" Text="詳細038" />
<asp:Button ID="詳細039" runat="server" Text="詳細039" />
<asp:Button ID="詳細040" runat="server" Text="詳細040" />
<asp:Button ID="詳細041" runat="server" Text="詳細041" />
<asp:Button ID="詳細042" runat="server" Text="詳細042" />
<asp:Button ID="詳細043" runat="server" Text="詳細043" />
<asp:Button ID="詳細044" runat="server" Text="詳細044" />
<asp:Button ID="詳細045" runat="server" Text="詳細045" />
<asp:Button ID="詳細046" runat="server" Text="詳細046" />
<asp:Button ID="詳細047" runat="server" Text="詳細047" />
<asp:Button ID="詳細048" runat="server" Text="詳細048" />
<asp:Button ID="詳細049" runat="server" Text="詳細049" />
<asp:Button ID="詳細050" runat="server" Text="詳細050" />
<asp:Button ID="詳細051" runat="server" Text="詳細051" />
<asp:Button ID="詳細052" runat="server" Text="詳細052" />
<asp:Button ID="詳細053" runat="server" Text="詳細053" />
<asp:Button ID="詳細054" runat="server" Text="詳細054" />
<asp:Button ID="詳細055" runat="server" Text="詳細055" />
<asp:Button ID="詳細056" runat="server" Text="詳細056" />
<asp:Button ID="詳細057" runat="server" Text="詳細057" />
<asp:Button ID="詳細058" runat="server" Text="詳細058" />
<asp:Button ID="詳細059" runat="server" Text="詳細059" />
<asp:Button ID="詳細060" runat="server" Text="詳細060" />
<asp:Button ID="詳細061" runat="server" Text="詳細061" />
<asp:Button ID="詳細062" runat="server" Text="詳細062" />
<asp:Button ID="詳細063" runat="server" Text="詳細063" />
<asp:Button ID="詳細064" runat="server" Text="詳細064" />
<asp:Button ID="詳細065" runat="server" Text="詳細065" />
<asp:Button ID="詳細066" runat="server" Text="詳細066" />
<asp:Button ID="詳細067" runat="server" Text="詳細067" />
<asp:Button ID="詳細068" runat="server" Text="詳細068" />
<asp:Button ID="詳細069" runat="server" Text="詳細069" />
<asp:Button ID="詳細070" runat="server" Text="詳細070" />
<asp:Button ID="詳細071" runat="server" Text="詳細071" />
<asp:Button ID="詳細072" runat="server" Text="詳細072" />
<asp:Button ID="詳細073" runat="server" Text="詳細073" />
<asp:Button ID="詳細074" runat="server" Text="詳細074" />
<asp:Button ID="詳細075" runat="server" Text="詳細075" />
<asp:Button ID="詳細076" runat="server" Text="詳細076" />
<asp:Button ID="詳細077" runat="server" Text="詳細077" />
<asp:Button ID="詳細078" runat="server" Text="詳細078" />
<asp:Button ID="詳細079" runat="server" Text="詳細079" />
<asp:Button ID="詳細080" runat="server" Text="詳細080" />
<asp:Button ID="詳細081" runat="server" Text="詳細081" />
<asp:Button ID="詳細082" runat="server" Text="詳細082" />
<br />
<asp:TextBox ID="KBN217" runat="server" />
<asp:TextBox ID="KBN218" runat="server" />
<asp:TextBox ID="KBN219" runat="server" />
<asp:TextBox ID="KBN220" runat="server" />
<asp:TextBox ID="KBN221" runat="server" />
<asp:TextBox ID="KBN222" runat="server" />
<asp:TextBox ID="KBN223" runat="server" />
<asp:TextBox ID="KBN224" runat="server" />
<asp:TextBox ID="KBN225" runat="server" />
<asp:TextBox ID="KBN226" runat="server" />
<asp:TextBox ID="KBN227" runat="server" />
<asp:TextBox ID="KBN228" runat="server" />
<asp:TextBox ID="KBN229" runat="server" />
<asp:TextBox ID="KBN230" runat="server" />
<asp:TextBox ID="KBN231" runat="server" />
<asp:TextBox ID="KBN232" runat="server" />
<asp:TextBox ID="KBN233" runat="server" />
<asp:TextBox ID="KBN234" runat="server" />
<asp:TextBox ID="KBN235" runat="server" />
<asp:TextBox ID="KBN236" runat="server" />
<asp:TextBox ID="KBN237" runat="server" />
<asp:TextBox ID="KBN238" runat="server" />
<asp:TextBox ID="KBN239" runat="server" />
<asp:TextBox ID="KBN240" runat="server" />
<asp:TextBox ID="KBN241" runat="server" />
<asp:TextBox ID="KBN242" runat="server" />
<asp:TextBox ID="KBN243" runat="server" />
<asp:TextBox ID="KBN244" runat="server" />
<asp:TextBox ID="KBN245" runat="server" />
<asp:TextBox ID="KBN246" runat="server" />
<asp:TextBox ID="KBN247" runat="server" />
<asp:TextBox ID="KBN248" runat="server" />
<asp:TextBox ID="KBN249" runat="server" />
<asp:TextBox ID="KBN250" runat="server" />
<asp:TextBox ID="KBN251" runat="server" />
<asp:TextBox ID="KBN252" runat="server" />
<asp:TextBox ID="KBN253" runat="server" />
<asp:TextBox ID="KBN254" runat="server" />
<asp:TextBox ID="KBN255" runat="server" />
<asp:TextBox ID="KBN256" runat="server" />
<asp:TextBox ID="KBN257" runat="server" />
<asp:TextBox ID="KBN258" runat="server" />
<asp:TextBox ID="KBN259" runat="server" />
<asp:TextBox ID="KBN260" runat="server" />
<asp:TextBox ID="KBN261" runat="server" />
<asp:TextBox ID="KBN262" runat="server" />
<asp:TextBox ID="KBN263" runat="server" />
<asp:TextBox ID="KBN264" runat="server" />
<asp:TextBox ID="KBN265" runat="server" />
<asp:TextBox ID="KBN266" runat="server" />
<asp:TextBox ID="KBN267" runat="server" />
<asp:TextBox ID="KBN268" runat="server" />
<asp:TextBox ID="KBN269" runat="server" />
<asp:TextBox ID="KBN270" runat="server" />
<asp:TextBox ID="KBN271" runat="server" />
<asp:TextBox ID="KBN272" runat="server" />
<asp:Button ID="終了" runat="server" Text="終了" />
<asp:Button ID="全エラー1" runat="server" Text="全エラー1" />
<asp:Button ID="全エラー2" runat="server" Text="全エラー2" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:Label ID="Label499" runat="server" />
<asp:Label ID="Label500" runat="server" />
<br />
<asp:Button ID="詳細083" runat="server" Text="詳細083" />
<asp:Button ID="詳細084" runat="server" Text="詳細084" />
<asp:Button ID="詳細085" runat="server" Text="詳細085" />
<asp:Button ID="詳細086" runat="server" Text="詳細086" />
<asp:Button ID="詳細087" runat="server" Text="詳細087" />
<asp:Button ID="詳細088" runat="server" Text="詳細088" />
<asp:Button ID="詳細089" runat="server" Text="詳細089" />
<asp:Button ID="詳細090" runat="server" Text="詳細090" />
<asp:Button ID="詳細091" runat="server" Text="詳細091" />
<asp:Button ID="詳細092" runat="server" Text="詳細092" />
<asp:Button ID="詳細093" runat="server" Text="詳細093" />
<asp:Button ID="詳細094" runat="server" Text="詳細094" />
<asp:Button ID="詳細095" runat="server" Text="詳細095" />
<asp:Button ID="詳細096" runat="server" Text="詳細096" />
<asp:Button ID="詳細097" runat="server" Text="詳細097" />
<asp:Button ID="詳細098" runat="server" Text="詳細098" />
<asp:Button ID="詳細099" runat="server" Text="詳細099" />
<asp:Button ID="詳細100" runat="server" Text="詳細100" />
<asp:Button ID="詳細101" runat="server" Text="詳細101" />
<asp:Button ID="詳細102" runat="server" Text="詳細102" />
<asp:Button ID="詳細103" runat="server" Text="詳細103" />
<asp:Button ID="詳細104" runat="server" Text="詳細104" />
<asp:Button ID="詳細105" runat="server" Text="詳細105" />
<asp:Button ID="詳細106" runat="server" Text="詳細106" />
<asp:Button ID="詳細107" runat="server" Text="詳細107" />
<asp:Button ID="詳細108" runat="server" Text="詳細108" />
<asp:Button ID="詳細109" runat="server" Text="詳細109" />
<asp:Button ID="詳細110" runat="server" Text="詳細110" />
<asp:Button ID="詳細111" runat="server" Text="詳細111" />
<asp:Button ID="詳細112" runat="server" Text="詳細112" />
<asp:Button ID="詳細113" runat="server" Text="詳細113" />
<asp:Button ID="詳細114" runat="server" Text="詳細114" />
<asp:Button ID="詳細115" runat="server" Text="詳細115" />
<asp:Button ID="詳細116" runat="server" Text="詳細116" />
<asp:Button ID="詳細117" runat="server" Text="詳細117" />
<asp:Button ID="詳細118" runat="server" Text="詳細118" />
<asp:Button ID="詳細119" runat="server" Text="詳細119" />
<asp:Button ID="詳細120" runat="server" Text="詳細120" />
<asp:Button ID="詳細121" runat="server" Text="詳細121" />
<asp:Button ID="詳細122" runat="server" Text="詳細122" />
<asp:Button ID="詳細123" runat="server" Text="詳細123" />
<asp:Button ID="詳細124" runat="server" Text="詳細124" />
<asp:Button ID="詳細125" runat="server" Text="詳細125" />
<asp:Button ID="詳細126" runat="server" Text="詳細126" />
<asp:Button ID="詳細127" runat="server" Text="詳細127" />
<asp:Button ID="詳細128" runat="server" Text="詳細128" />
<asp:Button ID="詳細129" runat="server" Text="詳細129" />
<br />
<asp:Button ID="詳細130" runat="server" Text="詳細130" />
<asp:Button ID="詳細131" runat="server" Text="詳細131" />
<asp:Button ID="詳細132" runat="server" Text="詳細132" />
<asp:Button ID="詳細133" runat="server" Text="詳細133" />
<asp:Button ID="詳細134" runat="server" Text="詳細134" />
<asp:Button ID="詳細135" runat="server" Text="詳細135" />
<asp:Button ID="詳細136" runat="server" Text="詳細136" />
<asp:Button ID="詳細137" runat="server" Text="詳細137" />
<asp:Button ID="詳細138" runat="server" Text="詳細138" />
<asp:Button ID="詳細139" runat="server" Text="詳細139" />
<asp:Button ID="詳細140" runat="server" Text="詳細140" />
<asp:Button ID="詳細141" runat="server" Text="詳細141" />
<asp:Button ID="詳細142" runat="server" Text="詳細142" />
<asp:Button ID="詳細143" runat="server" Text="詳細143" />
<asp:Button ID="詳細144" runat="server" Text="詳細144" />
<asp:Button ID="詳細145" runat="server" Text="詳細145" />
<asp:Button ID="詳細146" runat="server" Text="詳細146" />
<asp:Button ID="詳細147" runat="server" Text="詳細147" />
<asp:Button ID="詳細148" runat="server" Text="詳細148" />
<asp:Button ID="詳細149" runat="server" Text="詳細149" />
<asp:Button ID="詳細150" runat="server" Text="詳細150" />
<asp:Button ID="詳細151" runat="server" Text="詳細151" />
<asp:Button ID="詳細152" runat="server" Text="詳細152" />
<asp:Button ID="詳細153" runat="server" Text="詳細153" />
<asp:Button ID="詳細154" runat="server" Text="詳細154" />
<asp:Button ID="詳細155" runat="server" Text="詳細155" />
<asp:Button ID="詳細156" runat="server" Text="詳細156" />
<asp:Button ID="詳細157" runat="server" Text="詳細157" />
<asp:Button ID="詳細158" runat="server" Text="詳細158" />
<asp:Button ID="詳細159" runat="server" Text="詳細159" />
<asp:Button ID="詳細160" runat="server" Text="詳細160" />
<asp:Button ID="詳細161" runat="server" Text="詳細161" />
<asp:Button ID="詳細162" runat="server" Text="詳細162" />
<asp:Button ID="詳細163" runat="server" Text="詳細163" />
<asp:Button ID="詳細164" runat="server" Text="詳細164" />
<asp:Button ID="詳細165" runat="server" Text="詳細165" />
<asp:Button ID="詳細166" runat="server" Text="詳細166" />
<asp:Button ID="詳細167" runat="server" Text="詳細167" />
<asp:Button ID="詳細168" runat="server" Text="詳細168" />
<asp:Button ID="詳細169" runat="server" Text="詳細169" />
<asp:Button ID="詳細170" runat="server" Text="詳細170" />
<asp:Button ID="詳細171" runat="server" Text="詳細171" />
<asp:Button ID="詳細172" runat="server" Text="詳細172" />
<asp:Button ID="詳細173" runat="server" Text="詳細173" />
<asp:Button ID="詳細174" runat="server" Text="詳細174" />
<asp:Button ID="詳細175" runat="server" Text="詳細175" />
<asp:Button ID="詳細176" runat="server" Text="詳細176" />
<br />
<asp:Button ID="詳細177" runat="server" Text="詳細177" />
<asp:Button ID="詳細178" runat="server" Text="詳細178" />
<asp:Button ID="詳細179" runat="server" Text="詳細179" />
<asp:Button ID="詳細180" runat="server" Text="詳細180" />
<asp:Button ID="詳細181" runat="server" Text="詳細181" />
<asp:Button ID="詳細182" runat="server" Text="詳細182" />
<asp:Button ID="詳細183" runat="server" Text="詳細183" />
<asp:Button ID="詳細184" runat="server" Text="詳細184" />
<asp:Button ID="詳細185" runat="server" Text="詳細185" />
<asp:Button ID="詳細186" runat="server" Text="詳細186" />
<asp:Button ID="詳細187" runat="server" Text="詳細187" />
<asp:Button ID="詳細188" runat="server" Text="詳細188" />
<asp:Button ID="詳細189" runat="server" Text="詳細189" />
<asp:Button ID="詳細190" runat="server" Text="詳細190" />
<asp:Button ID="詳細191" runat="server" Text="詳細191" />
<asp:Button ID="詳細192" runat="server" Text="詳細192" />
<asp:Button ID="詳細193" runat="server" Text="詳細193" />
<asp:Button ID="詳細194" runat="server" Text="詳細194" />
<asp:Button ID="詳細195" runat="server" Text="詳細195" />
<asp:Button ID="詳細196" runat="server" Text="詳細196" />
<asp:Button ID="詳細197" runat="server" Text="詳細197" />
<asp:Button ID="詳細198" runat="server" Text="詳細198" />
<asp:Button ID="詳細199" runat="server" Text="詳細199" />
<asp:Button ID="詳細200" runat="server" Text="詳細200" />
<asp:Button ID="詳細201" runat="server" Text="詳細201" />
<asp:Button ID="詳細202" runat="server" Text="詳細202" />
<asp:Button ID="詳細203" runat="server" Text="詳細203" />
<asp:Button ID="詳細204" runat="server" Text="詳細204" />
<asp:Button ID="詳細205" runat="server" Text="詳細205" />
<asp:Button ID="詳細206" runat="server" Text="詳細206" />
<asp:Button ID="詳細207" runat="server" Text="詳細207" />
<asp:Button ID="詳細208" runat="server" Text="詳細208" />
<asp:Button ID="詳細209" runat="server" Text="詳細209" />
<asp:Button ID="詳細210" runat="server" Text="詳細210" />
<asp:Button ID="詳細211" runat="server" Text="詳細211" />
<asp:Button ID="詳細212" runat="server" Text="詳細212" />
<asp:Button ID="詳細213" runat="server" Text="詳細213" />
<asp:Button ID="詳細214" runat="server" Text="詳細214" />
<asp:Button ID="詳細215" runat="server" Text="詳細215" />
<asp:Button ID="詳細216" runat="server" Text="詳細216" />
<asp:Button ID="詳細217" runat="server" Text="詳細217" />
<asp:Button ID="詳細218" runat="server" Text="詳細218" />
<asp:Button ID="詳細219" runat="server" Text="詳細219" />
<asp:Button ID="詳細220" runat="server" Text="詳細220" />
<asp:Button ID="詳細221" runat="server" Text="詳細221" />
<asp:Button ID="詳細222" runat="server" Text="詳細222" />
<asp:Button ID="詳細223" runat="server" Text="詳細223" />
<br />
<asp:Button ID="詳細224" runat="server" Text="詳細224" />
<asp:Button ID="詳細225" runat="server" Text="詳細225" />
<asp:Button ID="詳細226" runat="server" Text="詳細226" />
<asp:Button ID="詳細227" runat="server" Text="詳細227" />
<asp:Button ID="詳細228" runat="server" Text="詳細228" />
<asp:Button ID="詳細229" runat="server" Text="詳細229" />
<asp:Button ID="詳細230" runat="server" Text="詳細230" />
<asp:Button ID="詳細231" runat="server" Text="詳細231" />
<asp:Button ID="詳細232" runat="server" Text="詳細232" />
<asp:Button ID="詳細233" runat="server" Text="詳細233" />
<asp:Button ID="詳細234" runat="server" Text="詳細234" />
<asp:Button ID="詳細235" runat="server" Text="詳細235" />
<asp:Button ID="詳細236" runat="server" Text="詳細236" />
<asp:Button ID="詳細237" runat="server" Text="詳細237" />
<asp:Button ID="詳細238" runat="server" Text="詳細238" />
<asp:Button ID="詳細239" runat="server" Text="詳細239" />
<asp:Button ID="詳細240" runat="server" Text="詳細240" />
<asp:Button ID="詳細241" runat="server" Text="詳細241" />
<asp:Button ID="詳細242" runat="server" Text="詳細242" />
<asp:Button ID="詳細243" runat="server" Text="詳細243" />
<asp:Button ID="詳細244" runat="server" Text="詳細244" />
<asp:Button ID="詳細245" runat="server" Text="詳細245" />
<asp:Button ID="詳細246" runat="server" Text="詳細246" />
<asp:Button ID="詳細247" runat="server" Text="詳細247" />
<asp:Button ID="詳細248" runat="server" Text="詳細248" />
<asp:Button ID="詳細249" runat="server" Text="詳細249" />
<asp:Button ID="詳細250" runat="server" Text="詳細250" />
<asp:Button ID="詳細251" runat="server" Text="詳細251" />
<asp:Button ID="詳細252" runat="server" Text="詳細252" />
<asp:Button ID="詳細253" runat="server" Text="詳細253" />
<asp:Button ID="詳細254" runat="server" Text="詳細254" />
<asp:Button ID="詳細255" runat="server" Text="詳細255" />
<asp:Button ID="詳細256" runat="server" Text="詳細256" />
<asp:Button ID="詳細257" runat="server" Text="詳細257" />
<asp:Button ID="詳細258" runat="server" Text="詳細258" />
<asp:Button ID="詳細259" runat="server" Text="詳細259" />
<asp:Button ID="詳細260" runat="server" Text="詳細260" />
<asp:Button ID="詳細261" runat="server" Text="詳細261" />
<asp:Button ID="詳細262" runat="server" Text="詳細262" />
<asp:Button ID="詳細263" runat="server" Text="詳細263" />
<asp:Button ID="詳細264" runat="server" Text="詳細264" />
<asp:Button ID="詳細265" runat="server" Text="詳細265" />
<asp:Button ID="詳細266" runat="server" Text="詳細266" />
<asp:Button ID="詳細267" runat="server" Text="詳細267" />
<asp:Button ID="詳細268" runat="server" Text="詳細268" />
<asp:Button ID="詳細269" runat="server" Text="詳細269" />
<asp:Button ID="詳細270" runat="server" Text="詳細270" />
<br />
<asp:Button ID="詳細271" runat="server" Text="詳細271" />
<asp:Button ID="詳細272" runat="server" Text="詳細272" />
<asp:TextBox ID="様式001" runat="server" />
<asp:TextBox ID="様式002" runat="server" />
<asp:TextBox ID="様式003" runat="server" />
<asp:TextBox ID="様式004" runat="server" />
<asp:TextBox ID="様式005" runat="server" />
<asp:TextBox ID="様式006" runat="server" />
<asp:TextBox ID="様式007" runat="server" />
<asp:TextBox ID="様式008" runat="server" />
<asp:TextBox ID="様式009" runat="server" />
<asp:TextBox ID="様式010" runat="server" />
<asp:TextBox ID="様式011" runat="server" />
<asp:TextBox ID="様式012" runat="server" />
<asp:TextBox ID="様式013" runat="server" />
<asp:TextBox ID="様式014" runat="server" />
<asp:TextBox ID="様式015" runat="server" />
<asp:TextBox ID="様式016" runat="server" />
<asp:TextBox ID="様式017" runat="server" />
<asp:TextBox ID="様式018" runat="server" />
<asp:TextBox ID="様式019" runat="server" />
<asp:TextBox ID="様式020" runat="server" />
<asp:TextBox ID="様式021" runat="server" />
<asp:TextBox ID="様式022" runat="server" />
<asp:TextBox ID="様式023" runat="server" />
<asp:TextBox ID="様式024" runat="server" />
<asp:TextBox ID="様式025" runat="server" />
<asp:TextBox ID="様式026" runat="server" />
<asp:TextBox ID="様式027" runat="server" />
<asp:TextBox ID="様式028" runat="server" />
<asp:TextBox ID="様式029" runat="server" />
<asp:TextBox ID="様式030" runat="server" />
<asp:TextBox ID="様式031" runat="server" />
<asp:TextBox ID="様式032" runat="server" />
<asp:TextBox ID="様式033" runat="server" />
<asp:TextBox ID="様式034" runat="server" />
<asp:TextBox ID="様式035" runat="server" />
<asp:TextBox ID="様式036" runat="server" />
<asp:TextBox ID="様式037" runat="server" />
<asp:TextBox ID="様式038" runat="server" />
<asp:TextBox ID="様式039" runat="server" />
<asp:TextBox ID="様式040" runat="server" />
<asp:TextBox ID="様式041" runat="server" />
<asp:TextBox ID="様式042" runat="server" />
<asp:TextBox ID="様式043" runat="server" />
<asp:TextBox ID="様式044" runat="server" />
<asp:TextBox ID="様式045" runat="server" />
<asp:TextBox ID="様式046" runat="server" />
<asp:TextBox ID="様式047" runat="server" />
<asp:TextBox ID="様式048" runat="server" />
<asp:TextBox ID="様式049" runat="server" />
<asp:TextBox ID="様式050" runat="server" />
<asp:TextBox ID="様式051" runat="server" />
<asp:TextBox ID="様式052" runat="server" />
<asp:TextBox ID="様式053" runat="server" />
<asp:TextBox ID="様式054" runat="server" />
<asp:TextBox ID="様式055" runat="server" />
<asp:TextBox ID="様式056" runat="server" />
<asp:TextBox ID="様式057" runat="server" />
<asp:TextBox ID="様式058" runat="server" />
<asp:TextBox ID="様式059" runat="server" />
<asp:TextBox ID="様式060" runat="server" />
<asp:TextBox ID="様式061" runat="server" />
<asp:TextBox ID="様式062" runat="server" />
<asp:TextBox ID="様式063" runat="server" />
<asp:TextBox ID="様式064" runat="server" />
<asp:TextBox ID="様式065" runat="server" />
<asp:TextBox ID="様式066" runat="server" />
<asp:TextBox ID="様式067" runat="server" />
<asp:TextBox ID="様式068" runat="server" />
<asp:TextBox ID="様式069" runat="server" />
<asp:TextBox ID="様式070" runat="server" />
<asp:TextBox ID="様式071" runat="server" />
<asp:TextBox ID="様式072" runat="server" />
<asp:TextBox ID="様式073" runat="server" />
<asp:TextBox ID="様式074" runat="server" />
<br />
<asp:TextBox ID="様式075" runat="server" />
<asp:TextBox ID="様式076" runat="server" />
<asp:TextBox ID="様式077" runat="server" />
<asp:TextBox ID="様式078" runat="server" />
<asp:TextBox ID="様式079" runat="server" />
<asp:TextBox ID="様式080" runat="server" />
<asp:TextBox ID="様式081" runat="server" />
<asp:TextBox ID="様式082" runat="server" />
<asp:TextBox ID="様式083" runat="server" />
<asp:TextBox ID="様式084" runat="server" />
<asp:TextBox ID="様式085" runat="server" />
<asp:TextBox ID="様式086" runat="server" />
<asp:TextBox ID="様式087" runat="server" />
<asp:TextBox ID="様式088" runat="server" />
<asp:TextBox ID="様式089" runat="server" />
<asp:TextBox ID="様式090" runat="server" />
<asp:TextBox ID="様式091" runat="server" />
<asp:TextBox ID="様式092" runat="server" />
<asp:TextBox ID="様式093" runat="server" />
<asp:TextBox ID="様式094" runat="server" />
<asp:TextBox ID="様式095" runat="server" />
<asp:TextBox ID="様式096" runat="server" />
<asp:TextBox ID="様式097" runat="server" />
<asp:TextBox ID="様式098" runat="server" />
<asp:TextBox ID="様式099" runat="server" />
<asp:TextBox ID="様式100" runat="server" />
<asp:TextBox ID="様式101" runat="server" />
<asp:TextBox ID="様式102" runat="server" />
<asp:TextBox ID="様式103" runat="server" />
<asp:TextBox ID="様式104" runat="server" />
<asp:TextBox ID="様式105" runat="server" />
<asp:TextBox ID="様式106" runat="server" />
<asp:TextBox ID="様式107" runat="server" />
<asp:TextBox ID="様式108" runat="server" />
<asp:TextBox ID="様式109" runat="server" />
<asp:TextBox ID="様式110" runat="server" />
<asp:TextBox ID="様式111" runat="server" />
<asp:TextBox ID="様式112" runat="server" />
<asp:TextBox ID="様式113" runat="server" />
<asp:TextBox ID="様式114" runat="server" />
<asp:TextBox ID="様式115" runat="server" />
<asp:TextBox ID="様式116" runat="server" />
<asp:TextBox ID="様式117" runat="server" />
<asp:TextBox ID="様式118" runat="server" />
<asp:TextBox ID="様式119" runat="server" />
<asp:TextBox ID="様式120" runat="server" />
<asp:TextBox ID="様式121" runat="server" />
<asp:TextBox ID="様式122" runat="server" />
<asp:TextBox ID="様式123" runat="server" />
<asp:TextBox ID="様式124" runat="server" />
<asp:TextBox ID="様式125" runat="server" />
<asp:TextBox ID="様式126" runat="server" />
<asp:TextBox ID="様式127" runat="server" />
<asp:TextBox ID="様式128" runat="server" />
<asp:TextBox ID="様式129" runat="server" />
<asp:TextBox ID="様式130" runat="server" />
<asp:TextBox ID="様式131" runat="server" />
<asp:TextBox ID="様式132" runat="server" />
<asp:TextBox ID="様式133" runat="server" />
<asp:TextBox ID="様式134" runat="server" />
<asp:TextBox ID="様式135" runat="server" />
<asp:TextBox ID="様式136" runat="server" />
<asp:TextBox ID="様式137" runat="server" />
<asp:TextBox ID="様式138" runat="server" />
<asp:TextBox ID="様式139" runat="server" />
<asp:TextBox ID="様式140" runat="server" />
<asp:TextBox ID="様式141" runat="server" />
<asp:TextBox ID="様式142" runat="server" />
<asp:TextBox ID="様式143" runat="server" />
<asp:TextBox ID="様式144" runat="server" />
<asp:TextBox ID="様式145" runat="server" />
<asp:TextBox ID="様式146" runat="server" />
<asp:TextBox ID="様式147" runat="server" />
<asp:TextBox ID="様式148" runat="server" />
<asp:TextBox ID="様式149" runat="server" />
<asp:TextBox ID="様式150" runat="server" />
<asp:TextBox ID="様式151" runat="server" />
<br />
<asp:TextBox ID="様式229" runat="server" />
<asp:TextBox ID="様式230" runat="server" />
<asp:TextBox ID="様式231" runat="server" />
<asp:TextBox ID="様式232" runat="server" />
<asp:TextBox ID="様式233" runat="server" />
<asp:TextBox ID="様式234" runat="server" />
<asp:TextBox ID="様式235" runat="server" />
<asp:TextBox ID="様式236" runat="server" />
<asp:TextBox ID="様式237" runat="server" />
<asp:TextBox ID="様式238" runat="server" />
<asp:TextBox ID="様式239" runat="server" />
<asp:TextBox ID="様式240" runat="server" />
<asp:TextBox ID="様式241" runat="server" />
<asp:TextBox ID="様式242" runat="server" />
<asp:TextBox ID="様式243" runat="server" />
<asp:TextBox ID="様式244" runat="server" />
<asp:TextBox ID="様式245" runat="server" />
<asp:TextBox ID="様式246" runat="server" />
<asp:TextBox ID="様式247" runat="server" />
<asp:TextBox ID="様式248" runat="server" />
<asp:TextBox ID="様式249" runat="server" />
<asp:TextBox ID="様式250" runat="server" />
<asp:TextBox ID="様式251" runat="server" />
<asp:TextBox ID="様式252" runat="server" />
<asp:TextBox ID="様式253" runat="server" />
<asp:TextBox ID="様式254" runat="server" />
<asp:TextBox ID="様式255" runat="server" />
<asp:TextBox ID="様式256" runat="server" />
<asp:TextBox ID="様式257" runat="server" />
<asp:TextBox ID="様式258" runat="server" />
<asp:TextBox ID="様式259" runat="server" />
<asp:TextBox ID="様式260" runat="server" />
<asp:TextBox ID="様式261" runat="server" />
<asp:TextBox ID="様式262" runat="server" />
<asp:TextBox ID="様式263" runat="server" />
<asp:TextBox ID="様式264" runat="server" />
<asp:TextBox ID="様式265" runat="server" />
<asp:TextBox ID="様式266" runat="server" />
<asp:TextBox ID="様式267" runat="server" />
<asp:TextBox ID="様式268" runat="server" />
<asp:TextBox ID="様式269" runat="server" />
<asp:TextBox ID="様式270" runat="server" />
<asp:TextBox ID="様式271" runat="server" />
<asp:TextBox ID="様式272" runat="server" />
<asp:TextBox ID="正誤001" runat="server" />
<asp:TextBox ID="正誤002" runat="server" />
<asp:TextBox ID="正誤003" runat="server" />
<asp:TextBox ID="正誤004" runat="server" />
<asp:TextBox ID="正誤005" runat="server" />
<asp:TextBox ID="正誤006" runat="server" />
<asp:TextBox ID="正誤007" runat="server" />
<asp:TextBox ID="正誤008" runat="server" />
<asp:TextBox ID="正誤009" runat="server" />
<asp:TextBox ID="正誤010" runat="server" />
<asp:TextBox ID="正誤011" runat="server" />
<asp:TextBox ID="正誤012" runat="server" />
<asp:TextBox ID="正誤013" runat="server" />
<asp:TextBox ID="正誤014" runat="server" />
<asp:TextBox ID="正誤015" runat="server" />
<asp:TextBox ID="正誤016" runat="server" />
<asp:TextBox ID="正誤017" runat="server" />
<asp:TextBox ID="正誤018" runat="server" />
<asp:TextBox ID="正誤019" runat="server" />
<asp:TextBox ID="正誤020" runat="server" />
<asp:TextBox ID="正誤021" runat="server" />
<asp:TextBox ID="正誤022" runat="server" />
<asp:TextBox ID="正誤023" runat="server" />
<asp:TextBox ID="正誤024" runat="server" />
<asp:TextBox ID="正誤025" runat="server" />
<asp:TextBox ID="正誤026" runat="server" />
<asp:TextBox ID="正誤027" runat="server" />
<asp:TextBox ID="正誤028" runat="server" />
<asp:TextBox ID="正誤029" runat="server" />
<asp:TextBox ID="正誤030" runat="server" />
<asp:TextBox ID="正誤031" runat="server" />
<asp:TextBox ID="正誤032" runat="server" />
<br />
<asp:TextBox ID="正誤033" runat="server" />
<asp:TextBox ID="正誤034" runat="server" />
<asp:TextBox ID="正誤035" runat="server" />
<asp:TextBox ID="正誤036" runat="server" />
<asp:TextBox ID="正誤037" runat="server" />
<asp:TextBox ID="正誤038" runat="server" />
<asp:TextBox ID="正誤039" runat="server" />
<asp:TextBox ID="正誤040" runat="server" />
<asp:TextBox ID="正誤041" runat="server" />
<asp:TextBox ID="正誤042" runat="server" />
<asp:TextBox ID="正誤043" runat="server" />
<asp:TextBox ID="正誤044" runat="server" />
<asp:TextBox ID="正誤045" runat="server" />
<asp:TextBox ID="正誤046" runat="server" />
<asp:TextBox ID="正誤047" runat="server" />
<asp:TextBox ID="正誤048" runat="server" />
<asp:TextBox ID="正誤049" runat="server" />
<asp:TextBox ID="正誤050" runat="server" />
<asp:TextBox ID="正誤051" runat="server" />
<asp:TextBox ID="正誤052" runat="server" />
<asp:TextBox ID="正誤053" runat="server" />
<asp:TextBox ID="正誤054" runat="server" />
<asp:TextBox ID="正誤055" runat="server" />
<asp:TextBox ID="正誤056" runat="server" />
<asp:TextBox ID="正誤057" runat="server" />
<asp:TextBox ID="正誤058" runat="server" />
<asp:TextBox ID="正誤059" runat="server" />
<asp:TextBox ID="正誤060" runat="server" />
<asp:TextBox ID="正誤061" runat="server" />
<asp:TextBox ID="正誤062" runat="server" />
<asp:TextBox ID="正誤063" runat="server" />
<asp:TextBox ID="正誤064" runat="server" />
<asp:TextBox ID="正誤065" runat="server" />
<asp:TextBox ID="正誤066" runat="server" />
<asp:TextBox ID="正誤067" runat="server" />
<asp:TextBox ID="正誤068" runat="server" />
<asp:TextBox ID="正誤069" runat="server" />
<asp:TextBox ID="正誤070" runat="server" />
<asp:TextBox ID="正誤071" runat="server" />
<asp:TextBox ID="正誤072" runat="server" />
<asp:TextBox ID="正誤073" runat="server" />
<asp:TextBox ID="正誤074" runat="server" />
<asp:TextBox ID="正誤075" runat="server" />
<asp:TextBox ID="正誤076" runat="server" />
<asp:TextBox ID="正誤077" runat="server" />
<asp:TextBox ID="正誤078" runat="server" />
<asp:TextBox ID="正誤079" runat="server" />
<asp:TextBox ID="正誤080" runat="server" />
<asp:TextBox ID="正誤081" runat="server" />
<asp:TextBox ID="正誤082" runat="server" />
<asp:TextBox ID="正誤083" runat="server" />
<asp:TextBox ID="正誤084" runat="server" />
<asp:TextBox ID="正誤085" runat="server" />
<asp:TextBox ID="正誤086" runat="server" />
<asp:TextBox ID="正誤087" runat="server" />
<asp:TextBox ID="正誤088" runat="server" />
<asp:TextBox ID="正誤089" runat="server" />
<asp:TextBox ID="正誤090" runat="server" />
<asp:TextBox ID="正誤091" runat="server" />
<asp:TextBox ID="正誤092" runat="server" />
<asp:TextBox ID="正誤093" runat="server" />
<asp:TextBox ID="正誤094" runat="server" />
<asp:TextBox ID="正誤095" runat="server" />
<asp:TextBox ID="正誤096" runat="server" />
<asp:TextBox ID="正誤097" runat="server" />
<asp:TextBox ID="正誤098" runat="server" />
<asp:TextBox ID="正誤099" runat="server" />
<asp:TextBox ID="正誤100" runat="server" />
<asp:TextBox ID="正誤101" runat="server" />
<asp:TextBox ID="正誤102" runat="server" />
<asp:TextBox ID="正誤103" runat="server" />
<asp:TextBox ID="正誤104" runat="server" />
<asp:TextBox ID="正誤105" runat="server" />
<asp:TextBox ID="正誤106" runat="server" />
<asp:TextBox ID="正誤107" runat="server" />
<asp:TextBox ID="正誤108" runat="server" />
<br />
<asp:TextBox ID="正誤109" runat="server" />
<asp:TextBox ID="正誤110" runat="server" />
<asp:TextBox ID="正誤111" runat="server" />
<asp:TextBox ID="正誤112" runat="server" />
<asp:TextBox ID="正誤113" runat="server" />
<asp:TextBox ID="正誤114" runat="server" />
<asp:TextBox ID="正誤115" runat="server" />
<asp:TextBox ID="正誤116" runat="server" />
<asp:TextBox ID="正誤117" runat="server" />
<asp:TextBox ID="正誤118" runat="server" />
<asp:TextBox ID="正誤119" runat="server" />
<asp:TextBox ID="正誤120" runat="server" />
<asp:TextBox ID="正誤121" runat="server" />
<asp:TextBox ID="正誤122" runat="server" />
<asp:TextBox ID="正誤123" runat="server" />
<asp:TextBox ID="正誤124" runat="server" />
<asp:TextBox ID="正誤125" runat="server" />
<asp:TextBox ID="正誤126" runat="server" />
<asp:TextBox ID="正誤127" runat="server" />
<asp:TextBox ID="正誤128" runat="server" />
<asp:TextBox ID="正誤129" runat="server" />
<asp:TextBox ID="正誤130" runat="server" />
<asp:TextBox ID="正誤131" runat="server" />
<asp:TextBox ID="正誤132" runat="server" />
<asp:TextBox ID="正誤133" runat="server" />
<asp:TextBox ID="正誤134" runat="server" />
<asp:TextBox ID="正誤135" runat="server" />
<asp:TextBox ID="正誤136" runat="server" />
<asp:TextBox ID="正誤137" runat="server" />
<asp:TextBox ID="正誤138" runat="server" />
<asp:TextBox ID="正誤139" runat="server" />
<asp:TextBox ID="正誤140" runat="server" />
<asp:TextBox ID="正誤141" runat="server" />
<asp:TextBox ID="正誤142" runat="server" />
<asp:TextBox ID="正誤143" runat="server" />
<asp:TextBox ID="正誤144" runat="server" />
<asp:TextBox ID="正誤145" runat="server" />
<asp:TextBox ID="正誤146" runat="server" />
<asp:TextBox ID="正誤147" runat="server" />
<asp:TextBox ID="正誤148" runat="server" />
<asp:TextBox ID="正誤149" runat="server" />
<asp:TextBox ID="正誤150" runat="server" />
<asp:TextBox ID="正誤151" runat="server" />
<asp:TextBox ID="正誤152" runat="server" />
<asp:TextBox ID="正誤153" runat="server" />
<asp:TextBox ID="正誤154" runat="server" />
<asp:TextBox ID="正誤155" runat="server" />
<asp:TextBox ID="正誤156" runat="server" />
<asp:TextBox ID="正誤157" runat="server" />
<asp:TextBox ID="正誤158" runat="server" />
<asp:TextBox ID="正誤159" runat="server" />
<asp:TextBox ID="正誤160" runat="server" />
<asp:TextBox ID="正誤161" runat="server" />
<asp:TextBox ID="正誤162" runat="server" />
<asp:TextBox ID="正誤163" runat="server" />
<asp:TextBox ID="正誤164" runat="server" />
<asp:TextBox ID="正誤165" runat="server" />
<asp:TextBox ID="正誤166" runat="server" />
<asp:TextBox ID="正誤167" runat="server" />
<asp:TextBox ID="正誤168" runat="server" />
<asp:TextBox ID="正誤169" runat="server" />
<asp:TextBox ID="正誤170" runat="server" />
<asp:TextBox ID="正誤171" runat="server" />
<asp:TextBox ID="正誤172" runat="server" />
<asp:TextBox ID="正誤173" runat="server" />
<asp:TextBox ID="正誤174" runat="server" />
<asp:TextBox ID="正誤175" runat="server" />
<asp:TextBox ID="正誤176" runat="server" />
<asp:TextBox ID="正誤177" runat="server" />
<asp:TextBox ID="正誤178" runat="server" />
<asp:TextBox ID="正誤179" runat="server" />
<asp:TextBox ID="正誤180" runat="server" />
<asp:TextBox ID="正誤181" runat="server" />
<asp:TextBox ID="正誤182" runat="server" />
<asp:TextBox ID="正誤183" runat="server" />
<asp:TextBox ID="正誤184" runat="server" />
<br />
<asp:TextBox ID="正誤261" runat="server" />
<asp:TextBox ID="正誤262" runat="server" />
<asp:TextBox ID="正誤263" runat="server" />
<asp:TextBox ID="正誤264" runat="server" />
<asp:TextBox ID="正誤265" runat="server" />
<asp:TextBox ID="正誤266" runat="server" />
<asp:TextBox ID="正誤267" runat="server" />
<asp:TextBox ID="正誤268" runat="server" />
<asp:TextBox ID="正誤269" runat="server" />
<asp:TextBox ID="正誤270" runat="server" />
<asp:TextBox ID="正誤271" runat="server" />
<asp:TextBox ID="正誤272" runat="server" />
<asp:TextBox ID="KBN001" runat="server" />
<asp:TextBox ID="KBN002" runat="server" />
<asp:TextBox ID="KBN003" runat="server" />
<asp:TextBox ID="KBN004" runat="server" />
<asp:TextBox ID="KBN005" runat="server" />
<asp:TextBox ID="KBN006" runat="server" />
<asp:TextBox ID="KBN007" runat="server" />
<asp:TextBox ID="KBN008" runat="server" />
<asp:TextBox ID="KBN009" runat="server" />
<asp:TextBox ID="KBN010" runat="server" />
<asp:TextBox ID="KBN011" runat="server" />
<asp:TextBox ID="KBN012" runat="server" />
<asp:TextBox ID="KBN013" runat="server" />
<asp:TextBox ID="KBN014" runat="server" />
<asp:TextBox ID="KBN015" runat="server" />
<asp:TextBox ID="KBN016" runat="server" />
<asp:TextBox ID="KBN017" runat="server" />
<asp:TextBox ID="KBN018" runat="server" />
<asp:TextBox ID="KBN019" runat="server" />
<asp:TextBox ID="KBN020" runat="server" />
<asp:TextBox ID="KBN021" runat="server" />
<asp:TextBox ID="KBN022" runat="server" />
<asp:TextBox ID="KBN023" runat="server" />
<asp:TextBox ID="KBN024" runat="server" />
<asp:TextBox ID="KBN025" runat="server" />
<asp:TextBox ID="KBN026" runat="server" />
<asp:TextBox ID="KBN027" runat="server" />
<asp:TextBox ID="KBN028" runat="server" />
<asp:TextBox ID="KBN029" runat="server" />
<asp:TextBox ID="KBN030" runat="server" />
<asp:TextBox ID="KBN031" runat="server" />
<asp:TextBox ID="KBN032" runat="server" />
<asp:TextBox ID="KBN033" runat="server" />
<asp:TextBox ID="KBN034" runat="server" />
<asp:TextBox ID="KBN035" runat="server" />
<asp:TextBox ID="KBN036" runat="server" />
<asp:TextBox ID="KBN037" runat="server" />
<asp:TextBox ID="KBN038" runat="server" />
<asp:TextBox ID="KBN039" runat="server" />
<asp:TextBox ID="KBN040" runat="server" />
<asp:TextBox ID="KBN041" runat="server" />
<asp:TextBox ID="KBN042" runat="server" />
<asp:TextBox ID="KBN043" runat="server" />
<asp:TextBox ID="KBN044" runat="server" />
<asp:TextBox ID="KBN045" runat="server" />
<asp:TextBox ID="KBN046" runat="server" />
<asp:TextBox ID="KBN047" runat="server" />
<asp:TextBox ID="KBN048" runat="server" />
<asp:TextBox ID="KBN049" runat="server" />
<asp:TextBox ID="KBN050" runat="server" />
<asp:TextBox ID="KBN051" runat="server" />
<asp:TextBox ID="KBN052" runat="server" />
<asp:TextBox ID="KBN053" runat="server" />
<asp:TextBox ID="KBN054" runat="server" />
<asp:TextBox ID="KBN055" runat="server" />
<asp:TextBox ID="KBN056" runat="server" />
<asp:TextBox ID="KBN057" runat="server" />
<asp:TextBox ID="KBN058" runat="server" />
<asp:TextBox ID="KBN059" runat="server" />
<asp:TextBox ID="KBN060" runat="server" />
<asp:TextBox ID="KBN061" runat="server" />
<asp:TextBox ID="KBN062" runat="server" />
<asp:TextBox ID="KBN063" runat="server" />
<asp:TextBox ID="KBN064" runat="server" />
<br />
<asp:TextBox ID="KBN065" runat="server" />
<asp:TextBox ID="KBN066" runat="server" />
<asp:TextBox ID="KBN067" runat="server" />
<asp:TextBox ID="KBN068" runat="server" />
<asp:TextBox ID="KBN069" runat="server" />
<asp:TextBox ID="KBN070" runat="server" />
<asp:TextBox ID="KBN071" runat="server" />
<asp:TextBox ID="KBN072" runat="server" />
<asp:TextBox ID="KBN073" runat="server" />
<asp:TextBox ID="KBN074" runat="server" />
<asp:TextBox ID="KBN075" runat="server" />
<asp:TextBox ID="KBN076" runat="server" />
<asp:TextBox ID="KBN077" runat="server" />
<asp:TextBox ID="KBN078" runat="server" />
<asp:TextBox ID="KBN079" runat="server" />
<asp:TextBox ID="KBN080" runat="server" />
<asp:TextBox ID="KBN081" runat="server" />
<asp:TextBox ID="KBN082" runat="server" />
<asp:TextBox ID="KBN083" runat="server" />
<asp:TextBox ID="KBN084" runat="server" />
<asp:TextBox ID="KBN085" runat="server" />
<asp:TextBox ID="KBN086" runat="server" />
<asp:TextBox ID="KBN087" runat="server" />
<asp:TextBox ID="KBN088" runat="server" />
<asp:TextBox ID="KBN089" runat="server" />
<asp:TextBox ID="KBN090" runat="server" />
<asp:TextBox ID="KBN091" runat="server" />
<asp:TextBox ID="KBN092" runat="server" />
<asp:TextBox ID="KBN093" runat="server" />
<asp:TextBox ID="KBN094" runat="server" />
<asp:TextBox ID="KBN095" runat="server" />
<asp:TextBox ID="KBN096" runat="server" />
<asp:TextBox ID="KBN097" runat="server" />
<asp:TextBox ID="KBN098" runat="server" />
<asp:TextBox ID="KBN099" runat="server" />
<asp:TextBox ID="KBN100" runat="server" />
<asp:TextBox ID="KBN101" runat="server" />
<asp:TextBox ID="KBN102" runat="server" />
<asp:TextBox ID="KBN103" runat="server" />
<asp:TextBox ID="KBN104" runat="server" />
<asp:TextBox ID="KBN105" runat="server" />
<asp:TextBox ID="KBN106" runat="server" />
<asp:TextBox ID="KBN107" runat="server" />
<asp:TextBox ID="KBN108" runat="server" />
<asp:TextBox ID="KBN109" runat="server" />
<asp:TextBox ID="KBN110" runat="server" />
<asp:TextBox ID="KBN111" runat="server" />
<asp:TextBox ID="KBN112" runat="server" />
<asp:TextBox ID="KBN113" runat="server" />
<asp:TextBox ID="KBN114" runat="server" />
<asp:TextBox ID="KBN115" runat="server" />
<asp:TextBox ID="KBN116" runat="server" />
<asp:TextBox ID="KBN117" runat="server" />
<asp:TextBox ID="KBN118" runat="server" />
<asp:TextBox ID="KBN119" runat="server" />
<asp:TextBox ID="KBN120" runat="server" />
<asp:TextBox ID="KBN121" runat="server" />
<asp:TextBox ID="KBN122" runat="server" />
<asp:TextBox ID="KBN123" runat="server" />
<asp:TextBox ID="KBN124" runat="server" />
<asp:TextBox ID="KBN125" runat="server" />
<asp:TextBox ID="KBN126" runat="server" />
<asp:TextBox ID="KBN127" runat="server" />
<asp:TextBox ID="KBN128" runat="server" />
<asp:TextBox ID="KBN129" runat="server" />
<asp:TextBox ID="KBN130" runat="server" />
<asp:TextBox ID="KBN131" runat="server" />
<asp:TextBox ID="KBN132" runat="server" />
<asp:TextBox ID="KBN133" runat="server" />
<asp:TextBox ID="KBN134" runat="server" />
<asp:TextBox ID="KBN135" runat="server" />
<asp:TextBox ID="KBN136" runat="server" />
<asp:TextBox ID="KBN137" runat="server" />
<asp:TextBox ID="KBN138" runat="server" />
<asp:TextBox ID="KBN139" runat="server" />
<asp:TextBox ID="KBN140" runat="server" />
<br />
<asp:TextBox ID="KBN141" runat="server" />
<asp:TextBox ID="KBN142" runat="server" />
<asp:TextBox ID="KBN143" runat="server" />
<asp:TextBox ID="KBN144" runat="server" />
<asp:TextBox ID="KBN145" runat="server" />
<asp:TextBox ID="KBN146" runat="server" />
<asp:TextBox ID="KBN147" runat="server" />
<asp:TextBox ID="KBN148" runat="server" />
<asp:TextBox ID="KBN149" runat="server" />
<asp:TextBox ID="KBN150" runat="server" />
<asp:TextBox ID="KBN151" runat="server" />
<asp:TextBox ID="KBN152" runat="server" />
<asp:TextBox ID="KBN153" runat="server" />
<asp:TextBox ID="KBN154" runat="server" />
<asp:TextBox ID="KBN155" runat="server" />
<asp:TextBox ID="KBN156" runat="server" />
<asp:TextBox ID="KBN157" runat="server" />
<asp:TextBox ID="KBN158" runat="server" />
<asp:TextBox ID="KBN159" runat="server" />
<asp:TextBox ID="KBN160" runat="server" />
<asp:TextBox ID="KBN161" runat="server" />
<asp:TextBox ID="KBN162" runat="server" />
<asp:TextBox ID="KBN163" runat="server" />
<asp:TextBox ID="KBN164" runat="server" />
<asp:TextBox ID="KBN165" runat="server" />
<asp:TextBox ID="KBN166" runat="server" />
<asp:TextBox ID="KBN167" runat="server" />
<asp:TextBox ID="KBN168" runat="server" />
<asp:TextBox ID="KBN169" runat="server" />
<asp:TextBox ID="KBN170" runat="server" />
<asp:TextBox ID="KBN171" runat="server" />
<asp:TextBox ID="KBN172" runat="server" />
<asp:TextBox ID="KBN173" runat="server" />
<asp:TextBox ID="KBN174" runat="server" />
<asp:TextBox ID="KBN175" runat="server" />
<asp:TextBox ID="KBN176" runat="server" />
<asp:TextBox ID="KBN177" runat="server" />
<asp:TextBox ID="KBN178" runat="server" />
<asp:TextBox ID="KBN179" runat="server" />
<asp:TextBox ID="KBN180" runat="server" />
<asp:TextBox ID="KBN181" runat="server" />
<asp:TextBox ID="KBN182" runat="server" />
<asp:TextBox ID="KBN183" runat="server" />
<asp:TextBox ID="KBN184" runat="server" />
<asp:TextBox ID="KBN185" runat="server" />
<asp:TextBox ID="KBN186" runat="server" />
<asp:TextBox ID="KBN187" runat="server" />
<asp:TextBox ID="KBN188" runat="server" />
<asp:TextBox ID="KBN189" runat="server" />
<asp:TextBox ID="KBN190" runat="server" />
<asp:TextBox ID="KBN191" runat="server" />
<asp:TextBox ID="KBN192" runat="server" />
<asp:TextBox ID="KBN193" runat="server" />
<asp:TextBox ID="KBN194" runat="server" />
<asp:TextBox ID="KBN195" runat="server" />
<asp:TextBox ID="KBN196" runat="server" />
<asp:TextBox ID="KBN197" runat="server" />
<asp:TextBox ID="KBN198" runat="server" />
<asp:TextBox ID="KBN199" runat="server" />
<asp:TextBox ID="KBN200" runat="server" />
<asp:TextBox ID="KBN201" runat="server" />
<asp:TextBox ID="KBN202" runat="server" />
<asp:TextBox ID="KBN203" runat="server" />
<asp:TextBox ID="KBN204" runat="server" />
<asp:TextBox ID="KBN205" runat="server" />
<asp:TextBox ID="KBN206" runat="server" />
<asp:TextBox ID="KBN207" runat="server" />
<asp:TextBox ID="KBN208" runat="server" />
<asp:TextBox ID="KBN209" runat="server" />
<asp:TextBox ID="KBN210" runat="server" />
<asp:TextBox ID="KBN211" runat="server" />
<asp:TextBox ID="KBN212" runat="server" />
<asp:TextBox ID="KBN213" runat="server" />
<asp:TextBox ID="KBN214" runat="server" />
<asp:TextBox ID="KBN215" runat="server" />
<asp:TextBox ID="KBN216" runat="server" />
<br />
<asp:TextBox ID="様式152" runat="server" />
<asp:TextBox ID="様式153" runat="server" />
<asp:TextBox ID="様式154" runat="server" />
<asp:TextBox ID="様式155" runat="server" />
<asp:TextBox ID="様式156" runat="server" />
<asp:TextBox ID="様式157" runat="server" />
<asp:TextBox ID="様式158" runat="server" />
<asp:TextBox ID="様式159" runat="server" />
<asp:TextBox ID="様式160" runat="server" />
<asp:TextBox ID="様式161" runat="server" />
<asp:TextBox ID="様式162" runat="server" />
<asp:TextBox ID="様式163" runat="server" />
<asp:TextBox ID="様式164" runat="server" />
<asp:TextBox ID="様式165" runat="server" />
<asp:TextBox ID="様式166" runat="server" />
<asp:TextBox ID="様式167" runat="server" />
<asp:TextBox ID="様式168" runat="server" />
<asp:TextBox ID="様式169" runat="server" />
<asp:TextBox ID="様式170" runat="server" />
<asp:TextBox ID="様式171" runat="server" />
<asp:TextBox ID="様式172" runat="server" />
<asp:TextBox ID="様式173" runat="server" />
<asp:TextBox ID="様式174" runat="server" />
<asp:TextBox ID="様式175" runat="server" />
<asp:TextBox ID="様式176" runat="server" />
<asp:TextBox ID="様式177" runat="server" />
<asp:TextBox ID="様式178" runat="server" />
<asp:TextBox ID="様式179" runat="server" />
<asp:TextBox ID="様式180" runat="server" />
<asp:TextBox ID="様式181" runat="server" />
<asp:TextBox ID="様式182" runat="server" />
<asp:TextBox ID="様式183" runat="server" />
<asp:TextBox ID="様式184" runat="server" />
<asp:TextBox ID="様式185" runat="server" />
<asp:TextBox ID="様式186" runat="server" />
<asp:TextBox ID="様式187" runat="server" />
<asp:TextBox ID="様式188" runat="server" />
<asp:TextBox ID="様式189" runat="server" />
<asp:TextBox ID="様式190" runat="server" />
<asp:TextBox ID="様式191" runat="server" />
<asp:TextBox ID="様式192" runat="server" />
<asp:TextBox ID="様式193" runat="server" />
<asp:TextBox ID="様式194" runat="server" />
<asp:TextBox ID="様式195" runat="server" />
<asp:TextBox ID="様式196" runat="server" />
<asp:TextBox ID="様式197" runat="server" />
<asp:TextBox ID="様式198" runat="server" />
<asp:TextBox ID="様式199" runat="server" />
<asp:TextBox ID="様式200" runat="server" />
<asp:TextBox ID="様式201" runat="server" />
<asp:TextBox ID="様式202" runat="server" />
<asp:TextBox ID="様式203" runat="server" />
<asp:TextBox ID="様式204" runat="server" />
<asp:TextBox ID="様式205" runat="server" />
<asp:TextBox ID="様式206" runat="server" />
<asp:TextBox ID="様式207" runat="server" />
<asp:TextBox ID="様式208" runat="server" />
<asp:TextBox ID="様式209" runat="server" />
<asp:TextBox ID="様式210" runat="server" />
<asp:TextBox ID="様式211" runat="server" />
<asp:TextBox ID="様式212" runat="server" />
<asp:TextBox ID="様式213" runat="server" />
<asp:TextBox ID="様式214" runat="server" />
<asp:TextBox ID="様式215" runat="server" />
<asp:TextBox ID="様式216" runat="server" />
<asp:TextBox ID="様式217" runat="server" />
<asp:TextBox ID="様式218" runat="server" />
<asp:TextBox ID="様式219" runat="server" />
<asp:TextBox ID="様式220" runat="server" />
<asp:TextBox ID="様式221" runat="server" />
<asp:TextBox ID="様式222" runat="server" />
<asp:TextBox ID="様式223" runat="server" />
<asp:TextBox ID="様式224" runat="server" />
<asp:TextBox ID="様式225" runat="server" />
<asp:TextBox ID="様式226" runat="server" />
<asp:TextBox ID="様式227" runat="server" />
<asp:TextBox ID="様式228" runat="server" />
</form>
</body>
</html>
