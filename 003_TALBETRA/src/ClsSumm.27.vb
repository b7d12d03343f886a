' Rebuilds one prefecture-level summary row in JISY0932公 for the year, prefecture and div held in
' the outer values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, which must be set before
' J07033公集1 is called. The method first writes the check key into gchkkey. It then sums the J
' columns of JISY0932 over branch offices 001 to 299 whose 報告マスタ entry has J_ADD = 1. From those
' sums it derives per-block remainders, block subtotals, a grand total and a rate, and it reads a
' base rate through Refer2, rounded by cm.Round. It then deletes the old HCD 999 row and inserts
' the new one through db, or only deletes when nothing qualifies, and rethrows any failure with
' the method name added.
Imports System.Data.Odbc

Partial Public Class ClsSumm

    ''' <summary>
    ''' 公集計部分用のレコード追加部分
    ''' </summary>
    Public Function J07033公集1() As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether the query ever
        ' returned one.
        Dim ds2 As OdbcDataReader = Nothing
        ' Starts False and is set to True only as the last step of the Try. The Finally never
        ' changes it, so the value returned at the end reflects whether the Try ran to completion.
        Dim bRtn As Boolean = False
        ' The check key is the 4-digit year, then "000000", then the 2-digit prefecture, the
        ' 3-digit insurer and the 2-digit div, 17 characters in total. For prefecture 7, insurer
        ' 12 and div 3, the part after the year is "0000000701203".
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' sCmd2 holds only the delete. Its where clause matches NENDO, TCD and HCD but not DIV or
        ' CHKKEY, so it removes every HCD 999 row of that year and prefecture, whatever div that
        ' row was written with.
        Dim sCmd2 As String
        ' sSql2 is reused. It holds the select until ExecuteSql2 has run, and is then overwritten
        ' with the insert, so the select text no longer exists once the insert is being built.
        Dim sSql2 As String


        '集計結果用テーブル　消込 公集計は都道府県、本所(当該年度の)で削除する
        sCmd2 = "delete from JISY0932公"
        ' The old summary row is deleted after the totals are read, just before the insert. If no
        ' branch office qualifies, the insert below is skipped, the old row is still deleted and
        ' no new row replaces it. If reading the totals throws, the old row stays.
        sCmd2 = sCmd2 & " where nendo = '" & (gﾈﾝﾄﾞ) & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        '集計対象 都道府県
        sSql2 = "select "
        ' NENDO and TCD are both filtered to a single value and grouped on, so these two columns
        ' only echo the year and prefecture. The insert reads them back for its own NENDO and TCD
        ' values.
        sSql2 = sSql2 & " NENDO as tb1_NENDO "
        ' Each summed column gets the alias tb1_ plus its own name. The reader below looks every
        ' value up by these aliases, so renaming or dropping a sum here means changing the
        ' matching ds2.Item key as well.
        sSql2 = sSql2 & ",TCD   as tb1_TCD "
        'フィールド
        sSql2 = sSql2 & ",sum(J0011) as tb1_J0011"
        sSql2 = sSql2 & ",sum(J0012) as tb1_J0012"
        sSql2 = sSql2 & ",sum(J0015) as tb1_J0015"
        sSql2 = sSql2 & ",sum(J0016) as tb1_J0016"
        sSql2 = sSql2 & ",sum(J0017) as tb1_J0017"
        sSql2 = sSql2 & ",sum(J0018) as tb1_J0018"
        sSql2 = sSql2 & ",sum(J0019) as tb1_J0019"
        sSql2 = sSql2 & ",sum(J0021) as tb1_J0021"
        sSql2 = sSql2 & ",sum(J0022) as tb1_J0022"
        ' J0023, J0043, J0083 and J0103 are summed straight from the source. J0013, J0033 and the
        ' other third columns that are derived later do not appear in this select at all.
        sSql2 = sSql2 & ",sum(J0023) as tb1_J0023"
        sSql2 = sSql2 & ",sum(J0025) as tb1_J0025"
        sSql2 = sSql2 & ",sum(J0026) as tb1_J0026"
        sSql2 = sSql2 & ",sum(J0027) as tb1_J0027"
        sSql2 = sSql2 & ",sum(J0028) as tb1_J0028"
        sSql2 = sSql2 & ",sum(J0029) as tb1_J0029"
        sSql2 = sSql2 & ",sum(J0031) as tb1_J0031"
        sSql2 = sSql2 & ",sum(J0032) as tb1_J0032"
        sSql2 = sSql2 & ",sum(J0035) as tb1_J0035"
        sSql2 = sSql2 & ",sum(J0036) as tb1_J0036"
        sSql2 = sSql2 & ",sum(J0037) as tb1_J0037"
        sSql2 = sSql2 & ",sum(J0038) as tb1_J0038"
        sSql2 = sSql2 & ",sum(J0039) as tb1_J0039"
        sSql2 = sSql2 & ",sum(J0041) as tb1_J0041"
        sSql2 = sSql2 & ",sum(J0042) as tb1_J0042"
        sSql2 = sSql2 & ",sum(J0043) as tb1_J0043"
        sSql2 = sSql2 & ",sum(J0045) as tb1_J0045"
        sSql2 = sSql2 & ",sum(J0046) as tb1_J0046"
        sSql2 = sSql2 & ",sum(J0047) as tb1_J0047"
        sSql2 = sSql2 & ",sum(J0048) as tb1_J0048"
        sSql2 = sSql2 & ",sum(J0049) as tb1_J0049"
        sSql2 = sSql2 & ",sum(J0051) as tb1_J0051"
        sSql2 = sSql2 & ",sum(J0052) as tb1_J0052"
        sSql2 = sSql2 & ",sum(J0055) as tb1_J0055"
        sSql2 = sSql2 & ",sum(J0056) as tb1_J0056"
        sSql2 = sSql2 & ",sum(J0057) as tb1_J0057"
        sSql2 = sSql2 & ",sum(J0058) as tb1_J0058"
        sSql2 = sSql2 & ",sum(J0059) as tb1_J0059"
        ' From the J0071 block onward there is no J0077, J0087, J0097, J0107 or J0117. Each of
        ' these blocks therefore has one field fewer than the J0011 to J0059 blocks, and the
        ' insert skips the same positions.
        sSql2 = sSql2 & ",sum(J0071) as tb1_J0071"
        sSql2 = sSql2 & ",sum(J0072) as tb1_J0072"
        sSql2 = sSql2 & ",sum(J0075) as tb1_J0075"
        sSql2 = sSql2 & ",sum(J0076) as tb1_J0076"
        sSql2 = sSql2 & ",sum(J0078) as tb1_J0078"
        sSql2 = sSql2 & ",sum(J0079) as tb1_J0079"
        sSql2 = sSql2 & ",sum(J0081) as tb1_J0081"
        sSql2 = sSql2 & ",sum(J0082) as tb1_J0082"
        sSql2 = sSql2 & ",sum(J0083) as tb1_J0083"
        sSql2 = sSql2 & ",sum(J0085) as tb1_J0085"
        sSql2 = sSql2 & ",sum(J0086) as tb1_J0086"
        sSql2 = sSql2 & ",sum(J0088) as tb1_J0088"
        sSql2 = sSql2 & ",sum(J0089) as tb1_J0089"
        sSql2 = sSql2 & ",sum(J0091) as tb1_J0091"
        sSql2 = sSql2 & ",sum(J0092) as tb1_J0092"
        sSql2 = sSql2 & ",sum(J0095) as tb1_J0095"
        sSql2 = sSql2 & ",sum(J0096) as tb1_J0096"
        sSql2 = sSql2 & ",sum(J0098) as tb1_J0098"
        sSql2 = sSql2 & ",sum(J0099) as tb1_J0099"
        sSql2 = sSql2 & ",sum(J0101) as tb1_J0101"
        sSql2 = sSql2 & ",sum(J0102) as tb1_J0102"
        sSql2 = sSql2 & ",sum(J0103) as tb1_J0103"
        sSql2 = sSql2 & ",sum(J0105) as tb1_J0105"
        sSql2 = sSql2 & ",sum(J0106) as tb1_J0106"
        sSql2 = sSql2 & ",sum(J0108) as tb1_J0108"
        sSql2 = sSql2 & ",sum(J0109) as tb1_J0109"
        sSql2 = sSql2 & ",sum(J0111) as tb1_J0111"
        sSql2 = sSql2 & ",sum(J0112) as tb1_J0112"
        sSql2 = sSql2 & ",sum(J0115) as tb1_J0115"
        sSql2 = sSql2 & ",sum(J0116) as tb1_J0116"
        sSql2 = sSql2 & ",sum(J0118) as tb1_J0118"
        sSql2 = sSql2 & ",sum(J0119) as tb1_J0119"
        sSql2 = sSql2 & ",sum(J0131) as tb1_J0131"
        sSql2 = sSql2 & ",sum(J0132) as tb1_J0132"
        sSql2 = sSql2 & ",sum(J0135) as tb1_J0135"
        sSql2 = sSql2 & ",sum(J0136) as tb1_J0136"
        sSql2 = sSql2 & ",sum(J0137) as tb1_J0137"
        sSql2 = sSql2 & ",sum(J0138) as tb1_J0138"
        sSql2 = sSql2 & ",sum(J0139) as tb1_J0139"
        sSql2 = sSql2 & ",sum(J0141) as tb1_J0141"
        sSql2 = sSql2 & ",sum(J0142) as tb1_J0142"
        sSql2 = sSql2 & ",sum(J0145) as tb1_J0145"
        sSql2 = sSql2 & ",sum(J0146) as tb1_J0146"
        sSql2 = sSql2 & ",sum(J0147) as tb1_J0147"
        sSql2 = sSql2 & ",sum(J0148) as tb1_J0148"
        sSql2 = sSql2 & ",sum(J0149) as tb1_J0149"
        sSql2 = sSql2 & ",sum(J0161) as tb1_J0161"
        sSql2 = sSql2 & ",sum(J0162) as tb1_J0162"
        sSql2 = sSql2 & ",sum(J0165) as tb1_J0165"
        sSql2 = sSql2 & ",sum(J0166) as tb1_J0166"
        sSql2 = sSql2 & ",sum(J0167) as tb1_J0167"
        sSql2 = sSql2 & ",sum(J0168) as tb1_J0168"
        sSql2 = sSql2 & ",sum(J0169) as tb1_J0169"
        sSql2 = sSql2 & ",sum(J0171) as tb1_J0171"
        sSql2 = sSql2 & ",sum(J0172) as tb1_J0172"
        sSql2 = sSql2 & ",sum(J0175) as tb1_J0175"
        sSql2 = sSql2 & ",sum(J0176) as tb1_J0176"
        sSql2 = sSql2 & ",sum(J0177) as tb1_J0177"
        sSql2 = sSql2 & ",sum(J0178) as tb1_J0178"
        ' SUM ignores null values. However, if every selected row holds null in a column, that sum
        ' is null, and assigning the resulting DBNull to a Decimal further down throws. The Catch
        ' then rethrows it.
        sSql2 = sSql2 & ",sum(J0179) as tb1_J0179"

        'ソーステーブル
        sSql2 = sSql2 & " from JISY0932 as tb1"

        'Where条件
        sSql2 = sSql2 & "  where tb1.NENDO =  '" & (gﾈﾝﾄﾞ) & "'"
        ' The prefecture number is compared unquoted, as a number, while the year above is
        ' compared as quoted text. Besides this filter and the HCD range, an office is counted
        ' only when its 報告マスタ row for the same TCD and HCD has J_ADD = 1. An office with no such
        ' row makes the subquery null, and the comparison with 1 then excludes it.
        sSql2 = sSql2 & "   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  "
        ' The range is numeric and inclusive, so the leading zeros in 001 have no effect. The
        ' summary row is written with HCD 999, which lies outside this range.
        sSql2 = sSql2 & "and  tb1.HCD between 001 and 299"

        'ソースに項目がない場合の条件抽出の式
        sSql2 = sSql2 & "  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1"

        'グループ分け
        sSql2 = sSql2 & " group by nendo, tcd;"

        ' Everything before this point only builds text. Every database call, including the
        ' base-rate lookup through Refer2, runs inside this Try, so each failure reaches the
        ' wrapped rethrow below.
        Try
            ' ExecuteSql2 returns an open reader over the grouped result. ds2 keeps it open
            ' through the delete and insert until the Finally disposes it.
            ds2 = db.ExecuteSql2(sSql2)

            ' Because the query groups by year and prefecture, having no qualifying branch office
            ' produces no group at all. HasRows is then False, rather than the query returning one
            ' row of null sums.
            If ds2.HasRows Then
                ' A single Read is enough because the grouping returns at most one row.
                ds2.Read()
                ' The base rate for 区分コード 09 of this year is rounded to 8 decimal places and
                ' stored as J0001.
                Dim pm_kiso As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                '積算内訳
                Dim J0011 As Decimal = ds2.Item("tb1_J0011")
                Dim J0012 As Decimal = ds2.Item("tb1_J0012")

                Dim J0015 As Decimal = ds2.Item("tb1_J0015")
                Dim J0016 As Decimal = ds2.Item("tb1_J0016")
                Dim J0017 As Decimal = ds2.Item("tb1_J0017")
                Dim J0018 As Decimal = ds2.Item("tb1_J0018")
                Dim J0019 As Decimal = ds2.Item("tb1_J0019")

                Dim J0021 As Decimal = ds2.Item("tb1_J0021")
                Dim J0022 As Decimal = ds2.Item("tb1_J0022")
                Dim J0023 As Decimal = ds2.Item("tb1_J0023")

                Dim J0025 As Decimal = ds2.Item("tb1_J0025")
                Dim J0026 As Decimal = ds2.Item("tb1_J0026")
                Dim J0027 As Decimal = ds2.Item("tb1_J0027")
                Dim J0028 As Decimal = ds2.Item("tb1_J0028")
                Dim J0029 As Decimal = ds2.Item("tb1_J0029")

                Dim J0031 As Decimal = ds2.Item("tb1_J0031")
                Dim J0032 As Decimal = ds2.Item("tb1_J0032")

                Dim J0035 As Decimal = ds2.Item("tb1_J0035")
                Dim J0036 As Decimal = ds2.Item("tb1_J0036")
                Dim J0037 As Decimal = ds2.Item("tb1_J0037")
                Dim J0038 As Decimal = ds2.Item("tb1_J0038")
                Dim J0039 As Decimal = ds2.Item("tb1_J0039")

                Dim J0041 As Decimal = ds2.Item("tb1_J0041")
                Dim J0042 As Decimal = ds2.Item("tb1_J0042")
                Dim J0043 As Decimal = ds2.Item("tb1_J0043")

                Dim J0045 As Decimal = ds2.Item("tb1_J0045")
                Dim J0046 As Decimal = ds2.Item("tb1_J0046")
                Dim J0047 As Decimal = ds2.Item("tb1_J0047")
                Dim J0048 As Decimal = ds2.Item("tb1_J0048")
                Dim J0049 As Decimal = ds2.Item("tb1_J0049")

                Dim J0051 As Decimal = ds2.Item("tb1_J0051")
                Dim J0052 As Decimal = ds2.Item("tb1_J0052")

                Dim J0055 As Decimal = ds2.Item("tb1_J0055")
                Dim J0056 As Decimal = ds2.Item("tb1_J0056")
                Dim J0057 As Decimal = ds2.Item("tb1_J0057")
                Dim J0058 As Decimal = ds2.Item("tb1_J0058")
                Dim J0059 As Decimal = ds2.Item("tb1_J0059")

                Dim J0071 As Decimal = ds2.Item("tb1_J0071")
                Dim J0072 As Decimal = ds2.Item("tb1_J0072")

                Dim J0075 As Decimal = ds2.Item("tb1_J0075")
                Dim J0076 As Decimal = ds2.Item("tb1_J0076")
                Dim J0078 As Decimal = ds2.Item("tb1_J0078")
                Dim J0079 As Decimal = ds2.Item("tb1_J0079")

                Dim J0081 As Decimal = ds2.Item("tb1_J0081")
                Dim J0082 As Decimal = ds2.Item("tb1_J0082")
                Dim J0083 As Decimal = ds2.Item("tb1_J0083")
                Dim J0085 As Decimal = ds2.Item("tb1_J0085")
                Dim J0086 As Decimal = ds2.Item("tb1_J0086")

                Dim J0088 As Decimal = ds2.Item("tb1_J0088")
                Dim J0089 As Decimal = ds2.Item("tb1_J0089")

                Dim J0091 As Decimal = ds2.Item("tb1_J0091")
                Dim J0092 As Decimal = ds2.Item("tb1_J0092")

                Dim J0095 As Decimal = ds2.Item("tb1_J0095")
                Dim J0096 As Decimal = ds2.Item("tb1_J0096")
                Dim J0098 As Decimal = ds2.Item("tb1_J0098")
                Dim J0099 As Decimal = ds2.Item("tb1_J0099")

                Dim J0101 As Decimal = ds2.Item("tb1_J0101")
                Dim J0102 As Decimal = ds2.Item("tb1_J0102")
                Dim J0103 As Decimal = ds2.Item("tb1_J0103")
                Dim J0105 As Decimal = ds2.Item("tb1_J0105")
                Dim J0106 As Decimal = ds2.Item("tb1_J0106")

                Dim J0108 As Decimal = ds2.Item("tb1_J0108")
                Dim J0109 As Decimal = ds2.Item("tb1_J0109")

                Dim J0111 As Decimal = ds2.Item("tb1_J0111")
                Dim J0112 As Decimal = ds2.Item("tb1_J0112")

                Dim J0115 As Decimal = ds2.Item("tb1_J0115")
                Dim J0116 As Decimal = ds2.Item("tb1_J0116")
                Dim J0118 As Decimal = ds2.Item("tb1_J0118")
                Dim J0119 As Decimal = ds2.Item("tb1_J0119")

                ' The J0131 to J0179 columns form two pairs of blocks, 13x with 14x and 16x with
                ' 17x. This is why J0151 and J0181 below add only two terms each, while J0061 and
                ' J0121 add five.
                Dim J0131 As Decimal = ds2.Item("tb1_J0131")
                Dim J0132 As Decimal = ds2.Item("tb1_J0132")

                Dim J0135 As Decimal = ds2.Item("tb1_J0135")
                Dim J0136 As Decimal = ds2.Item("tb1_J0136")
                Dim J0137 As Decimal = ds2.Item("tb1_J0137")
                Dim J0138 As Decimal = ds2.Item("tb1_J0138")
                Dim J0139 As Decimal = ds2.Item("tb1_J0139")

                Dim J0141 As Decimal = ds2.Item("tb1_J0141")
                Dim J0142 As Decimal = ds2.Item("tb1_J0142")
                Dim J0145 As Decimal = ds2.Item("tb1_J0145")
                Dim J0146 As Decimal = ds2.Item("tb1_J0146")
                Dim J0147 As Decimal = ds2.Item("tb1_J0147")
                Dim J0148 As Decimal = ds2.Item("tb1_J0148")
                Dim J0149 As Decimal = ds2.Item("tb1_J0149")

                Dim J0161 As Decimal = ds2.Item("tb1_J0161")
                Dim J0162 As Decimal = ds2.Item("tb1_J0162")

                Dim J0165 As Decimal = ds2.Item("tb1_J0165")
                Dim J0166 As Decimal = ds2.Item("tb1_J0166")
                Dim J0167 As Decimal = ds2.Item("tb1_J0167")
                Dim J0168 As Decimal = ds2.Item("tb1_J0168")
                Dim J0169 As Decimal = ds2.Item("tb1_J0169")

                Dim J0171 As Decimal = ds2.Item("tb1_J0171")
                Dim J0172 As Decimal = ds2.Item("tb1_J0172")
                Dim J0175 As Decimal = ds2.Item("tb1_J0175")
                Dim J0176 As Decimal = ds2.Item("tb1_J0176")

                Dim J0177 As Decimal = ds2.Item("tb1_J0177")
                Dim J0178 As Decimal = ds2.Item("tb1_J0178")
                Dim J0179 As Decimal = ds2.Item("tb1_J0179")

                ' These are the subtotals across the five groups of columns. For example,
                ' J0018..J0058 of 10, 20, 30, 40 and 50 give J0061 = 150. They are computed from
                ' the summed values, not summed again from the source table.
                Dim J0061 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                ' J0062 is the same five-block subtotal as J0061, but taken over the columns
                ' ending in 9, J0019 through J0059. For example, 1, 2, 3, 4 and 5 give 15.
                Dim J0062 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059

                ' J0121 and J0122 repeat the pattern over the J0071 to J0119 blocks, again taking
                ' the columns ending in 8 and in 9. For example, J0078 to J0118 of 60 each give
                ' J0121 = 300.
                Dim J0121 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J0122 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119

                ' Only the two 13x and 14x blocks feed this pair. For example, J0138 = 70 and
                ' J0148 = 30 give J0151 = 100, and J0139 and J0149 give J0152 in the same way.
                Dim J0151 As Decimal = J0138 + J0148
                Dim J0152 As Decimal = J0139 + J0149

                ' The 16x and 17x blocks feed J0181 and J0182 in the same way. For example, J0168
                ' = 20 and J0178 = 30 give J0181 = 50.
                Dim J0181 As Decimal = J0168 + J0178
                Dim J0182 As Decimal = J0169 + J0179

                '公計
                Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                ' J0191 adds the four subtotals ending in 1, for example 150 + 300 + 100 + 50 =
                ' 600, and J0192 adds those ending in 2. Both feed the rate J0193, so a change to
                ' any subtotal also changes that rate.
                Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                '集計結果用テーブル　登録 公集計は都道府県ごと
                sSql2 = "insert into JISY0932公("
                ' The first six columns come from the reader row, fixed values, the outer div and
                ' the check key, not from any sum.
                sSql2 = sSql2 & "  NENDO"
                sSql2 = sSql2 & " ,TUKI"
                sSql2 = sSql2 & " ,TCD"
                sSql2 = sSql2 & " ,HCD"
                sSql2 = sSql2 & " ,DIV"
                sSql2 = sSql2 & " ,CHKKEY"
                ' The column list must stay in exactly the same order as the values list below.
                ' Each derived column (J0013, J0061, J0121, J0151, J0181, J0191 and the rest) sits
                ' at the same position in both lists. Adding or moving a column in only one list
                ' shifts every value after it.
                sSql2 = sSql2 & " ,J0001"

                sSql2 = sSql2 & " ,J0011"
                sSql2 = sSql2 & " ,J0012"
                sSql2 = sSql2 & " ,J0013"
                sSql2 = sSql2 & " ,J0015"
                sSql2 = sSql2 & " ,J0016"
                sSql2 = sSql2 & " ,J0017"
                sSql2 = sSql2 & " ,J0018"
                sSql2 = sSql2 & " ,J0019"

                sSql2 = sSql2 & " ,J0021"
                sSql2 = sSql2 & " ,J0022"
                sSql2 = sSql2 & " ,J0023"
                sSql2 = sSql2 & " ,J0025"
                sSql2 = sSql2 & " ,J0026"
                sSql2 = sSql2 & " ,J0027"
                sSql2 = sSql2 & " ,J0028"
                sSql2 = sSql2 & " ,J0029"

                sSql2 = sSql2 & " ,J0031"
                sSql2 = sSql2 & " ,J0032"
                sSql2 = sSql2 & " ,J0033"

                sSql2 = sSql2 & " ,J0035"
                sSql2 = sSql2 & " ,J0036"
                sSql2 = sSql2 & " ,J0037"
                sSql2 = sSql2 & " ,J0038"
                sSql2 = sSql2 & " ,J0039"

                sSql2 = sSql2 & " ,J0041"
                sSql2 = sSql2 & " ,J0042"
                sSql2 = sSql2 & " ,J0043"

                sSql2 = sSql2 & " ,J0045"
                sSql2 = sSql2 & " ,J0046"
                sSql2 = sSql2 & " ,J0047"
                sSql2 = sSql2 & " ,J0048"
                sSql2 = sSql2 & " ,J0049"

                sSql2 = sSql2 & " ,J0051"
                sSql2 = sSql2 & " ,J0052"
                sSql2 = sSql2 & " ,J0053"

                sSql2 = sSql2 & " ,J0055"
                sSql2 = sSql2 & " ,J0056"
                sSql2 = sSql2 & " ,J0057"
                sSql2 = sSql2 & " ,J0058"
                sSql2 = sSql2 & " ,J0059"

                ' Each pair of subtotal columns sits directly after the blocks it totals. J0061
                ' and J0062 follow the J0051 block here, and the values list keeps the same
                ' placement.
                sSql2 = sSql2 & " ,J0061"
                sSql2 = sSql2 & " ,J0062"

                sSql2 = sSql2 & " ,J0071"
                sSql2 = sSql2 & " ,J0072"
                sSql2 = sSql2 & " ,J0073"
                sSql2 = sSql2 & " ,J0075"
                sSql2 = sSql2 & " ,J0076"
                sSql2 = sSql2 & " ,J0078"
                sSql2 = sSql2 & " ,J0079"

                sSql2 = sSql2 & " ,J0081"
                sSql2 = sSql2 & " ,J0082"
                sSql2 = sSql2 & " ,J0083"
                sSql2 = sSql2 & " ,J0085"
                sSql2 = sSql2 & " ,J0086"
                sSql2 = sSql2 & " ,J0088"
                sSql2 = sSql2 & " ,J0089"

                sSql2 = sSql2 & " ,J0091"
                sSql2 = sSql2 & " ,J0092"
                sSql2 = sSql2 & " ,J0093"
                sSql2 = sSql2 & " ,J0095"
                sSql2 = sSql2 & " ,J0096"
                sSql2 = sSql2 & " ,J0098"
                sSql2 = sSql2 & " ,J0099"

                sSql2 = sSql2 & " ,J0101"
                sSql2 = sSql2 & " ,J0102"
                sSql2 = sSql2 & " ,J0103"
                sSql2 = sSql2 & " ,J0105"
                sSql2 = sSql2 & " ,J0106"
                sSql2 = sSql2 & " ,J0108"
                sSql2 = sSql2 & " ,J0109"

                sSql2 = sSql2 & " ,J0111"
                sSql2 = sSql2 & " ,J0112"
                sSql2 = sSql2 & " ,J0113"

                sSql2 = sSql2 & " ,J0115"
                sSql2 = sSql2 & " ,J0116"
                sSql2 = sSql2 & " ,J0118"
                sSql2 = sSql2 & " ,J0119"

                sSql2 = sSql2 & " ,J0121"
                sSql2 = sSql2 & " ,J0122"

                sSql2 = sSql2 & " ,J0131"
                sSql2 = sSql2 & " ,J0132"
                sSql2 = sSql2 & " ,J0133"

                sSql2 = sSql2 & " ,J0135"
                sSql2 = sSql2 & " ,J0136"

                sSql2 = sSql2 & " ,J0137"
                sSql2 = sSql2 & " ,J0138"
                sSql2 = sSql2 & " ,J0139"

                sSql2 = sSql2 & " ,J0141"
                sSql2 = sSql2 & " ,J0142"
                sSql2 = sSql2 & " ,J0143"

                sSql2 = sSql2 & " ,J0145"
                sSql2 = sSql2 & " ,J0146"
                sSql2 = sSql2 & " ,J0147"
                sSql2 = sSql2 & " ,J0148"
                sSql2 = sSql2 & " ,J0149"

                sSql2 = sSql2 & " ,J0151"
                sSql2 = sSql2 & " ,J0152"

                sSql2 = sSql2 & " ,J0161"
                sSql2 = sSql2 & " ,J0162"
                sSql2 = sSql2 & " ,J0163"

                sSql2 = sSql2 & " ,J0165"
                sSql2 = sSql2 & " ,J0166"
                sSql2 = sSql2 & " ,J0167"
                sSql2 = sSql2 & " ,J0168"
                sSql2 = sSql2 & " ,J0169"

                sSql2 = sSql2 & " ,J0171"
                sSql2 = sSql2 & " ,J0172"
                sSql2 = sSql2 & " ,J0173"

                sSql2 = sSql2 & " ,J0175"
                sSql2 = sSql2 & " ,J0176"

                sSql2 = sSql2 & " ,J0177"
                sSql2 = sSql2 & " ,J0178"
                sSql2 = sSql2 & " ,J0179"

                sSql2 = sSql2 & " ,J0181"
                sSql2 = sSql2 & " ,J0182"

                sSql2 = sSql2 & " ,J0191"
                sSql2 = sSql2 & " ,J0192"
                sSql2 = sSql2 & " ,J0193"

                ' SEL and CDATE close the column list. Neither depends on the year, the
                ' prefecture, the div or any sum.
                sSql2 = sSql2 & " ,SEL"
                sSql2 = sSql2 & " ,CDATE"
                sSql2 = sSql2 & ")"
                ' From here on, exactly one value must be appended for each column named above,
                ' and in the same sequence.
                sSql2 = sSql2 & " values("


                ' Values are appended in the same order as the column list above. Each is written
                ' as unquoted text, apart from NENDO, CHKKEY and CDATE.
                sSql2 += " '" & ds2.Item("tb1_NENDO") & "'"
                ' TUKI is left null because this row covers the whole fiscal year, not a single
                ' month.
                sSql2 = sSql2 & ",null"
                ' TCD is taken from the reader row. The where clause ensures it equals the
                ' prefecture number used in the select filter and in gchkkey.
                sSql2 += "," & ds2.Item("tb1_TCD")
                ' HCD is fixed at 999 to mark the prefecture-level summary, not one branch office.
                sSql2 = sSql2 & "," & 999
                ' gdiv is written unquoted, as a number, while its two-digit form is the last part
                ' of gchkkey. For a div of 3, this writes 3 here and the key ends in 03.
                sSql2 = sSql2 & "," & gdiv
                ' gchkkey is the value built at the top of this method, and this is where the
                ' method uses it.
                sSql2 = sSql2 & ",'" & gchkkey & "'"

                'J0001
                sSql2 = sSql2 & "," & pm_kiso

                ' Each sum is appended in its default text form and without quotes, so it must
                ' render as a plain numeric literal in the statement.
                sSql2 = sSql2 & "," & J0011
                sSql2 = sSql2 & "," & J0012
                ' J0013 is never read from the source. It is derived as the remainder J0011 -
                ' J0012 - J0015 - J0016, for example 1000 - 300 - 200 - 100 = 400. It can be
                ' negative and is stored as is. J0033, J0053, J0073, J0093, J0113, J0133, J0143,
                ' J0163 and J0173 follow the same pattern from their own columns.
                sSql2 = sSql2 & "," & (J0011 - J0012 - J0015 - J0016)
                sSql2 = sSql2 & "," & J0015
                sSql2 = sSql2 & "," & J0016
                sSql2 = sSql2 & "," & J0017
                sSql2 = sSql2 & "," & J0018
                sSql2 = sSql2 & "," & J0019

                sSql2 = sSql2 & "," & J0021
                sSql2 = sSql2 & "," & J0022
                sSql2 = sSql2 & "," & J0023
                sSql2 = sSql2 & "," & J0025
                sSql2 = sSql2 & "," & J0026
                sSql2 = sSql2 & "," & J0027
                sSql2 = sSql2 & "," & J0028
                sSql2 = sSql2 & "," & J0029

                sSql2 = sSql2 & "," & J0031
                sSql2 = sSql2 & "," & J0032
                ' Same remainder as J0013, for the J0031 block. For example, J0031 = 800, J0032 =
                ' 100, J0035 = 50 and J0036 = 50 write 600.
                sSql2 = sSql2 & "," & (J0031 - J0032 - J0035 - J0036)

                sSql2 = sSql2 & "," & J0035
                sSql2 = sSql2 & "," & J0036
                sSql2 = sSql2 & "," & J0037
                sSql2 = sSql2 & "," & J0038
                sSql2 = sSql2 & "," & J0039

                sSql2 = sSql2 & "," & J0041
                sSql2 = sSql2 & "," & J0042
                ' J0043 is passed through from its sum, unlike the derived J0033 just before it
                ' and J0053 just after it.
                sSql2 = sSql2 & "," & J0043

                sSql2 = sSql2 & "," & J0045
                sSql2 = sSql2 & "," & J0046
                sSql2 = sSql2 & "," & J0047
                sSql2 = sSql2 & "," & J0048
                sSql2 = sSql2 & "," & J0049

                sSql2 = sSql2 & "," & J0051
                sSql2 = sSql2 & "," & J0052
                sSql2 = sSql2 & "," & (J0051 - J0052 - J0055 - J0056)

                sSql2 = sSql2 & "," & J0055
                sSql2 = sSql2 & "," & J0056
                sSql2 = sSql2 & "," & J0057
                sSql2 = sSql2 & "," & J0058
                sSql2 = sSql2 & "," & J0059

                ' The subtotals are written from the locals computed above, not recomputed here.
                ' Changing how J0061 is derived therefore needs only one edit.
                sSql2 = sSql2 & "," & J0061
                sSql2 = sSql2 & "," & J0062

                sSql2 = sSql2 & "," & J0071
                sSql2 = sSql2 & "," & J0072
                sSql2 = sSql2 & "," & (J0071 - J0072 - J0075 - J0076)
                sSql2 = sSql2 & "," & J0075
                sSql2 = sSql2 & "," & J0076
                ' No J0077 value is written, which matches the column list, where this block goes
                ' from J0076 straight to J0078.
                sSql2 = sSql2 & "," & J0078
                sSql2 = sSql2 & "," & J0079

                sSql2 = sSql2 & "," & J0081
                sSql2 = sSql2 & "," & J0082
                ' J0083 is the summed value, as are J0023, J0043 and J0103, whereas J0073 and
                ' J0093 on either side are remainders.
                sSql2 = sSql2 & "," & J0083
                sSql2 = sSql2 & "," & J0085
                sSql2 = sSql2 & "," & J0086
                sSql2 = sSql2 & "," & J0088
                sSql2 = sSql2 & "," & J0089

                sSql2 = sSql2 & "," & J0091
                sSql2 = sSql2 & "," & J0092
                sSql2 = sSql2 & "," & (J0091 - J0092 - J0095 - J0096)
                sSql2 = sSql2 & "," & J0095
                sSql2 = sSql2 & "," & J0096
                sSql2 = sSql2 & "," & J0098
                sSql2 = sSql2 & "," & J0099

                sSql2 = sSql2 & "," & J0101
                sSql2 = sSql2 & "," & J0102
                sSql2 = sSql2 & "," & J0103
                sSql2 = sSql2 & "," & J0105
                sSql2 = sSql2 & "," & J0106
                sSql2 = sSql2 & "," & J0108
                sSql2 = sSql2 & "," & J0109

                sSql2 = sSql2 & "," & J0111
                sSql2 = sSql2 & "," & J0112
                sSql2 = sSql2 & "," & (J0111 - J0112 - J0115 - J0116)

                sSql2 = sSql2 & "," & J0115
                sSql2 = sSql2 & "," & J0116
                sSql2 = sSql2 & "," & J0118
                sSql2 = sSql2 & "," & J0119

                sSql2 = sSql2 & "," & J0121
                sSql2 = sSql2 & "," & J0122

                sSql2 = sSql2 & "," & J0131
                sSql2 = sSql2 & "," & J0132
                sSql2 = sSql2 & "," & (J0131 - J0132 - J0135 - J0136)

                sSql2 = sSql2 & "," & J0135
                sSql2 = sSql2 & "," & J0136

                sSql2 = sSql2 & "," & J0137
                sSql2 = sSql2 & "," & J0138
                sSql2 = sSql2 & "," & J0139

                sSql2 = sSql2 & "," & J0141
                sSql2 = sSql2 & "," & J0142
                sSql2 = sSql2 & "," & (J0141 - J0142 - J0145 - J0146)

                sSql2 = sSql2 & "," & J0145
                sSql2 = sSql2 & "," & J0146
                sSql2 = sSql2 & "," & J0147
                sSql2 = sSql2 & "," & J0148
                sSql2 = sSql2 & "," & J0149

                sSql2 = sSql2 & "," & J0151
                sSql2 = sSql2 & "," & J0152

                sSql2 = sSql2 & "," & J0161
                sSql2 = sSql2 & "," & J0162
                sSql2 = sSql2 & "," & (J0161 - J0162 - J0165 - J0166)

                sSql2 = sSql2 & "," & J0165
                sSql2 = sSql2 & "," & J0166
                sSql2 = sSql2 & "," & J0167
                sSql2 = sSql2 & "," & J0168
                sSql2 = sSql2 & "," & J0169

                sSql2 = sSql2 & "," & J0171
                sSql2 = sSql2 & "," & J0172
                sSql2 = sSql2 & "," & (J0171 - J0172 - J0175 - J0176)

                sSql2 = sSql2 & "," & J0175
                sSql2 = sSql2 & "," & J0176

                sSql2 = sSql2 & "," & J0177
                sSql2 = sSql2 & "," & J0178
                sSql2 = sSql2 & "," & J0179

                sSql2 = sSql2 & "," & J0181
                sSql2 = sSql2 & "," & J0182

                sSql2 = sSql2 & "," & J0191
                sSql2 = sSql2 & "," & J0192
                ' J0193 is the overall rate J0192 / J0191, rounded to 8 decimal places, for
                ' example 250 / 1000 = 0.25. When J0191 is zero the rate is written as 0, because
                ' dividing a Decimal by zero throws.
                sSql2 = sSql2 & "," & If(J0191 = 0, 0, cm.Round(J0192 / J0191, 8, 0))

                'SEL
                sSql2 = sSql2 & ",0"
                'CDATE
                sSql2 = sSql2 & ",'" & Now & "'"
                ' The values list closes here. The number of values appended since values( must
                ' equal the number of columns listed, or the insert fails.
                sSql2 = sSql2 & ");"

                ' The delete runs before the insert, and the order matters: the new row has the
                ' same NENDO, TCD and HCD 999, so running the delete afterwards would remove the
                ' row just inserted.
                db.ExecuteSql(sCmd2)
                db.ExecuteSql(sSql2)
            Else
                db.ExecuteSql(sCmd2)
            End If
            ' The method returns True both when a row was inserted and when there was nothing to
            ' total. It never returns False, because every failure is raised as an exception
            ' instead.
            bRtn = True
        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07033公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike, which frees the connection's
            ' reader even when the insert throws.
            If ds2 IsNot Nothing Then
                ds2.Dispose()
            End If
        End Try
        Return bRtn
    End Function

End Class
