' Fills the page's display controls from one row of an ODBC query result so that monthly service
' totals can be shown. Gamen_Set reads each tb1_J column by name and formats it as a whole number
' with thousands separators. It writes the result to the text box with the same code, showing "0"
' when the column holds a database null. After the display values are set, it records the row's
' update-check value in a two-slot array and puts that array into session state under "UpdChk".
' The reader must already be positioned on a row when the function is called.
Imports System.Data.Odbc
Imports System.Web

Partial Public Class J0501画
    Inherits System.Web.UI.Page

    '********************************************************************************
    '*　関 数 名：Gamen_Set(Rd As OdbcDataReader)
    '*　処理概要：データ読込時の画面転送処理
    '*　戻 り 値：False：エラー発生　True：成功
    '*　備    考：
    '*
    Private Function Gamen_Set(Rd As OdbcDataReader) As Boolean
        '* ******************************************************************************
        '* 1.介護給付費等実績
        '* ******************************************************************************
        'サービス提供月の実日数【j0011・・・】
        J0011.Text = IIf(IsDBNull(Rd("tb1_J0011")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0011")), "0") 'サービス提供月の実日数　居宅介護
        ' IIf is a function, so both branches are evaluated before one is picked: the
        ' String.Format result is computed and discarded even for a null column, and the Object
        ' returned is converted to String for Text. Worked example: 1234567 gives "1,234,567", 0
        ' gives "0" because the last placeholder is a 0, and 12.6 shows as "13" since the pattern
        ' has no decimal part.
        J0012.Text = IIf(IsDBNull(Rd("tb1_J0012")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0012")), "0") 'サービス提供月の実日数　重度訪問介護
        J0013.Text = IIf(IsDBNull(Rd("tb1_J0013")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0013")), "0") 'サービス提供月の実日数　同行援護
        J0016.Text = IIf(IsDBNull(Rd("tb1_J0016")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0016")), "0") 'サービス提供月の実日数　重度障害者等包括支援
        J0021.Text = IIf(IsDBNull(Rd("tb1_J0021")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0021")), "0") 'サービス提供月の実日数　短期入所（単独型）
        J0022.Text = IIf(IsDBNull(Rd("tb1_J0022")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0022")), "0") 'サービス提供月の実日数　短期入所（併設型）
        ' Columns are looked up by name on every read, and the "0" default covers only database
        ' nulls; a misspelt or absent column name makes the reader throw instead.
        J0023.Text = IIf(IsDBNull(Rd("tb1_J0023")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0023")), "0") 'サービス提供月の実日数　短期入所（医療型）
        J0026.Text = IIf(IsDBNull(Rd("tb1_J0026")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0026")), "0") 'サービス提供月の実日数　療養介護
        J0032.Text = IIf(IsDBNull(Rd("tb1_J0032")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0032")), "0") 'サービス提供月の実日数　生活介護
        J0042.Text = IIf(IsDBNull(Rd("tb1_J0042")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0042")), "0") 'サービス提供月の実日数　自立訓練（機能）
        J0051.Text = IIf(IsDBNull(Rd("tb1_J0051")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0051")), "0") 'サービス提供月の実日数　自立訓練（生活）
        J0052.Text = IIf(IsDBNull(Rd("tb1_J0052")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0052")), "0") 'サービス提供月の実日数　就労移行支援
        J0053.Text = IIf(IsDBNull(Rd("tb1_J0053")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0053")), "0") 'サービス提供月の実日数　就労Ａ型
        J0056.Text = IIf(IsDBNull(Rd("tb1_J0056")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0056")), "0") 'サービス提供月の実日数　就労Ｂ型
        J0061.Text = IIf(IsDBNull(Rd("tb1_J0061")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0061")), "0") 'サービス提供月の実日数　施設入所支援
        J0062.Text = IIf(IsDBNull(Rd("tb1_J0062")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0062")), "0") 'サービス提供月の実日数　就労定着支援　訪問
        J0063.Text = IIf(IsDBNull(Rd("tb1_J0063")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0063")), "0") 'サービス提供月の実日数　就労定着支援　その他
        J0066.Text = IIf(IsDBNull(Rd("tb1_J0066")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0066")), "0") 'サービス提供月の実日数　自立生活援助　訪問
        ' Each control shares its code with its column suffix, so a new total needs a matching
        ' column in the row, a matching control on the page, and one more line here of the same
        ' shape.
        J0071.Text = IIf(IsDBNull(Rd("tb1_J0071")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0071")), "0") 'サービス提供月の実日数　共同生活援助
        J0072.Text = IIf(IsDBNull(Rd("tb1_J0072")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0072")), "0") 'サービス提供月の実日数　共同生活援助　外部サービス利用型
        J0073.Text = IIf(IsDBNull(Rd("tb1_J0073")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0073")), "0") 'サービス提供月の実日数　共同生活援助　日中サービス支援型指定
        J0076.Text = IIf(IsDBNull(Rd("tb1_J0076")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0076")), "0") 'サービス提供月の実日数　共同生活援助　宿泊型
        J0081.Text = IIf(IsDBNull(Rd("tb1_J0081")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0081")), "0") 'サービス提供月の実日数　計画相談支援
        J0082.Text = IIf(IsDBNull(Rd("tb1_J0082")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0082")), "0") 'サービス提供月の実日数　地域移行支援　地域移行支援
        J0083.Text = IIf(IsDBNull(Rd("tb1_J0083")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0083")), "0") 'サービス提供月の実日数　地域定着支援　地域定着支援
        J0086.Text = IIf(IsDBNull(Rd("tb1_J0086")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0086")), "0") 'サービス提供月の実日数　自立生活援助　定期巡回
        J0091.Text = IIf(IsDBNull(Rd("tb1_J0091")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0091")), "0") 'サービス提供月の実日数　自立生活援助　随時対応
        J0092.Text = IIf(IsDBNull(Rd("tb1_J0092")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0092")), "0") 'サービス提供月の実日数　自立生活援助　通報システム
        J0093.Text = IIf(IsDBNull(Rd("tb1_J0093")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0093")), "0") 'サービス提供月の実日数　自立生活援助　密着支援
        J0096.Text = IIf(IsDBNull(Rd("tb1_J0096")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0096")), "0") 'サービス提供月の実日数　自立生活援助　移動支援
        J0101.Text = IIf(IsDBNull(Rd("tb1_J0101")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0101")), "0") 'サービス提供月の実日数　児童発達支援　児童発達支援
        ' J0102 and J0103 hold a session count and a headcount according to their comments, yet
        ' they pass through the same integer pattern as the day counts, so any fractional value
        ' would be rounded for display.
        J0102.Text = IIf(IsDBNull(Rd("tb1_J0102")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0102")), "0") 'サービス提供月の実日数　児童発達支援　地域支援加算：支援回数
        J0103.Text = IIf(IsDBNull(Rd("tb1_J0103")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0103")), "0") 'サービス提供月の実日数　児童発達支援　地域支援加算：実人数
        J0106.Text = IIf(IsDBNull(Rd("tb1_J0106")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0106")), "0") 'サービス提供月の実日数　放課後等デイサービス
        J0111.Text = IIf(IsDBNull(Rd("tb1_J0111")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0111")), "0") 'サービス提供月の実日数　障害児相談支援　障害児相談支援
        ' J0112 to J0115 are aggregate counts rather than actual days, but they get identical null
        ' handling and formatting.
        J0112.Text = IIf(IsDBNull(Rd("tb1_J0112")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0112")), "0") 'サービス提供月の集計数　ケアマネジメント実施体制加算
        J0113.Text = IIf(IsDBNull(Rd("tb1_J0113")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0113")), "0") 'サービス提供月の集計数　入院時情報連携加算（Ⅰ）
        J0114.Text = IIf(IsDBNull(Rd("tb1_J0114")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0114")), "0") 'サービス提供月の集計数　入院時情報連携加算（Ⅱ）
        J0115.Text = IIf(IsDBNull(Rd("tb1_J0115")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0115")), "0") 'サービス提供月の集計数　退院・退所加算
        J0121.Text = IIf(IsDBNull(Rd("tb1_J0121")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0121")), "0") 'サービス提供月の実日数　保育所等訪問支援 保育所
        J0122.Text = IIf(IsDBNull(Rd("tb1_J0122")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0122")), "0") 'サービス提供月の実日数　保育所等訪問支援 幼稚園
        J0123.Text = IIf(IsDBNull(Rd("tb1_J0123")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0123")), "0") 'サービス提供月の実日数　保育所等訪問支援 小学校
        J0124.Text = IIf(IsDBNull(Rd("tb1_J0124")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0124")), "0") 'サービス提供月の実日数　保育所等訪問支援 中学校
        ' The first section ends here; controls whose codes appear nowhere in this function, such
        ' as J0014, are not written by it and keep whatever they held before.
        J0125.Text = IIf(IsDBNull(Rd("tb1_J0125")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0125")), "0") 'サービス提供月の実日数　保育所等訪問支援 その他

        '* ******************************************************************************
        '* 2.共同生活援助減算・体制未加算関連
        '* ******************************************************************************
        'サービス提供月の集計日数【j0132・・・】
        J0132.Text = IIf(IsDBNull(Rd("tb1_J0132")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0132")), "0") '共同生活援助：短期入所日数
        ' The group-home hospital-stay day count follows the same null-to-"0" rule, so a null and
        ' a real zero look the same on screen.
        J0142.Text = IIf(IsDBNull(Rd("tb1_J0142")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0142")), "0") '共同生活援助：病院等入院日数
        'サービス提供月の集計員数【j0151・・・】
        J0151.Text = IIf(IsDBNull(Rd("tb1_J0151")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0151")), "0") '共同生活援助：日中サービス支援型指定共同生活援助事業所　人数
        ' A negative value such as -3 displays as "-3", because the pattern has no separate
        ' negative section; a count such as 1200 shows as "1,200", so anything reading Text back
        ' as a number must allow for the separator.
        J0152.Text = IIf(IsDBNull(Rd("tb1_J0152")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0152")), "0") '共同生活援助：外部サービス利用型　設備を伴わない　人数
        J0153.Text = IIf(IsDBNull(Rd("tb1_J0153")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0153")), "0") '共同生活援助：外部サービス利用型　設備を伴う　人数
        J0154.Text = IIf(IsDBNull(Rd("tb1_J0154")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0154")), "0") '共同生活援助：日中サービス支援型指定共同生活援助事業所　延べ人数
        J0155.Text = IIf(IsDBNull(Rd("tb1_J0155")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0155")), "0") '共同生活援助：外部サービス利用型　延べ人数
        '通院・外泊日数（介護給付費等を算定した日数）
        J0161.Text = IIf(IsDBNull(Rd("tb1_J0161")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0161")), "0") '居宅介護　通院等乗降介助：通院　人数
        ' From J0161 through J0205, each service repeats one shape of five slots: people for
        ' hospital visits, people for plan consultations, visit count, consultation count, and a
        ' final day or visit total.
        J0162.Text = IIf(IsDBNull(Rd("tb1_J0162")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0162")), "0") '居宅介護　通院等乗降介助：計画相談支援　人数
        J0163.Text = IIf(IsDBNull(Rd("tb1_J0163")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0163")), "0") '居宅介護　通院等乗降介助：通院　回数
        J0164.Text = IIf(IsDBNull(Rd("tb1_J0164")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0164")), "0") '居宅介護　通院等乗降介助：計画相談支援　回数
        J0165.Text = IIf(IsDBNull(Rd("tb1_J0165")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0165")), "0") '居宅介護　通院等乗降介助：日数
        J0171.Text = IIf(IsDBNull(Rd("tb1_J0171")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0171")), "0") '同行援護　通院　人数
        J0172.Text = IIf(IsDBNull(Rd("tb1_J0172")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0172")), "0") '同行援護　計画相談支援　人数
        J0173.Text = IIf(IsDBNull(Rd("tb1_J0173")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0173")), "0") '同行援護　通院　回数
        J0174.Text = IIf(IsDBNull(Rd("tb1_J0174")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0174")), "0") '同行援護　計画相談支援　回数
        J0175.Text = IIf(IsDBNull(Rd("tb1_J0175")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0175")), "0") '同行援護　回数
        J0181.Text = IIf(IsDBNull(Rd("tb1_J0181")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0181")), "0") '自立生活援助　通院　人数
        J0182.Text = IIf(IsDBNull(Rd("tb1_J0182")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0182")), "0") '自立生活援助　計画相談支援　人数
        J0183.Text = IIf(IsDBNull(Rd("tb1_J0183")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0183")), "0") '自立生活援助　通院　回数
        J0184.Text = IIf(IsDBNull(Rd("tb1_J0184")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0184")), "0") '自立生活援助　計画相談支援　回数
        J0185.Text = IIf(IsDBNull(Rd("tb1_J0185")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0185")), "0") '自立生活援助　回数
        ' The group-home block uses the same five-slot layout as the services above, read in the
        ' same order.
        J0191.Text = IIf(IsDBNull(Rd("tb1_J0191")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0191")), "0") '共同生活援助　通院　人数
        J0192.Text = IIf(IsDBNull(Rd("tb1_J0192")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0192")), "0") '共同生活援助　計画相談支援　人数
        J0193.Text = IIf(IsDBNull(Rd("tb1_J0193")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0193")), "0") '共同生活援助　通院　回数
        J0194.Text = IIf(IsDBNull(Rd("tb1_J0194")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0194")), "0") '共同生活援助　計画相談支援　回数
        J0195.Text = IIf(IsDBNull(Rd("tb1_J0195")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0195")), "0") '共同生活援助　回数
        J0201.Text = IIf(IsDBNull(Rd("tb1_J0201")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0201")), "0") '就労定着支援　通院　人数
        J0202.Text = IIf(IsDBNull(Rd("tb1_J0202")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0202")), "0") '就労定着支援　計画相談支援　人数
        J0203.Text = IIf(IsDBNull(Rd("tb1_J0203")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0203")), "0") '就労定着支援　通院　回数
        J0204.Text = IIf(IsDBNull(Rd("tb1_J0204")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0204")), "0") '就労定着支援　計画相談支援　回数
        ' All display assignments run before the session write below, so an exception on any
        ' column leaves the previous "UpdChk" entry in place.
        J0205.Text = IIf(IsDBNull(Rd("tb1_J0205")) = False, String.Format("{0:###,###,###,##0}", Rd("tb1_J0205")), "0") '就労定着支援　回数

        ' gupdchk is a class-level array; on each load, slot 0 is cleared and slot 1 receives the
        ' row's update-check value.
        gupdchk(0) = ""
        ' Unlike the display columns, this value is neither null-checked nor formatted; it is
        ' taken from the reader as stored.
        gupdchk(1) = Rd("tb1_UPDCHK")                                   'クリック時更新チェック用
        ' Writing under the fixed key "UpdChk" replaces any earlier entry for this session, so
        ' only the most recently loaded row's check value is kept.
        Session("UpdChk") = gupdchk                                     'クリック時更新チェック用

        ' True is returned on every path shown here; a failure while reading the row surfaces as
        ' an exception from the reader, not as a False result.
        Return True
    End Function

End Class
