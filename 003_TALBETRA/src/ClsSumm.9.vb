' Builds one consolidated row with HCD 999 in JISY083公 for the current year and prefecture, from
' the JISY083 rows of reporting codes 1 to 299 that 報告マスタ marks with J_ADD = 1. J07016公集1 sums
' those rows in one grouped select and reads the sums into Decimal locals. It then derives
' remainder columns, per-block subtotals, two grand totals and their ratio, and writes them with a
' single insert after deleting any earlier 999 row. Its inputs are the shared fields gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, which must be set before the call, and it overwrites the
' shared gchkkey as a side effect.
Partial Public Class ClsSumm

#Region "基礎情報集計(見込決算方式)"

#Region " J07 介護サービス事業文書"
    ''' <summary>
    ''' Runs in a fixed order: build the key and the delete, build and run the select, read the
    ''' single row, compute the derived values, then run the delete followed by the insert. When the
    ''' select finds no rows, only the delete runs, so no 999 row is left for that year and
    ''' prefecture. Any failure is rethrown with the method name in front. Because every exception
    ''' is rethrown, a normal return always returns True.
    ''' </summary>
    Public Function J07016公集1() As Boolean
        ' Starts as Nothing so that the Finally block can tell whether the select ever produced a
        ' reader to dispose.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rt As Boolean = False
        ' The key is the "yyyy" formatting of gﾈﾝﾄﾞ, then six literal zeros, then the prefecture
        ' padded to 2 digits, the insurer number padded to 3 and gdiv padded to 2. For prefecture
        ' 7, insurer 12 and div 1 the tail reads "000000" & "07" & "012" & "01". The key takes
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ as it stands, while the HCD written to the row is the literal 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '公集計表の部分を削除 ロールバック対策
        Dim strSQLDel As String = "delete from JISY083公"
        ' NENDO is compared as quoted text, while tcd and hcd are written unquoted as numbers. The
        ' hcd here is the 999 written by the insert.
        strSQLDel = strSQLDel & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' strSQL1 holds the aggregating select and strSQL holds the insert. The insert string is
        ' built only when the select returns a row.
        Dim strSQL1 As String
        Dim strSQL As String
        ' NENDO and TCD are selected bare alongside the sums, which the group by below permits.
        ' The tb1_ aliases are the names the reader lookups further down depend on, so an alias
        ' renamed here must be renamed there too.
        strSQL1 = "select "
        strSQL1 = strSQL1 & " NENDO as tb1_NENDO "
        strSQL1 = strSQL1 & ",TCD   as tb1_TCD "

        ' Only the stored input columns are summed. The remainder columns J0013, J0033, J0053,
        ' J0073, J0093, J0113, J0133, J0143, J0163 and J0173, the subtotals J0061 to J0182 and
        ' J0191 to J0193 are left out here because the code below computes them.
        strSQL1 = strSQL1 & ",sum(J0011) as tb1_J0011"
        strSQL1 = strSQL1 & ",sum(J0012) as tb1_J0012"
        strSQL1 = strSQL1 & ",sum(J0014) as tb1_J0014"
        strSQL1 = strSQL1 & ",sum(J0015) as tb1_J0015"
        strSQL1 = strSQL1 & ",sum(J0016) as tb1_J0016"
        strSQL1 = strSQL1 & ",sum(J0017) as tb1_J0017"
        strSQL1 = strSQL1 & ",sum(J0018) as tb1_J0018"
        strSQL1 = strSQL1 & ",sum(J0019) as tb1_J0019"
        strSQL1 = strSQL1 & ",sum(J0021) as tb1_J0021"
        strSQL1 = strSQL1 & ",sum(J0022) as tb1_J0022"
        strSQL1 = strSQL1 & ",sum(J0023) as tb1_J0023"
        strSQL1 = strSQL1 & ",sum(J0024) as tb1_J0024"
        strSQL1 = strSQL1 & ",sum(J0025) as tb1_J0025"
        strSQL1 = strSQL1 & ",sum(J0026) as tb1_J0026"
        strSQL1 = strSQL1 & ",sum(J0027) as tb1_J0027"
        strSQL1 = strSQL1 & ",sum(J0028) as tb1_J0028"
        strSQL1 = strSQL1 & ",sum(J0029) as tb1_J0029"
        strSQL1 = strSQL1 & ",sum(J0031) as tb1_J0031"
        strSQL1 = strSQL1 & ",sum(J0032) as tb1_J0032"
        strSQL1 = strSQL1 & ",sum(J0034) as tb1_J0034"
        strSQL1 = strSQL1 & ",sum(J0035) as tb1_J0035"
        strSQL1 = strSQL1 & ",sum(J0036) as tb1_J0036"
        strSQL1 = strSQL1 & ",sum(J0037) as tb1_J0037"
        strSQL1 = strSQL1 & ",sum(J0038) as tb1_J0038"
        strSQL1 = strSQL1 & ",sum(J0039) as tb1_J0039"
        strSQL1 = strSQL1 & ",sum(J0041) as tb1_J0041"
        strSQL1 = strSQL1 & ",sum(J0042) as tb1_J0042"
        strSQL1 = strSQL1 & ",sum(J0043) as tb1_J0043"
        strSQL1 = strSQL1 & ",sum(J0044) as tb1_J0044"
        strSQL1 = strSQL1 & ",sum(J0045) as tb1_J0045"
        strSQL1 = strSQL1 & ",sum(J0046) as tb1_J0046"
        strSQL1 = strSQL1 & ",sum(J0047) as tb1_J0047"
        strSQL1 = strSQL1 & ",sum(J0048) as tb1_J0048"
        strSQL1 = strSQL1 & ",sum(J0049) as tb1_J0049"
        strSQL1 = strSQL1 & ",sum(J0051) as tb1_J0051"
        strSQL1 = strSQL1 & ",sum(J0052) as tb1_J0052"
        strSQL1 = strSQL1 & ",sum(J0054) as tb1_J0054"
        strSQL1 = strSQL1 & ",sum(J0055) as tb1_J0055"
        strSQL1 = strSQL1 & ",sum(J0056) as tb1_J0056"
        strSQL1 = strSQL1 & ",sum(J0057) as tb1_J0057"
        strSQL1 = strSQL1 & ",sum(J0058) as tb1_J0058"
        strSQL1 = strSQL1 & ",sum(J0059) as tb1_J0059"
        strSQL1 = strSQL1 & ",sum(J0071) as tb1_J0071"
        strSQL1 = strSQL1 & ",sum(J0072) as tb1_J0072"
        strSQL1 = strSQL1 & ",sum(J0075) as tb1_J0075"
        strSQL1 = strSQL1 & ",sum(J0076) as tb1_J0076"
        strSQL1 = strSQL1 & ",sum(J0078) as tb1_J0078"
        strSQL1 = strSQL1 & ",sum(J0079) as tb1_J0079"
        strSQL1 = strSQL1 & ",sum(J0081) as tb1_J0081"
        strSQL1 = strSQL1 & ",sum(J0082) as tb1_J0082"
        strSQL1 = strSQL1 & ",sum(J0083) as tb1_J0083"
        strSQL1 = strSQL1 & ",sum(J0085) as tb1_J0085"
        strSQL1 = strSQL1 & ",sum(J0086) as tb1_J0086"
        strSQL1 = strSQL1 & ",sum(J0088) as tb1_J0088"
        strSQL1 = strSQL1 & ",sum(J0089) as tb1_J0089"
        strSQL1 = strSQL1 & ",sum(J0091) as tb1_J0091"
        strSQL1 = strSQL1 & ",sum(J0092) as tb1_J0092"
        strSQL1 = strSQL1 & ",sum(J0095) as tb1_J0095"
        strSQL1 = strSQL1 & ",sum(J0096) as tb1_J0096"
        strSQL1 = strSQL1 & ",sum(J0098) as tb1_J0098"
        strSQL1 = strSQL1 & ",sum(J0099) as tb1_J0099"
        strSQL1 = strSQL1 & ",sum(J0101) as tb1_J0101"
        strSQL1 = strSQL1 & ",sum(J0102) as tb1_J0102"
        strSQL1 = strSQL1 & ",sum(J0103) as tb1_J0103"
        strSQL1 = strSQL1 & ",sum(J0105) as tb1_J0105"
        strSQL1 = strSQL1 & ",sum(J0106) as tb1_J0106"
        strSQL1 = strSQL1 & ",sum(J0108) as tb1_J0108"
        strSQL1 = strSQL1 & ",sum(J0109) as tb1_J0109"
        strSQL1 = strSQL1 & ",sum(J0111) as tb1_J0111"
        strSQL1 = strSQL1 & ",sum(J0112) as tb1_J0112"
        strSQL1 = strSQL1 & ",sum(J0115) as tb1_J0115"
        strSQL1 = strSQL1 & ",sum(J0116) as tb1_J0116"
        strSQL1 = strSQL1 & ",sum(J0118) as tb1_J0118"
        strSQL1 = strSQL1 & ",sum(J0119) as tb1_J0119"
        strSQL1 = strSQL1 & ",sum(J0131) as tb1_J0131"
        strSQL1 = strSQL1 & ",sum(J0132) as tb1_J0132"
        strSQL1 = strSQL1 & ",sum(J0134) as tb1_J0134"
        strSQL1 = strSQL1 & ",sum(J0135) as tb1_J0135"
        strSQL1 = strSQL1 & ",sum(J0136) as tb1_J0136"
        strSQL1 = strSQL1 & ",sum(J0137) as tb1_J0137"
        strSQL1 = strSQL1 & ",sum(J0138) as tb1_J0138"
        strSQL1 = strSQL1 & ",sum(J0139) as tb1_J0139"
        strSQL1 = strSQL1 & ",sum(J0141) as tb1_J0141"
        strSQL1 = strSQL1 & ",sum(J0142) as tb1_J0142"
        strSQL1 = strSQL1 & ",sum(J0144) as tb1_J0144"
        strSQL1 = strSQL1 & ",sum(J0145) as tb1_J0145"
        strSQL1 = strSQL1 & ",sum(J0146) as tb1_J0146"
        strSQL1 = strSQL1 & ",sum(J0147) as tb1_J0147"
        strSQL1 = strSQL1 & ",sum(J0148) as tb1_J0148"
        strSQL1 = strSQL1 & ",sum(J0149) as tb1_J0149"
        strSQL1 = strSQL1 & ",sum(J0161) as tb1_J0161"
        strSQL1 = strSQL1 & ",sum(J0162) as tb1_J0162"
        strSQL1 = strSQL1 & ",sum(J0165) as tb1_J0165"
        strSQL1 = strSQL1 & ",sum(J0166) as tb1_J0166"
        strSQL1 = strSQL1 & ",sum(J0167) as tb1_J0167"
        strSQL1 = strSQL1 & ",sum(J0168) as tb1_J0168"
        strSQL1 = strSQL1 & ",sum(J0169) as tb1_J0169"
        strSQL1 = strSQL1 & ",sum(J0171) as tb1_J0171"
        strSQL1 = strSQL1 & ",sum(J0172) as tb1_J0172"
        strSQL1 = strSQL1 & ",sum(J0175) as tb1_J0175"
        strSQL1 = strSQL1 & ",sum(J0176) as tb1_J0176"
        strSQL1 = strSQL1 & ",sum(J0177) as tb1_J0177"
        strSQL1 = strSQL1 & ",sum(J0178) as tb1_J0178"
        strSQL1 = strSQL1 & ",sum(J0179) as tb1_J0179"
        ' The source table is JISY083, aliased tb1 so that the correlated subquery below can refer
        ' to the outer row.
        strSQL1 = strSQL1 & " from JISY083 as tb1"
        strSQL1 = strSQL1 & "  where "

        '対象会計コードの合計を作成する
        strSQL1 = strSQL1 & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  "
        ' TCD is compared as an unquoted number, while NENDO on the previous line is compared as
        ' quoted text, in the same way as the delete.
        strSQL1 = strSQL1 & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' 001 is an ordinary numeric literal equal to 1, so the range covers HCD 1 through 299
        ' inclusive.
        strSQL1 = strSQL1 & " and  tb1.HCD between 001 and 299 "
        ' This is a correlated scalar subquery run for each candidate row. A row with no matching
        ' 報告マスタ entry gets NULL, fails the = 1 test and is left out. If more than one master row
        ' matched, a standard SQL engine would raise an error for the scalar subquery.
        strSQL1 = strSQL1 & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD "
        strSQL1 = strSQL1 & " and  HCD = tb1.HCD)  = 1"
        ' With NENDO and TCD each fixed to one value by the where clause, the grouping yields at
        ' most one row, which is why a single Read below is enough.
        strSQL1 = strSQL1 & " group by nendo, tcd;"

        Try
            ' Only the select goes through ExecuteSql2, because a reader is needed here. The
            ' delete and the insert later use ExecuteSql.
            dr = db.ExecuteSql2(strSQL1)

            ' No rows means no reporting code passed the filter. The Else branch then still clears
            ' any stale 999 row, so an earlier run's totals do not survive an empty year.
            If dr.HasRows Then
                ' A single Read is enough because the grouping above yields at most one row.
                dr.Read()

                ' Looks up the 率 value in 基礎率 for this year and 区分コード 09, passes it through
                ' cm.Round with 8 and 0, and stores it later in J0001 unchanged.
                Dim formpercent As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "'" & " And 区分コード = 09", ""), 8, 0)

                ' Each sum is converted to Decimal on assignment. If every summed value for a
                ' column is NULL, SUM returns DBNull and the conversion throws. The Catch block
                ' then reports that failure, and neither the delete nor the insert has run at that
                ' point.
                Dim J0011 As Decimal = dr("tb1_J0011")
                Dim J0012 As Decimal = dr("tb1_J0012")
                Dim J0014 As Decimal = dr("tb1_J0014")
                Dim J0015 As Decimal = dr("tb1_J0015")
                Dim J0016 As Decimal = dr("tb1_J0016")
                Dim J0017 As Decimal = dr("tb1_J0017")
                Dim J0018 As Decimal = dr("tb1_J0018")
                Dim J0019 As Decimal = dr("tb1_J0019")
                Dim J0021 As Decimal = dr("tb1_J0021")
                Dim J0022 As Decimal = dr("tb1_J0022")
                Dim J0023 As Decimal = dr("tb1_J0023")
                Dim J0024 As Decimal = dr("tb1_J0024")
                Dim J0025 As Decimal = dr("tb1_J0025")
                Dim J0026 As Decimal = dr("tb1_J0026")
                Dim J0027 As Decimal = dr("tb1_J0027")
                Dim J0028 As Decimal = dr("tb1_J0028")
                Dim J0029 As Decimal = dr("tb1_J0029")
                Dim J0031 As Decimal = dr("tb1_J0031")
                Dim J0032 As Decimal = dr("tb1_J0032")
                Dim J0034 As Decimal = dr("tb1_J0034")
                Dim J0035 As Decimal = dr("tb1_J0035")
                Dim J0036 As Decimal = dr("tb1_J0036")
                Dim J0037 As Decimal = dr("tb1_J0037")
                Dim J0038 As Decimal = dr("tb1_J0038")
                Dim J0039 As Decimal = dr("tb1_J0039")
                Dim J0041 As Decimal = dr("tb1_J0041")
                Dim J0042 As Decimal = dr("tb1_J0042")
                Dim J0043 As Decimal = dr("tb1_J0043")
                Dim J0044 As Decimal = dr("tb1_J0044")
                Dim J0045 As Decimal = dr("tb1_J0045")
                Dim J0046 As Decimal = dr("tb1_J0046")
                Dim J0047 As Decimal = dr("tb1_J0047")
                Dim J0048 As Decimal = dr("tb1_J0048")
                Dim J0049 As Decimal = dr("tb1_J0049")
                Dim J0051 As Decimal = dr("tb1_J0051")
                Dim J0052 As Decimal = dr("tb1_J0052")
                Dim J0054 As Decimal = dr("tb1_J0054")
                Dim J0055 As Decimal = dr("tb1_J0055")
                Dim J0056 As Decimal = dr("tb1_J0056")
                Dim J0057 As Decimal = dr("tb1_J0057")
                Dim J0058 As Decimal = dr("tb1_J0058")
                Dim J0059 As Decimal = dr("tb1_J0059")
                Dim J0071 As Decimal = dr("tb1_J0071")
                Dim J0072 As Decimal = dr("tb1_J0072")
                Dim J0075 As Decimal = dr("tb1_J0075")
                Dim J0076 As Decimal = dr("tb1_J0076")
                Dim J0078 As Decimal = dr("tb1_J0078")
                Dim J0079 As Decimal = dr("tb1_J0079")
                Dim J0081 As Decimal = dr("tb1_J0081")
                Dim J0082 As Decimal = dr("tb1_J0082")
                Dim J0083 As Decimal = dr("tb1_J0083")
                Dim J0085 As Decimal = dr("tb1_J0085")
                Dim J0086 As Decimal = dr("tb1_J0086")
                Dim J0088 As Decimal = dr("tb1_J0088")
                Dim J0089 As Decimal = dr("tb1_J0089")
                Dim J0091 As Decimal = dr("tb1_J0091")
                Dim J0092 As Decimal = dr("tb1_J0092")
                Dim J0095 As Decimal = dr("tb1_J0095")
                Dim J0096 As Decimal = dr("tb1_J0096")
                Dim J0098 As Decimal = dr("tb1_J0098")
                Dim J0099 As Decimal = dr("tb1_J0099")
                Dim J0101 As Decimal = dr("tb1_J0101")
                Dim J0102 As Decimal = dr("tb1_J0102")
                Dim J0103 As Decimal = dr("tb1_J0103")
                Dim J0105 As Decimal = dr("tb1_J0105")
                Dim J0106 As Decimal = dr("tb1_J0106")
                Dim J0108 As Decimal = dr("tb1_J0108")
                Dim J0109 As Decimal = dr("tb1_J0109")
                Dim J0111 As Decimal = dr("tb1_J0111")
                Dim J0112 As Decimal = dr("tb1_J0112")
                Dim J0115 As Decimal = dr("tb1_J0115")
                Dim J0116 As Decimal = dr("tb1_J0116")
                Dim J0118 As Decimal = dr("tb1_J0118")
                Dim J0119 As Decimal = dr("tb1_J0119")
                Dim J0131 As Decimal = dr("tb1_J0131")
                Dim J0132 As Decimal = dr("tb1_J0132")
                Dim J0134 As Decimal = dr("tb1_J0134")
                Dim J0135 As Decimal = dr("tb1_J0135")
                Dim J0136 As Decimal = dr("tb1_J0136")
                Dim J0137 As Decimal = dr("tb1_J0137")
                Dim J0138 As Decimal = dr("tb1_J0138")
                Dim J0139 As Decimal = dr("tb1_J0139")
                Dim J0141 As Decimal = dr("tb1_J0141")
                Dim J0142 As Decimal = dr("tb1_J0142")
                Dim J0144 As Decimal = dr("tb1_J0144")
                Dim J0145 As Decimal = dr("tb1_J0145")
                Dim J0146 As Decimal = dr("tb1_J0146")
                Dim J0147 As Decimal = dr("tb1_J0147")
                Dim J0148 As Decimal = dr("tb1_J0148")
                Dim J0149 As Decimal = dr("tb1_J0149")
                Dim J0161 As Decimal = dr("tb1_J0161")
                Dim J0162 As Decimal = dr("tb1_J0162")
                Dim J0165 As Decimal = dr("tb1_J0165")
                Dim J0166 As Decimal = dr("tb1_J0166")
                Dim J0167 As Decimal = dr("tb1_J0167")
                Dim J0168 As Decimal = dr("tb1_J0168")
                Dim J0169 As Decimal = dr("tb1_J0169")
                Dim J0171 As Decimal = dr("tb1_J0171")
                Dim J0172 As Decimal = dr("tb1_J0172")
                Dim J0175 As Decimal = dr("tb1_J0175")
                Dim J0176 As Decimal = dr("tb1_J0176")
                Dim J0177 As Decimal = dr("tb1_J0177")
                Dim J0178 As Decimal = dr("tb1_J0178")
                Dim J0179 As Decimal = dr("tb1_J0179")

                ' Each first-block subtotal adds the same column position across the five
                ' sub-blocks 1x to 5x: _11 adds the ...8 columns and _12 adds the ...9 columns.
                ' For example, J0018 = 10, J0028 = 20, J0038 = 30, J0048 = 0 and J0058 = 40 give
                ' J07公_11 = 100.
                Dim J07公_11 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                Dim J07公_12 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                ' The second block repeats the same pattern over sub-blocks 7x to 11x.
                Dim J07公_21 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J07公_22 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119
                ' The third and fourth blocks have only two sub-blocks each, 13x/14x and 16x/17x,
                ' so only two terms are added.
                Dim J07公_31 As Decimal = J0138 + J0148
                Dim J07公_32 As Decimal = J0139 + J0149
                Dim J07公_41 As Decimal = J0168 + J0178
                Dim J07公_42 As Decimal = J0169 + J0179
                ' The grand totals add the four block subtotals. For example, 100 + 200 + 50 + 50
                ' = 400 for J0191, and the ...2 subtotals add up to J0192 in the same way.
                Dim J07公33 As Decimal = J07公_11 + J07公_21 + J07公_31 + J07公_41
                Dim J07公34 As Decimal = J07公_12 + J07公_22 + J07公_32 + J07公_42

                ' Values are matched to columns only by position. Any column added to or removed
                ' from this list needs the same change at the matching place in the values list
                ' below, or every later value shifts into the wrong column.
                strSQL = "insert into JISY083公("
                strSQL = strSQL & "  NENDO"
                strSQL = strSQL & " ,TUKI"
                strSQL = strSQL & " ,TCD"
                strSQL = strSQL & " ,HCD"
                strSQL = strSQL & " ,DIV"
                strSQL = strSQL & " ,CHKKEY"
                strSQL = strSQL & " ,J0001"
                strSQL = strSQL & " ,J0011"
                strSQL = strSQL & " ,J0012"
                strSQL = strSQL & " ,J0013"
                strSQL = strSQL & " ,J0014"
                strSQL = strSQL & " ,J0015"
                strSQL = strSQL & " ,J0016"
                strSQL = strSQL & " ,J0017"
                strSQL = strSQL & " ,J0018"
                strSQL = strSQL & " ,J0019"
                strSQL = strSQL & " ,J0021"
                strSQL = strSQL & " ,J0022"
                strSQL = strSQL & " ,J0023"
                strSQL = strSQL & " ,J0024"
                strSQL = strSQL & " ,J0025"
                strSQL = strSQL & " ,J0026"
                strSQL = strSQL & " ,J0027"
                strSQL = strSQL & " ,J0028"
                strSQL = strSQL & " ,J0029"
                strSQL = strSQL & " ,J0031"
                strSQL = strSQL & " ,J0032"
                strSQL = strSQL & " ,J0033"
                strSQL = strSQL & " ,J0034"
                strSQL = strSQL & " ,J0035"
                strSQL = strSQL & " ,J0036"
                strSQL = strSQL & " ,J0037"
                strSQL = strSQL & " ,J0038"
                strSQL = strSQL & " ,J0039"
                strSQL = strSQL & " ,J0041"
                strSQL = strSQL & " ,J0042"
                strSQL = strSQL & " ,J0043"
                strSQL = strSQL & " ,J0044"
                strSQL = strSQL & " ,J0045"
                strSQL = strSQL & " ,J0046"
                strSQL = strSQL & " ,J0047"
                strSQL = strSQL & " ,J0048"
                strSQL = strSQL & " ,J0049"
                strSQL = strSQL & " ,J0051"
                strSQL = strSQL & " ,J0052"
                strSQL = strSQL & " ,J0053"
                strSQL = strSQL & " ,J0054"
                strSQL = strSQL & " ,J0055"
                strSQL = strSQL & " ,J0056"
                strSQL = strSQL & " ,J0057"
                strSQL = strSQL & " ,J0058"
                strSQL = strSQL & " ,J0059"
                strSQL = strSQL & " ,J0061"
                strSQL = strSQL & " ,J0062"
                strSQL = strSQL & " ,J0071"
                strSQL = strSQL & " ,J0072"
                strSQL = strSQL & " ,J0073"
                strSQL = strSQL & " ,J0075"
                strSQL = strSQL & " ,J0076"
                strSQL = strSQL & " ,J0078"
                strSQL = strSQL & " ,J0079"
                strSQL = strSQL & " ,J0081"
                strSQL = strSQL & " ,J0082"
                strSQL = strSQL & " ,J0083"
                strSQL = strSQL & " ,J0085"
                strSQL = strSQL & " ,J0086"
                strSQL = strSQL & " ,J0088"
                strSQL = strSQL & " ,J0089"
                strSQL = strSQL & " ,J0091"
                strSQL = strSQL & " ,J0092"
                strSQL = strSQL & " ,J0093"
                strSQL = strSQL & " ,J0095"
                strSQL = strSQL & " ,J0096"
                strSQL = strSQL & " ,J0098"
                strSQL = strSQL & " ,J0099"
                strSQL = strSQL & " ,J0101"
                strSQL = strSQL & " ,J0102"
                strSQL = strSQL & " ,J0103"
                strSQL = strSQL & " ,J0105"
                strSQL = strSQL & " ,J0106"
                strSQL = strSQL & " ,J0108"
                strSQL = strSQL & " ,J0109"
                strSQL = strSQL & " ,J0111"
                strSQL = strSQL & " ,J0112"
                strSQL = strSQL & " ,J0113"
                strSQL = strSQL & " ,J0115"
                strSQL = strSQL & " ,J0116"
                strSQL = strSQL & " ,J0118"
                strSQL = strSQL & " ,J0119"
                strSQL = strSQL & " ,J0121"
                strSQL = strSQL & " ,J0122"
                strSQL = strSQL & " ,J0131"
                strSQL = strSQL & " ,J0132"
                strSQL = strSQL & " ,J0133"
                strSQL = strSQL & " ,J0134"
                strSQL = strSQL & " ,J0135"
                strSQL = strSQL & " ,J0136"
                strSQL = strSQL & " ,J0137"
                strSQL = strSQL & " ,J0138"
                strSQL = strSQL & " ,J0139"
                strSQL = strSQL & " ,J0141"
                strSQL = strSQL & " ,J0142"
                strSQL = strSQL & " ,J0143"
                strSQL = strSQL & " ,J0144"
                strSQL = strSQL & " ,J0145"
                strSQL = strSQL & " ,J0146"
                strSQL = strSQL & " ,J0147"
                strSQL = strSQL & " ,J0148"
                strSQL = strSQL & " ,J0149"
                strSQL = strSQL & " ,J0151"
                strSQL = strSQL & " ,J0152"
                strSQL = strSQL & " ,J0161"
                strSQL = strSQL & " ,J0162"
                strSQL = strSQL & " ,J0163"
                strSQL = strSQL & " ,J0165"
                strSQL = strSQL & " ,J0166"
                strSQL = strSQL & " ,J0167"
                strSQL = strSQL & " ,J0168"
                strSQL = strSQL & " ,J0169"
                strSQL = strSQL & " ,J0171"
                strSQL = strSQL & " ,J0172"
                strSQL = strSQL & " ,J0173"
                strSQL = strSQL & " ,J0175"
                strSQL = strSQL & " ,J0176"
                strSQL = strSQL & " ,J0177"
                strSQL = strSQL & " ,J0178"
                strSQL = strSQL & " ,J0179"
                strSQL = strSQL & " ,J0181"
                strSQL = strSQL & " ,J0182"
                strSQL = strSQL & " ,J0191"
                strSQL = strSQL & " ,J0192"
                strSQL = strSQL & " ,J0193"
                strSQL = strSQL & " ,SEL"
                strSQL = strSQL & " ,CDATE"
                strSQL = strSQL & ")"
                strSQL = strSQL & " values("
                ' NENDO is taken from the grouped row and quoted as text, which matches how the
                ' delete and the select compare it.
                strSQL = strSQL & " '" & dr("tb1_NENDO") & "'"    '年度

                ' TUKI is written as NULL, so the consolidated row is not tied to any month.
                strSQL = strSQL & ",null"    '月

                ' TCD comes from the grouped row. Because of the where clause it equals
                ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, which the delete uses to find this row again.
                strSQL = strSQL & "," & dr("tb1_TCD")  'TCD

                ' HCD is the fixed 999 that the delete targets. The delete does not filter on DIV,
                ' so it removes a 999 row of any DIV for this year and prefecture.
                strSQL = strSQL & "," & 999       'HCD
                strSQL = strSQL & "," & gdiv   'DIV
                ' gchkkey is quoted as text so that the leading digits and zero padding built
                ' above are kept.
                strSQL = strSQL & ",'" & gchkkey & "'"    'キー

                ' J0001 receives the rate looked up in 基礎率, not a value from JISY083.
                strSQL = strSQL & "," & formpercent   'J0001
                strSQL = strSQL & "," & J0011
                strSQL = strSQL & "," & J0012
                ' The remainder is the gross total minus the three deductions in the same
                ' sub-block. For example, J0011 = 1000, J0012 = 200, J0015 = 100 and J0016 = 50
                ' give J0013 = 650.
                strSQL = strSQL & "," & (J0011 - J0012 - J0015 - J0016)   'J0013
                strSQL = strSQL & "," & J0014
                strSQL = strSQL & "," & J0015
                strSQL = strSQL & "," & J0016
                strSQL = strSQL & "," & J0017
                strSQL = strSQL & "," & J0018
                strSQL = strSQL & "," & J0019
                strSQL = strSQL & "," & J0021
                strSQL = strSQL & "," & J0022
                strSQL = strSQL & "," & J0023
                strSQL = strSQL & "," & J0024
                strSQL = strSQL & "," & J0025
                strSQL = strSQL & "," & J0026
                strSQL = strSQL & "," & J0027
                strSQL = strSQL & "," & J0028
                strSQL = strSQL & "," & J0029
                strSQL = strSQL & "," & J0031
                strSQL = strSQL & "," & J0032
                ' The same remainder rule is applied to the 3x sub-block. J0023 and J0043, by
                ' contrast, are copied from their own sums and not derived.
                strSQL = strSQL & "," & (J0031 - J0032 - J0035 - J0036)   'J0033
                strSQL = strSQL & "," & J0034
                strSQL = strSQL & "," & J0035
                strSQL = strSQL & "," & J0036
                strSQL = strSQL & "," & J0037
                strSQL = strSQL & "," & J0038
                strSQL = strSQL & "," & J0039
                strSQL = strSQL & "," & J0041
                strSQL = strSQL & "," & J0042
                strSQL = strSQL & "," & J0043
                strSQL = strSQL & "," & J0044
                strSQL = strSQL & "," & J0045
                strSQL = strSQL & "," & J0046
                strSQL = strSQL & "," & J0047
                strSQL = strSQL & "," & J0048
                strSQL = strSQL & "," & J0049
                strSQL = strSQL & "," & J0051
                strSQL = strSQL & "," & J0052
                strSQL = strSQL & "," & (J0051 - J0052 - J0055 - J0056)   'J0053
                strSQL = strSQL & "," & J0054
                strSQL = strSQL & "," & J0055
                strSQL = strSQL & "," & J0056
                strSQL = strSQL & "," & J0057
                strSQL = strSQL & "," & J0058
                strSQL = strSQL & "," & J0059
                ' The first block's two subtotals go into J0061 and J0062, placed after the 5x
                ' columns as the column list requires.
                strSQL = strSQL & "," & J07公_11   'J0061
                strSQL = strSQL & "," & J07公_12   'J0062

                strSQL = strSQL & "," & J0071
                strSQL = strSQL & "," & J0072
                ' Sub-blocks from 7x onward have no ...4 column, so this remainder goes straight
                ' from J0073 to J0075. It still subtracts the ...2, ...5 and ...6 columns.
                strSQL = strSQL & "," & (J0071 - J0072 - J0075 - J0076)   'J0073
                strSQL = strSQL & "," & J0075
                strSQL = strSQL & "," & J0076
                strSQL = strSQL & "," & J0078
                strSQL = strSQL & "," & J0079
                strSQL = strSQL & "," & J0081
                strSQL = strSQL & "," & J0082
                strSQL = strSQL & "," & J0083
                strSQL = strSQL & "," & J0085
                strSQL = strSQL & "," & J0086
                strSQL = strSQL & "," & J0088
                strSQL = strSQL & "," & J0089
                strSQL = strSQL & "," & J0091
                strSQL = strSQL & "," & J0092
                strSQL = strSQL & "," & (J0091 - J0092 - J0095 - J0096)   'J0093
                strSQL = strSQL & "," & J0095
                strSQL = strSQL & "," & J0096
                strSQL = strSQL & "," & J0098
                strSQL = strSQL & "," & J0099
                strSQL = strSQL & "," & J0101
                strSQL = strSQL & "," & J0102
                strSQL = strSQL & "," & J0103
                strSQL = strSQL & "," & J0105
                strSQL = strSQL & "," & J0106
                strSQL = strSQL & "," & J0108
                strSQL = strSQL & "," & J0109
                strSQL = strSQL & "," & J0111
                strSQL = strSQL & "," & J0112
                strSQL = strSQL & "," & (J0111 - J0112 - J0115 - J0116)   'J0113
                strSQL = strSQL & "," & J0115
                strSQL = strSQL & "," & J0116
                strSQL = strSQL & "," & J0118
                strSQL = strSQL & "," & J0119
                ' The second block's subtotals go into J0121 and J0122, placed after the 11x
                ' columns.
                strSQL = strSQL & "," & J07公_21   'J0121
                strSQL = strSQL & "," & J07公_22   'J0122

                strSQL = strSQL & "," & J0131
                strSQL = strSQL & "," & J0132
                strSQL = strSQL & "," & (J0131 - J0132 - J0135 - J0136)   'J0133
                strSQL = strSQL & "," & J0134
                strSQL = strSQL & "," & J0135
                strSQL = strSQL & "," & J0136
                strSQL = strSQL & "," & J0137
                strSQL = strSQL & "," & J0138
                strSQL = strSQL & "," & J0139
                strSQL = strSQL & "," & J0141
                strSQL = strSQL & "," & J0142
                strSQL = strSQL & "," & (J0141 - J0142 - J0145 - J0146)   'J0143
                strSQL = strSQL & "," & J0144
                strSQL = strSQL & "," & J0145
                strSQL = strSQL & "," & J0146
                strSQL = strSQL & "," & J0147
                strSQL = strSQL & "," & J0148
                strSQL = strSQL & "," & J0149
                ' The third block's subtotals go into J0151 and J0152.
                strSQL = strSQL & "," & J07公_31   'J0151
                strSQL = strSQL & "," & J07公_32   'J0152

                strSQL = strSQL & "," & J0161
                strSQL = strSQL & "," & J0162
                strSQL = strSQL & "," & (J0161 - J0162 - J0165 - J0166)   'J0163
                strSQL = strSQL & "," & J0165
                strSQL = strSQL & "," & J0166
                strSQL = strSQL & "," & J0167
                strSQL = strSQL & "," & J0168
                strSQL = strSQL & "," & J0169
                strSQL = strSQL & "," & J0171
                strSQL = strSQL & "," & J0172
                ' The 17x sub-block follows the same remainder rule, and its subtotals are written
                ' as J0181 and J0182 below.
                strSQL = strSQL & "," & (J0171 - J0172 - J0175 - J0176)   'J0173
                strSQL = strSQL & "," & J0175
                strSQL = strSQL & "," & J0176
                strSQL = strSQL & "," & J0177
                strSQL = strSQL & "," & J0178
                strSQL = strSQL & "," & J0179
                strSQL = strSQL & "," & J07公_41   'J0181
                strSQL = strSQL & "," & J07公_42   'J0182

                ' The grand totals are written to J0191 and J0192.
                strSQL = strSQL & "," & J07公33   'J0191
                strSQL = strSQL & "," & J07公34   'J0192
                ' The ratio J0192 / J0191 is guarded so that a zero J0191 writes 0 instead of
                ' dividing by zero. For example, 100 / 400 gives 0.25, which is then passed
                ' through cm.Round with 8 and 0.
                strSQL = strSQL & "," & If(J07公33 = 0, 0D, cm.Round(J07公34 / J07公33, 8, 0))   'J0193

                ' SEL is always written as 0 for the consolidated row.
                strSQL = strSQL & "," & 0  'SEL
                ' CDATE is the current local time inserted as quoted text, so its form follows the
                ' string conversion of Now.
                strSQL = strSQL & ",'" & Now & "'"    'CDATE
                strSQL = strSQL & ");"

                ' The delete runs only after every value has been read and computed, so a failure
                ' up to this point leaves any earlier 999 row untouched. The delete must come
                ' before the insert, otherwise the new row would sit beside, or collide with, the
                ' old one.
                Call db.ExecuteSql(strSQLDel)  '公集計表の部分を削除 ロールバック対策
                Call db.ExecuteSql(strSQL)
            Else
                ' With no source rows, only the delete runs, leaving no consolidated row for this
                ' year and prefecture.
                Call db.ExecuteSql(strSQLDel)
            End If

            ' rt is set only after the select, the delete and any insert have all succeeded.
            rt = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name so the caller can see which aggregation failed.
            Throw New Exception("J07016公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. The check covers the case where
            ' ExecuteSql2 threw before dr was assigned.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' rt stays False only on paths that end in an exception, so a normal return carries True.
        Return rt
    End Function

#End Region

#End Region

End Class
