Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' Adds each flagged survey item of gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into the HCD 888 row of JB06011,
    ''' one item per pass, then rewrites that row's subtotals and totals.
    ''' </summary>
    Function JB61集9() As Boolean
        Dim Reader As OdbcDataReader = Nothing
        Dim Reader2 As OdbcDataReader = Nothing
        JB61集9 = False
        ' This query collects only the summary row key and the item figures. The summary row's own
        ' columns are read separately on each pass.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"          '   PKSEQ integer NOT NULL AUTO_INCREMENT comment = 'PKSEQ',
        sql = sql & ",tb2.J0021 as tb2_J0021"          '  J0021 bigint comment = '補助率(-9.9999~+9.9999)dec(5,4)',
        sql = sql & ",tb2.J0018 as tb2_J0018"          '  J0018 bigint comment = '歳入決算額(実数)                       ',
        sql = sql & ",tb2.J0019 as tb2_J0019"          '  J0019 bigint comment = '歳入決算額(千円)                       ',
        sql = sql & ",tb2.J0017 as tb2_J0017"          '  J0017 bigint comment = '歳入決算額(百万円)                     ',
        sql = sql & ",tb2.J0025 as tb2_J0025"          '  J0025 bigint comment = '調定額                                 ',
        sql = sql & ",tb2.J0028 as tb2_J0028"          '  J0028 bigint comment = '財政再建特別事業分                     ',
        sql = sql & ",tb2.J0038 as tb2_J0038"          '  J0038 bigint comment = 'うち臨財債                             ',
        sql = sql & ",tb2.J0048 as tb2_J0048"          '  J0048 bigint comment = 'その他の機関の歳入Ａ                   ',
        sql = sql & ",tb2.J0049 as tb2_J0049"          '  J0049 bigint comment = 'その他の機関の歳入Ｂ                   ',
        sql = sql & ",tb2.J0047 as tb2_J0047"          '  J0047 bigint comment = 'その他の機関の歳入Ｃ                   ',
        sql = sql & ",tb2.J0058 as tb2_J0058"          '  J0058 bigint comment = 'その他の機関の歳入Ｄ                   ',
        sql = sql & ",tb2.J0059 as tb2_J0059"          '  J0059 bigint comment = 'その他の機関の歳入Ｅ                   ',
        sql = sql & ",tb2.J0057 as tb2_J0057"          '  J0057 bigint comment = 'その他の機関の歳入Ｆ                   ',
        sql = sql & ",tb2.J0039 as tb2_J0039"          '  J0039 bigint comment = 'うち当年度繰上償還額Ａ                 ',
        sql = sql & ",tb2.J0037 as tb2_J0037"          '  J0037 bigint comment = 'うち組合等分                           ',
        sql = sql & ",tb3.J0021 as tb3_J0021"          '  J0021 bigint comment = '補助率(-9.9999~+9.9999)dec(5,4)',
        sql = sql & ",tb3.J0018 as tb3_J0018"          '  J0018 bigint comment = '歳入決算額(実数)                       ',
        sql = sql & ",tb3.J0019 as tb3_J0019"          '  J0019 bigint comment = '歳入決算額(千円)                       ',
        sql = sql & ",tb3.J0017 as tb3_J0017"          '  J0017 bigint comment = '歳入決算額(百万円)                     ',
        sql = sql & ",tb3.J0025 as tb3_J0025"          '  J0025 bigint comment = '調定額                                 ',
        sql = sql & ",tb3.J0028 as tb3_J0028"          '  J0028 bigint comment = '財政再建特別事業分                     ',
        sql = sql & ",tb3.J0038 as tb3_J0038"          '  J0038 bigint comment = 'うち臨財債                             ',
        sql = sql & ",tb3.J0048 as tb3_J0048"          '  J0048 bigint comment = 'その他の機関の歳入Ａ                   ',
        sql = sql & ",tb3.J0049 as tb3_J0049"          '  J0049 bigint comment = 'その他の機関の歳入Ｂ                   ',
        sql = sql & ",tb3.J0047 as tb3_J0047"          '  J0047 bigint comment = 'その他の機関の歳入Ｃ                   ',
        sql = sql & ",tb3.J0058 as tb3_J0058"          '  J0058 bigint comment = 'その他の機関の歳入Ｄ                   ',
        sql = sql & ",tb3.J0059 as tb3_J0059"          '  J0059 bigint comment = 'その他の機関の歳入Ｅ                   ',
        sql = sql & ",tb3.J0057 as tb3_J0057"          '  J0057 bigint comment = 'その他の機関の歳入Ｆ                   ',
        sql = sql & ",tb3.J0039 as tb3_J0039"          '  J0039 bigint comment = 'うち当年度繰上償還額Ａ                 ',
        sql = sql & ",tb3.J0037 as tb3_J0037"          '  J0037 bigint comment = 'うち組合等分                           ',
        sql = sql & " from JB06011 as tb1"
        ' tb2 and tb3 are joined on NENDO and TCD only. The WHERE clause also requires tb2.HCD =
        ' tb3.HCD, so each outer row pairs the same item from both tables.
        sql = sql & " inner join JISY0814 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        sql = sql & " inner join JISY0914 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' Every outer row points to the same summary row (HCD 888 for gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ),
        ' once for each item HCD 300 to 887 that is in both survey tables and flagged for
        ' addition. So the loop sees that PKSEQ repeatedly. An item with no 報告マスタ row gets NULL
        ' from the subquery and is left out. More than one 報告マスタ row for a TCD and HCD makes the
        ' subquery fail.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and " & " tb1.HCD = 888 and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.NENDO = tb3.NENDO " & " and " & " tb1.TCD = tb3.TCD " & " and " & " tb2.HCD between 300 and 887 " & " and " & " tb2.HCD = tb3.HCD " & " and " & "  (select J_ADD from 報告マスタ where " & " TCD = tb2.TCD " & " and " & " HCD = tb2.HCD)  = 1"

        Try
            Reader = db.ExecuteSql2(sql)

            If Reader.HasRows Then
                Do Until Reader.Read = False       '全ての一覧表１' データを読込 

                    sql = "select "

                    sql = sql & " tb1.NENDO as tb1_NENDO"                 '    NENDO char(4) NOT NULL comment = '年度',
                    sql = sql & ",tb1.TCD as tb1_TCD"                     '    TCD char(4) NOT NULL comment = 'TCD(JCODEの先頭3桁とCD区分)',
                    sql = sql & ",tb1.HCD as tb1_HCD"                     '   HCD smallint NOT NULL comment = 'HCD',
                    sql = sql & ",tb1.DIV as tb1_DIV"                     ' DIV char(1) NOT NULL comment = '項目区分',
                    sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"               '  CHKKEY tinyint comment = '数値型 当初(0),補正(1),決算(2),構成比(3)
                    sql = sql & ",tb1.JB0011 as tb1_JB0011"               '   JB0011 bigint comment = '(１道府県保険者　　人口及び保険料　L=41)
                    sql = sql & ",tb1.JB0012 as tb1_JB0012"               '   JB0012 bigint comment = '決算額状況(２-1　保険給付費等の状況（介護給付費）　L=553)　特例給付費調定額 0 人口(人)計)
                    sql = sql & ",tb1.JB0013 as tb1_JB0013"               '   JB0013 bigint comment = '世帯数
                    sql = sql & ",tb1.JB0021 as tb1_JB0021"               '   JB0021 bigint comment = '(１道府県保険者　　人口及び保険料　L=41)'第１号被保険者数
                    sql = sql & ",tb1.JB0022 as tb1_JB0022"               '   JB0022 bigint comment = '決算額状況(２-1　保険給付費等の状況（介護給付費）　L=553)　特例給付費調定額 0 人口(人)計)
                    sql = sql & ",tb1.JB0023 as tb1_JB0023"               '   JB0023 bigint comment = '世帯数
                    sql = sql & ",tb1.JB0024 as tb1_JB0024"               '   JB0024 bigint comment = '調定額（779)'１２ 保険料調定額
                    sql = sql & ",tb1.JB0025 as tb1_JB0025"               '   JB0025 dec(18,2) comment = '被保険者1人当たり保険料(平均)(円)(8007-7697)
                    sql = sql & ",tb1.JB0026 as tb1_JB0026"               '   JB0026 bigint comment = '財政再建特別事業分
                    sql = sql & ",tb1.JB0028 as tb1_JB0028"               '   JB0028 bigint comment = 'うち臨財債 2035
                    sql = sql & ",tb1.JB0031 as tb1_JB0031"               '   JB0031 bigint comment = '合　　計　入院(462)と社会施設(70)、及び、介護保険新設分
                    sql = sql & ",tb1.JB0032 as tb1_JB0032"               '   JB0032 bigint comment = '合　　計　入院(462)と社会施設(70)、及び、介護保険新設分
                    sql = sql & ",tb1.JB0033 as tb1_JB0033"               '   JB0033 bigint comment = '合　　計　入院(462)と社会施設(70)、及び、介護保険新設分
                    sql = sql & ",tb1.JB0034 as tb1_JB0034"               '   JB0034 bigint comment = '組合等分(上昇)
                    sql = sql & ",tb1.JB0035 as tb1_JB0035"               '   JB0035 bigint comment = '組合等分(下降)
                    sql = sql & ",tb1.JB0036 as tb1_JB0036"               '   JB0036 bigint comment = '組合等分(上昇)
                    sql = sql & ",tb1.JB0038 as tb1_JB0038"               '   JB0038 bigint comment = 'うち臨財債
                    sql = sql & ",tb1.JB0043 as tb1_JB0043"               '   JB0043 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0044 as tb1_JB0044"               '   JB0044 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0045 as tb1_JB0045"               '   JB0045 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0046 as tb1_JB0046"               '   JB0046 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0047 as tb1_JB0047"               '   JB0047 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0048 as tb1_JB0048"               '   JB0048 bigint comment = '（入院）(806)
                    sql = sql & ",tb1.JB0051 as tb1_JB0051"               '   JB0051 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)
                    sql = sql & ",tb1.JB0052 as tb1_JB0052"               '   JB0052 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)
                    sql = sql & ",tb1.JB0053 as tb1_JB0053"               '   JB0053 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'１５　介護給付費等負担金の状() 介護給付費負担金交付率(%)(定率)
                    sql = sql & ",tb1.JB0054 as tb1_JB0054"               '   JB0054 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'１５　介護給付費等負担金の状() 定率負担額(Ａ･Ｇの合計に交付率を乗じた額)
                    sql = sql & ",tb1.JB0055 as tb1_JB0055"               '   JB0055 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'１５　介護給付費等負担金の状() 個別負担額(Ａ)(下降)※
                    sql = sql & ",tb1.JB0056 as tb1_JB0056"               '   JB0056 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'１５　介護給付費等負担金の状() 個別負担額(Ｃ)(上昇)※
                    sql = sql & ",tb1.JB0057 as tb1_JB0057"               '   JB0057 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'１５　介護給付費等負担金の状() 個別負担額(Ｅ)※
                    sql = sql & ",tb1.JB0058 as tb1_JB0058"               '   JB0058 bigint comment = '組合等分介護給付費算定額(組合立)Ａ(874)'負担決定額(組合立)Ａ：(982)+(879)
                    sql = sql & ",tb1.JB0061 as tb1_JB0061"               '   JB0061 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)
                    sql = sql & ",tb1.JB0062 as tb1_JB0062"               '   JB0062 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)
                    sql = sql & ",tb1.JB0063 as tb1_JB0063"               '   JB0063 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)'１６　保険事業財政安定化事業交付額()
                    sql = sql & ",tb1.JB0064 as tb1_JB0064"               '   JB0064 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)'１６　保険事業財政安定化事業交付額()
                    sql = sql & ",tb1.JB0065 as tb1_JB0065"               '   JB0065 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)'１６　保険事業財政安定化事業交付額()
                    sql = sql & ",tb1.JB0066 as tb1_JB0066"               '   JB0066 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)'１６　保険事業財政安定化事業交付額に使用する(982)
                    sql = sql & ",tb1.JB0067 as tb1_JB0067"               '   JB0067 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)
                    sql = sql & ",tb1.JB0068 as tb1_JB0068"               '   JB0068 bigint comment = '負担決定額(組合立)Ａ：(982)+(879)'１６　保険事業財政安定化事業交付額に使用する(982)
                    sql = sql & ",tb1.JB0071 as tb1_JB0071"               '   JB0071 bigint comment = '納付金(組合立)Ｈ：Ｄ＋Ｇ
                    sql = sql & ",tb1.JB0072 as tb1_JB0072"               '   JB0072 bigint comment = '納付金(組合立)Ｈ：Ｄ＋Ｇ
                    sql = sql & ",tb1.JB0073 as tb1_JB0073"               '   JB0073 bigint comment = '納付金(組合立)Ｈ：Ｄ＋Ｇ'１７　公費負担額() 【当初】保険者負担額
                    sql = sql & ",tb1.JB0081 as tb1_JB0081"               '   JB0081 bigint comment = '保険給付額(組合立)(109)合計==>JB061集６で処理
                    sql = sql & ",tb1.JB0082 as tb1_JB0082"               '   JB0082 bigint comment = '保険給付額(組合立)(109)'【補正】保険者負担額
                    sql = sql & ",tb1.JB0083 as tb1_JB0083"               '   JB0083 bigint comment = '保険給付額(組合立)(109)'１７　公費負担額() 【決算】保険者負担額
                    sql = sql & ",tb1.JB0091 as tb1_JB0091"               '   JB0091 bigint comment = '保険給付額(組合立)(109)'国負担額
                    sql = sql & ",tb1.JB0092 as tb1_JB0092"               '   JB0092 bigint comment = '保険給付額(組合立)(109)'道府県負担額
                    sql = sql & ",tb1.JB0093 as tb1_JB0093"               '   JB0093 bigint comment = '保険給付額(組合立)(109)'市町村負担額
                    sql = sql & " from JB06011 as tb1"
                    sql = sql & " where PKSEQ = " & Reader("tb1_PKSEQ") & ";"
                    Reader2 = db.ExecuteSql2(sql)
                    ' The summary row is read again on every pass instead of once before the loop,
                    ' because the UPDATE below changes it. Each pass adds the next item on top of
                    ' what the previous pass wrote. Reading it only once would leave only the last
                    ' item's figures added.
                    Reader2.Read()

                    ' The sum of both tables' J0021 decides where the item goes. Zero sends it
                    ' into JB0011 to JB0013 and JB0043 to JB0048. Any other value sends it into
                    ' JB0021 to JB0028 and JB0051 to JB0058. Values that cancel, such as 3 and -3,
                    ' count as zero.
                    Dim wsikin As Decimal = Reader("tb2_J0021") + Reader("tb3_J0021")                               '介護給付費（国)補助率＝保険者は0
                    Dim w1 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0011") + Reader("tb2_J0018") + Reader("tb3_J0018"), Reader2("tb1_JB0011"))         '１道府県保険者　　人口及び保険料　L=41　第１号被保険者数(人) JISの補助率がゼロの場合KLJISは0
                    Dim w2 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0012") + Reader("tb2_J0019") + Reader("tb3_J0019"), Reader2("tb1_JB0012"))         '決算額状況(２-1　保険給付費等の状況（介護給付費）　L=553)　　特例給付費調定額 0 人口(人)計)  JISの補助率がゼロの場合KLJISは0
                    Dim w3 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0013") + Reader("tb2_J0017") + Reader("tb3_J0017"), Reader2("tb1_JB0013"))         '１道府県保険者　　人口及び保険料　L=41　世帯数(世帯) JISの補助率がゼロの場合KLJISは0
                    ' w4 to w6 use the same J0018, J0019 and J0017 sources as w1 to w3, with the
                    ' condition reversed.
                    Dim w4 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0021") + Reader("tb2_J0018") + Reader("tb3_J0018"), Reader2("tb1_JB0021"))         '１道府県保険者　　人口及び保険料　L=41　第１号被保険者数(人) JISの補助率ブランク以外はKLJISにJISを加算
                    Dim w5 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0022") + Reader("tb2_J0019") + Reader("tb3_J0019"), Reader2("tb1_JB0022"))         '特例給付費調定額 0 人口(人)計)  JISの補助率ブランク以外はKLJISにJISを加
                    Dim w6 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0023") + Reader("tb2_J0017") + Reader("tb3_J0017"), Reader2("tb1_JB0023"))         '世帯数(世帯) JISの補助率ブランク以外はKLJISにJISを加算
                    ' Adds the difference of J0021 and J0025 from each table, not a single column.
                    ' Example: JB0024 1000, tb2 2 and 30, tb3 0 and 10 gives 1000 - 28 - 10 = 962.
                    Dim w7 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0024") + (Reader("tb2_J0021") - Reader("tb2_J0025")) + (Reader("tb3_J0021") - Reader("tb3_J0025")), Reader2("tb1_JB0024"))            '調定額   JISは補助率を含む JISの補助率ブランク以外はKLJISにJISを加算
                    ' Copied unchanged into JB0035; no survey figure is added to it.
                    Dim w8 As Decimal = Reader2("tb1_JB0025")     '被保険者1人当たり保険料(平均)(円)(8007-7697)
                    Dim w9 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0026") + Reader("tb2_J0028") + Reader("tb3_J0028"), Reader2("tb1_JB0026"))                 '財政再建     JISの補助率ブランク以外はKLJISにJISを加算
                    Dim w10 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0028") + Reader("tb2_J0038") + Reader("tb3_J0038"), Reader2("tb1_JB0028"))           '臨財債（JISではＣ−Ｂ)  JISの補助率ブランク以外はKLJISにJISを加
                    Dim w11 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0043") + Reader("tb2_J0048") + Reader("tb3_J0048"), Reader2("tb1_JB0043"))           '（入院）  その他の機関の歳入Ａ   JISの補助率ゼロの場合KLJISにJISを加
                    Dim w12 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0044") + Reader("tb2_J0049") + Reader("tb3_J0049"), Reader2("tb1_JB0044"))          ' その他の機関の歳入Ｂ   JISの補助率ゼロの場合KLJISにJISを加
                    Dim w13 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0045") + Reader("tb2_J0047") + Reader("tb3_J0047"), Reader2("tb1_JB0045"))           ' その他の機関の歳入Ｃ   JISの補助率ゼロの場合KLJISにJISを加
                    Dim w14 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0046") + Reader("tb2_J0058") + Reader("tb3_J0058"), Reader2("tb1_JB0046"))           ' その他の機関の歳入Ｄ   JISの補助率ゼロの場合KLJISにJISを加
                    Dim w15 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0047") + Reader("tb2_J0059") + Reader("tb3_J0059"), Reader2("tb1_JB0047"))           ' その他の機関の歳入Ｅ   JISの補助率ゼロの場合KLJISにJISを加
                    Dim w16 As Decimal = IIf(wsikin = 0, Reader2("tb1_JB0048") + Reader("tb2_J0057") + Reader("tb3_J0057"), Reader2("tb1_JB0048"))           ' その他の機関の歳入Ｆ   JISの補助率ゼロの場合KLJISにJISを加
                    ' J0025, J0028, J0038, J0039 and J0037 are added only when the rate sum is
                    ' nonzero. At zero they are not added to any column.
                    Dim w17 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0051") + Reader("tb2_J0039") + Reader("tb3_J0039"), Reader2("tb1_JB0051"))       ' 当年度繰上償還額Ａ                                   JISの補助率ブランク以外はKLJISにJISを加
                    Dim w18 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0052") + Reader("tb2_J0037") + Reader("tb3_J0037"), Reader2("tb1_JB0052"))       ' うち組合等分  Ａ                                       JISの補助率ブランク以外はKLJISにJISを加
                    Dim w19 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0053") + Reader("tb2_J0048") + Reader("tb3_J0048"), Reader2("tb1_JB0053"))       ' その他の機関の歳入Ａ     JISの補助率ブランク以外はKLJISにJISを加
                    Dim w20 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0054") + Reader("tb2_J0049") + Reader("tb3_J0049"), Reader2("tb1_JB0054"))       ' その他の機関の歳入Ｂ     JISの補助率ブランク以外はKLJISにJISを加
                    Dim w21 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0055") + Reader("tb2_J0047") + Reader("tb3_J0047"), Reader2("tb1_JB0055"))       ' その他の機関の歳入Ｃ     JISの補助率ブランク以外はKLJISにJISを加
                    Dim w22 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0056") + Reader("tb2_J0058") + Reader("tb3_J0058"), Reader2("tb1_JB0056"))       ' その他の機関の歳入Ｄ     JISの補助率ブランク以外はKLJISにJISを加
                    Dim w23 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0057") + Reader("tb2_J0059") + Reader("tb3_J0059"), Reader2("tb1_JB0057"))       ' その他の機関の歳入Ｅ     JISの補助率ブランク以外はKLJISにJISを加
                    Dim w24 As Decimal = IIf(wsikin <> 0, Reader2("tb1_JB0058") + Reader("tb2_J0057") + Reader("tb3_J0057"), Reader2("tb1_JB0058"))       ' その他の機関の歳入Ｆ     JISの補助率ブランク以外はKLJISにJISを加
                    '
                    Dim w25 As Decimal = w1 + w11 + w14
                    Dim w26 As Decimal = w2 + w12 + w15
                    Dim w27 As Decimal = w3 + w13 + w16
                    ' w25 to w30 repeat the sums written inline into JB0071 to JB0083 below.
                    ' Change both places together, or JB0091 to JB0093 will no longer match those
                    ' columns.
                    Dim w28 As Decimal = w4 + w9 + w10 + w19 + w22
                    Dim w29 As Decimal = w5 + w17 + w20 + w23
                    Dim w30 As Decimal = w6 + w18 + w21 + w24

                    sql = "UPDATE JB06011 SET "
                    ' These SET expressions repeat the ones for w1 to w24 above and must stay
                    ' identical to them. Otherwise the stored columns will disagree with the
                    ' subtotals built from the w values.
                    sql = sql & " JB0011 =  " & IIf(wsikin = 0, Reader2("tb1_JB0011") + Reader("tb2_J0018") + Reader("tb3_J0018"), Reader2("tb1_JB0011"))         '１道府県保険者　　人口及び保険料　L=41　第１号被保険者数(人) JISの補助率がゼロの場合KLJISは0
                    sql = sql & ",JB0012 =  " & IIf(wsikin = 0, Reader2("tb1_JB0012") + Reader("tb2_J0019") + Reader("tb3_J0019"), Reader2("tb1_JB0012"))         '決算額状況(２-1　保険給付費等の状況（介護給付費）　L=553)　　特例給付費調定額 0 人口(人)計)  JISの補助率がゼロの場合KLJISは0
                    sql = sql & ",JB0013 =  " & IIf(wsikin = 0, Reader2("tb1_JB0013") + Reader("tb2_J0017") + Reader("tb3_J0017"), Reader2("tb1_JB0013"))         '１道府県保険者　　人口及び保険料　L=41　世帯数(世帯) JISの補助率がゼロの場合KLJISは0
                    sql = sql & ",JB0021 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0021") + Reader("tb2_J0018") + Reader("tb3_J0018"), Reader2("tb1_JB0021"))         '１道府県保険者　　人口及び保険料　L=41　第１号被保険者数(人) JISの補助率ブランク以外はKLJISにJISを加算
                    sql = sql & ",JB0022 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0022") + Reader("tb2_J0019") + Reader("tb3_J0019"), Reader2("tb1_JB0022"))         '特例給付費調定額 0 人口(人)計)  JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0023 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0023") + Reader("tb2_J0017") + Reader("tb3_J0017"), Reader2("tb1_JB0023"))         '世帯数(世帯) JISの補助率ブランク以外はKLJISにJISを加算
                    sql = sql & ",JB0024 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0024") + (Reader("tb2_J0021") - Reader("tb2_J0025")) + (Reader("tb3_J0021") - Reader("tb3_J0025")), Reader2("tb1_JB0024"))            '調定額   JISは補助率を含む JISの補助率ブランク以外はKLJISにJISを加算
                    sql = sql & ",JB0026 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0026") + Reader("tb2_J0028") + Reader("tb3_J0028"), Reader2("tb1_JB0026"))                 '財政再建     JISの補助率ブランク以外はKLJISにJISを加算
                    sql = sql & ",JB0028 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0028") + Reader("tb2_J0038") + Reader("tb3_J0038"), Reader2("tb1_JB0028"))           '臨財債（JISではＣ−Ｂ)  JISの補助率ブランク以外はKLJISにJISを加
                    ' Only one of w1 and w4 carries the item's addition, so the sum counts the
                    ' item once. Example: JB0011 100, JB0021 50, item J0018 of 5 and 7 with rate
                    ' zero gives w1 112, w4 50 and JB0031 162.
                    sql = sql & ",JB0031 =  " & w1 + w4                                                       '(決算）  第1号被保険者数
                    sql = sql & ",JB0032 =  " & w2 + w5                                                       '(決算）  人口(人)計+調定額
                    sql = sql & ",JB0033 =  " & w3 + w6                                                       '(決算）  世帯数
                    ' JB0034, JB0036 and JB0038 receive the same values as JB0024, JB0026 and
                    ' JB0028.
                    sql = sql & ",JB0034 =  " & w7                                                            '(決算）  調定額
                    sql = sql & ",JB0035 =  " & w8                                                            '(決算）  1人当たり保険料額(円)
                    sql = sql & ",JB0036 =  " & w9                                                            '(決算）  財政再建
                    sql = sql & ",JB0038 =  " & w10                                                           '(決算）  臨財債
                    ' JB0043 to JB0048 and JB0053 to JB0058 take the same J0048, J0049, J0047,
                    ' J0058, J0059 and J0057 amounts under opposite conditions. Each item
                    ' therefore lands in exactly one of the two groups, and the paired sums in
                    ' JB0063 to JB0068 grow by the item amount either way.
                    sql = sql & ",JB0043 =  " & IIf(wsikin = 0, Reader2("tb1_JB0043") + Reader("tb2_J0048") + Reader("tb3_J0048"), Reader2("tb1_JB0043"))           '（入院）  その他の機関の歳入Ａ   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0044 =  " & IIf(wsikin = 0, Reader2("tb1_JB0044") + Reader("tb2_J0049") + Reader("tb3_J0049"), Reader2("tb1_JB0044"))           '（介護給付費）   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0045 =  " & IIf(wsikin = 0, Reader2("tb1_JB0045") + Reader("tb2_J0047") + Reader("tb3_J0047"), Reader2("tb1_JB0045"))           '（社会施設）   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0046 =  " & IIf(wsikin = 0, Reader2("tb1_JB0046") + Reader("tb2_J0058") + Reader("tb3_J0058"), Reader2("tb1_JB0046"))           '（入院）  その他の機関の歳入Ｄ   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0047 =  " & IIf(wsikin = 0, Reader2("tb1_JB0047") + Reader("tb2_J0059") + Reader("tb3_J0059"), Reader2("tb1_JB0047"))           ' （介護給付費）  その他の機関の歳入Ｅ   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0048 =  " & IIf(wsikin = 0, Reader2("tb1_JB0048") + Reader("tb2_J0057") + Reader("tb3_J0057"), Reader2("tb1_JB0048"))           ' （社会施設）　その他の機関の歳入Ｆ   JISの補助率がゼロの場合KLJISにJISを加算
                    sql = sql & ",JB0051 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0051") + Reader("tb2_J0039") + Reader("tb3_J0039"), Reader2("tb1_JB0051"))         ' 当年度繰上償還額Ａ       JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0052 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0052") + Reader("tb2_J0037") + Reader("tb3_J0037"), Reader2("tb1_JB0052"))         ' うち組合等分  Ａ           JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0053 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0053") + Reader("tb2_J0048") + Reader("tb3_J0048"), Reader2("tb1_JB0053"))         ' その他の機関の歳入Ａ     JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0054 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0054") + Reader("tb2_J0049") + Reader("tb3_J0049"), Reader2("tb1_JB0054"))         ' その他の機関の歳入Ｂ     JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0055 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0055") + Reader("tb2_J0047") + Reader("tb3_J0047"), Reader2("tb1_JB0055"))         ' その他の機関の歳入Ｃ     JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0056 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0056") + Reader("tb2_J0058") + Reader("tb3_J0058"), Reader2("tb1_JB0056"))         ' その他の機関の歳入Ｄ     JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0057 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0057") + Reader("tb2_J0059") + Reader("tb3_J0059"), Reader2("tb1_JB0057"))         ' その他の機関の歳入Ｅ     JISの補助率ブランク以外はKLJISにJISを加
                    sql = sql & ",JB0058 =  " & IIf(wsikin <> 0, Reader2("tb1_JB0058") + Reader("tb2_J0057") + Reader("tb3_J0057"), Reader2("tb1_JB0058"))         ' その他の機関の歳入Ｆ     JISの補助率ブランク以外はKLJISにJISを加
                    ' JB0061 and JB0062 receive the same values as JB0051 and JB0052.
                    sql = sql & ",JB0061 =  " & w17
                    sql = sql & ",JB0062 =  " & w18
                    sql = sql & ",JB0063 =  " & w11 + w19
                    sql = sql & ",JB0064 =  " & w12 + w20
                    sql = sql & ",JB0065 =  " & w13 + w21
                    sql = sql & ",JB0066 =  " & w14 + w22
                    sql = sql & ",JB0067 =  " & w15 + w23
                    sql = sql & ",JB0068 =  " & w16 + w24
                    ' The subtotal and total columns from here down are recomputed from the
                    ' current column values on each pass and overwritten, not accumulated. After
                    ' the last item they reflect all items added.
                    sql = sql & ",JB0071 =  " & w1 + w11 + w14
                    sql = sql & ",JB0072 =  " & w2 + w12 + w15
                    sql = sql & ",JB0073 =  " & w3 + w13 + w16
                    sql = sql & ",JB0081 =  " & w4 + w9 + w10 + w19 + w22
                    sql = sql & ",JB0082 =  " & w5 + w17 + w20 + w23
                    sql = sql & ",JB0083 =  " & w6 + w18 + w21 + w24
                    ' Each grand total is the sum of the two subtotal groups. Example: w1 112, w11
                    ' 3 and w14 4 give w25 119; with w28 80, JB0091 is 199.
                    sql = sql & ",JB0091 =  " & w25 + w28
                    sql = sql & ",JB0092 =  " & w26 + w29
                    sql = sql & ",JB0093 =  " & w27 + w30
                    ' Only the one summary row, keyed by the outer row's PKSEQ, is updated.
                    sql = sql & " where PKSEQ = " & Reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sql)

                    ' The inner reader is closed before the next pass opens a new one on the same
                    ' row.
                    Reader2.Dispose()
                    Loop
            End If
            ' True is returned even when nothing matched. A failure throws instead of returning
            ' False.
            JB61集9 = True
            Exit Function
        Catch ex As Exception
            ' The error is rethrown with the function name prepended, and the original is kept as
            ' the inner exception.
            Throw New Exception("JB61集9 " + ex.Message, ex)
        Finally
            ' Runs after both the normal return and the rethrow, so the outer reader is disposed
            ' on either path.
            If Reader IsNot Nothing Then
                Reader.Dispose()
            End If
            If Reader2 IsNot Nothing Then
                Reader2.Dispose()
            End If
        End Try
    End Function
End Class
