<%@ Page AutoEventWireup="false" Inherits="ZALVANEX.GB0画7" %>
<!DOCTYPE html>
<html>
<head runat="server"><meta charset="utf-8"><title>GB0画7</title></head>
<body>
<form id="form1" runat="server">
<asp:Label ID="様式名" runat="server" />
<asp:Label ID="年月" runat="server" />
<asp:Label ID="TCD" runat="server" />
<asp:Label ID="TNM" runat="server" />
<asp:Label ID="HCD" runat="server" />
<asp:Label ID="HNM" runat="server" />
<asp:TextBox ID="B21" runat="server" /><asp:Label ID="B21MK" runat="server" />
<asp:TextBox ID="B22" runat="server" /><asp:Label ID="B22MK" runat="server" />
<asp:TextBox ID="B23" runat="server" /><asp:Label ID="B23MK" runat="server" />
<asp:TextBox ID="B24" runat="server" /><asp:Label ID="B24MK" runat="server" />
<asp:TextBox ID="B25" runat="server" /><asp:Label ID="B25MK" runat="server" />
<asp:TextBox ID="B26" runat="server" /><asp:Label ID="B26MK" runat="server" />
<asp:TextBox ID="B27" runat="server" /><asp:Label ID="B27MK" runat="server" />
<asp:TextBox ID="B28" runat="server" /><asp:Label ID="B28MK" runat="server" />
<asp:TextBox ID="B29" runat="server" /><asp:Label ID="B29MK" runat="server" />
<asp:TextBox ID="B30" runat="server" /><asp:Label ID="B30MK" runat="server" />
<asp:TextBox ID="B31" runat="server" /><asp:Label ID="B31MK" runat="server" />
<asp:TextBox ID="B33" runat="server" /><asp:Label ID="B33MK" runat="server" />
<asp:TextBox ID="B35" runat="server" /><asp:Label ID="B35MK" runat="server" />
<asp:TextBox ID="B36" runat="server" /><asp:Label ID="B36MK" runat="server" />
<asp:TextBox ID="B37" runat="server" /><asp:Label ID="B37MK" runat="server" />
<asp:TextBox ID="B38" runat="server" /><asp:Label ID="B38MK" runat="server" />
<asp:TextBox ID="B39" runat="server" /><asp:Label ID="B39MK" runat="server" />
<asp:TextBox ID="B40" runat="server" /><asp:Label ID="B40MK" runat="server" />
<asp:TextBox ID="B41" runat="server" /><asp:Label ID="B41MK" runat="server" />
<asp:TextBox ID="B42" runat="server" /><asp:Label ID="B42MK" runat="server" />
<asp:TextBox ID="B43" runat="server" /><asp:Label ID="B43MK" runat="server" />
<asp:TextBox ID="B44" runat="server" /><asp:Label ID="B44MK" runat="server" />
<asp:TextBox ID="B71" runat="server" /><asp:Label ID="B71MK" runat="server" />
<asp:TextBox ID="B72" runat="server" /><asp:Label ID="B72MK" runat="server" />
<asp:TextBox ID="B73" runat="server" /><asp:Label ID="B73MK" runat="server" />
<asp:TextBox ID="B74" runat="server" /><asp:Label ID="B74MK" runat="server" />
<asp:TextBox ID="B75" runat="server" /><asp:Label ID="B75MK" runat="server" />
<asp:TextBox ID="B77" runat="server" /><asp:Label ID="B77MK" runat="server" />
<asp:TextBox ID="B78" runat="server" /><asp:Label ID="B78MK" runat="server" />
<asp:TextBox ID="B79" runat="server" /><asp:Label ID="B79MK" runat="server" />
<asp:TextBox ID="B80" runat="server" /><asp:Label ID="B80MK" runat="server" />
<asp:TextBox ID="B81" runat="server" /><asp:Label ID="B81MK" runat="server" />
<asp:TextBox ID="B82" runat="server" /><asp:Label ID="B82MK" runat="server" />
<asp:TextBox ID="B83" runat="server" /><asp:Label ID="B83MK" runat="server" />
<asp:TextBox ID="B84" runat="server" /><asp:Label ID="B84MK" runat="server" />
<asp:TextBox ID="B85" runat="server" /><asp:Label ID="B85MK" runat="server" />
<asp:TextBox ID="B86" runat="server" /><asp:Label ID="B86MK" runat="server" />
<asp:TextBox ID="B87" runat="server" /><asp:Label ID="B87MK" runat="server" />
<asp:TextBox ID="B88" runat="server" /><asp:Label ID="B88MK" runat="server" />
<asp:TextBox ID="B90" runat="server" /><asp:Label ID="B90MK" runat="server" />
<asp:TextBox ID="B91" runat="server" /><asp:Label ID="B91MK" runat="server" />
<asp:TextBox ID="B92" runat="server" /><asp:Label ID="B92MK" runat="server" />
<asp:TextBox ID="B93" runat="server" /><asp:Label ID="B93MK" runat="server" />
<asp:TextBox ID="B94" runat="server" /><asp:Label ID="B94MK" runat="server" />
<asp:TextBox ID="B95" runat="server" /><asp:Label ID="B95MK" runat="server" />
<asp:TextBox ID="B96" runat="server" /><asp:Label ID="B96MK" runat="server" />
<asp:TextBox ID="B97" runat="server" /><asp:Label ID="B97MK" runat="server" />
<asp:TextBox ID="B98" runat="server" /><asp:Label ID="B98MK" runat="server" />
<asp:TextBox ID="B99" runat="server" /><asp:Label ID="B99MK" runat="server" />
<asp:TextBox ID="B100" runat="server" /><asp:Label ID="B100MK" runat="server" />
<asp:TextBox ID="B101" runat="server" /><asp:Label ID="B101MK" runat="server" />
<asp:TextBox ID="B102" runat="server" /><asp:Label ID="B102MK" runat="server" />
<asp:TextBox ID="B103" runat="server" /><asp:Label ID="B103MK" runat="server" />
<asp:TextBox ID="B104" runat="server" /><asp:Label ID="B104MK" runat="server" />
<asp:TextBox ID="B105" runat="server" /><asp:Label ID="B105MK" runat="server" />
<asp:TextBox ID="B106" runat="server" /><asp:Label ID="B106MK" runat="server" />
<asp:TextBox ID="B107" runat="server" /><asp:Label ID="B107MK" runat="server" />
<asp:TextBox ID="B108" runat="server" /><asp:Label ID="B108MK" runat="server" />
<asp:TextBox ID="B109" runat="server" /><asp:Label ID="B109MK" runat="server" />
<asp:TextBox ID="B110" runat="server" /><asp:Label ID="B110MK" runat="server" />
<asp:TextBox ID="B111" runat="server" /><asp:Label ID="B111MK" runat="server" />
<asp:TextBox ID="B112" runat="server" /><asp:Label ID="B112MK" runat="server" />
<asp:TextBox ID="B113" runat="server" /><asp:Label ID="B113MK" runat="server" />
<asp:TextBox ID="B114" runat="server" /><asp:Label ID="B114MK" runat="server" />
<asp:TextBox ID="B115" runat="server" /><asp:Label ID="B115MK" runat="server" />
<asp:TextBox ID="B116" runat="server" /><asp:Label ID="B116MK" runat="server" />
<asp:TextBox ID="B117" runat="server" /><asp:Label ID="B117MK" runat="server" />
<asp:TextBox ID="B118" runat="server" /><asp:Label ID="B118MK" runat="server" />
<asp:TextBox ID="B119" runat="server" /><asp:Label ID="B119MK" runat="server" />
<asp:TextBox ID="B120" runat="server" /><asp:Label ID="B120MK" runat="server" />
<asp:TextBox ID="B121" runat="server" /><asp:Label ID="B121MK" runat="server" />
<asp:TextBox ID="B122" runat="server" /><asp:Label ID="B122MK" runat="server" />
<asp:TextBox ID="B123" runat="server" /><asp:Label ID="B123MK" runat="server" />
<asp:TextBox ID="B124" runat="server" /><asp:Label ID="B124MK" runat="server" />
<asp:TextBox ID="B125" runat="server" /><asp:Label ID="B125MK" runat="server" />
<asp:TextBox ID="B126" runat="server" /><asp:Label ID="B126MK" runat="server" />
<asp:TextBox ID="B127" runat="server" /><asp:Label ID="B127MK" runat="server" />
<asp:TextBox ID="B128" runat="server" /><asp:Label ID="B128MK" runat="server" />
<asp:TextBox ID="B129" runat="server" /><asp:Label ID="B129MK" runat="server" />
<asp:TextBox ID="B130" runat="server" /><asp:Label ID="B130MK" runat="server" />
<asp:TextBox ID="B131" runat="server" /><asp:Label ID="B131MK" runat="server" />
<asp:TextBox ID="B132" runat="server" /><asp:Label ID="B132MK" runat="server" />
<asp:TextBox ID="B133" runat="server" /><asp:Label ID="B133MK" runat="server" />
<asp:TextBox ID="B134" runat="server" /><asp:Label ID="B134MK" runat="server" />
<asp:TextBox ID="B135" runat="server" /><asp:Label ID="B135MK" runat="server" />
<asp:TextBox ID="B136" runat="server" /><asp:Label ID="B136MK" runat="server" />
<asp:TextBox ID="B137" runat="server" /><asp:Label ID="B137MK" runat="server" />
<asp:TextBox ID="B138" runat="server" /><asp:Label ID="B138MK" runat="server" />
<asp:TextBox ID="B139" runat="server" /><asp:Label ID="B139MK" runat="server" />
<asp:TextBox ID="B140" runat="server" /><asp:Label ID="B140MK" runat="server" />
<asp:TextBox ID="B141" runat="server" /><asp:Label ID="B141MK" runat="server" />
<asp:TextBox ID="B142" runat="server" /><asp:Label ID="B142MK" runat="server" />
<asp:TextBox ID="B143" runat="server" /><asp:Label ID="B143MK" runat="server" />
<asp:TextBox ID="B144" runat="server" /><asp:Label ID="B144MK" runat="server" />
<asp:TextBox ID="B145" runat="server" /><asp:Label ID="B145MK" runat="server" />
<asp:TextBox ID="B146" runat="server" /><asp:Label ID="B146MK" runat="server" />
<asp:TextBox ID="B152" runat="server" /><asp:Label ID="B152MK" runat="server" />
<asp:TextBox ID="B154" runat="server" /><asp:Label ID="B154MK" runat="server" />
<asp:TextBox ID="B156" runat="server" /><asp:Label ID="B156MK" runat="server" />
<asp:TextBox ID="B159" runat="server" /><asp:Label ID="B159MK" runat="server" />
<asp:TextBox ID="B160" runat="server" /><asp:Label ID="B160MK" runat="server" />
<asp:TextBox ID="B161" runat="server" /><asp:Label ID="B161MK" runat="server" />
<asp:TextBox ID="B162" runat="server" /><asp:Label ID="B162MK" runat="server" />
<asp:TextBox ID="B163" runat="server" /><asp:Label ID="B163MK" runat="server" />
<asp:TextBox ID="B174" runat="server" /><asp:Label ID="B174MK" runat="server" />
<asp:TextBox ID="B175" runat="server" /><asp:Label ID="B175MK" runat="server" />
<asp:TextBox ID="B176" runat="server" /><asp:Label ID="B176MK" runat="server" />
<asp:TextBox ID="B177" runat="server" /><asp:Label ID="B177MK" runat="server" />
<asp:TextBox ID="B179" runat="server" /><asp:Label ID="B179MK" runat="server" />
<asp:TextBox ID="B180" runat="server" /><asp:Label ID="B180MK" runat="server" />
<asp:TextBox ID="B181" runat="server" /><asp:Label ID="B181MK" runat="server" />
<asp:TextBox ID="B182" runat="server" /><asp:Label ID="B182MK" runat="server" />
<asp:TextBox ID="B185" runat="server" /><asp:Label ID="B185MK" runat="server" />
<asp:TextBox ID="B186" runat="server" /><asp:Label ID="B186MK" runat="server" />
<asp:TextBox ID="B187" runat="server" /><asp:Label ID="B187MK" runat="server" />
<asp:TextBox ID="B188" runat="server" /><asp:Label ID="B188MK" runat="server" />
<asp:TextBox ID="B189" runat="server" /><asp:Label ID="B189MK" runat="server" />
<asp:TextBox ID="B190" runat="server" /><asp:Label ID="B190MK" runat="server" />
<asp:TextBox ID="B191" runat="server" /><asp:Label ID="B191MK" runat="server" />
<asp:TextBox ID="B192" runat="server" /><asp:Label ID="B192MK" runat="server" />
<asp:TextBox ID="B193" runat="server" /><asp:Label ID="B193MK" runat="server" />
<asp:TextBox ID="B194" runat="server" /><asp:Label ID="B194MK" runat="server" />
<asp:TextBox ID="B195" runat="server" /><asp:Label ID="B195MK" runat="server" />
<asp:TextBox ID="B200" runat="server" /><asp:Label ID="B200MK" runat="server" />
<asp:TextBox ID="B201" runat="server" /><asp:Label ID="B201MK" runat="server" />
<asp:TextBox ID="B205" runat="server" /><asp:Label ID="B205MK" runat="server" />
<asp:TextBox ID="B206" runat="server" /><asp:Label ID="B206MK" runat="server" />
<asp:TextBox ID="B207" runat="server" /><asp:Label ID="B207MK" runat="server" />
<asp:TextBox ID="B208" runat="server" /><asp:Label ID="B208MK" runat="server" />
<asp:TextBox ID="B209" runat="server" /><asp:Label ID="B209MK" runat="server" />
<asp:TextBox ID="B210" runat="server" /><asp:Label ID="B210MK" runat="server" />
<asp:TextBox ID="B211" runat="server" /><asp:Label ID="B211MK" runat="server" />
<asp:TextBox ID="B212" runat="server" /><asp:Label ID="B212MK" runat="server" />
<asp:TextBox ID="B213" runat="server" /><asp:Label ID="B213MK" runat="server" />
<asp:TextBox ID="B214" runat="server" /><asp:Label ID="B214MK" runat="server" />
<asp:TextBox ID="B215" runat="server" /><asp:Label ID="B215MK" runat="server" />
<asp:TextBox ID="B216" runat="server" /><asp:Label ID="B216MK" runat="server" />
<asp:TextBox ID="B217" runat="server" /><asp:Label ID="B217MK" runat="server" />
<asp:TextBox ID="B218" runat="server" /><asp:Label ID="B218MK" runat="server" />
<asp:TextBox ID="B219" runat="server" /><asp:Label ID="B219MK" runat="server" />
<asp:TextBox ID="YB3_2" runat="server" /><asp:Label ID="YB3_2MK" runat="server" />
<asp:TextBox ID="YB4_2" runat="server" /><asp:Label ID="YB4_2MK" runat="server" />
<asp:TextBox ID="YB5_2" runat="server" /><asp:Label ID="YB5_2MK" runat="server" />
<asp:TextBox ID="YB6_2" runat="server" /><asp:Label ID="YB6_2MK" runat="server" />
<asp:TextBox ID="YB7_1" runat="server" /><asp:Label ID="YB7_1MK" runat="server" />
<asp:TextBox ID="YB7_2" runat="server" /><asp:Label ID="YB7_2MK" runat="server" />
<asp:TextBox ID="YB8_1" runat="server" /><asp:Label ID="YB8_1MK" runat="server" />
<asp:TextBox ID="YB8_2" runat="server" /><asp:Label ID="YB8_2MK" runat="server" />
<asp:TextBox ID="YB9_1" runat="server" /><asp:Label ID="YB9_1MK" runat="server" />
<asp:TextBox ID="B220" runat="server" /><asp:Label ID="B220MK" runat="server" />
<asp:TextBox ID="B221" runat="server" /><asp:Label ID="B221MK" runat="server" />
<asp:TextBox ID="B222" runat="server" /><asp:Label ID="B222MK" runat="server" />
<asp:TextBox ID="B223" runat="server" /><asp:Label ID="B223MK" runat="server" />
<asp:TextBox ID="B224" runat="server" /><asp:Label ID="B224MK" runat="server" />
<asp:TextBox ID="B225" runat="server" /><asp:Label ID="B225MK" runat="server" />
<asp:TextBox ID="B226" runat="server" /><asp:Label ID="B226MK" runat="server" />
<asp:TextBox ID="B228" runat="server" /><asp:Label ID="B228MK" runat="server" />
<asp:TextBox ID="B229" runat="server" /><asp:Label ID="B229MK" runat="server" />
<asp:TextBox ID="B231" runat="server" /><asp:Label ID="B231MK" runat="server" />
<asp:TextBox ID="B232" runat="server" /><asp:Label ID="B232MK" runat="server" />
<asp:TextBox ID="B233" runat="server" /><asp:Label ID="B233MK" runat="server" />
<asp:TextBox ID="B234" runat="server" /><asp:Label ID="B234MK" runat="server" />
<asp:TextBox ID="B235" runat="server" /><asp:Label ID="B235MK" runat="server" />
<asp:TextBox ID="B236" runat="server" /><asp:Label ID="B236MK" runat="server" />
<asp:TextBox ID="B237" runat="server" /><asp:Label ID="B237MK" runat="server" />
<asp:TextBox ID="B238" runat="server" /><asp:Label ID="B238MK" runat="server" />
<asp:TextBox ID="B239" runat="server" /><asp:Label ID="B239MK" runat="server" />
<asp:TextBox ID="B240" runat="server" /><asp:Label ID="B240MK" runat="server" />
<asp:TextBox ID="B241" runat="server" /><asp:Label ID="B241MK" runat="server" />
<asp:TextBox ID="B242" runat="server" /><asp:Label ID="B242MK" runat="server" />
<asp:TextBox ID="B243" runat="server" /><asp:Label ID="B243MK" runat="server" />
<asp:TextBox ID="B244" runat="server" /><asp:Label ID="B244MK" runat="server" />
<asp:TextBox ID="B246" runat="server" /><asp:Label ID="B246MK" runat="server" />
<asp:TextBox ID="B247" runat="server" /><asp:Label ID="B247MK" runat="server" />
<asp:TextBox ID="B248" runat="server" /><asp:Label ID="B248MK" runat="server" />
<asp:TextBox ID="B249" runat="server" /><asp:Label ID="B249MK" runat="server" />
<asp:TextBox ID="B250" runat="server" /><asp:Label ID="B250MK" runat="server" />
<asp:TextBox ID="B251" runat="server" /><asp:Label ID="B251MK" runat="server" />
<asp:TextBox ID="B252" runat="server" /><asp:Label ID="B252MK" runat="server" />
<asp:TextBox ID="B253" runat="server" /><asp:Label ID="B253MK" runat="server" />
<asp:TextBox ID="B254" runat="server" /><asp:Label ID="B254MK" runat="server" />
<asp:TextBox ID="B255" runat="server" /><asp:Label ID="B255MK" runat="server" />
<asp:TextBox ID="B256" runat="server" /><asp:Label ID="B256MK" runat="server" />
<asp:TextBox ID="B257" runat="server" /><asp:Label ID="B257MK" runat="server" />
<asp:TextBox ID="B258" runat="server" /><asp:Label ID="B258MK" runat="server" />
<asp:TextBox ID="B259" runat="server" /><asp:Label ID="B259MK" runat="server" />
<asp:TextBox ID="B260" runat="server" /><asp:Label ID="B260MK" runat="server" />
<asp:TextBox ID="B278" runat="server" /><asp:Label ID="B278MK" runat="server" />
<asp:TextBox ID="B279" runat="server" /><asp:Label ID="B279MK" runat="server" />
<asp:TextBox ID="B280" runat="server" /><asp:Label ID="B280MK" runat="server" />
<asp:TextBox ID="B281" runat="server" /><asp:Label ID="B281MK" runat="server" />
<asp:TextBox ID="B282" runat="server" /><asp:Label ID="B282MK" runat="server" />
<asp:TextBox ID="B283" runat="server" /><asp:Label ID="B283MK" runat="server" />
<asp:TextBox ID="B284" runat="server" /><asp:Label ID="B284MK" runat="server" />
<asp:TextBox ID="B285" runat="server" /><asp:Label ID="B285MK" runat="server" />
<asp:TextBox ID="B286" runat="server" /><asp:Label ID="B286MK" runat="server" />
<asp:TextBox ID="B287" runat="server" /><asp:Label ID="B287MK" runat="server" />
<asp:TextBox ID="B288" runat="server" /><asp:Label ID="B288MK" runat="server" />
<asp:TextBox ID="B率1" runat="server" />
<asp:TextBox ID="B率2" runat="server" />
<asp:TextBox ID="B率3" runat="server" />
<asp:TextBox ID="備考01" runat="server" />
<asp:TextBox ID="備考02" runat="server" />
<asp:TextBox ID="備考03" runat="server" />
<asp:Label ID="エラー表示" runat="server" />
<asp:Button ID="登録ボタン" runat="server" Text="登録ボタン" />
<asp:Button ID="ﾁｪｯｸボタン" runat="server" Text="ﾁｪｯｸボタン" />
<asp:Button ID="仕様ボタン" runat="server" Text="仕様ボタン" />
<asp:Button ID="戻るボタン" runat="server" Text="戻るボタン" />
</form>
</body>
</html>
