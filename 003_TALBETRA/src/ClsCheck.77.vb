' Runs one query that joins two yearly tables per insurer and turns each joined row into one
' column of check results in the shared two-dimensional array HJERRW. J07046CHK picks insurers
' through gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the g選択 flag. For each row it runs three kinds
' of check: it compares tb1 amounts with tb2 amounts, it checks signs and orderings between tb1
' fields, and it tests nine rounded ratios against a 0.70 to 0.89 band. The shared counter OUTCNT
' must hold the last used column before the call, because each row increments it and grows HJERRW
' with ReDim Preserve. With Option Strict Off, reader values are added, divided and compared
' through late binding.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math
Imports Microsoft.Reporting.WebForms
Partial Public Class ClsCheck

    '********************************************************************************
    'J07046
    '機能      :エラーリスト出力処理
    '引数      :g選択
    '処理概要　:
    '　　        J046 Ｊ０７０４６
    '　　	    ・J0151= tb2.Ⅱ　国民健康保険療養給付費等負担金
    '　　	    ・J1501= tb2.２　定率負担　特別定率負担金（療養給付費等に係るもの）
    '　　	    ・J1502= tb2.３　定率負担　　特別定率負担金（条例附則に係るもの）
    '　　	    ・J1503= tb2.４　特別調整交付金
    '　　	    ・J1504= tb2.５　都道府県調整交付金
    '　　	    ・J1505= tb2.６　災害臨時特例補助金
    '　　	    ・J1506= tb2.７　特別高額医療費共同事業拠出金特別負担金
    '　　	    ・J1508= tb2.９　子ども医療費の増嵩に対する財政支援
    '　　	    ・J1509= tb2.１０　補正予算債の元利償還金（繰上償還分除く）の公費負担
    '　　	    ・J2501= tb2.１１　県繰入金（特定健康診査等負担金に係る県繰入分）
    '　　	    ・J2502= tb2.１２　県繰入金（財政安定化支援事業繰入金に係る県繰入分）
    '　　	    ・J2503= tb2.１３　県繰入金　　　（保険者努力支援制度に係る県繰入分）
    '　　	    ・J2504= tb2.１４　県繰入金　　　（保険者努力支援制度に係る県繰入分　再掲）
    '　　	    ・J2505= tb2.１５　県繰入金　　　（保険者努力支援制度に係る県繰入分　再掲）
    '　　	    ・J2506= tb2.１６　県繰入金(特別高額医療費共同事業拠出金繰入金（第2号保険者分）
    '　　	    ・J2508= tb2.１９　県繰入金　　　（子どもに係る均等割の保険料軽減分）
    '　　	    ・J2509= tb2.２０　県繰入金　(子どもの均等割の保険料軽減に係る県繰入金に対する財政支援)
    '　　	    ・J3501= tb2.２１　市町村繰入金　（特定健康診査等負担金に係る一般会計繰入分）
    '　　	    ・J3502= tb2.２２　市町村繰入金　（財政安定化支援事業繰入金に係る一般会計繰入分）
    '　　	    ・J3503= tb2.２３　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分）
    '　　	    ・J3504= tb2.２４　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分　再掲）
    '　　	    ・J3505= tb2.２５　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分　再掲）
    '　　	    ・J3508= tb2.２８　一般会計繰入　　　（子どもに係る均等割の保険料軽減分）
    '　　	    ・J3509= tb2.２９　一般会計繰入　　　（子どもの均等割の保険料軽減に係る一般会計繰入金（保険者支援制度の適用を受けた場合）
    '　　	    ・J4501= tb2.３０　（療養給付費等に係るもの）
    '　　	    ・J4502= tb2.３１　（条例附則に係るもの）
    '　　	    ・J4503= tb2.３２　（災害臨時特例に係るもの）
    '　　	    ・J4504= tb2.３３　（特別高額医療費共同事業拠出金）
    '　　	    ・J4505= tb2.３４　（保険者努力支援制度に係る一般会計繰入分　再掲）
    '　　	    ・J4508= tb2.３７　（子どもに係る均等割の保険料軽減分）
    '履歴      :2020/04/07 AccessからVBへコンバートする
    '********************************************************************************
    Public Function J07046CHK(ByVal g選択 As Integer) As Boolean

        '2020/04/07 AccessからVBへコンバートする   Start---------------------------------
        Dim SQLSTRING As String
        ' Declared before the Try and set to Nothing so that the Finally block can tell whether a
        ' reader was ever obtained and still needs disposing.
        Dim DS_J07046 As OdbcDataReader = Nothing
        SQLSTRING = ""
        '2020/04/07 AccessからVBへコンバートする   end-----------------------------------
        'SELECT 直結テーブル                      'ADD 2019/09/18
        SQLSTRING = "SELECT "
        ' NENDO, TUKI, TCD and HCD identify the row and are copied unchanged into the first rows
        ' of each output column.
        SQLSTRING = SQLSTRING & " tb1.NENDO As tb1_NENDO"                           '年度
        SQLSTRING = SQLSTRING & ", tb1.TUKI As tb1_TUKI"                          '月
        SQLSTRING = SQLSTRING & ", tb1.TCD As tb1_TCD"                              '都道府県コード
        SQLSTRING = SQLSTRING & ", tb1.HCD As tb1_HCD"                              '保険者コード
        ' J0001 feeds no ratio. It is the tb1 side of the first equality check, is compared with
        ' tb2.J0151 further down, and is shown with eight decimal places.
        SQLSTRING = SQLSTRING & ", tb1.J0001 As tb1_J0001"                          '57.最終確定現行_療養給付費等負担金
        ' J0011 and J0012 form the first denominator and numerator pair for the ratio checks. The
        ' same pattern holds for J0021/J0022, J0031/J0032, J0041/J0042, J0051/J0052, J0131/J0132,
        ' J0141/J0142, J0161/J0162 and J0171/J0172, nine pairs in all.
        SQLSTRING = SQLSTRING & ", tb1.J0011 As tb1_J0011"                          '1.医業・歯科
        SQLSTRING = SQLSTRING & ", tb1.J0012 As tb1_J0012"                          '2.公費負担
        SQLSTRING = SQLSTRING & ", tb1.J0013 As tb1_J0013"                          '3.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0017 As tb1_J0017"                          '7.現金給付分（医業・歯科）
        SQLSTRING = SQLSTRING & ", tb1.J0021 As tb1_J0021"                          '1.医 科
        SQLSTRING = SQLSTRING & ", tb1.J0022 As tb1_J0022"                          '2.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0023 As tb1_J0023"                          '3.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0025 As tb1_J0025"                          '5.歯 科
        SQLSTRING = SQLSTRING & ", tb1.J0026 As tb1_J0026"                          '6.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0027 As tb1_J0027"                          '7.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0028 As tb1_J0028"                          '8.再 掲 老 人 分    〔  再  掲  〕
        SQLSTRING = SQLSTRING & ", tb1.J0029 As tb1_J0029"                          '9.再掲現金給付費（退職分） 〔再掲〕
        SQLSTRING = SQLSTRING & ", tb1.J0031 As tb1_J0031"                          '1.医 科
        SQLSTRING = SQLSTRING & ", tb1.J0032 As tb1_J0032"                          '2.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0033 As tb1_J0033"                          '3.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0037 As tb1_J0037"                          '7.現金給付分（医業・歯科）
        SQLSTRING = SQLSTRING & ", tb1.J0041 As tb1_J0041"                          '1.給 付 費
        SQLSTRING = SQLSTRING & ", tb1.J0042 As tb1_J0042"                          '2.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0043 As tb1_J0043"                          '3.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0045 As tb1_J0045"                          '5.入院時食事・生活医療に係る給付
        SQLSTRING = SQLSTRING & ", tb1.J0046 As tb1_J0046"                          '6.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0047 As tb1_J0047"                          '7.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0048 As tb1_J0048"                          '8.　　公      費
        SQLSTRING = SQLSTRING & ", tb1.J0049 As tb1_J0049"                          '9.　　事業主分
        SQLSTRING = SQLSTRING & ", tb1.J0051 As tb1_J0051"                          '1.給 付 費
        SQLSTRING = SQLSTRING & ", tb1.J0052 As tb1_J0052"                          '2.公費負担（再掲）
        SQLSTRING = SQLSTRING & ", tb1.J0053 As tb1_J0053"                          '3.事業主負担
        SQLSTRING = SQLSTRING & ", tb1.J0057 As tb1_J0057"                          '7.現金給付分
        SQLSTRING = SQLSTRING & ", tb1.J0061 As tb1_J0061"                          '1.①－１　療養給付費等負担金
        SQLSTRING = SQLSTRING & ", tb1.J0062 As tb1_J0062"                          '2.①－２　療養給付費等交付金
        SQLSTRING = SQLSTRING & ", tb1.J0071 As tb1_J0071"                          '1.特 定 健 診 等 給 付 費
        SQLSTRING = SQLSTRING & ", tb1.J0072 As tb1_J0072"                          '2.特 定 健 診 等 支 援 分
        SQLSTRING = SQLSTRING & ", tb1.J0081 As tb1_J0081"                          '1.①－１　保険者努力支援制度分
        SQLSTRING = SQLSTRING & ", tb1.J0082 As tb1_J0082"                          '2.①－２　特定健診等実施に係る負担金
        SQLSTRING = SQLSTRING & ", tb1.J0083 As tb1_J0083"                          '3.①－３　第２号保険者負担分
        SQLSTRING = SQLSTRING & ", tb1.J0085 As tb1_J0085"                          '5.②　　直営診療施設勘定への繰出金
        SQLSTRING = SQLSTRING & ", tb1.J0086 As tb1_J0086"                          '1.①－１　収入額（１／２に相当する額を除く）
        SQLSTRING = SQLSTRING & ", tb1.J0088 As tb1_J0088"                          '3.①　　介 護 納 付 金
        SQLSTRING = SQLSTRING & ", tb1.J0089 As tb1_J0089"                          '4.②　　高額医療費共同事業拠出金
        SQLSTRING = SQLSTRING & ", tb1.J0091 As tb1_J0091"                          '6.③　　特定健康診査等拠出金
        SQLSTRING = SQLSTRING & ", tb1.J0092 As tb1_J0092"                          '7.④　　財政安定化基金拠出金
        SQLSTRING = SQLSTRING & ", tb1.J0101 As tb1_J0101"                          '1.　給 付 費 等 額
        SQLSTRING = SQLSTRING & ", tb1.J0102 As tb1_J0102"                          '2.　調 整 交 付 金 相 当 額
        SQLSTRING = SQLSTRING & ", tb1.J0103 As tb1_J0103"                          '3.　高額医療費共同事業拠出金相当額
        SQLSTRING = SQLSTRING & ", tb1.J0105 As tb1_J0105"                          '5.　特定健康診査等負担金等相当額
        SQLSTRING = SQLSTRING & ", tb1.J0106 As tb1_J0106"                          '6.　財政安定化支援事業精算交付金
        SQLSTRING = SQLSTRING & ", tb1.J0108 As tb1_J0108"                          '8.保険者努力支援制度に係る交付額に充当された一般会計繰入金
        SQLSTRING = SQLSTRING & ", tb1.J0109 As tb1_J0109"                          '9.　子どもに係る均等割の保険料軽減分
        SQLSTRING = SQLSTRING & ", tb1.J0111 As tb1_J0111"                          '1.前期高齢者納付金
        SQLSTRING = SQLSTRING & ", tb1.J0112 As tb1_J0112"                          '2.前期高齢者関係事務費拠出金
        SQLSTRING = SQLSTRING & ", tb1.J0121 As tb1_J0121"                          'A　後期高齢者支援金等に係る負担額のうち療養給付費の総額の12/100
        SQLSTRING = SQLSTRING & ", tb1.J0122 As tb1_J0122"                          'B　介護納付金に係る負担額のうち療養給付費の総額の２／100
        SQLSTRING = SQLSTRING & ", tb1.J0131 As tb1_J0131"                          '1.　小　　　　　　　計
        SQLSTRING = SQLSTRING & ", tb1.J0132 As tb1_J0132"                          '2.　公 費 負 担 額
        SQLSTRING = SQLSTRING & ", tb1.J0133 As tb1_J0133"                          '3.　事　業　主　負　担　額
        SQLSTRING = SQLSTRING & ", tb1.J0137 As tb1_J0137"                          '7.現金給付費
        SQLSTRING = SQLSTRING & ", tb1.J0141 As tb1_J0141"                          '1.　給 付 費 等 額
        SQLSTRING = SQLSTRING & ", tb1.J0142 As tb1_J0142"                          '2.事業主負担額(10／100）
        SQLSTRING = SQLSTRING & ", tb1.J0143 As tb1_J0143"                          '3.　事　業　主　負　担　額
        SQLSTRING = SQLSTRING & ", tb1.J0147 As tb1_J0147"                          '7.　特定健康診査等拠出対象額
        SQLSTRING = SQLSTRING & ", tb1.J0151 As tb1_J0151"                          '1.　退 職 給 付 費 等 交 付 金
        SQLSTRING = SQLSTRING & ", tb1.J0152 As tb1_J0152"                          '2.　公費負担額
        SQLSTRING = SQLSTRING & ", tb1.J0161 As tb1_J0161"                          '1.　小　　　　　　　計
        SQLSTRING = SQLSTRING & ", tb1.J0162 As tb1_J0162"                          '2.　公 費 負 担 額
        SQLSTRING = SQLSTRING & ", tb1.J0163 As tb1_J0163"                          '3.　事　業　主　負　担　額
        SQLSTRING = SQLSTRING & ", tb1.J0167 As tb1_J0167"                          '7.　現金給付相当
        SQLSTRING = SQLSTRING & ", tb1.J0171 As tb1_J0171"                          '1.　医療費等支給事業助成額
        SQLSTRING = SQLSTRING & ", tb1.J0172 As tb1_J0172"                          '2.　公 費 負 担 額
        SQLSTRING = SQLSTRING & ", tb1.J0173 As tb1_J0173"                          '3.　事　業　主　負　担　額
        SQLSTRING = SQLSTRING & ", tb1.J0177 As tb1_J0177"                          '7.　特定健康診査等納付金
        SQLSTRING = SQLSTRING & ", tb1.J0181 As tb1_J0181"                          '1.国保事業助成額
        SQLSTRING = SQLSTRING & ", tb1.J0182 As tb1_J0182"                          '2.　　公　　費　　負　　担　　額
        SQLSTRING = SQLSTRING & ", tb1.J0191 As tb1_J0191"                          '1.　保 険 給 付 費 等 交 付 金
        SQLSTRING = SQLSTRING & ", tb1.J0192 As tb1_J0192"                          '2.公費負担額等・病床転換支援事業に対する再掲分
        ' Both tables have a J0151 column, and the aliases tb1_J0151 and tb2_J0151 keep the two
        ' apart. The tb2 values from here on are copied into strＫ in exactly this order: index 0
        ' for tb2_J0151 through index 30 for tb2_J4509.
        SQLSTRING = SQLSTRING & ", tb2.J0151 As tb2_J0151"                          'Ⅱ　国民健康保険療養給付費等負担金
        SQLSTRING = SQLSTRING & ", tb2.J1501 As tb2_J1501"                          '２　定率負担　特別定率負担金（療養給付費等に係るもの）
        SQLSTRING = SQLSTRING & ", tb2.J1502 As tb2_J1502"                          '３　定率負担　　特別定率負担金（条例附則に係るもの）
        SQLSTRING = SQLSTRING & ", tb2.J1503 As tb2_J1503"                          '４　特別調整交付金
        SQLSTRING = SQLSTRING & ", tb2.J1504 As tb2_J1504"                          '５　都道府県調整交付金
        SQLSTRING = SQLSTRING & ", tb2.J1505 As tb2_J1505"                          '６　災害臨時特例補助金
        SQLSTRING = SQLSTRING & ", tb2.J1506 As tb2_J1506"                          '７　特別高額医療費共同事業拠出金特別負担金
        SQLSTRING = SQLSTRING & ", tb2.J1508 As tb2_J1508"                          '９　子ども医療費の増嵩に対する財政支援
        SQLSTRING = SQLSTRING & ", tb2.J1509 As tb2_J1509"                          '１０　補正予算債の元利償還金（繰上償還分除く）の公費負担
        SQLSTRING = SQLSTRING & ", tb2.J2501 As tb2_J2501"                          '１１　県繰入金（特定健康診査等負担金に係る県繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J2502 As tb2_J2502"                          '１２　県繰入金（財政安定化支援事業繰入金に係る県繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J2503 As tb2_J2503"                          '１３　県繰入金　　　（保険者努力支援制度に係る県繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J2504 As tb2_J2504"                          '１４　県繰入金　　　（保険者努力支援制度に係る県繰入分　再掲）
        SQLSTRING = SQLSTRING & ", tb2.J2505 As tb2_J2505"                          '１５　県繰入金　　　（保険者努力支援制度に係る県繰入分　再掲）
        SQLSTRING = SQLSTRING & ", tb2.J2506 As tb2_J2506"                          '１６　県繰入金(特別高額医療費共同事業拠出金繰入金（第2号保険者分）
        SQLSTRING = SQLSTRING & ", tb2.J2508 As tb2_J2508"                          '１９　県繰入金　　　（子どもに係る均等割の保険料軽減分）
        SQLSTRING = SQLSTRING & ", tb2.J2509 As tb2_J2509"                          '２０　県繰入金　(子どもの均等割の保険料軽減に係る県繰入金に対する財政支援)
        SQLSTRING = SQLSTRING & ", tb2.J3501 As tb2_J3501"                          '２１　市町村繰入金　（特定健康診査等負担金に係る一般会計繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J3502 As tb2_J3502"                          '２２　市町村繰入金　（財政安定化支援事業繰入金に係る一般会計繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J3503 As tb2_J3503"                          '２３　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分）
        SQLSTRING = SQLSTRING & ", tb2.J3504 As tb2_J3504"                          '２４　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分　再掲）
        SQLSTRING = SQLSTRING & ", tb2.J3505 As tb2_J3505"                          '２５　市町村繰入金　（保険者努力支援制度に係る一般会計繰入分　再掲）
        SQLSTRING = SQLSTRING & ", tb2.J3508 As tb2_J3508"                          '２８　一般会計繰入　　　（子どもに係る均等割の保険料軽減分）
        SQLSTRING = SQLSTRING & ", tb2.J3509 As tb2_J3509"                          '２９　一般会計繰入　　　（子どもの均等割の保険料軽減に係る一般会計繰入金（保険者支援制度の適用を受けた場合）
        SQLSTRING = SQLSTRING & ", tb2.J4501 As tb2_J4501"                          '３０　（療養給付費等に係るもの）
        SQLSTRING = SQLSTRING & ", tb2.J4502 As tb2_J4502"                          '３１　（条例附則に係るもの）
        SQLSTRING = SQLSTRING & ", tb2.J4503 As tb2_J4503"                          '３２　（災害臨時特例に係るもの）
        SQLSTRING = SQLSTRING & ", tb2.J4504 As tb2_J4504"                          '３３　（特別高額医療費共同事業拠出金）
        SQLSTRING = SQLSTRING & ", tb2.J4505 As tb2_J4505"                          '３４　（保険者努力支援制度に係る一般会計繰入分　再掲）
        SQLSTRING = SQLSTRING & ", tb2.J4508 As tb2_J4508"                          '３７　（子どもに係る均等割の保険料軽減分）
        SQLSTRING = SQLSTRING & ", tb2.J4509 As tb2_J4509"                          '３８　（子どもの均等割の保険料軽減に係る一般会計繰入金(保険者支援制度の適用を受けた場合)）
        ' JISY0834 drives the result, and every output column comes from one of its rows.
        SQLSTRING = SQLSTRING & " FROM JISY0834 As tb1 "                          '2020/11/11 BUG811 直結にした時にタイムアウト発生の為、min作成
        ' A LEFT JOIN keeps every selected tb1 row even when JISY08F42B has no row with the same
        ' year and codes. In that case every tb2_ field comes back as DBNull and is later treated
        ' as 0.
        SQLSTRING = SQLSTRING & " LEFT JOIN JISY08F42B As tb2"                      ' LEFT JOIN
        ' The join matches on NENDO, TCD and HCD only. If tb1 holds several rows for one insurer,
        ' for example one per TUKI, each of them is paired with whatever tb2 rows share those
        ' three keys.
        SQLSTRING = SQLSTRING & " ON(tb2.NENDO=tb1.NENDO AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        ' gﾈﾝﾄﾞ goes in as a quoted literal with any single quote doubled, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 go in as bare numbers. AND binds tighter than OR, so the test reads
        ' (HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and g選択 = 0) or (the 保険者マスタ row for this TCD and HCD has SEL = 1 and
        ' g選択 = 1). Thus 0 picks one insurer, 1 picks every flagged insurer, and any other value
        ' picks none. BETWEEN then limits HCD to 1 through 299.
        SQLSTRING = SQLSTRING & " where tb1.NENDO='" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " AND ((tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " AND " & g選択 & "=0 OR (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1 AND " & g選択 & "=1)) AND tb1.HCD between 001 AND 299 "
        Try
            ' The result of dbj.ExecuteSql2 is used directly as a forward-only OdbcDataReader, and
            ' any error raised here lands in the Catch below.
            DS_J07046 = dbj.ExecuteSql2(SQLSTRING)
            'データを取得 行がある限り繰り返す
            If DS_J07046.HasRows = True Then
                '        ※　７		（１／１～１／３まで、都道府県単位保険者は中分類)
                While DS_J07046.Read()

                    Dim w年度 As Date = DS_J07046("tb1_NENDO")
                    ' strＫ holds the tb2 values as text before numeric conversion. It has 32
                    ' slots, 0 to 31: slots 0 to 30 receive the tb2 columns and slot 31 keeps its
                    ' default.
                    Dim strＫ(31) As String
                    ' These Decimal locals fall into two groups. j024, j031, j051, j054, j061,
                    ' j062, j063, k082 and j053 receive the rounded ratios, and the rest receive
                    ' tb2 amounts parsed from strＫ. Each one is assigned afresh on every row
                    ' before it is read.
                    Dim j024 As Decimal
                    Dim j031 As Decimal
                    Dim j072 As Decimal
                    Dim j074 As Decimal
                    Dim ch59_61 As Decimal
                    Dim ch63 As Decimal
                    Dim ch192 As Decimal
                    Dim ch40_41 As Decimal
                    Dim ch74 As Decimal
                    Dim ch65_74 As Decimal
                    Dim ch161_177 As Decimal
                    Dim ch162_168 As Decimal
                    Dim ch165_143 As Decimal
                    Dim ch166_144 As Decimal
                    Dim ch168_146 As Decimal
                    Dim ch169_147 As Decimal
                    Dim ch173_151 As Decimal
                    Dim ch9_137 As Decimal
                    Dim ch10_138 As Decimal
                    Dim ch12_140 As Decimal
                    Dim ch13_141 As Decimal
                    Dim ch15_143 As Decimal
                    Dim ch16_144 As Decimal
                    Dim ch18_146 As Decimal
                    Dim ch19_147 As Decimal
                    Dim j043 As Decimal
                    Dim j044 As Decimal
                    Dim j051 As Decimal
                    Dim j052 As Decimal
                    Dim k082 As Decimal
                    Dim j053 As Decimal
                    Dim j054 As Decimal
                    Dim j061 As Decimal
                    Dim j062 As Decimal
                    Dim j063 As Decimal
                    Dim j021 As Decimal
                    Dim j022 As Decimal
                    Dim j023 As Decimal
                    Dim j041 As Decimal
                    Dim j042 As Decimal


                    ' Every slot starts as "0", which gives a DBNull tb2 field, or a row with no
                    ' tb2 match, the value 0 in the equality checks. Such a check therefore shows
                    ' ○ only when the tb1 amount is also 0.
                    For ii As Integer = 0 To 31
                        strＫ(ii) = "0"
                    Next

                    If DS_J07046.HasRows Then

                        ' Each tb2 field is copied only when it is not DBNull. With Option Strict
                        ' Off the assignment turns the field value into text, which Val turns back
                        ' into a number further down.
                        If IsDBNull(DS_J07046("tb2_J0151")) = False Then
                            strＫ(0) = DS_J07046("tb2_J0151")
                        End If

                        If IsDBNull(DS_J07046("tb2_J1501")) = False Then
                            strＫ(1) = DS_J07046("tb2_J1501")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1502")) = False Then
                            strＫ(2) = DS_J07046("tb2_J1502")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1503")) = False Then
                            strＫ(3) = DS_J07046("tb2_J1503")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1504")) = False Then
                            strＫ(4) = DS_J07046("tb2_J1504")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1505")) = False Then
                            strＫ(5) = DS_J07046("tb2_J1505")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1506")) = False Then
                            strＫ(6) = DS_J07046("tb2_J1506")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1508")) = False Then
                            strＫ(7) = DS_J07046("tb2_J1508")
                        End If
                        If IsDBNull(DS_J07046("tb2_J1509")) = False Then
                            strＫ(8) = DS_J07046("tb2_J1509")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2501")) = False Then
                            strＫ(9) = DS_J07046("tb2_J2501")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2502")) = False Then
                            strＫ(10) = DS_J07046("tb2_J2502")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2503")) = False Then
                            strＫ(11) = DS_J07046("tb2_J2503")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2504")) = False Then
                            strＫ(12) = DS_J07046("tb2_J2504")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2505")) = False Then
                            strＫ(13) = DS_J07046("tb2_J2505")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2506")) = False Then
                            strＫ(14) = DS_J07046("tb2_J2506")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2508")) = False Then
                            strＫ(15) = DS_J07046("tb2_J2508")
                        End If
                        If IsDBNull(DS_J07046("tb2_J2509")) = False Then
                            strＫ(16) = DS_J07046("tb2_J2509")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3501")) = False Then
                            strＫ(17) = DS_J07046("tb2_J3501")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3502")) = False Then
                            strＫ(18) = DS_J07046("tb2_J3502")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3503")) = False Then
                            strＫ(19) = DS_J07046("tb2_J3503")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3504")) = False Then
                            strＫ(20) = DS_J07046("tb2_J3504")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3505")) = False Then
                            strＫ(21) = DS_J07046("tb2_J3505")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3508")) = False Then
                            strＫ(22) = DS_J07046("tb2_J3508")
                        End If
                        If IsDBNull(DS_J07046("tb2_J3509")) = False Then
                            strＫ(23) = DS_J07046("tb2_J3509")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4501")) = False Then
                            strＫ(24) = DS_J07046("tb2_J4501")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4502")) = False Then
                            strＫ(25) = DS_J07046("tb2_J4502")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4503")) = False Then
                            strＫ(26) = DS_J07046("tb2_J4503")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4504")) = False Then
                            strＫ(27) = DS_J07046("tb2_J4504")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4505")) = False Then
                            strＫ(28) = DS_J07046("tb2_J4505")
                        End If
                        If IsDBNull(DS_J07046("tb2_J4508")) = False Then
                            strＫ(29) = DS_J07046("tb2_J4508")
                        End If
                        ' tb2_J4509 is the last value copied and lands in index 30.
                        If IsDBNull(DS_J07046("tb2_J4509")) = False Then
                            strＫ(30) = DS_J07046("tb2_J4509")
                        End If
                    End If

                    ' Each ratio divides a tb1 numerator by its denominator, converts the result
                    ' to Decimal and rounds it to two places with MidpointRounding.ToEven. The If
                    ' operator evaluates only the chosen branch, so a zero denominator yields 0
                    ' without dividing. For example, J0012 = 7,500 over J0011 = 10,000 gives 0.75,
                    ' and 8,950 over 10,000 gives 0.895, which rounds to the even 0.90 rather than
                    ' 0.89.
                    j024 = If(DS_J07046("tb1_J0011") <> 0, Math.Round(CDec(DS_J07046("tb1_J0012") / DS_J07046("tb1_J0011")), 2, MidpointRounding.ToEven), 0)       '②模範率  １小数点2位
                    j031 = If(DS_J07046("tb1_J0021") <> 0, Math.Round(CDec(DS_J07046("tb1_J0022") / DS_J07046("tb1_J0021")), 2, MidpointRounding.ToEven), 0)       '②模範率  ２小数点2位
                    j051 = If(DS_J07046("tb1_J0031") <> 0, Math.Round(CDec(DS_J07046("tb1_J0032") / DS_J07046("tb1_J0031")), 2, MidpointRounding.ToEven), 0)       '②模範率  ３小数点2位
                    j054 = If(DS_J07046("tb1_J0041") <> 0, Math.Round(CDec(DS_J07046("tb1_J0042") / DS_J07046("tb1_J0041")), 2, MidpointRounding.ToEven), 0)       '②模範率  ４小数点2位
                    j061 = If(DS_J07046("tb1_J0051") <> 0, Math.Round(CDec(DS_J07046("tb1_J0052") / DS_J07046("tb1_J0051")), 2, MidpointRounding.ToEven), 0)       '②模範率  ５小数点2位
                    ' j062, j063, k082 and j053 take the J0131, J0141, J0161 and J0171 pairs. They
                    ' feed the last four ratio slots of the output (82 to 85), not the slots
                    ' directly after j061.
                    j062 = If(DS_J07046("tb1_J0131") <> 0, Math.Round(CDec(DS_J07046("tb1_J0132") / DS_J07046("tb1_J0131")), 2, MidpointRounding.ToEven), 0)       '②模範率  ６小数点2位
                    j063 = If(DS_J07046("tb1_J0141") <> 0, Math.Round(CDec(DS_J07046("tb1_J0142") / DS_J07046("tb1_J0141")), 2, MidpointRounding.ToEven), 0)       '②模範率  ７小数点2位
                    k082 = If(DS_J07046("tb1_J0161") <> 0, Math.Round(CDec(DS_J07046("tb1_J0162") / DS_J07046("tb1_J0161")), 2, MidpointRounding.ToEven), 0)       '②模範率  ８小数点2位
                    j053 = If(DS_J07046("tb1_J0171") <> 0, Math.Round(CDec(DS_J07046("tb1_J0172") / DS_J07046("tb1_J0171")), 2, MidpointRounding.ToEven), 0)       '②模範率  ９小数点2位

                    ' Val parses the leading numeric part of each text value as a Double, which is
                    ' then stored as Decimal, and the default "0" parses to 0. Indices map in tb2
                    ' column order, so strＫ(0) (tb2_J0151) becomes j021 and strＫ(29) (tb2_J4508)
                    ' becomes ch19_147.
                    j021 = Val(strＫ(0))
                    j022 = Val(strＫ(1))
                    j023 = Val(strＫ(2))
                    j041 = Val(strＫ(3))
                    j042 = Val(strＫ(4))
                    j043 = Val(strＫ(5))
                    j044 = Val(strＫ(6))
                    j052 = Val(strＫ(7))
                    j072 = Val(strＫ(8))
                    j074 = Val(strＫ(9))
                    ch59_61 = Val(strＫ(10))
                    ch63 = Val(strＫ(11))
                    ch192 = Val(strＫ(12))
                    ch40_41 = Val(strＫ(13))
                    ch74 = Val(strＫ(14))
                    ch65_74 = Val(strＫ(15))
                    ch161_177 = Val(strＫ(16))
                    ch162_168 = Val(strＫ(17))
                    ch165_143 = Val(strＫ(18))
                    ch166_144 = Val(strＫ(19))
                    ' The variable suffixes do not follow index order here. strＫ(20), from
                    ' tb2_J3504, goes to ch169_147, and strＫ(30), from tb2_J4509, goes to
                    ' ch168_146 at the end of this block.
                    ch169_147 = Val(strＫ(20))
                    ch173_151 = Val(strＫ(21))
                    ch9_137 = Val(strＫ(22))
                    ch10_138 = Val(strＫ(23))
                    ch12_140 = Val(strＫ(24))
                    ch13_141 = Val(strＫ(25))
                    ch15_143 = Val(strＫ(26))
                    ch16_144 = Val(strＫ(27))
                    ch18_146 = Val(strＫ(28))
                    ch19_147 = Val(strＫ(29))
                    ch168_146 = Val(strＫ(30))

                    ' OUTCNT is shared state and is incremented before use. This row's results
                    ' therefore go into the column after the last one written, and every HJERRW
                    ' index below uses the new value.
                    OUTCNT += 1
                    ' ReDim Preserve copies the existing contents into an array with one more
                    ' column. It can change only the last dimension, so an existing HJERRW must
                    ' already have an upper bound of 400 in its first dimension. Rows that are not
                    ' assigned below keep their default value.
                    ReDim Preserve HJERRW(400, OUTCNT)

                    ' Rows 0 to 5 of the column carry the identifying data: year, month, TCD, HCD,
                    ' list number and form name.
                    HJERRW(0, OUTCNT) = DS_J07046("tb1_NENDO")          '年度

                    ' TUKI is the only tb1 field given a DBNull test before use in this method,
                    ' and a null month is written as an empty string.
                    If IsDBNull(DS_J07046("tb1_TUKI")) = False Then                                    'ADD 2019/09/18
                        HJERRW(1, OUTCNT) = DS_J07046("tb1_TUKI")                                     'ADD 2019/09/18
                    Else                                                                               'ADD 2019/09/18
                        HJERRW(1, OUTCNT) = ""                                                       'ADD 2019/09/18
                    End If

                    HJERRW(2, OUTCNT) = DS_J07046("tb1_TCD")            '都道府県コード
                    HJERRW(3, OUTCNT) = DS_J07046("tb1_HCD")            '保険者コード
                    ' The list number 606 and the form name are the same for every column this
                    ' method writes, which tags each column as output of this check.
                    HJERRW(4, OUTCNT) = 606                             'リスト番号
                    HJERRW(5, OUTCNT) = "様式第７－４（その６）"            '様式名()
                    ' From row 6 onward each check uses four rows spaced 80 apart: the code at row
                    ' n, the first value at n + 80, the second value at n + 160 and the verdict at
                    ' n + 240. Here n = 6, so the check uses rows 86, 166 and 246; the last check,
                    ' n = 85, uses 165, 245 and 325.
                    HJERRW(6, OUTCNT) = "EJ74601"          'エラーセンター
                    ' Only this first check is shown with eight decimal places. Val turns the
                    ' field into a Double, so a value of 1234.5 is written as 1,234.50000000.
                    HJERRW(86, OUTCNT) = Val(DS_J07046("tb1_J0001") + 0).ToString("#,0.00000000")  '模範率Ａ（エラー内容）
                    HJERRW(166, OUTCNT) = Val(j021).ToString("#,0.00000000")                        '模範率Ｂ（模範内容）
                    ' Equality checks write ○ on an exact match and × otherwise. The tb1 field is
                    ' compared with j021, which comes from tb2_J0151; when there is no tb2 value,
                    ' j021 is 0, so ○ appears only if the tb1 amount is 0 too.
                    HJERRW(246, OUTCNT) = If(DS_J07046("tb1_J0001") + 0 = j021, "○", "×")                       '判定

                    HJERRW(7, OUTCNT) = "EJ74602"          'エラーセンター
                    ' The "#,0" pattern shows whole numbers with thousands separators, so 1234567
                    ' is written as 1,234,567. The text drops any fraction, but the verdict
                    ' compares full values, so 10.4 against 10 shows "10" twice yet gives ×.
                    HJERRW(87, OUTCNT) = Val(DS_J07046("tb1_J0021") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(167, OUTCNT) = Val(j022).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(247, OUTCNT) = If(DS_J07046("tb1_J0021") + 0 = j022, "○", "×")                       '判定

                    HJERRW(8, OUTCNT) = "EJ74603"          'エラーセンター
                    HJERRW(88, OUTCNT) = Val(DS_J07046("tb1_J0022") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(168, OUTCNT) = Val(j023).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(248, OUTCNT) = If(DS_J07046("tb1_J0022") + 0 = j023, "○", "×")                       '判定

                    HJERRW(9, OUTCNT) = "EJ74604"          'エラーセンター
                    HJERRW(89, OUTCNT) = Val(DS_J07046("tb1_J0023") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(169, OUTCNT) = Val(j041).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(249, OUTCNT) = If(DS_J07046("tb1_J0023") + 0 = j041, "○", "×")                       '判定

                    ' Slot 10 is written as four empty strings, which keeps the 80-row spacing
                    ' intact while reporting no check. Slot 19 and slots 77 to 81 follow the same
                    ' pattern.
                    HJERRW(10, OUTCNT) = ""          'エラーセンター
                    HJERRW(90, OUTCNT) = ""           '任意の単位の母数
                    HJERRW(170, OUTCNT) = ""                          '添付資料（任意様式）に記録する数
                    HJERRW(250, OUTCNT) = ""                       '判定

                    HJERRW(11, OUTCNT) = "EJ74606"          'エラーセンター
                    HJERRW(91, OUTCNT) = Val(DS_J07046("tb1_J0025") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(171, OUTCNT) = Val(j042).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(251, OUTCNT) = If(DS_J07046("tb1_J0025") + 0 = j042, "○", "×")                       '判定

                    HJERRW(12, OUTCNT) = "EJ74607"          'エラーセンター
                    HJERRW(92, OUTCNT) = Val(DS_J07046("tb1_J0026") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(172, OUTCNT) = Val(j043).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(252, OUTCNT) = If(DS_J07046("tb1_J0026") + 0 = j043, "○", "×")                       '判定

                    HJERRW(13, OUTCNT) = "EJ74608"          'エラーセンター
                    HJERRW(93, OUTCNT) = Val(DS_J07046("tb1_J0027") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(173, OUTCNT) = Val(j044).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(253, OUTCNT) = If(DS_J07046("tb1_J0027") + 0 = j044, "○", "×")                       '判定


                    ' Slots 14 to 18 continue the tb1-against-tb2 equality checks. They pair
                    ' J0028, J0029, J0041, J0042 and J0043 with j052, j072, j074, ch59_61 and
                    ' ch63, which hold strＫ indices 7 to 11.
                    HJERRW(14, OUTCNT) = "EJ74609"          'エラーセンター
                    HJERRW(94, OUTCNT) = Val(DS_J07046("tb1_J0028") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(174, OUTCNT) = Val(j052).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(254, OUTCNT) = If(DS_J07046("tb1_J0028") + 0 = j052, "○", "×")                       '判定

                    HJERRW(15, OUTCNT) = "EJ74610"          'エラーセンター
                    HJERRW(95, OUTCNT) = Val(DS_J07046("tb1_J0029") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(175, OUTCNT) = Val(j072).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(255, OUTCNT) = If(DS_J07046("tb1_J0029") + 0 = j072, "○", "×")                       '判定

                    HJERRW(16, OUTCNT) = "EJ74611"          'エラーセンター
                    HJERRW(96, OUTCNT) = Val(DS_J07046("tb1_J0041") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(176, OUTCNT) = Val(j074).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(256, OUTCNT) = If(DS_J07046("tb1_J0041") + 0 = j074, "○", "×")                       '判定

                    HJERRW(17, OUTCNT) = "EJ74612"          'エラーセンター
                    HJERRW(97, OUTCNT) = Val(DS_J07046("tb1_J0042") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(177, OUTCNT) = Val(ch59_61).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(257, OUTCNT) = If(DS_J07046("tb1_J0042") + 0 = ch59_61, "○", "×")                       '判定

                    HJERRW(18, OUTCNT) = "EJ74613"          'エラーセンター
                    HJERRW(98, OUTCNT) = Val(DS_J07046("tb1_J0043") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(178, OUTCNT) = Val(ch63).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(258, OUTCNT) = If(DS_J07046("tb1_J0043") + 0 = ch63, "○", "×")                       '判定

                    ' Slot 19 is likewise blank, between the EJ74613 and EJ74615 checks.
                    HJERRW(19, OUTCNT) = ""          'エラーセンター
                    HJERRW(99, OUTCNT) = ""                              '任意の単位の母数
                    HJERRW(179, OUTCNT) = ""                          '添付資料（任意様式）に記録する数
                    HJERRW(259, OUTCNT) = ""                       '判定

                    ' Slots 20 to 24 compare J0045 to J0049 with ch192, ch40_41, ch74, ch65_74 and
                    ' ch161_177, which come from strＫ indices 12 to 16.
                    HJERRW(20, OUTCNT) = "EJ74615"          'エラーセンター
                    HJERRW(100, OUTCNT) = Val(DS_J07046("tb1_J0045") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(180, OUTCNT) = Val(ch192).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(260, OUTCNT) = If(DS_J07046("tb1_J0045") + 0 = ch192, "○", "×")                       '判定

                    HJERRW(21, OUTCNT) = "EJ74616"          'エラーセンター
                    HJERRW(101, OUTCNT) = Val(DS_J07046("tb1_J0046") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(181, OUTCNT) = Val(ch40_41).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(261, OUTCNT) = If(DS_J07046("tb1_J0046") + 0 = ch40_41, "○", "×")                       '判定

                    HJERRW(22, OUTCNT) = "EJ74617"          'エラーセンター
                    HJERRW(102, OUTCNT) = Val(DS_J07046("tb1_J0047") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(182, OUTCNT) = Val(ch74).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(262, OUTCNT) = If(DS_J07046("tb1_J0047") + 0 = ch74, "○", "×")                       '判定

                    HJERRW(23, OUTCNT) = "EJ74618"          'エラーセンター
                    HJERRW(103, OUTCNT) = Val(DS_J07046("tb1_J0048") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(183, OUTCNT) = Val(ch65_74).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(263, OUTCNT) = If(DS_J07046("tb1_J0048") + 0 = ch65_74, "○", "×")                       '判定

                    HJERRW(24, OUTCNT) = "EJ74619"          'エラーセンター
                    HJERRW(104, OUTCNT) = Val(DS_J07046("tb1_J0049") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(184, OUTCNT) = Val(ch161_177).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(264, OUTCNT) = If(DS_J07046("tb1_J0049") + 0 = ch161_177, "○", "×")                       '判定

                    ' Slots 25 to 29 are sign checks on J0013, J0023, J0033, J0043 and J0053. The
                    ' second value is always shown as 0, and the verdict is ○ for zero or more and
                    ' △ for a negative amount, so -5 gives △. Here △ is the failure mark instead
                    ' of ×.
                    HJERRW(25, OUTCNT) = "EJ74620"          'エラーセンター
                    HJERRW(105, OUTCNT) = Val(DS_J07046("tb1_J0013") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(185, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(265, OUTCNT) = If(DS_J07046("tb1_J0013") + 0 >= 0, "○", "△")          '判定

                    HJERRW(26, OUTCNT) = "EJ74621"          'エラーセンター
                    HJERRW(106, OUTCNT) = Val(DS_J07046("tb1_J0023") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(186, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(266, OUTCNT) = If(DS_J07046("tb1_J0023") + 0 >= 0, "○", "△")          '判定

                    HJERRW(27, OUTCNT) = "EJ74622"          'エラーセンター
                    HJERRW(107, OUTCNT) = Val(DS_J07046("tb1_J0033") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(187, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(267, OUTCNT) = If(DS_J07046("tb1_J0033") + 0 >= 0, "○", "△")          '判定

                    HJERRW(28, OUTCNT) = "EJ74623"          'エラーセンター
                    HJERRW(108, OUTCNT) = Val(DS_J07046("tb1_J0043") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(188, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(268, OUTCNT) = If(DS_J07046("tb1_J0043") + 0 >= 0, "○", "△")          '判定

                    HJERRW(29, OUTCNT) = "EJ74624"          'エラーセンター
                    HJERRW(109, OUTCNT) = Val(DS_J07046("tb1_J0053") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(189, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(269, OUTCNT) = If(DS_J07046("tb1_J0053") + 0 >= 0, "○", "△")          '判定

                    ' Slots 30 to 34 check that the first field is at least the second: J0011
                    ' against J0017, J0021 against J0027, J0031 against J0037, J0041 against J0047
                    ' and J0051 against J0057. Equal values pass, so 1,000 against 1,000 gives ○,
                    ' while 900 against 1,000 gives △.
                    HJERRW(30, OUTCNT) = "EJ74625"          'エラーセンター
                    HJERRW(110, OUTCNT) = Val(DS_J07046("tb1_J0011") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(190, OUTCNT) = Val(DS_J07046("tb1_J0017") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(270, OUTCNT) = If(DS_J07046("tb1_J0011") + 0 >= DS_J07046("tb1_J0017") + 0, "○", "△") '判定

                    HJERRW(31, OUTCNT) = "EJ74626"          'エラーセンター
                    HJERRW(111, OUTCNT) = Val(DS_J07046("tb1_J0021") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(191, OUTCNT) = Val(DS_J07046("tb1_J0027") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(271, OUTCNT) = If(DS_J07046("tb1_J0021") + 0 >= DS_J07046("tb1_J0027") + 0, "○", "△") '判定

                    HJERRW(32, OUTCNT) = "EJ74627"          'エラーセンター
                    HJERRW(112, OUTCNT) = Val(DS_J07046("tb1_J0031") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(192, OUTCNT) = Val(DS_J07046("tb1_J0037") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(272, OUTCNT) = If(DS_J07046("tb1_J0031") + 0 >= DS_J07046("tb1_J0037") + 0, "○", "△") '判定

                    HJERRW(33, OUTCNT) = "EJ74628"          'エラーセンター
                    HJERRW(113, OUTCNT) = Val(DS_J07046("tb1_J0041") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(193, OUTCNT) = Val(DS_J07046("tb1_J0047") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(273, OUTCNT) = If(DS_J07046("tb1_J0041") + 0 >= DS_J07046("tb1_J0047") + 0, "○", "△") '判定

                    HJERRW(34, OUTCNT) = "EJ74629"          'エラーセンター
                    HJERRW(114, OUTCNT) = Val(DS_J07046("tb1_J0051") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(194, OUTCNT) = Val(DS_J07046("tb1_J0057") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(274, OUTCNT) = If(DS_J07046("tb1_J0051") + 0 >= DS_J07046("tb1_J0057") + 0, "○", "△") '判定

                    ' Slots 35 to 48 return to tb1-against-tb2 equality with × on mismatch. They
                    ' pair J0081, J0082, J0083, J0085, J0086, J0088, J0089, J0101, J0102, J0103,
                    ' J0105, J0106, J0108 and J0109 with the values from strＫ indices 17 to 30, in
                    ' that order.
                    HJERRW(35, OUTCNT) = "EJ74630"          'エラーセンター
                    HJERRW(115, OUTCNT) = Val(DS_J07046("tb1_J0081") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(195, OUTCNT) = Val(ch162_168).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(275, OUTCNT) = If(DS_J07046("tb1_J0081") + 0 = ch162_168, "○", "×")          '判定

                    HJERRW(36, OUTCNT) = "EJ74631"          'エラーセンター
                    HJERRW(116, OUTCNT) = Val(DS_J07046("tb1_J0082") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(196, OUTCNT) = Val(ch165_143).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(276, OUTCNT) = If(DS_J07046("tb1_J0082") + 0 = ch165_143, "○", "×")          '判定

                    HJERRW(37, OUTCNT) = "EJ74632"          'エラーセンター
                    HJERRW(117, OUTCNT) = Val(DS_J07046("tb1_J0083") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(197, OUTCNT) = Val(ch166_144).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(277, OUTCNT) = If(DS_J07046("tb1_J0083") + 0 = ch166_144, "○", "×")          '判定

                    HJERRW(38, OUTCNT) = "EJ74633"          'エラーセンター
                    HJERRW(118, OUTCNT) = Val(DS_J07046("tb1_J0085") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(198, OUTCNT) = Val(ch169_147).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(278, OUTCNT) = If(DS_J07046("tb1_J0085") + 0 = ch169_147, "○", "×")          '判定

                    HJERRW(39, OUTCNT) = "EJ74634"          'エラーセンター
                    HJERRW(119, OUTCNT) = Val(DS_J07046("tb1_J0086") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(199, OUTCNT) = Val(ch173_151).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(279, OUTCNT) = If(DS_J07046("tb1_J0086") + 0 = ch173_151, "○", "×")          '判定

                    HJERRW(40, OUTCNT) = "EJ74635"          'エラーセンター
                    HJERRW(120, OUTCNT) = Val(DS_J07046("tb1_J0088") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(200, OUTCNT) = Val(ch9_137).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(280, OUTCNT) = If(DS_J07046("tb1_J0088") + 0 = ch9_137, "○", "×")          '判定

                    HJERRW(41, OUTCNT) = "EJ74636"          'エラーセンター
                    HJERRW(121, OUTCNT) = Val(DS_J07046("tb1_J0089") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(201, OUTCNT) = Val(ch10_138).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(281, OUTCNT) = If(DS_J07046("tb1_J0089") + 0 = ch10_138, "○", "×")          '判定

                    HJERRW(42, OUTCNT) = "EJ74637"          'エラーセンター
                    HJERRW(122, OUTCNT) = Val(DS_J07046("tb1_J0101") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(202, OUTCNT) = Val(ch12_140).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(282, OUTCNT) = If(DS_J07046("tb1_J0101") + 0 = ch12_140, "○", "×")          '判定

                    HJERRW(43, OUTCNT) = "EJ74638"          'エラーセンター
                    HJERRW(123, OUTCNT) = Val(DS_J07046("tb1_J0102") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(203, OUTCNT) = Val(ch13_141).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(283, OUTCNT) = If(DS_J07046("tb1_J0102") + 0 = ch13_141, "○", "×")          '判定

                    HJERRW(44, OUTCNT) = "EJ74639"          'エラーセンター
                    HJERRW(124, OUTCNT) = Val(DS_J07046("tb1_J0103") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(204, OUTCNT) = Val(ch15_143).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(284, OUTCNT) = If(DS_J07046("tb1_J0103") + 0 = ch15_143, "○", "×")          '判定

                    HJERRW(45, OUTCNT) = "EJ74640"          'エラーセンター
                    HJERRW(125, OUTCNT) = Val(DS_J07046("tb1_J0105") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(205, OUTCNT) = Val(ch16_144).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(285, OUTCNT) = If(DS_J07046("tb1_J0105") + 0 = ch16_144, "○", "×")          '判定

                    HJERRW(46, OUTCNT) = "EJ74641"          'エラーセンター
                    HJERRW(126, OUTCNT) = Val(DS_J07046("tb1_J0106") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(206, OUTCNT) = Val(ch18_146).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(286, OUTCNT) = If(DS_J07046("tb1_J0106") + 0 = ch18_146, "○", "×")          '判定

                    HJERRW(47, OUTCNT) = "EJ74642"          'エラーセンター
                    HJERRW(127, OUTCNT) = Val(DS_J07046("tb1_J0108") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(207, OUTCNT) = Val(ch19_147).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(287, OUTCNT) = If(DS_J07046("tb1_J0108") + 0 = ch19_147, "○", "×")          '判定

                    HJERRW(48, OUTCNT) = "EJ74643"          'エラーセンター
                    HJERRW(128, OUTCNT) = Val(DS_J07046("tb1_J0109") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(208, OUTCNT) = Val(ch168_146).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(288, OUTCNT) = If(DS_J07046("tb1_J0109") + 0 = ch168_146, "○", "×")          '判定

                    ' Slots 49 to 53 get their code only when both fields of the pair are
                    ' non-zero; otherwise the code row is blank, though both values and the
                    ' verdict are still written. For example, J0071 = 500 with J0072 = 0 leaves
                    ' the code empty yet records ○.
                    HJERRW(49, OUTCNT) = If((DS_J07046("tb1_J0071") + 0 <> 0) And (DS_J07046("tb1_J0072") + 0 <> 0), "EJ74644", "")          'エラーセンター
                    HJERRW(129, OUTCNT) = Val(DS_J07046("tb1_J0071") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(209, OUTCNT) = Val(DS_J07046("tb1_J0072") + 0).ToString("#,0")    '任意の単位の母数
                    ' The verdict needs the first field to be strictly greater than the second, so
                    ' equal amounts such as 300 and 300 give △.
                    HJERRW(289, OUTCNT) = If(DS_J07046("tb1_J0071") + 0 > DS_J07046("tb1_J0072") + 0, "○", "△") '判定

                    HJERRW(50, OUTCNT) = If((DS_J07046("tb1_J0081") + 0 <> 0) And (DS_J07046("tb1_J0082") + 0 <> 0), "EJ74645", "")          'エラーセンター
                    HJERRW(130, OUTCNT) = Val(DS_J07046("tb1_J0081") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(210, OUTCNT) = Val(DS_J07046("tb1_J0082") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(290, OUTCNT) = If(DS_J07046("tb1_J0081") + 0 > DS_J07046("tb1_J0082") + 0, "○", "△") '判定

                    HJERRW(51, OUTCNT) = If((DS_J07046("tb1_J0091") + 0 <> 0) And (DS_J07046("tb1_J0092") + 0 <> 0), "EJ74646", "")          'エラーセンター
                    HJERRW(131, OUTCNT) = Val(DS_J07046("tb1_J0091") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(211, OUTCNT) = Val(DS_J07046("tb1_J0092") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(291, OUTCNT) = If(DS_J07046("tb1_J0091") + 0 > DS_J07046("tb1_J0092") + 0, "○", "△") '判定

                    HJERRW(52, OUTCNT) = If((DS_J07046("tb1_J0101") + 0 <> 0) And (DS_J07046("tb1_J0102") + 0 <> 0), "EJ74647", "")          'エラーセンター
                    HJERRW(132, OUTCNT) = Val(DS_J07046("tb1_J0101") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(212, OUTCNT) = Val(DS_J07046("tb1_J0102") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(292, OUTCNT) = If(DS_J07046("tb1_J0101") + 0 > DS_J07046("tb1_J0102") + 0, "○", "△") '判定

                    ' Slot 53 applies the same pattern to J0111 and J0112, the last of the five
                    ' pairs after J0071/J0072, J0081/J0082, J0091/J0092 and J0101/J0102.
                    HJERRW(53, OUTCNT) = If((DS_J07046("tb1_J0111") + 0 <> 0) And (DS_J07046("tb1_J0112") + 0 <> 0), "EJ74648", "")          'エラーセンター
                    HJERRW(133, OUTCNT) = Val(DS_J07046("tb1_J0111") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(213, OUTCNT) = Val(DS_J07046("tb1_J0112") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(293, OUTCNT) = If(DS_J07046("tb1_J0111") + 0 > DS_J07046("tb1_J0112") + 0, "○", "△") '判定

                    ' Slots 54 and 55 check two sums: J0191 must equal J0061 + J0121 + J0151 +
                    ' J0181, and J0192 must equal J0062 + J0122 + J0152 + J0182. For example, 100
                    ' + 20 + 30 + 50 = 200, so a J0191 of 200 gives ○ and 199 gives ×.
                    HJERRW(54, OUTCNT) = "EJ74649"          'エラーセンター
                    HJERRW(134, OUTCNT) = Val(DS_J07046("tb1_J0191") + 0).ToString("#,0")    '任意の単位の母数
                    ' The four fields are added through late binding before Val converts the total
                    ' for display. The verdict line recomputes the same expression rather than
                    ' reading this text.
                    HJERRW(214, OUTCNT) = Val(DS_J07046("tb1_J0061") + DS_J07046("tb1_J0121") + DS_J07046("tb1_J0151") + DS_J07046("tb1_J0181") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数

                    HJERRW(294, OUTCNT) = If(DS_J07046("tb1_J0191") + 0 = DS_J07046("tb1_J0061") + DS_J07046("tb1_J0121") + DS_J07046("tb1_J0151") + DS_J07046("tb1_J0181") + 0, "○", "×") '判定

                    HJERRW(55, OUTCNT) = "EJ74650"          'エラーセンター
                    HJERRW(135, OUTCNT) = Val(DS_J07046("tb1_J0192") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(215, OUTCNT) = Val(DS_J07046("tb1_J0062") + DS_J07046("tb1_J0122") + DS_J07046("tb1_J0152") + DS_J07046("tb1_J0182") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(295, OUTCNT) = If(DS_J07046("tb1_J0192") + 0 = DS_J07046("tb1_J0062") + DS_J07046("tb1_J0122") + DS_J07046("tb1_J0152") + DS_J07046("tb1_J0182") + 0, "○", "×") '判定

                    ' Slots 56 to 59 repeat the sign check for J0133, J0143, J0163 and J0173,
                    ' giving △ for a negative amount.
                    HJERRW(56, OUTCNT) = "EJ74651"          'エラーセンター
                    HJERRW(136, OUTCNT) = Val(DS_J07046("tb1_J0133") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(216, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(296, OUTCNT) = If(DS_J07046("tb1_J0133") + 0 >= 0, "○", "△")          '判定

                    HJERRW(57, OUTCNT) = "EJ74652"          'エラーセンター
                    HJERRW(137, OUTCNT) = Val(DS_J07046("tb1_J0143") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(217, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(297, OUTCNT) = If(DS_J07046("tb1_J0143") + 0 >= 0, "○", "△")          '判定

                    HJERRW(58, OUTCNT) = "EJ74653"          'エラーセンター
                    HJERRW(138, OUTCNT) = Val(DS_J07046("tb1_J0163") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(218, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(298, OUTCNT) = If(DS_J07046("tb1_J0163") + 0 >= 0, "○", "△")          '判定

                    HJERRW(59, OUTCNT) = "EJ74654"          'エラーセンター
                    HJERRW(139, OUTCNT) = Val(DS_J07046("tb1_J0173") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(219, OUTCNT) = Val(0).ToString("#,0")                          '添付資料（任意様式）に記録する数
                    HJERRW(299, OUTCNT) = If(DS_J07046("tb1_J0173") + 0 >= 0, "○", "△")          '判定

                    ' Slots 60 to 63 repeat the at-least check for J0131/J0137, J0141/J0147,
                    ' J0161/J0167 and J0171/J0177. Slots 64 to 71, with their value and verdict
                    ' rows, are not assigned in this method.
                    HJERRW(60, OUTCNT) = "EJ74655"          'エラーセンター
                    HJERRW(140, OUTCNT) = Val(DS_J07046("tb1_J0131") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(220, OUTCNT) = Val(DS_J07046("tb1_J0137") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(300, OUTCNT) = If(DS_J07046("tb1_J0131") + 0 >= DS_J07046("tb1_J0137") + 0, "○", "△") '判定

                    HJERRW(61, OUTCNT) = "EJ74656"          'エラーセンター
                    HJERRW(141, OUTCNT) = Val(DS_J07046("tb1_J0141") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(221, OUTCNT) = Val(DS_J07046("tb1_J0147") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(301, OUTCNT) = If(DS_J07046("tb1_J0141") + 0 >= DS_J07046("tb1_J0147") + 0, "○", "△") '判定

                    HJERRW(62, OUTCNT) = "EJ74657"          'エラーセンター
                    HJERRW(142, OUTCNT) = Val(DS_J07046("tb1_J0161") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(222, OUTCNT) = Val(DS_J07046("tb1_J0167") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(302, OUTCNT) = If(DS_J07046("tb1_J0161") + 0 >= DS_J07046("tb1_J0167") + 0, "○", "△") '判定

                    HJERRW(63, OUTCNT) = "EJ74658"          'エラーセンター
                    HJERRW(143, OUTCNT) = Val(DS_J07046("tb1_J0171") + 0).ToString("#,0")    '任意の単位の母数
                    HJERRW(223, OUTCNT) = Val(DS_J07046("tb1_J0177") + 0).ToString("#,0")    '添付資料（任意様式）に記録する数
                    HJERRW(303, OUTCNT) = If(DS_J07046("tb1_J0171") + 0 >= DS_J07046("tb1_J0177") + 0, "○", "△") '判定

                    ' Ratio slots 72 to 76 and 82 to 85 write their code only when the ratio's
                    ' denominator is non-zero. A zero denominator leaves the code blank and the
                    ' ratio at 0, and its verdict is △ because 0 is below 0.70.
                    HJERRW(72, OUTCNT) = If(DS_J07046("tb1_J0011") <> 0, "EJ74667", "")                      'エラーセンタ'(基本情報)
                    ' The two-decimal format matches the earlier rounding, so 0.75 appears as 0.75
                    ' and 0.9 as 0.90.
                    HJERRW(152, OUTCNT) = Val(j024 + 0).ToString("#,0.00")  '押下率
                    ' The reference text reads 0.70 to 0.89, while the test below is 0.70 or more
                    ' and under 0.90. Because the ratio was already rounded to two places, both
                    ' describe the same set of values.
                    HJERRW(232, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    ' And evaluates both comparisons here. Ratios of 0.75 and 0.70 pass with ○,
                    ' while 0.69 and 0.90 give △.
                    HJERRW(312, OUTCNT) = If(j024 + 0 >= 0.7 And j024 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(73, OUTCNT) = If(DS_J07046("tb1_J0021") <> 0, "EJ74668", "")                      'エラーセンタ'(基本情報)
                    HJERRW(153, OUTCNT) = Val(j031 + 0).ToString("#,0.00")  '押下率
                    HJERRW(233, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(313, OUTCNT) = If(j031 + 0 >= 0.7 And j031 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(74, OUTCNT) = If(DS_J07046("tb1_J0031") <> 0, "EJ74669", "")                      'エラーセンタ'(基本情報)
                    HJERRW(154, OUTCNT) = Val(j051 + 0).ToString("#,0.00")  '押下率
                    HJERRW(234, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(314, OUTCNT) = If(j051 + 0 >= 0.7 And j051 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(75, OUTCNT) = If(DS_J07046("tb1_J0041") <> 0, "EJ74670", "")                      'エラーセンタ'(基本情報)
                    HJERRW(155, OUTCNT) = Val(j054 + 0).ToString("#,0.00")  '押下率
                    HJERRW(235, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(315, OUTCNT) = If(j054 + 0 >= 0.7 And j054 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(76, OUTCNT) = If(DS_J07046("tb1_J0051") <> 0, "EJ74671", "")                      'エラーセンタ'(基本情報)
                    HJERRW(156, OUTCNT) = Val(j061 + 0).ToString("#,0.00")  '押下率
                    HJERRW(236, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(316, OUTCNT) = If(j061 + 0 >= 0.7 And j061 + 0 < 0.9, "○", "△")          '判定

                    ' Slots 77 to 81 carry no ratio and are written as empty strings.
                    HJERRW(77, OUTCNT) = ""                      'エラーセンタ'(基本情報)
                    HJERRW(157, OUTCNT) = ""                  '押下率
                    HJERRW(237, OUTCNT) = ""                  '判定_参考上限
                    HJERRW(317, OUTCNT) = ""          '判定

                    HJERRW(78, OUTCNT) = ""                      'エラーセンタ'(基本情報)
                    HJERRW(158, OUTCNT) = ""                  '押下率
                    HJERRW(238, OUTCNT) = ""                  '判定_参考上限
                    HJERRW(318, OUTCNT) = ""          '判定

                    HJERRW(79, OUTCNT) = ""                      'エラーセンタ'(基本情報)
                    HJERRW(159, OUTCNT) = ""                  '押下率
                    HJERRW(239, OUTCNT) = ""                  '判定_参考上限
                    HJERRW(319, OUTCNT) = ""          '判定

                    HJERRW(80, OUTCNT) = ""                      'エラーセンタ'(基本情報)
                    HJERRW(160, OUTCNT) = ""                  '押下率
                    HJERRW(240, OUTCNT) = ""                  '判定_参考上限
                    HJERRW(320, OUTCNT) = ""          '判定

                    HJERRW(81, OUTCNT) = ""                      'エラーセンタ'(基本情報)
                    HJERRW(161, OUTCNT) = ""                  '押下率
                    HJERRW(241, OUTCNT) = ""                  '判定_参考上限
                    HJERRW(321, OUTCNT) = ""          '判定

                    ' j062, from J0132 over J0131, is reported in slot 82 with the same 0.70 to
                    ' 0.89 band as the first five ratios.
                    HJERRW(82, OUTCNT) = If(DS_J07046("tb1_J0131") <> 0, "EJ74677", "")                      'エラーセンタ'(基本情報)
                    HJERRW(162, OUTCNT) = Val(j062 + 0).ToString("#,0.00")  '押下率
                    HJERRW(242, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(322, OUTCNT) = If(j062 + 0 >= 0.7 And j062 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(83, OUTCNT) = If(DS_J07046("tb1_J0141") <> 0, "EJ74678", "")                      'エラーセンタ'(基本情報)
                    HJERRW(163, OUTCNT) = Val(j063 + 0).ToString("#,0.00")  '押下率
                    HJERRW(243, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(323, OUTCNT) = If(j063 + 0 >= 0.7 And j063 + 0 < 0.9, "○", "△")          '判定

                    ' k082, from J0162 over J0161, goes through the same code, format and band
                    ' steps as its neighbours.
                    HJERRW(84, OUTCNT) = If(DS_J07046("tb1_J0161") <> 0, "EJ74679", "")                      'エラーセンタ'(基本情報)
                    HJERRW(164, OUTCNT) = Val(k082 + 0).ToString("#,0.00")  '押下率
                    HJERRW(244, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(324, OUTCNT) = If(k082 + 0 >= 0.7 And k082 + 0 < 0.9, "○", "△")          '判定

                    HJERRW(85, OUTCNT) = If(DS_J07046("tb1_J0171") <> 0, "EJ74680", "")                      'エラーセンタ'(基本情報)
                    HJERRW(165, OUTCNT) = Val(j053 + 0).ToString("#,0.00")  '押下率
                    HJERRW(245, OUTCNT) = "0.70 ～ 0.89"                  '判定_参考上限
                    HJERRW(325, OUTCNT) = If(j053 + 0 >= 0.7 And j053 + 0 < 0.9, "○", "△")          '判定

                End While
            End If
            ' On normal completion the reader is disposed and set to Nothing, so the Finally block
            ' finds nothing left to dispose.
            DS_J07046.Dispose()
            DS_J07046 = Nothing
        Catch ex As Exception
            ' Any failure, whether from the query or from a conversion inside the loop, is
            ' rethrown with the method name prefixed to the message and the original exception
            ' kept as InnerException. Columns already appended to HJERRW, and the raised OUTCNT,
            ' stay as they are.
            Throw New Exception("J07046CHK " & ex.Message, ex)
        Finally
            ' Runs on both paths. After an exception the reader is still set, and it is disposed
            ' here.
            If DS_J07046 IsNot Nothing Then
                DS_J07046.Dispose()
            End If
        End Try
        ' The result is True whenever the method returns. Failure is reported only through the
        ' exception above, and the check outcomes themselves live in HJERRW.
        Return True
    End Function

End Class
