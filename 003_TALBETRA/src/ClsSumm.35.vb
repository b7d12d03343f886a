' Builds one summary row per year and prefecture in JISY0814公 by summing detail rows of JISY0814
' and deriving more columns from those sums. J07041公集1 reads the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv to build its key and filters. It runs one aggregate SELECT
' limited to HCD 1 through 299 and to HCDs whose 報告マスタ row has J_ADD = 1, then copies each sum
' into a local Decimal. From those it computes difference columns, subtotals, grand totals and a
' ratio, and writes them under HCD 999 after deleting any existing HCD 999 row for the same year
' and prefecture; it also overwrites the shared gchkkey.
Imports System.Data.Odbc

Partial Public Class ClsSumm

#Region "調査結果（公立）"
    ''' <summary>
    ''' Either returns True or throws, so callers never see False. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv must be set before the call, because the key, the delete, the SELECT
    ''' and the insert are all built from them.
    ''' </summary>
    Function J07041公集1() As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained; if
        ' the SELECT call itself throws, there is nothing to dispose.
        Dim myDR As System.Data.Odbc.OdbcDataReader = Nothing
        ' Stays False until the last step of the Try; because the Catch rethrows, a False value is
        ' never actually returned.
        Dim rtn As Boolean = False

        ' Overwrites the shared gchkkey with a fixed layout: the year formatted with yyyy, six
        ' literal zeros, then prefecture, insurer and gdiv padded by d2, d3 and d2. For example,
        ' prefecture 5, insurer 12 and div 3 give 05, 012 and 03 after the zeros. The d formats
        ' only pad and never truncate, so 123 under d2 stays 123 and the key grows longer. The key
        ' carries gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, while the row written below carries HCD 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim sql As String
        Dim sqlins As String

        'Del Ins する
        Dim sqldel As String = "delete from JISY0814公"
        ' The year is quoted as text, while tcd and hcd go in unquoted, so prefecture 5 produces
        ' tcd = 5. Matching the same year, prefecture and HCD as the insert means a rerun replaces
        ' the summary row instead of adding a second copy.
        sqldel = sqldel & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & ";"

        '組替元テーブルのSELECT
        sql = "select "
        ' NENDO and TCD come back with the sums so the insert can take them from the result row.
        ' Both are fixed by the WHERE clause, so the GROUP BY yields at most one row.
        sql = sql & " NENDO as tb1_NENDO "
        sql = sql & ",TCD   as tb1_TCD "
        ' Every sum is read back later by its tb1_ alias. Adding or renaming a sum here needs the
        ' matching myDR lookup, because the reader throws on a name it does not have.
        sql = sql & ",sum(J0011) as tb1_J0011"
        sql = sql & ",sum(J0012) as tb1_J0012"
        ' The derived columns J0013, J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and
        ' J0173, plus the subtotal, total and ratio columns, are not summed; they are computed in
        ' code before the insert. J0023, J0043, J0083 and J0103 are summed directly instead.
        sql = sql & ",sum(J0015) as tb1_J0015"
        sql = sql & ",sum(J0016) as tb1_J0016"
        sql = sql & ",sum(J0017) as tb1_J0017"
        sql = sql & ",sum(J0018) as tb1_J0018"
        sql = sql & ",sum(J0019) as tb1_J0019"
        sql = sql & ",sum(J0021) as tb1_J0021"
        sql = sql & ",sum(J0022) as tb1_J0022"
        sql = sql & ",sum(J0023) as tb1_J0023"
        sql = sql & ",sum(J0025) as tb1_J0025"
        sql = sql & ",sum(J0026) as tb1_J0026"
        sql = sql & ",sum(J0027) as tb1_J0027"
        sql = sql & ",sum(J0028) as tb1_J0028"
        sql = sql & ",sum(J0029) as tb1_J0029"
        sql = sql & ",sum(J0031) as tb1_J0031"
        sql = sql & ",sum(J0032) as tb1_J0032"
        sql = sql & ",sum(J0035) as tb1_J0035"
        sql = sql & ",sum(J0036) as tb1_J0036"
        sql = sql & ",sum(J0037) as tb1_J0037"
        sql = sql & ",sum(J0038) as tb1_J0038"
        sql = sql & ",sum(J0039) as tb1_J0039"
        sql = sql & ",sum(J0041) as tb1_J0041"
        sql = sql & ",sum(J0042) as tb1_J0042"
        sql = sql & ",sum(J0043) as tb1_J0043"
        sql = sql & ",sum(J0045) as tb1_J0045"
        sql = sql & ",sum(J0046) as tb1_J0046"
        sql = sql & ",sum(J0047) as tb1_J0047"
        sql = sql & ",sum(J0048) as tb1_J0048"
        sql = sql & ",sum(J0049) as tb1_J0049"
        sql = sql & ",sum(J0051) as tb1_J0051"
        sql = sql & ",sum(J0052) as tb1_J0052"
        sql = sql & ",sum(J0055) as tb1_J0055"
        sql = sql & ",sum(J0056) as tb1_J0056"
        sql = sql & ",sum(J0057) as tb1_J0057"
        sql = sql & ",sum(J0058) as tb1_J0058"
        sql = sql & ",sum(J0059) as tb1_J0059"
        sql = sql & ",sum(J0071) as tb1_J0071"
        sql = sql & ",sum(J0072) as tb1_J0072"
        sql = sql & ",sum(J0075) as tb1_J0075"
        sql = sql & ",sum(J0076) as tb1_J0076"
        sql = sql & ",sum(J0078) as tb1_J0078"
        sql = sql & ",sum(J0079) as tb1_J0079"
        sql = sql & ",sum(J0081) as tb1_J0081"
        sql = sql & ",sum(J0082) as tb1_J0082"
        sql = sql & ",sum(J0083) as tb1_J0083"
        sql = sql & ",sum(J0085) as tb1_J0085"
        sql = sql & ",sum(J0086) as tb1_J0086"
        sql = sql & ",sum(J0088) as tb1_J0088"
        sql = sql & ",sum(J0089) as tb1_J0089"
        sql = sql & ",sum(J0091) as tb1_J0091"
        sql = sql & ",sum(J0092) as tb1_J0092"
        sql = sql & ",sum(J0095) as tb1_J0095"
        sql = sql & ",sum(J0096) as tb1_J0096"
        sql = sql & ",sum(J0098) as tb1_J0098"
        sql = sql & ",sum(J0099) as tb1_J0099"
        sql = sql & ",sum(J0101) as tb1_J0101"
        sql = sql & ",sum(J0102) as tb1_J0102"
        sql = sql & ",sum(J0103) as tb1_J0103"
        sql = sql & ",sum(J0105) as tb1_J0105"
        sql = sql & ",sum(J0106) as tb1_J0106"
        sql = sql & ",sum(J0108) as tb1_J0108"
        sql = sql & ",sum(J0109) as tb1_J0109"
        sql = sql & ",sum(J0111) as tb1_J0111"
        sql = sql & ",sum(J0112) as tb1_J0112"
        sql = sql & ",sum(J0115) as tb1_J0115"
        sql = sql & ",sum(J0116) as tb1_J0116"
        sql = sql & ",sum(J0118) as tb1_J0118"
        sql = sql & ",sum(J0119) as tb1_J0119"
        sql = sql & ",sum(J0131) as tb1_J0131"
        sql = sql & ",sum(J0132) as tb1_J0132"
        sql = sql & ",sum(J0135) as tb1_J0135"
        sql = sql & ",sum(J0136) as tb1_J0136"
        sql = sql & ",sum(J0137) as tb1_J0137"
        sql = sql & ",sum(J0138) as tb1_J0138"
        sql = sql & ",sum(J0139) as tb1_J0139"
        sql = sql & ",sum(J0141) as tb1_J0141"
        sql = sql & ",sum(J0142) as tb1_J0142"
        sql = sql & ",sum(J0145) as tb1_J0145"
        sql = sql & ",sum(J0146) as tb1_J0146"
        sql = sql & ",sum(J0147) as tb1_J0147"
        sql = sql & ",sum(J0148) as tb1_J0148"
        sql = sql & ",sum(J0149) as tb1_J0149"
        sql = sql & ",sum(J0161) as tb1_J0161"
        sql = sql & ",sum(J0162) as tb1_J0162"
        sql = sql & ",sum(J0165) as tb1_J0165"
        sql = sql & ",sum(J0166) as tb1_J0166"
        sql = sql & ",sum(J0167) as tb1_J0167"
        sql = sql & ",sum(J0168) as tb1_J0168"
        sql = sql & ",sum(J0169) as tb1_J0169"
        sql = sql & ",sum(J0171) as tb1_J0171"
        sql = sql & ",sum(J0172) as tb1_J0172"
        sql = sql & ",sum(J0175) as tb1_J0175"
        sql = sql & ",sum(J0176) as tb1_J0176"
        sql = sql & ",sum(J0177) as tb1_J0177"
        sql = sql & ",sum(J0178) as tb1_J0178"
        sql = sql & ",sum(J0179) as tb1_J0179"
        ' The source is the detail table JISY0814 and the target is JISY0814公, so the row written
        ' by this method never feeds back into these sums.
        sql = sql & " from JISY0814 as tb1"
        ' The literal 001 is read as the number 1, so HCD 1 through 299 inclusive are summed. The
        ' correlated subquery keeps a detail row only when the 報告マスタ row with the same TCD and HCD
        ' has J_ADD = 1; with no such master row, the comparison is against NULL and the row is
        ' dropped. A subquery returning more than one row here is an error in standard SQL and
        ' would reach the Catch. If no detail row qualifies, the grouped query returns no rows at
        ' all.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                    "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & _
                    " tb1.HCD between 001 and 299  and " & _
                    "   (select J_ADD from 報告マスタ where " & _
                     " TCD = tb1.TCD " & _
                     " and  HCD = tb1.HCD) " & _
                    " = 1 " & _
                    "group by nendo, tcd;"
        Try
            ' The delete runs after the sums have been read, just before the insert. When no row
            ' qualifies, it still runs, nothing is inserted and the function still returns True.
            ' It removes rows with hcd 999, the HCD the insert writes.

            myDR = db.ExecuteSql2(sql)

            ' HasRows is False exactly when no detail row passed the filters, because GROUP BY
            ' over an empty set yields no group.
            If myDR.HasRows = True Then

                ' One Read is enough because the grouping allows at most one row, and HasRows has
                ' already shown that the row exists, so the return value is not checked.
                myDR.Read()

                Dim J0001 As Decimal
                ' J0001 is the only inserted value that does not come from the detail sums. It
                ' comes from Refer2 with a filter on the same year and 区分コード 09, is passed through
                ' cm.Round with 8 and 0, and is converted to Decimal on assignment.
                J0001 = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' Each sum is converted to Decimal as it is read. SUM over a column whose values
                ' are all NULL returns NULL, which arrives as DBNull and fails this conversion, so
                ' the method throws and the Catch wraps the error.
                Dim KOJ0011 As Decimal = myDR("tb1_J0011")
                Dim KOJ0012 As Decimal = myDR("tb1_J0012")
                Dim KOJ0015 As Decimal = myDR("tb1_J0015")
                Dim KOJ0016 As Decimal = myDR("tb1_J0016")
                Dim KOJ0017 As Decimal = myDR("tb1_J0017")
                Dim KOJ0018 As Decimal = myDR("tb1_J0018")
                Dim KOJ0019 As Decimal = myDR("tb1_J0019")
                Dim KOJ0021 As Decimal = myDR("tb1_J0021")
                Dim KOJ0022 As Decimal = myDR("tb1_J0022")
                Dim KOJ0023 As Decimal = myDR("tb1_J0023")
                Dim KOJ0025 As Decimal = myDR("tb1_J0025")
                Dim KOJ0026 As Decimal = myDR("tb1_J0026")
                Dim KOJ0027 As Decimal = myDR("tb1_J0027")
                Dim KOJ0028 As Decimal = myDR("tb1_J0028")
                Dim KOJ0029 As Decimal = myDR("tb1_J0029")
                Dim KOJ0031 As Decimal = myDR("tb1_J0031")
                Dim KOJ0032 As Decimal = myDR("tb1_J0032")

                Dim KOJ0035 As Decimal = myDR("tb1_J0035")
                Dim KOJ0036 As Decimal = myDR("tb1_J0036")
                Dim KOJ0037 As Decimal = myDR("tb1_J0037")
                Dim KOJ0038 As Decimal = myDR("tb1_J0038")
                Dim KOJ0039 As Decimal = myDR("tb1_J0039")
                Dim KOJ0041 As Decimal = myDR("tb1_J0041")
                Dim KOJ0042 As Decimal = myDR("tb1_J0042")

                Dim KOJ0043 As Decimal = myDR("tb1_J0043")
                Dim KOJ0045 As Decimal = myDR("tb1_J0045")
                Dim KOJ0046 As Decimal = myDR("tb1_J0046")
                Dim KOJ0047 As Decimal = myDR("tb1_J0047")
                Dim KOJ0048 As Decimal = myDR("tb1_J0048")
                Dim KOJ0049 As Decimal = myDR("tb1_J0049")
                Dim KOJ0051 As Decimal = myDR("tb1_J0051")
                Dim KOJ0052 As Decimal = myDR("tb1_J0052")
                Dim KOJ0055 As Decimal = myDR("tb1_J0055")
                Dim KOJ0056 As Decimal = myDR("tb1_J0056")
                Dim KOJ0057 As Decimal = myDR("tb1_J0057")
                Dim KOJ0058 As Decimal = myDR("tb1_J0058")
                Dim KOJ0059 As Decimal = myDR("tb1_J0059")
                Dim KOJ0071 As Decimal = myDR("tb1_J0071")
                Dim KOJ0072 As Decimal = myDR("tb1_J0072")
                Dim KOJ0075 As Decimal = myDR("tb1_J0075")
                Dim KOJ0076 As Decimal = myDR("tb1_J0076")
                Dim KOJ0078 As Decimal = myDR("tb1_J0078")
                Dim KOJ0079 As Decimal = myDR("tb1_J0079")
                Dim KOJ0081 As Decimal = myDR("tb1_J0081")
                Dim KOJ0082 As Decimal = myDR("tb1_J0082")
                Dim KOJ0083 As Decimal = myDR("tb1_J0083")
                Dim KOJ0085 As Decimal = myDR("tb1_J0085")
                Dim KOJ0086 As Decimal = myDR("tb1_J0086")
                Dim KOJ0088 As Decimal = myDR("tb1_J0088")
                Dim KOJ0089 As Decimal = myDR("tb1_J0089")
                Dim KOJ0091 As Decimal = myDR("tb1_J0091")
                Dim KOJ0092 As Decimal = myDR("tb1_J0092")
                Dim KOJ0095 As Decimal = myDR("tb1_J0095")
                Dim KOJ0096 As Decimal = myDR("tb1_J0096")
                Dim KOJ0098 As Decimal = myDR("tb1_J0098")
                Dim KOJ0099 As Decimal = myDR("tb1_J0099")
                Dim KOJ0101 As Decimal = myDR("tb1_J0101")
                Dim KOJ0102 As Decimal = myDR("tb1_J0102")
                Dim KOJ0103 As Decimal = myDR("tb1_J0103")
                Dim KOJ0105 As Decimal = myDR("tb1_J0105")
                Dim KOJ0106 As Decimal = myDR("tb1_J0106")
                Dim KOJ0108 As Decimal = myDR("tb1_J0108")
                Dim KOJ0109 As Decimal = myDR("tb1_J0109")
                Dim KOJ0111 As Decimal = myDR("tb1_J0111")
                Dim KOJ0112 As Decimal = myDR("tb1_J0112")
                Dim KOJ0115 As Decimal = myDR("tb1_J0115")
                Dim KOJ0116 As Decimal = myDR("tb1_J0116")
                Dim KOJ0118 As Decimal = myDR("tb1_J0118")
                Dim KOJ0119 As Decimal = myDR("tb1_J0119")

                ' The sums from 131 to 179 feed the two-term subtotals J0151, J0152, J0181 and
                ' J0182 further down, not the five-term groups.
                Dim KOJ0131 As Decimal = myDR("tb1_J0131")
                Dim KOJ0132 As Decimal = myDR("tb1_J0132")
                Dim KOJ0135 As Decimal = myDR("tb1_J0135")
                Dim KOJ0136 As Decimal = myDR("tb1_J0136")
                Dim KOJ0137 As Decimal = myDR("tb1_J0137")
                Dim KOJ0138 As Decimal = myDR("tb1_J0138")
                Dim KOJ0139 As Decimal = myDR("tb1_J0139")
                Dim KOJ0141 As Decimal = myDR("tb1_J0141")
                Dim KOJ0142 As Decimal = myDR("tb1_J0142")
                Dim KOJ0145 As Decimal = myDR("tb1_J0145")
                Dim KOJ0146 As Decimal = myDR("tb1_J0146")
                Dim KOJ0147 As Decimal = myDR("tb1_J0147")
                Dim KOJ0148 As Decimal = myDR("tb1_J0148")
                Dim KOJ0149 As Decimal = myDR("tb1_J0149")
                Dim KOJ0161 As Decimal = myDR("tb1_J0161")
                Dim KOJ0162 As Decimal = myDR("tb1_J0162")
                Dim KOJ0165 As Decimal = myDR("tb1_J0165")
                Dim KOJ0166 As Decimal = myDR("tb1_J0166")
                Dim KOJ0167 As Decimal = myDR("tb1_J0167")
                Dim KOJ0168 As Decimal = myDR("tb1_J0168")
                Dim KOJ0169 As Decimal = myDR("tb1_J0169")
                Dim KOJ0171 As Decimal = myDR("tb1_J0171")
                Dim KOJ0172 As Decimal = myDR("tb1_J0172")
                Dim KOJ0175 As Decimal = myDR("tb1_J0175")
                Dim KOJ0176 As Decimal = myDR("tb1_J0176")
                Dim KOJ0177 As Decimal = myDR("tb1_J0177")
                Dim KOJ0178 As Decimal = myDR("tb1_J0178")
                Dim KOJ0179 As Decimal = myDR("tb1_J0179")

                '一般単独費、職員給与費（計）
                Dim KOJ0061 As Decimal = KOJ0018 + KOJ0028 + KOJ0038 + KOJ0048 + KOJ0058
                ' KOJ0062 mirrors KOJ0061 using the 9 columns of the blocks 11 to 51: for example,
                ' 19 = 5, 29 = 10, 39 = 0, 49 = 15 and 59 = 20 give 50.
                Dim KOJ0062 As Decimal = KOJ0019 + KOJ0029 + KOJ0039 + KOJ0049 + KOJ0059
                ' KOJ0121 and KOJ0122 repeat the same 8-column and 9-column pattern for the five
                ' blocks starting at 71 through 111.
                Dim KOJ0121 As Decimal = KOJ0078 + KOJ0088 + KOJ0098 + KOJ0108 + KOJ0118
                Dim KOJ0122 As Decimal = KOJ0079 + KOJ0089 + KOJ0099 + KOJ0109 + KOJ0119
                ' The 131/141 and 161/171 groups have only two blocks each, so their subtotals add
                ' two terms.
                Dim KOJ0151 As Decimal = KOJ0138 + KOJ0148
                Dim KOJ0152 As Decimal = KOJ0139 + KOJ0149
                Dim KOJ0181 As Decimal = KOJ0168 + KOJ0178
                Dim KOJ0182 As Decimal = KOJ0169 + KOJ0179
                ' Grand totals add the four subtotals: for example, KOJ0061 = 50, KOJ0121 = 30,
                ' KOJ0151 = 15 and KOJ0181 = 5 give KOJ0191 = 100. Every term must be declared
                ' above this line.
                Dim KOJ0191 As Decimal = KOJ0061 + KOJ0121 + KOJ0151 + KOJ0181
                Dim KOJ0192 As Decimal = KOJ0062 + KOJ0122 + KOJ0152 + KOJ0182

                ' The column list and the value list below are positional. Each column here must
                ' line up with one appended value, in the same order, or values land in the wrong
                ' columns or the counts no longer match.
                sqlins = "insert into JISY0814公("
                sqlins = sqlins & "  NENDO"
                sqlins = sqlins & " ,TUKI"
                sqlins = sqlins & " ,TCD"
                sqlins = sqlins & " ,HCD"
                sqlins = sqlins & " ,DIV"
                sqlins = sqlins & " ,CHKKEY"
                sqlins = sqlins & " ,J0001"
                sqlins = sqlins & " ,J0011"
                sqlins = sqlins & " ,J0012"
                sqlins = sqlins & " ,J0013"
                sqlins = sqlins & " ,J0015"
                sqlins = sqlins & " ,J0016"
                sqlins = sqlins & " ,J0017"
                sqlins = sqlins & " ,J0018"
                sqlins = sqlins & " ,J0019"
                sqlins = sqlins & " ,J0021"
                sqlins = sqlins & " ,J0022"
                sqlins = sqlins & " ,J0023"
                sqlins = sqlins & " ,J0025"
                sqlins = sqlins & " ,J0026"
                sqlins = sqlins & " ,J0027"
                sqlins = sqlins & " ,J0028"
                sqlins = sqlins & " ,J0029"
                sqlins = sqlins & " ,J0031"
                sqlins = sqlins & " ,J0032"
                sqlins = sqlins & " ,J0033"
                sqlins = sqlins & " ,J0035"
                sqlins = sqlins & " ,J0036"
                sqlins = sqlins & " ,J0037"
                sqlins = sqlins & " ,J0038"
                sqlins = sqlins & " ,J0039"
                sqlins = sqlins & " ,J0041"
                sqlins = sqlins & " ,J0042"
                sqlins = sqlins & " ,J0043"
                sqlins = sqlins & " ,J0045"
                sqlins = sqlins & " ,J0046"
                sqlins = sqlins & " ,J0047"
                sqlins = sqlins & " ,J0048"
                sqlins = sqlins & " ,J0049"
                sqlins = sqlins & " ,J0051"
                sqlins = sqlins & " ,J0052"
                sqlins = sqlins & " ,J0053"
                sqlins = sqlins & " ,J0055"
                sqlins = sqlins & " ,J0056"
                sqlins = sqlins & " ,J0057"
                sqlins = sqlins & " ,J0058"
                sqlins = sqlins & " ,J0059"
                sqlins = sqlins & " ,J0061"
                sqlins = sqlins & " ,J0062"
                sqlins = sqlins & " ,J0063"
                sqlins = sqlins & " ,J0071"
                sqlins = sqlins & " ,J0072"
                sqlins = sqlins & " ,J0073"
                sqlins = sqlins & " ,J0075"
                sqlins = sqlins & " ,J0076"
                sqlins = sqlins & " ,J0078"
                sqlins = sqlins & " ,J0079"
                sqlins = sqlins & " ,J0081"
                sqlins = sqlins & " ,J0082"
                sqlins = sqlins & " ,J0083"
                sqlins = sqlins & " ,J0085"
                sqlins = sqlins & " ,J0086"
                sqlins = sqlins & " ,J0088"
                sqlins = sqlins & " ,J0089"
                sqlins = sqlins & " ,J0091"
                sqlins = sqlins & " ,J0092"
                sqlins = sqlins & " ,J0093"
                sqlins = sqlins & " ,J0095"
                sqlins = sqlins & " ,J0096"
                sqlins = sqlins & " ,J0098"
                sqlins = sqlins & " ,J0099"
                sqlins = sqlins & " ,J0101"
                sqlins = sqlins & " ,J0102"
                sqlins = sqlins & " ,J0103"
                sqlins = sqlins & " ,J0105"
                sqlins = sqlins & " ,J0106"
                sqlins = sqlins & " ,J0108"
                sqlins = sqlins & " ,J0109"
                sqlins = sqlins & " ,J0111"
                sqlins = sqlins & " ,J0112"
                sqlins = sqlins & " ,J0113"
                sqlins = sqlins & " ,J0115"
                sqlins = sqlins & " ,J0116"
                sqlins = sqlins & " ,J0118"
                sqlins = sqlins & " ,J0119"
                sqlins = sqlins & " ,J0121"
                sqlins = sqlins & " ,J0122"
                sqlins = sqlins & " ,J0123"
                sqlins = sqlins & " ,J0131"
                sqlins = sqlins & " ,J0132"
                sqlins = sqlins & " ,J0133"
                sqlins = sqlins & " ,J0135"
                sqlins = sqlins & " ,J0136"
                sqlins = sqlins & " ,J0137"
                sqlins = sqlins & " ,J0138"
                sqlins = sqlins & " ,J0139"
                sqlins = sqlins & " ,J0141"
                sqlins = sqlins & " ,J0142"
                sqlins = sqlins & " ,J0143"
                sqlins = sqlins & " ,J0145"
                sqlins = sqlins & " ,J0146"
                sqlins = sqlins & " ,J0147"
                sqlins = sqlins & " ,J0148"
                sqlins = sqlins & " ,J0149"
                sqlins = sqlins & " ,J0151"
                sqlins = sqlins & " ,J0152"
                sqlins = sqlins & " ,J0161"
                sqlins = sqlins & " ,J0162"
                sqlins = sqlins & " ,J0163"
                sqlins = sqlins & " ,J0165"
                sqlins = sqlins & " ,J0166"
                sqlins = sqlins & " ,J0167"
                sqlins = sqlins & " ,J0168"
                sqlins = sqlins & " ,J0169"
                sqlins = sqlins & " ,J0171"
                sqlins = sqlins & " ,J0172"
                sqlins = sqlins & " ,J0173"
                sqlins = sqlins & " ,J0175"
                sqlins = sqlins & " ,J0176"
                sqlins = sqlins & " ,J0177"
                sqlins = sqlins & " ,J0178"
                sqlins = sqlins & " ,J0179"
                sqlins = sqlins & " ,J0181"
                sqlins = sqlins & " ,J0182"
                sqlins = sqlins & " ,J0191"
                sqlins = sqlins & " ,J0192"
                sqlins = sqlins & " ,J0193"
                sqlins = sqlins & " ,SEL"
                sqlins = sqlins & " ,CDATE"
                sqlins = sqlins & ")"
                sqlins = sqlins & " values("
                ' NENDO and TCD are taken from the result row rather than the shared fields, but
                ' the WHERE clause has already made them equal to the filter values. TUKI is
                ' always written as NULL.
                sqlins = sqlins & " '" & myDR("tb1_NENDO") & "'"
                sqlins = sqlins & ",null"
                sqlins = sqlins & "," & myDR("tb1_TCD")
                ' HCD is the literal 999 that the delete targets, which lies outside the 1 to 299
                ' range summed above.
                sqlins = sqlins & "," & 999
                ' gdiv is written unpadded here, while the check key holds it padded to two
                ' digits.
                sqlins = sqlins & "," & gdiv
                sqlins = sqlins & ",'" & gchkkey & "'"
                sqlins = sqlins & "," & J0001
                sqlins = sqlins & "," & KOJ0011
                sqlins = sqlins & "," & KOJ0012
                ' Each derived 3 column is its block's 1 column minus the 2, 5 and 6 columns.
                ' Because & binds more loosely than -, the arithmetic finishes before the text is
                ' joined: J0011 = 100, J0012 = 30, J0015 = 20 and J0016 = 10 append ,40.
                sqlins = sqlins & "," & KOJ0011 - KOJ0012 - KOJ0015 - KOJ0016
                sqlins = sqlins & "," & KOJ0015

                sqlins = sqlins & "," & KOJ0016
                sqlins = sqlins & "," & KOJ0017
                sqlins = sqlins & "," & KOJ0018
                sqlins = sqlins & "," & KOJ0019

                sqlins = sqlins & "," & KOJ0021
                sqlins = sqlins & "," & KOJ0022
                ' J0023 is written from its own sum, so the 21 block has no subtraction line.
                sqlins = sqlins & "," & KOJ0023
                sqlins = sqlins & "," & KOJ0025
                sqlins = sqlins & "," & KOJ0026
                sqlins = sqlins & "," & KOJ0027
                sqlins = sqlins & "," & KOJ0028
                sqlins = sqlins & "," & KOJ0029
                sqlins = sqlins & "," & KOJ0031
                sqlins = sqlins & "," & KOJ0032

                ' J0033 sits between J0032 and J0035 in the column list, so this derived value
                ' must stay between those two values.
                sqlins = sqlins & "," & KOJ0031 - KOJ0032 - KOJ0035 - KOJ0036
                sqlins = sqlins & "," & KOJ0035
                sqlins = sqlins & "," & KOJ0036
                sqlins = sqlins & "," & KOJ0037
                sqlins = sqlins & "," & KOJ0038
                sqlins = sqlins & "," & KOJ0039
                sqlins = sqlins & "," & KOJ0041
                sqlins = sqlins & "," & KOJ0042

                sqlins = sqlins & "," & KOJ0043
                sqlins = sqlins & "," & KOJ0045
                sqlins = sqlins & "," & KOJ0046
                sqlins = sqlins & "," & KOJ0047
                sqlins = sqlins & "," & KOJ0048
                sqlins = sqlins & "," & KOJ0049
                sqlins = sqlins & "," & KOJ0051
                sqlins = sqlins & "," & KOJ0052
                sqlins = sqlins & "," & KOJ0051 - KOJ0052 - KOJ0055 - KOJ0056
                sqlins = sqlins & "," & KOJ0055
                sqlins = sqlins & "," & KOJ0056
                sqlins = sqlins & "," & KOJ0057
                sqlins = sqlins & "," & KOJ0058
                sqlins = sqlins & "," & KOJ0059
                sqlins = sqlins & "," & KOJ0061 '一般単独費再掲
                sqlins = sqlins & "," & KOJ0062 '職員給与費再掲
                ' J0063 combines the 21 and 41 blocks, each as its 2 column plus its 7 column
                ' minus its 9 column. For example, 22 = 40, 27 = 10, 29 = 5 and 42 = 20, 47 = 0,
                ' 49 = 5 give 45 + 15 = 60.
                sqlins = sqlins & "," & (KOJ0022 + KOJ0027 - KOJ0029) + (KOJ0042 + KOJ0047 - KOJ0049)

                ' The 71 block has no 7 column in either the SUM list or the insert; only columns
                ' 1, 2, derived 3, 5, 6, 8 and 9 are written, and the blocks 81 to 111 use the
                ' same pattern.
                sqlins = sqlins & "," & KOJ0071
                sqlins = sqlins & "," & KOJ0072
                sqlins = sqlins & "," & KOJ0071 - KOJ0072 - KOJ0075 - KOJ0076
                sqlins = sqlins & "," & KOJ0075
                sqlins = sqlins & "," & KOJ0076
                sqlins = sqlins & "," & KOJ0078
                sqlins = sqlins & "," & KOJ0079
                sqlins = sqlins & "," & KOJ0081
                sqlins = sqlins & "," & KOJ0082
                ' J0083, like J0103 below, is written from its own sum rather than derived.
                sqlins = sqlins & "," & KOJ0083
                sqlins = sqlins & "," & KOJ0085
                sqlins = sqlins & "," & KOJ0086
                sqlins = sqlins & "," & KOJ0088
                sqlins = sqlins & "," & KOJ0089
                sqlins = sqlins & "," & KOJ0091
                sqlins = sqlins & "," & KOJ0092

                sqlins = sqlins & "," & KOJ0091 - KOJ0092 - KOJ0095 - KOJ0096
                sqlins = sqlins & "," & KOJ0095
                sqlins = sqlins & "," & KOJ0096
                sqlins = sqlins & "," & KOJ0098
                sqlins = sqlins & "," & KOJ0099
                sqlins = sqlins & "," & KOJ0101
                sqlins = sqlins & "," & KOJ0102
                sqlins = sqlins & "," & KOJ0103
                sqlins = sqlins & "," & KOJ0105
                sqlins = sqlins & "," & KOJ0106
                sqlins = sqlins & "," & KOJ0108
                sqlins = sqlins & "," & KOJ0109
                sqlins = sqlins & "," & KOJ0111
                sqlins = sqlins & "," & KOJ0112

                sqlins = sqlins & "," & KOJ0111 - KOJ0112 - KOJ0115 - KOJ0116
                sqlins = sqlins & "," & KOJ0115
                sqlins = sqlins & "," & KOJ0116
                sqlins = sqlins & "," & KOJ0118
                sqlins = sqlins & "," & KOJ0119

                sqlins = sqlins & "," & KOJ0121
                sqlins = sqlins & "," & KOJ0122
                ' J0123 takes the 81 and 101 blocks, each as its 2 column minus its 9 column: for
                ' example, 82 = 50, 89 = 10, 102 = 30 and 109 = 5 give 40 + 25 = 65.
                sqlins = sqlins & "," & (KOJ0082 - KOJ0089) + (KOJ0102 - KOJ0109)

                ' From 131 on, each block writes its own derived 3 column, and only the 8 and 9
                ' columns feed the subtotals.
                sqlins = sqlins & "," & KOJ0131
                sqlins = sqlins & "," & KOJ0132
                sqlins = sqlins & "," & KOJ0131 - KOJ0132 - KOJ0135 - KOJ0136
                sqlins = sqlins & "," & KOJ0135

                sqlins = sqlins & "," & KOJ0136
                sqlins = sqlins & "," & KOJ0137
                sqlins = sqlins & "," & KOJ0138
                sqlins = sqlins & "," & KOJ0139
                sqlins = sqlins & "," & KOJ0141
                sqlins = sqlins & "," & KOJ0142
                sqlins = sqlins & "," & KOJ0141 - KOJ0142 - KOJ0145 - KOJ0146
                sqlins = sqlins & "," & KOJ0145
                sqlins = sqlins & "," & KOJ0146
                sqlins = sqlins & "," & KOJ0147
                sqlins = sqlins & "," & KOJ0148
                sqlins = sqlins & "," & KOJ0149
                ' J0151 and J0152 follow J0149 in the column list, so their values are appended
                ' after the 141 block's values.
                sqlins = sqlins & "," & KOJ0151
                sqlins = sqlins & "," & KOJ0152
                sqlins = sqlins & "," & KOJ0161
                sqlins = sqlins & "," & KOJ0162
                sqlins = sqlins & "," & KOJ0161 - KOJ0162 - KOJ0165 - KOJ0166
                sqlins = sqlins & "," & KOJ0165

                sqlins = sqlins & "," & KOJ0166
                sqlins = sqlins & "," & KOJ0167
                sqlins = sqlins & "," & KOJ0168
                sqlins = sqlins & "," & KOJ0169

                sqlins = sqlins & "," & KOJ0171
                sqlins = sqlins & "," & KOJ0172
                sqlins = sqlins & "," & KOJ0171 - KOJ0172 - KOJ0175 - KOJ0176
                sqlins = sqlins & "," & KOJ0175
                sqlins = sqlins & "," & KOJ0176
                sqlins = sqlins & "," & KOJ0177
                sqlins = sqlins & "," & KOJ0178
                sqlins = sqlins & "," & KOJ0179
                ' J0181 and J0182 likewise follow J0179, and then come the grand totals.
                sqlins = sqlins & "," & KOJ0181
                sqlins = sqlins & "," & KOJ0182
                sqlins = sqlins & "," & KOJ0191
                sqlins = sqlins & "," & KOJ0192
                ' J0193 is J0192 divided by J0191, passed through cm.Round with 8 and 0. Decimal
                ' division by zero throws, so a zero J0191 writes 0 instead; for example, 30 over
                ' 120 is 0.25 before cm.Round.
                sqlins = sqlins & "," & If(KOJ0191 = 0, 0, cm.Round(KOJ0192 / KOJ0191, 8, 0))
                ' SEL is always written as 0 for the summary row.
                sqlins = sqlins & "," & 0
                ' CDATE is the current local time, converted to text by & and quoted.
                sqlins = sqlins & ",'" & Now() & "'"
                sqlins = sqlins & ");"
                ' The delete is issued only after all sums are read and the insert text is
                ' complete. An exception while reading or building therefore skips both statements
                ' and leaves any existing 999 row in place.
                db.ExecuteSql(sqldel)
                db.ExecuteSql(sqlins)
            Else
                ' With no qualifying detail rows, the old 999 row is still removed, so no outdated
                ' summary remains for this year and prefecture.
                db.ExecuteSql(sqldel)
            End If

            ' Reached only when every statement above completed without throwing.
            rtn = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J07041公集1 " & ex.Message, ex)
        Finally
            ' Runs on both the normal path and the exception path. The reader stays open through
            ' the delete and the insert, since those run before this block.
            If myDR IsNot Nothing Then myDR.Dispose()

        End Try

        ' Only reached with True, because the Catch path leaves by throwing.
        Return rtn
    End Function

#End Region

End Class
