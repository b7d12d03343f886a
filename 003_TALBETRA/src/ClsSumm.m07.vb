' Totals one year's JISY082 figures for one prefecture into a single summary row of JISY082公 whose
' HCD is 999. The shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv are read, and gchkkey
' is written, so callers must set those globals before calling J07015公集1. Each SQL statement is
' built as concatenated text. The aggregate select runs first, and its one row feeds local
' Decimals that fill the insert. Some columns are copied as summed, and others are derived in code
' as remainders, estimate subtotals, grand totals and a ratio.
Partial Public Class ClsSumm


    ''' <summary>
    ''' Rebuilds one summary row in JISY082公 for the year and prefecture. It sums JISY082 over
    ''' insurers 1 to 299 whose 報告マスタ J_ADD is 1, deletes the old row, and inserts the totals with
    ''' remainders, estimate totals and a ratio. It returns True whenever it returns at all, because
    ''' every exception is rethrown.
    ''' </summary>
    Public Function J07015公集1() As Boolean

        ' RSS starts as Nothing so the Finally block can tell whether a reader was ever returned
        ' before it disposes of it.
        Dim RSS As Odbc.OdbcDataReader = Nothing
        ' RtnBln stays False until every statement on either branch has run. The catch always
        ' throws, so a False value is never actually returned.
        Dim RtnBln As Boolean = False

        ' The key has 17 characters: a four-character year, six zeros, a two-digit prefecture, a
        ' three-digit insurer number and a two-digit division. For prefecture 7, insurer 5 and
        ' division 1 it ends in 00000007 005 01 (shown spaced). It is written to the shared field
        ' before any query runs, so it changes even when the select throws or nothing is inserted.
        ' It uses the current gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, while the HCD column is given the literal 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim SQL_ins As String
        Dim SQL_del As String
        Dim SQL_sel As String

        ' The delete matches on nendo, tcd and hcd but not on div, so every division's row for
        ' that key goes. The insert always writes hcd 999, the hcd matched here, so a rerun
        ' replaces its own earlier row.
        SQL_del = "delete from JISY082公"
        ' The prefecture goes in through a plain ToString with no padding, so 7 is written as the
        ' number literal 7. In gchkkey the same value is padded to 07.
        SQL_del = SQL_del &
            " where nendo = '" & gﾈﾝﾄﾞ & "'" &
            " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
            " and hcd = " & 999 & ";"

        ' The select returns NENDO and TCD plus one SUM for each source column. Each SUM is
        ' aliased with the tb1_ prefix, and the reader is later indexed by that alias, so a
        ' renamed alias must also be renamed where it is read.
        SQL_sel = "select "

        SQL_sel &= " NENDO as tb1_NENDO "
        SQL_sel &= ",TCD   as tb1_TCD "

        ' J0013, J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173 are not summed
        ' here. The insert fills those columns with remainders computed from the other sums in the
        ' same group.
        SQL_sel &= ",sum(J0011) as tb1_J0011"
        SQL_sel &= ",sum(J0012) as tb1_J0012"
        SQL_sel &= ",sum(J0015) as tb1_J0015"
        SQL_sel &= ",sum(J0016) as tb1_J0016"
        SQL_sel &= ",sum(J0017) as tb1_J0017"
        SQL_sel &= ",sum(J0018) as tb1_J0018"
        SQL_sel &= ",sum(J0019) as tb1_J0019"
        SQL_sel &= ",sum(J0021) as tb1_J0021"
        SQL_sel &= ",sum(J0022) as tb1_J0022"
        SQL_sel &= ",sum(J0023) as tb1_J0023"
        SQL_sel &= ",sum(J0025) as tb1_J0025"
        SQL_sel &= ",sum(J0026) as tb1_J0026"
        SQL_sel &= ",sum(J0027) as tb1_J0027"
        SQL_sel &= ",sum(J0028) as tb1_J0028"
        SQL_sel &= ",sum(J0029) as tb1_J0029"
        SQL_sel &= ",sum(J0031) as tb1_J0031"
        SQL_sel &= ",sum(J0032) as tb1_J0032"
        SQL_sel &= ",sum(J0035) as tb1_J0035"
        SQL_sel &= ",sum(J0036) as tb1_J0036"
        SQL_sel &= ",sum(J0037) as tb1_J0037"
        SQL_sel &= ",sum(J0038) as tb1_J0038"
        SQL_sel &= ",sum(J0039) as tb1_J0039"
        SQL_sel &= ",sum(J0041) as tb1_J0041"
        SQL_sel &= ",sum(J0042) as tb1_J0042"
        SQL_sel &= ",sum(J0043) as tb1_J0043"
        SQL_sel &= ",sum(J0045) as tb1_J0045"
        SQL_sel &= ",sum(J0046) as tb1_J0046"
        SQL_sel &= ",sum(J0047) as tb1_J0047"
        SQL_sel &= ",sum(J0048) as tb1_J0048"
        SQL_sel &= ",sum(J0049) as tb1_J0049"
        SQL_sel &= ",sum(J0051) as tb1_J0051"
        SQL_sel &= ",sum(J0052) as tb1_J0052"
        SQL_sel &= ",sum(J0055) as tb1_J0055"
        SQL_sel &= ",sum(J0056) as tb1_J0056"
        SQL_sel &= ",sum(J0057) as tb1_J0057"
        SQL_sel &= ",sum(J0058) as tb1_J0058"
        SQL_sel &= ",sum(J0059) as tb1_J0059"
        SQL_sel &= ",sum(J0071) as tb1_J0071"
        SQL_sel &= ",sum(J0072) as tb1_J0072"
        SQL_sel &= ",sum(J0075) as tb1_J0075"
        SQL_sel &= ",sum(J0076) as tb1_J0076"
        SQL_sel &= ",sum(J0078) as tb1_J0078"
        SQL_sel &= ",sum(J0079) as tb1_J0079"
        SQL_sel &= ",sum(J0081) as tb1_J0081"
        SQL_sel &= ",sum(J0082) as tb1_J0082"
        SQL_sel &= ",sum(J0083) as tb1_J0083"
        SQL_sel &= ",sum(J0085) as tb1_J0085"
        SQL_sel &= ",sum(J0086) as tb1_J0086"
        SQL_sel &= ",sum(J0088) as tb1_J0088"
        SQL_sel &= ",sum(J0089) as tb1_J0089"
        SQL_sel &= ",sum(J0091) as tb1_J0091"
        SQL_sel &= ",sum(J0092) as tb1_J0092"
        SQL_sel &= ",sum(J0095) as tb1_J0095"
        SQL_sel &= ",sum(J0096) as tb1_J0096"
        SQL_sel &= ",sum(J0098) as tb1_J0098"
        SQL_sel &= ",sum(J0099) as tb1_J0099"
        SQL_sel &= ",sum(J0101) as tb1_J0101"
        SQL_sel &= ",sum(J0102) as tb1_J0102"
        SQL_sel &= ",sum(J0103) as tb1_J0103"
        SQL_sel &= ",sum(J0105) as tb1_J0105"
        SQL_sel &= ",sum(J0106) as tb1_J0106"
        SQL_sel &= ",sum(J0108) as tb1_J0108"
        SQL_sel &= ",sum(J0109) as tb1_J0109"
        SQL_sel &= ",sum(J0111) as tb1_J0111"
        SQL_sel &= ",sum(J0112) as tb1_J0112"
        SQL_sel &= ",sum(J0115) as tb1_J0115"
        SQL_sel &= ",sum(J0116) as tb1_J0116"
        SQL_sel &= ",sum(J0118) as tb1_J0118"
        SQL_sel &= ",sum(J0119) as tb1_J0119"
        SQL_sel &= ",sum(J0131) as tb1_J0131"
        SQL_sel &= ",sum(J0132) as tb1_J0132"
        SQL_sel &= ",sum(J0135) as tb1_J0135"
        SQL_sel &= ",sum(J0136) as tb1_J0136"
        SQL_sel &= ",sum(J0137) as tb1_J0137"
        SQL_sel &= ",sum(J0138) as tb1_J0138"
        SQL_sel &= ",sum(J0139) as tb1_J0139"
        SQL_sel &= ",sum(J0141) as tb1_J0141"
        SQL_sel &= ",sum(J0142) as tb1_J0142"
        SQL_sel &= ",sum(J0145) as tb1_J0145"
        SQL_sel &= ",sum(J0146) as tb1_J0146"
        SQL_sel &= ",sum(J0147) as tb1_J0147"
        SQL_sel &= ",sum(J0148) as tb1_J0148"
        SQL_sel &= ",sum(J0149) as tb1_J0149"
        SQL_sel &= ",sum(J0161) as tb1_J0161"
        SQL_sel &= ",sum(J0162) as tb1_J0162"
        SQL_sel &= ",sum(J0165) as tb1_J0165"
        SQL_sel &= ",sum(J0166) as tb1_J0166"
        SQL_sel &= ",sum(J0167) as tb1_J0167"
        SQL_sel &= ",sum(J0168) as tb1_J0168"
        SQL_sel &= ",sum(J0169) as tb1_J0169"
        SQL_sel &= ",sum(J0171) as tb1_J0171"
        SQL_sel &= ",sum(J0172) as tb1_J0172"
        SQL_sel &= ",sum(J0175) as tb1_J0175"
        SQL_sel &= ",sum(J0176) as tb1_J0176"
        SQL_sel &= ",sum(J0177) as tb1_J0177"
        SQL_sel &= ",sum(J0178) as tb1_J0178"
        SQL_sel &= ",sum(J0179) as tb1_J0179"

        ' The literal 001 is numeric, so the range is HCD 1 through 299 inclusive. The correlated
        ' subquery yields NULL when 報告マスタ has no row for that TCD and HCD, and a NULL comparison
        ' is not true, so that insurer is left out. More than one master row for a pair makes the
        ' scalar subquery fail. Both grouping columns are fixed by the filter, so at most one row
        ' comes back.
        SQL_sel &= " from JISY082 as tb1"
        SQL_sel &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " &
             " and  tb1.TCD =  " + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString + " " &
             " and  tb1.HCD between 001 and 299 " &
             " and   " &
                 "(select J_ADD from 報告マスタ where " &
                 " TCD = tb1.TCD " &
                 " and  HCD = tb1.HCD)" &
             "  = 1" &
             " group by nendo, tcd;"

        Try

            ' The delete runs after the sums have been read, just before the insert. When no
            ' insurer qualifies, the method returns True with the old row gone and nothing
            ' inserted. If reading the sums throws, the old row stays.

            RSS = db.ExecuteSql2(SQL_sel)

            ' A grouped aggregate over no qualifying rows produces no group, so HasRows is False
            ' exactly when no insurer passed the filter. The single Read is enough because the
            ' grouping yields at most one row.
            If RSS.HasRows Then
                RSS.Read()

                '共通項目
                Dim ｷｿｿ As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                'J07集計用変数
                Dim J0011 As Decimal
                Dim J0012 As Decimal
                Dim J0015 As Decimal
                Dim J0016 As Decimal
                Dim J0017 As Decimal
                Dim J0018 As Decimal
                Dim J0019 As Decimal
                Dim J0021 As Decimal
                Dim J0022 As Decimal
                Dim J0023 As Decimal
                Dim J0025 As Decimal
                Dim J0026 As Decimal
                Dim J0027 As Decimal
                Dim J0028 As Decimal
                Dim J0029 As Decimal
                Dim J0031 As Decimal
                Dim J0032 As Decimal
                Dim J0035 As Decimal
                Dim J0036 As Decimal
                Dim J0037 As Decimal
                Dim J0038 As Decimal
                Dim J0039 As Decimal
                Dim J0041 As Decimal
                Dim J0042 As Decimal
                Dim J0043 As Decimal
                Dim J0045 As Decimal
                Dim J0046 As Decimal
                Dim J0047 As Decimal
                Dim J0048 As Decimal
                Dim J0049 As Decimal
                Dim J0051 As Decimal
                Dim J0052 As Decimal
                Dim J0055 As Decimal
                Dim J0056 As Decimal
                Dim J0057 As Decimal
                Dim J0058 As Decimal
                Dim J0059 As Decimal
                Dim J0071 As Decimal
                Dim J0072 As Decimal
                Dim J0075 As Decimal
                Dim J0076 As Decimal
                Dim J0078 As Decimal
                Dim J0079 As Decimal
                Dim J0081 As Decimal
                Dim J0082 As Decimal
                Dim J0083 As Decimal
                Dim J0085 As Decimal
                Dim J0086 As Decimal
                Dim J0088 As Decimal
                Dim J0089 As Decimal
                Dim J0091 As Decimal
                Dim J0092 As Decimal
                Dim J0095 As Decimal
                Dim J0096 As Decimal
                Dim J0098 As Decimal
                Dim J0099 As Decimal
                Dim J0101 As Decimal
                Dim J0102 As Decimal
                Dim J0103 As Decimal
                Dim J0105 As Decimal
                Dim J0106 As Decimal
                Dim J0108 As Decimal
                Dim J0109 As Decimal
                Dim J0111 As Decimal
                Dim J0112 As Decimal
                Dim J0115 As Decimal
                Dim J0116 As Decimal
                Dim J0118 As Decimal
                Dim J0119 As Decimal
                Dim J0131 As Decimal
                Dim J0132 As Decimal
                Dim J0135 As Decimal
                Dim J0136 As Decimal
                Dim J0137 As Decimal
                Dim J0138 As Decimal
                Dim J0139 As Decimal
                Dim J0141 As Decimal
                Dim J0142 As Decimal
                Dim J0145 As Decimal
                Dim J0146 As Decimal
                Dim J0147 As Decimal
                Dim J0148 As Decimal
                Dim J0149 As Decimal
                Dim J0161 As Decimal
                Dim J0162 As Decimal
                Dim J0165 As Decimal
                Dim J0166 As Decimal
                Dim J0167 As Decimal
                Dim J0168 As Decimal
                Dim J0169 As Decimal
                Dim J0171 As Decimal
                Dim J0172 As Decimal
                Dim J0175 As Decimal
                Dim J0176 As Decimal
                Dim J0177 As Decimal
                Dim J0178 As Decimal
                Dim J0179 As Decimal

                ' The reader returns Object, and each value is converted implicitly to Decimal. A
                ' SUM over values that are all NULL comes back as DBNull, which cannot convert.
                ' The assignment then throws, and the catch rethrows with the method name
                ' prefixed.
                J0011 = RSS("tb1_J0011")
                J0012 = RSS("tb1_J0012")
                J0015 = RSS("tb1_J0015")
                J0016 = RSS("tb1_J0016")
                J0017 = RSS("tb1_J0017")
                J0018 = RSS("tb1_J0018")
                J0019 = RSS("tb1_J0019")
                J0021 = RSS("tb1_J0021")
                J0022 = RSS("tb1_J0022")
                J0023 = RSS("tb1_J0023")
                J0025 = RSS("tb1_J0025")
                J0026 = RSS("tb1_J0026")
                J0027 = RSS("tb1_J0027")
                J0028 = RSS("tb1_J0028")
                J0029 = RSS("tb1_J0029")
                J0031 = RSS("tb1_J0031")
                J0032 = RSS("tb1_J0032")
                J0035 = RSS("tb1_J0035")
                J0036 = RSS("tb1_J0036")
                J0037 = RSS("tb1_J0037")
                J0038 = RSS("tb1_J0038")
                J0039 = RSS("tb1_J0039")
                J0041 = RSS("tb1_J0041")
                J0042 = RSS("tb1_J0042")
                J0043 = RSS("tb1_J0043")
                J0045 = RSS("tb1_J0045")
                J0046 = RSS("tb1_J0046")
                J0047 = RSS("tb1_J0047")
                J0048 = RSS("tb1_J0048")
                J0049 = RSS("tb1_J0049")
                J0051 = RSS("tb1_J0051")
                J0052 = RSS("tb1_J0052")
                J0055 = RSS("tb1_J0055")
                J0056 = RSS("tb1_J0056")
                J0057 = RSS("tb1_J0057")
                J0058 = RSS("tb1_J0058")
                J0059 = RSS("tb1_J0059")
                J0071 = RSS("tb1_J0071")
                J0072 = RSS("tb1_J0072")
                J0075 = RSS("tb1_J0075")
                J0076 = RSS("tb1_J0076")
                J0078 = RSS("tb1_J0078")
                J0079 = RSS("tb1_J0079")
                J0081 = RSS("tb1_J0081")
                J0082 = RSS("tb1_J0082")
                J0083 = RSS("tb1_J0083")
                J0085 = RSS("tb1_J0085")
                J0086 = RSS("tb1_J0086")
                J0088 = RSS("tb1_J0088")
                J0089 = RSS("tb1_J0089")
                J0091 = RSS("tb1_J0091")
                J0092 = RSS("tb1_J0092")
                J0095 = RSS("tb1_J0095")
                J0096 = RSS("tb1_J0096")
                J0098 = RSS("tb1_J0098")
                J0099 = RSS("tb1_J0099")
                J0101 = RSS("tb1_J0101")
                J0102 = RSS("tb1_J0102")
                J0103 = RSS("tb1_J0103")
                J0105 = RSS("tb1_J0105")
                J0106 = RSS("tb1_J0106")
                J0108 = RSS("tb1_J0108")
                J0109 = RSS("tb1_J0109")
                J0111 = RSS("tb1_J0111")
                J0112 = RSS("tb1_J0112")
                J0115 = RSS("tb1_J0115")
                J0116 = RSS("tb1_J0116")
                J0118 = RSS("tb1_J0118")
                J0119 = RSS("tb1_J0119")
                J0131 = RSS("tb1_J0131")
                J0132 = RSS("tb1_J0132")
                J0135 = RSS("tb1_J0135")
                J0136 = RSS("tb1_J0136")
                J0137 = RSS("tb1_J0137")
                J0138 = RSS("tb1_J0138")
                J0139 = RSS("tb1_J0139")
                J0141 = RSS("tb1_J0141")
                J0142 = RSS("tb1_J0142")
                J0145 = RSS("tb1_J0145")
                J0146 = RSS("tb1_J0146")
                J0147 = RSS("tb1_J0147")
                J0148 = RSS("tb1_J0148")
                J0149 = RSS("tb1_J0149")
                J0161 = RSS("tb1_J0161")
                J0162 = RSS("tb1_J0162")
                J0165 = RSS("tb1_J0165")
                J0166 = RSS("tb1_J0166")
                J0167 = RSS("tb1_J0167")
                J0168 = RSS("tb1_J0168")
                J0169 = RSS("tb1_J0169")
                J0171 = RSS("tb1_J0171")
                J0172 = RSS("tb1_J0172")
                J0175 = RSS("tb1_J0175")
                J0176 = RSS("tb1_J0176")
                J0177 = RSS("tb1_J0177")
                J0178 = RSS("tb1_J0178")
                J0179 = RSS("tb1_J0179")

                ' J0194見込み adds the x8 column of groups 001 to 005, and J0195見込み adds the x9
                ' column of the same groups. For example, x8 values of 1, 2, 3, 4 and 5 give 15.
                ' The names do not match their target columns: these two values fill J0061 and
                ' J0062.
                Dim J0194見込み As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                Dim J0195見込み As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                ' The same x8 and x9 pattern is applied over groups 007 to 011. The results fill
                ' J0121 and J0122.
                Dim J0200見込み As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J0201見込み As Decimal = J0079 + J0089 + J0099 + J0109 + J0119

                ' Only groups 013 and 014 feed this pair, which fills J0151 and J0152.
                Dim J0203見込み As Decimal = J0138 + J0148
                Dim J0204見込み As Decimal = J0139 + J0149

                ' Only groups 016 and 017 feed this pair, which fills J0181 and J0182.
                Dim J0211見込み As Decimal = J0168 + J0178
                Dim J0212見込み As Decimal = J0169 + J0179

                ' The grand totals add the four subtotals for x8 and for x9, and they fill J0191
                ' and J0192. With x8 subtotals of 15, 10, 4 and 6, J0213見込み is 35.
                Dim J0213見込み As Decimal = J0194見込み + J0200見込み + J0203見込み + J0211見込み
                Dim J0214見込み As Decimal = J0195見込み + J0201見込み + J0204見込み + J0212見込み


                ' Columns are matched to values by position only. Adding, removing or reordering a
                ' column needs the same change at the same place in the values list, or values
                ' shift into the wrong columns.
                SQL_ins = "insert into JISY082公("
                SQL_ins &= "  NENDO"
                SQL_ins &= " ,TUKI"
                SQL_ins &= " ,TCD"
                SQL_ins &= " ,HCD"
                SQL_ins &= " ,DIV"
                SQL_ins &= " ,CHKKEY"
                SQL_ins &= " ,J0001"
                SQL_ins &= " ,J0011"
                SQL_ins &= " ,J0012"
                SQL_ins &= " ,J0013"
                SQL_ins &= " ,J0015"
                SQL_ins &= " ,J0016"
                SQL_ins &= " ,J0017"
                SQL_ins &= " ,J0018"
                SQL_ins &= " ,J0019"
                SQL_ins &= " ,J0021"
                SQL_ins &= " ,J0022"
                SQL_ins &= " ,J0023"
                SQL_ins &= " ,J0025"
                SQL_ins &= " ,J0026"
                SQL_ins &= " ,J0027"
                SQL_ins &= " ,J0028"
                SQL_ins &= " ,J0029"
                SQL_ins &= " ,J0031"
                SQL_ins &= " ,J0032"
                SQL_ins &= " ,J0033"
                SQL_ins &= " ,J0035"
                SQL_ins &= " ,J0036"
                SQL_ins &= " ,J0037"
                SQL_ins &= " ,J0038"
                SQL_ins &= " ,J0039"
                SQL_ins &= " ,J0041"
                SQL_ins &= " ,J0042"
                SQL_ins &= " ,J0043"
                SQL_ins &= " ,J0045"
                SQL_ins &= " ,J0046"
                SQL_ins &= " ,J0047"
                SQL_ins &= " ,J0048"
                SQL_ins &= " ,J0049"
                SQL_ins &= " ,J0051"
                SQL_ins &= " ,J0052"
                SQL_ins &= " ,J0053"
                SQL_ins &= " ,J0055"
                SQL_ins &= " ,J0056"
                SQL_ins &= " ,J0057"
                SQL_ins &= " ,J0058"
                SQL_ins &= " ,J0059"
                SQL_ins &= " ,J0061"
                SQL_ins &= " ,J0062"
                SQL_ins &= " ,J0071"
                SQL_ins &= " ,J0072"
                SQL_ins &= " ,J0073"
                SQL_ins &= " ,J0075"
                SQL_ins &= " ,J0076"
                SQL_ins &= " ,J0078"
                SQL_ins &= " ,J0079"
                SQL_ins &= " ,J0081"
                SQL_ins &= " ,J0082"
                SQL_ins &= " ,J0083"
                SQL_ins &= " ,J0085"
                SQL_ins &= " ,J0086"
                SQL_ins &= " ,J0088"
                SQL_ins &= " ,J0089"
                SQL_ins &= " ,J0091"
                SQL_ins &= " ,J0092"
                SQL_ins &= " ,J0093"
                SQL_ins &= " ,J0095"
                SQL_ins &= " ,J0096"
                SQL_ins &= " ,J0098"
                SQL_ins &= " ,J0099"
                SQL_ins &= " ,J0101"
                SQL_ins &= " ,J0102"
                SQL_ins &= " ,J0103"
                SQL_ins &= " ,J0105"
                SQL_ins &= " ,J0106"
                SQL_ins &= " ,J0108"
                SQL_ins &= " ,J0109"
                SQL_ins &= " ,J0111"
                SQL_ins &= " ,J0112"
                SQL_ins &= " ,J0113"
                SQL_ins &= " ,J0115"
                SQL_ins &= " ,J0116"
                SQL_ins &= " ,J0118"
                SQL_ins &= " ,J0119"
                SQL_ins &= " ,J0121"
                SQL_ins &= " ,J0122"
                SQL_ins &= " ,J0131"
                SQL_ins &= " ,J0132"
                SQL_ins &= " ,J0133"
                SQL_ins &= " ,J0135"
                SQL_ins &= " ,J0136"
                SQL_ins &= " ,J0137"
                SQL_ins &= " ,J0138"
                SQL_ins &= " ,J0139"
                SQL_ins &= " ,J0141"
                SQL_ins &= " ,J0142"
                SQL_ins &= " ,J0143"
                SQL_ins &= " ,J0145"
                SQL_ins &= " ,J0146"
                SQL_ins &= " ,J0147"
                SQL_ins &= " ,J0148"
                SQL_ins &= " ,J0149"
                SQL_ins &= " ,J0151"
                SQL_ins &= " ,J0152"
                SQL_ins &= " ,J0161"
                SQL_ins &= " ,J0162"
                SQL_ins &= " ,J0163"
                SQL_ins &= " ,J0165"
                SQL_ins &= " ,J0166"
                SQL_ins &= " ,J0167"
                SQL_ins &= " ,J0168"
                SQL_ins &= " ,J0169"
                SQL_ins &= " ,J0171"
                SQL_ins &= " ,J0172"
                SQL_ins &= " ,J0173"
                SQL_ins &= " ,J0175"
                SQL_ins &= " ,J0176"
                SQL_ins &= " ,J0177"
                SQL_ins &= " ,J0178"
                SQL_ins &= " ,J0179"
                SQL_ins &= " ,J0181"
                SQL_ins &= " ,J0182"
                SQL_ins &= " ,J0191"
                SQL_ins &= " ,J0192"
                SQL_ins &= " ,J0193"
                SQL_ins &= " ,SEL"
                SQL_ins &= " ,CDATE"
                SQL_ins &= ")"
                SQL_ins &= " values("

                ' NENDO is quoted as text and TCD goes in unquoted, both taken from the aggregate
                ' row. TUKI is written as NULL.
                SQL_ins &= " '" & RSS("tb1_NENDO") & "'"
                SQL_ins &= ",null"
                SQL_ins &= "," & RSS("tb1_TCD")
                ' HCD is always the literal 999, which is the value the delete matches. DIV comes
                ' from gdiv, but the delete does not match on it.
                SQL_ins &= "," & 999
                SQL_ins &= "," & gdiv
                SQL_ins &= ",'" & gchkkey & "'"

                ' The ｷｿｿ value goes into J0001.
                SQL_ins &= "," & ｷｿｿ
                SQL_ins &= "," & J0011
                SQL_ins &= "," & J0012
                ' In Visual Basic, & binds more loosely than -, so the subtraction finishes before
                ' the text is joined. With 100, 30, 20 and 10 the result is ",40". When the
                ' deductions are larger, the result is a negative literal such as ",-5". The same
                ' pattern fills every x3 remainder column.
                SQL_ins &= "," & J0011 - J0012 - J0015 - J0016
                SQL_ins &= "," & J0015
                SQL_ins &= "," & J0016
                SQL_ins &= "," & J0017
                SQL_ins &= "," & J0018
                SQL_ins &= "," & J0019
                SQL_ins &= "," & J0021
                SQL_ins &= "," & J0022
                SQL_ins &= "," & J0023
                SQL_ins &= "," & J0025
                SQL_ins &= "," & J0026
                SQL_ins &= "," & J0027
                SQL_ins &= "," & J0028
                SQL_ins &= "," & J0029
                SQL_ins &= "," & J0031
                SQL_ins &= "," & J0032
                SQL_ins &= "," & J0031 - J0032 - J0035 - J0036
                SQL_ins &= "," & J0035
                SQL_ins &= "," & J0036
                SQL_ins &= "," & J0037
                SQL_ins &= "," & J0038
                SQL_ins &= "," & J0039
                SQL_ins &= "," & J0041
                SQL_ins &= "," & J0042
                SQL_ins &= "," & J0043
                SQL_ins &= "," & J0045
                SQL_ins &= "," & J0046
                SQL_ins &= "," & J0047
                SQL_ins &= "," & J0048
                SQL_ins &= "," & J0049
                SQL_ins &= "," & J0051
                SQL_ins &= "," & J0052
                SQL_ins &= "," & J0051 - J0052 - J0055 - J0056
                SQL_ins &= "," & J0055
                SQL_ins &= "," & J0056
                SQL_ins &= "," & J0057
                SQL_ins &= "," & J0058
                SQL_ins &= "," & J0059
                ' These values fill J0061 and J0062 and are not stored under their own names.
                SQL_ins &= "," & J0194見込み
                SQL_ins &= "," & J0195見込み
                SQL_ins &= "," & J0071
                SQL_ins &= "," & J0072
                SQL_ins &= "," & J0071 - J0072 - J0075 - J0076
                SQL_ins &= "," & J0075
                SQL_ins &= "," & J0076
                SQL_ins &= "," & J0078
                SQL_ins &= "," & J0079
                SQL_ins &= "," & J0081
                SQL_ins &= "," & J0082
                SQL_ins &= "," & J0083
                SQL_ins &= "," & J0085
                SQL_ins &= "," & J0086
                SQL_ins &= "," & J0088
                SQL_ins &= "," & J0089
                SQL_ins &= "," & J0091
                SQL_ins &= "," & J0092
                SQL_ins &= "," & J0091 - J0092 - J0095 - J0096
                SQL_ins &= "," & J0095
                SQL_ins &= "," & J0096
                SQL_ins &= "," & J0098
                SQL_ins &= "," & J0099
                SQL_ins &= "," & J0101
                SQL_ins &= "," & J0102
                SQL_ins &= "," & J0103
                SQL_ins &= "," & J0105
                SQL_ins &= "," & J0106
                SQL_ins &= "," & J0108
                SQL_ins &= "," & J0109
                SQL_ins &= "," & J0111
                SQL_ins &= "," & J0112
                SQL_ins &= "," & J0111 - J0112 - J0115 - J0116
                SQL_ins &= "," & J0115
                SQL_ins &= "," & J0116
                SQL_ins &= "," & J0118
                SQL_ins &= "," & J0119
                ' These values fill J0121 and J0122.
                SQL_ins &= "," & J0200見込み
                SQL_ins &= "," & J0201見込み
                SQL_ins &= "," & J0131
                SQL_ins &= "," & J0132
                SQL_ins &= "," & J0131 - J0132 - J0135 - J0136
                SQL_ins &= "," & J0135
                SQL_ins &= "," & J0136
                SQL_ins &= "," & J0137
                SQL_ins &= "," & J0138
                SQL_ins &= "," & J0139
                SQL_ins &= "," & J0141
                SQL_ins &= "," & J0142
                SQL_ins &= "," & J0141 - J0142 - J0145 - J0146
                SQL_ins &= "," & J0145
                SQL_ins &= "," & J0146
                SQL_ins &= "," & J0147
                SQL_ins &= "," & J0148
                SQL_ins &= "," & J0149
                ' These values fill J0151 and J0152.
                SQL_ins &= "," & J0203見込み
                SQL_ins &= "," & J0204見込み
                SQL_ins &= "," & J0161
                SQL_ins &= "," & J0162
                SQL_ins &= "," & J0161 - J0162 - J0165 - J0166
                SQL_ins &= "," & J0165
                SQL_ins &= "," & J0166
                SQL_ins &= "," & J0167
                SQL_ins &= "," & J0168
                SQL_ins &= "," & J0169
                SQL_ins &= "," & J0171
                SQL_ins &= "," & J0172
                SQL_ins &= "," & J0171 - J0172 - J0175 - J0176
                SQL_ins &= "," & J0175
                SQL_ins &= "," & J0176
                SQL_ins &= "," & J0177
                SQL_ins &= "," & J0178
                SQL_ins &= "," & J0179
                ' The first two values fill J0181 and J0182. The grand totals then fill J0191 and
                ' J0192.
                SQL_ins &= "," & J0211見込み
                SQL_ins &= "," & J0212見込み
                SQL_ins &= "," & J0213見込み
                SQL_ins &= "," & J0214見込み
                ' J0193 receives the x9 grand total divided by the x8 grand total. The guard
                ' writes 0 when the divisor is 0, so no division by zero is attempted. For
                ' example, 3 over 4 gives 0.75, which then passes through cm.Round(…, 8, 0), the
                ' same call used for ｷｿｿ.
                SQL_ins &= "," & If(J0213見込み = 0, 0D, cm.Round(J0214見込み / J0213見込み, 8, 0))
                ' SEL is always written as 0.
                SQL_ins &= "," & 0
                ' CDATE is Now converted to text in the current culture's default date-time format
                ' and wrapped in quotes.
                SQL_ins &= ",'" & Now & "'"
                SQL_ins &= ");"

                ' The delete and the insert run as two separate calls, and this method wraps them
                ' in no transaction. If the insert throws after the delete has succeeded, the
                ' exception is rethrown and the key is left without a row. The reader is still
                ' open here and is closed only in Finally.
                db.ExecuteSql(SQL_del)
                db.ExecuteSql(SQL_ins)
            Else
                db.ExecuteSql(SQL_del)
            End If

            ' This line is reached only when the select, the lookup and every statement on the
            ' chosen branch completed without throwing.
            RtnBln = True

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the method name is prefixed to
            ' its message so callers can tell which summary failed. Failure is reported only
            ' through the exception, never through the return value.
            Throw New Exception("J07015公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path. It is Nothing only when ExecuteSql2 threw
            ' before a reader was assigned.
            If RSS IsNot Nothing Then
                RSS.Dispose()
            End If
        End Try

        ' The value returned is always True, because every failing path leaves through the rethrow
        ' instead of reaching this line.
        Return RtnBln
    End Function
End Class
