' Rebuilds one prefecture-wide public summary row in JISY0823公 for the current year from
' per-insurer rows in JISY0823. J07035公集1 sums each listed J column over insurers numbered 1 to
' 299 whose 報告マスタ entry has J_ADD = 1, derives remainders, subtotals, grand totals and a ratio,
' then replaces the row with HCD 999; when no insurer qualifies it only removes the old row. The
' year, prefecture, insurer number and division come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
' gdiv, which must be set before the call, and the composed key is written into gchkkey. Every
' statement goes through db as SQL text built by concatenation, and any exception raised inside
' the Try is rethrown with the method name prefixed.
Partial Public Class ClsSumm

#Region "J07035公集計"
    ''' <summary>
    ''' Returns True whenever it returns at all: ret becomes True only after the statements have
    ''' run, and every exception is rethrown, so the initial False is never handed back to a caller.
    ''' </summary>
    Public Function J07035公集1() As Boolean
        ' Declared before the Try so the Finally can dispose it; if ExecuteSql2 throws, dr stays
        ' Nothing and the Finally skips it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim ret As Boolean
        ' sqlstring holds only the delete, while sql is reused: first for the select, then
        ' overwritten with the insert once the select's values have been read.
        Dim sqlstring As String
        Dim sql As String = ""

        ret = False

        ' The key is the year formatted with "yyyy", six zeros, the prefecture number in two
        ' digits, the insurer number in three and the division in two; for prefecture 5, insurer 7
        ' and division 1 the part after the zeros is "0500701". It goes into CHKKEY unchanged.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        ' The delete is only built here and runs inside the Try, so nothing is removed unless the
        ' select has succeeded first.
        sqlstring = "delete from JISY0823公"
        ' Removes the existing public summary row for this year, prefecture and HCD 999 so it can
        ' be rebuilt below.
        sqlstring = sqlstring & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' Each column is summed under a tb1_ alias, and the reader below fetches the sums by those
        ' aliases, so renaming or adding a column means changing both the alias here and the
        ' matching dr(...) read.
        sql = "select "
        sql = sql & " NENDO as tb1_NENDO "
        sql = sql & ",TCD   as tb1_TCD "
        sql = sql & ",sum(J0011) as tb1_J0011"
        sql = sql & ",sum(J0012) as tb1_J0012"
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
        sql = sql & " from JISY0823 as tb1"
        ' Only insurer rows with HCD from 1 to 299 count (the literal 001 is just the number 1).
        ' The correlated subquery keeps an insurer only when its 報告マスタ row for the same TCD and
        ' HCD has J_ADD = 1; with no such row the comparison is not true and the insurer is left
        ' out. Since both group keys are fixed by the where clause, the result has at most one
        ' row.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'   and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"
        Try
            ' The delete runs after the sums have been read, just before the insert, and also when
            ' no insurer qualifies: the old summary row is then removed and nothing replaces it.
            ' The select reads JISY0823, not JISY0823公, so the delete cannot change the sums.
            dr = db.ExecuteSql2(sql)
            ' HasRows is false when no insurer passes the filter, because grouping an empty set
            ' yields no row; otherwise one Read reaches the single group.
            If dr.HasRows Then
                dr.Read()
                ' J0001 is not a sum: Refer2 is given table 基礎率, column 率 and a condition on 年度
                ' for this year with 区分コード 09, and its result is passed through cm.Round with 8
                ' and 0 before being written as the first data column.
                Dim J0001 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)
                ' Each sum is converted from the reader's Object to Decimal; a sum that comes back
                ' as DBNull, which happens when every source value in that column is null, cannot
                ' convert and ends in the Catch.
                Dim J0011 As Decimal = dr("tb1_J0011")
                Dim J0012 As Decimal = dr("tb1_J0012")
                Dim J0015 As Decimal = dr("tb1_J0015")
                Dim J0016 As Decimal = dr("tb1_J0016")
                Dim J0017 As Decimal = dr("tb1_J0017")
                Dim J0018 As Decimal = dr("tb1_J0018")
                Dim J0019 As Decimal = dr("tb1_J0019")
                Dim J0021 As Decimal = dr("tb1_J0021")
                Dim J0022 As Decimal = dr("tb1_J0022")
                Dim J0023 As Decimal = dr("tb1_J0023")
                Dim J0025 As Decimal = dr("tb1_J0025")
                Dim J0026 As Decimal = dr("tb1_J0026")
                Dim J0027 As Decimal = dr("tb1_J0027")
                Dim J0028 As Decimal = dr("tb1_J0028")
                Dim J0029 As Decimal = dr("tb1_J0029")
                Dim J0031 As Decimal = dr("tb1_J0031")
                Dim J0032 As Decimal = dr("tb1_J0032")
                Dim J0035 As Decimal = dr("tb1_J0035")
                Dim J0036 As Decimal = dr("tb1_J0036")
                Dim J0037 As Decimal = dr("tb1_J0037")
                Dim J0038 As Decimal = dr("tb1_J0038")
                Dim J0039 As Decimal = dr("tb1_J0039")
                Dim J0041 As Decimal = dr("tb1_J0041")
                Dim J0042 As Decimal = dr("tb1_J0042")
                Dim J0043 As Decimal = dr("tb1_J0043")
                Dim J0045 As Decimal = dr("tb1_J0045")
                Dim J0046 As Decimal = dr("tb1_J0046")
                Dim J0047 As Decimal = dr("tb1_J0047")
                Dim J0048 As Decimal = dr("tb1_J0048")
                Dim J0049 As Decimal = dr("tb1_J0049")
                Dim J0051 As Decimal = dr("tb1_J0051")
                Dim J0052 As Decimal = dr("tb1_J0052")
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
                Dim J0135 As Decimal = dr("tb1_J0135")
                Dim J0136 As Decimal = dr("tb1_J0136")
                Dim J0137 As Decimal = dr("tb1_J0137")
                Dim J0138 As Decimal = dr("tb1_J0138")
                Dim J0139 As Decimal = dr("tb1_J0139")
                Dim J0141 As Decimal = dr("tb1_J0141")
                Dim J0142 As Decimal = dr("tb1_J0142")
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
                ' These subtotals are computed here, not read: J0061 adds the 8-suffixed columns
                ' of the 10s to 50s groups and J0062 their 9-suffixed partners; with J0018, J0028,
                ' J0038, J0048 and J0058 at 10, 20, 30, 40 and 50, J0061 is 150.
                Dim J0061 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                Dim J0062 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                ' Same pattern over the 70s to 110s groups: J0121 adds J0078 to J0118 in steps of
                ' ten, J0122 the matching 9-suffixed columns.
                Dim J0121 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J0122 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119
                ' The 130s/140s and 160s/170s blocks have only two groups each, so J0151, J0152,
                ' J0181 and J0182 add two columns rather than five.
                Dim J0151 As Decimal = J0138 + J0148
                Dim J0152 As Decimal = J0139 + J0149
                Dim J0181 As Decimal = J0168 + J0178
                Dim J0182 As Decimal = J0169 + J0179
                ' Grand totals combine the four subtotals; J0192 is later divided by J0191 to give
                ' J0193.
                Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                ' The column list and the values list must keep the same order and length, since
                ' values are matched by position; the 3-suffixed columns, the subtotals, the grand
                ' totals and J0193 have no source sum and are filled from values computed below.
                sql = "insert into JISY0823公("
                sql = sql & "  NENDO"
                sql = sql & " ,TUKI"
                sql = sql & " ,TCD"
                sql = sql & " ,HCD"
                sql = sql & " ,DIV"
                sql = sql & " ,CHKKEY"
                sql = sql & " ,J0001"
                sql = sql & " ,J0011"
                sql = sql & " ,J0012"
                sql = sql & " ,J0013"
                sql = sql & " ,J0015"
                sql = sql & " ,J0016"
                sql = sql & " ,J0017"
                sql = sql & " ,J0018"
                sql = sql & " ,J0019"
                sql = sql & " ,J0021"
                sql = sql & " ,J0022"
                sql = sql & " ,J0023"
                sql = sql & " ,J0025"
                sql = sql & " ,J0026"
                sql = sql & " ,J0027"
                sql = sql & " ,J0028"
                sql = sql & " ,J0029"
                sql = sql & " ,J0031"
                sql = sql & " ,J0032"
                sql = sql & " ,J0033"
                sql = sql & " ,J0035"
                sql = sql & " ,J0036"
                sql = sql & " ,J0037"
                sql = sql & " ,J0038"
                sql = sql & " ,J0039"
                sql = sql & " ,J0041"
                sql = sql & " ,J0042"
                sql = sql & " ,J0043"
                sql = sql & " ,J0045"
                sql = sql & " ,J0046"
                sql = sql & " ,J0047"
                sql = sql & " ,J0048"
                sql = sql & " ,J0049"
                sql = sql & " ,J0051"
                sql = sql & " ,J0052"
                sql = sql & " ,J0053"
                sql = sql & " ,J0055"
                sql = sql & " ,J0056"
                sql = sql & " ,J0057"
                sql = sql & " ,J0058"
                sql = sql & " ,J0059"
                sql = sql & " ,J0061"
                sql = sql & " ,J0062"
                sql = sql & " ,J0071"
                sql = sql & " ,J0072"
                sql = sql & " ,J0073"
                sql = sql & " ,J0075"
                sql = sql & " ,J0076"
                sql = sql & " ,J0078"
                sql = sql & " ,J0079"
                sql = sql & " ,J0081"
                sql = sql & " ,J0082"
                sql = sql & " ,J0083"
                sql = sql & " ,J0085"
                sql = sql & " ,J0086"
                sql = sql & " ,J0088"
                sql = sql & " ,J0089"
                sql = sql & " ,J0091"
                sql = sql & " ,J0092"
                sql = sql & " ,J0093"
                sql = sql & " ,J0095"
                sql = sql & " ,J0096"
                sql = sql & " ,J0098"
                sql = sql & " ,J0099"
                sql = sql & " ,J0101"
                sql = sql & " ,J0102"
                sql = sql & " ,J0103"
                sql = sql & " ,J0105"
                sql = sql & " ,J0106"
                sql = sql & " ,J0108"
                sql = sql & " ,J0109"
                sql = sql & " ,J0111"
                sql = sql & " ,J0112"
                sql = sql & " ,J0113"
                sql = sql & " ,J0115"
                sql = sql & " ,J0116"
                sql = sql & " ,J0118"
                sql = sql & " ,J0119"
                sql = sql & " ,J0121"
                sql = sql & " ,J0122"
                sql = sql & " ,J0131"
                sql = sql & " ,J0132"
                sql = sql & " ,J0133"
                sql = sql & " ,J0135"
                sql = sql & " ,J0136"
                sql = sql & " ,J0137"
                sql = sql & " ,J0138"
                sql = sql & " ,J0139"
                sql = sql & " ,J0141"
                sql = sql & " ,J0142"
                sql = sql & " ,J0143"
                sql = sql & " ,J0145"
                sql = sql & " ,J0146"
                sql = sql & " ,J0147"
                sql = sql & " ,J0148"
                sql = sql & " ,J0149"
                sql = sql & " ,J0151"
                sql = sql & " ,J0152"
                sql = sql & " ,J0161"
                sql = sql & " ,J0162"
                sql = sql & " ,J0163"
                sql = sql & " ,J0165"
                sql = sql & " ,J0166"
                sql = sql & " ,J0167"
                sql = sql & " ,J0168"
                sql = sql & " ,J0169"
                sql = sql & " ,J0171"
                sql = sql & " ,J0172"
                sql = sql & " ,J0173"
                sql = sql & " ,J0175"
                sql = sql & " ,J0176"
                sql = sql & " ,J0177"
                sql = sql & " ,J0178"
                sql = sql & " ,J0179"
                sql = sql & " ,J0181"
                sql = sql & " ,J0182"
                sql = sql & " ,J0191"
                sql = sql & " ,J0192"
                sql = sql & " ,J0193"
                sql = sql & " ,SEL"
                sql = sql & " ,CDATE"
                sql = sql & ")"
                sql = sql & " values("
                ' NENDO and TCD are taken from the grouped row, which the where clause ties to
                ' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so they match what the delete targets.
                sql += " '" & dr("tb1_NENDO") & "'"
                ' TUKI is always written as null for this summary row.
                sql = sql & ",null"
                ' TCD is appended unquoted as a number, the same way the delete's where clause
                ' compares it.
                sql += "," & dr("tb1_TCD")
                ' The inserted row always carries HCD 999, the HCD the delete matches, whatever
                ' insurer number the check key used.
                sql = sql & "," & 999
                ' DIV takes gdiv, the same value that forms the last two digits of the check key.
                sql = sql & "," & gdiv
                sql = sql & ",'" & gchkkey & "'"
                sql = sql & "," & J0001 ' 事業量基礎率
                ' Decimal values become SQL text through Visual Basic's string conversion, which
                ' formats them with the current culture.
                sql = sql & "," & J0011
                sql = sql & "," & J0012
                ' In Visual Basic subtraction binds tighter than &, so the remainder is computed
                ' first and appended as one number: J0011 = 100, J0012 = 20, J0015 = 5 and J0016 =
                ' 3 give J0013 = 72. Each 3-suffixed column below follows the same rule for its
                ' own group and goes negative when the parts exceed the first column.
                sql = sql & "," & J0011 - J0012 - J0015 - J0016
                sql = sql & "," & J0015
                sql = sql & "," & J0016
                sql = sql & "," & J0017
                sql = sql & "," & J0018
                sql = sql & "," & J0019
                sql = sql & "," & J0021
                sql = sql & "," & J0022
                sql = sql & "," & J0023
                sql = sql & "," & J0025
                sql = sql & "," & J0026
                sql = sql & "," & J0027
                sql = sql & "," & J0028
                sql = sql & "," & J0029
                sql = sql & "," & J0031
                sql = sql & "," & J0032
                sql = sql & "," & J0031 - J0032 - J0035 - J0036
                sql = sql & "," & J0035
                sql = sql & "," & J0036
                sql = sql & "," & J0037
                sql = sql & "," & J0038
                sql = sql & "," & J0039
                sql = sql & "," & J0041
                sql = sql & "," & J0042
                sql = sql & "," & J0043
                sql = sql & "," & J0045
                sql = sql & "," & J0046
                sql = sql & "," & J0047
                sql = sql & "," & J0048
                sql = sql & "," & J0049
                sql = sql & "," & J0051
                sql = sql & "," & J0052
                sql = sql & "," & J0051 - J0052 - J0055 - J0056
                sql = sql & "," & J0055
                sql = sql & "," & J0056
                sql = sql & "," & J0057
                sql = sql & "," & J0058
                sql = sql & "," & J0059
                ' Subtotals sit right after the last group they cover: J0061/J0062 after the 50s,
                ' J0121/J0122 after the 110s, J0151/J0152 after the 140s and J0181/J0182 after the
                ' 170s, matching the column list.
                sql = sql & "," & J0061
                sql = sql & "," & J0062
                sql = sql & "," & J0071
                sql = sql & "," & J0072
                sql = sql & "," & J0071 - J0072 - J0075 - J0076
                sql = sql & "," & J0075
                sql = sql & "," & J0076
                sql = sql & "," & J0078
                sql = sql & "," & J0079
                sql = sql & "," & J0081
                sql = sql & "," & J0082
                sql = sql & "," & J0083
                sql = sql & "," & J0085
                sql = sql & "," & J0086
                sql = sql & "," & J0088
                sql = sql & "," & J0089
                sql = sql & "," & J0091
                sql = sql & "," & J0092
                sql = sql & "," & J0091 - J0092 - J0095 - J0096
                sql = sql & "," & J0095
                sql = sql & "," & J0096
                sql = sql & "," & J0098
                sql = sql & "," & J0099
                sql = sql & "," & J0101
                sql = sql & "," & J0102
                sql = sql & "," & J0103
                sql = sql & "," & J0105
                sql = sql & "," & J0106
                sql = sql & "," & J0108
                sql = sql & "," & J0109
                sql = sql & "," & J0111
                sql = sql & "," & J0112
                sql = sql & "," & J0111 - J0112 - J0115 - J0116
                sql = sql & "," & J0115
                sql = sql & "," & J0116
                sql = sql & "," & J0118
                sql = sql & "," & J0119
                sql = sql & "," & J0121
                sql = sql & "," & J0122
                sql = sql & "," & J0131
                sql = sql & "," & J0132
                sql = sql & "," & J0131 - J0132 - J0135 - J0136
                sql = sql & "," & J0135
                sql = sql & "," & J0136
                sql = sql & "," & J0137
                sql = sql & "," & J0138
                sql = sql & "," & J0139
                sql = sql & "," & J0141
                sql = sql & "," & J0142
                sql = sql & "," & J0141 - J0142 - J0145 - J0146
                sql = sql & "," & J0145
                sql = sql & "," & J0146
                sql = sql & "," & J0147
                sql = sql & "," & J0148
                sql = sql & "," & J0149
                sql = sql & "," & J0151
                sql = sql & "," & J0152
                sql = sql & "," & J0161
                sql = sql & "," & J0162
                sql = sql & "," & J0161 - J0162 - J0165 - J0166
                sql = sql & "," & J0165
                sql = sql & "," & J0166
                sql = sql & "," & J0167
                sql = sql & "," & J0168
                sql = sql & "," & J0169
                sql = sql & "," & J0171
                sql = sql & "," & J0172
                sql = sql & "," & J0171 - J0172 - J0175 - J0176
                sql = sql & "," & J0175
                sql = sql & "," & J0176
                sql = sql & "," & J0177
                sql = sql & "," & J0178
                sql = sql & "," & J0179
                sql = sql & "," & J0181
                sql = sql & "," & J0182
                sql = sql & "," & J0191
                sql = sql & "," & J0192
                ' J0193 is J0192 divided by J0191, passed through cm.Round with 8 and 0; the zero
                ' check avoids a DivideByZeroException from Decimal division and writes 0 instead.
                ' With J0192 = 30 and J0191 = 120 the quotient is 0.25.
                sql = sql & "," & If(J0191 = 0, 0, cm.Round(J0192 / J0191, 8, 0))
                ' SEL is written as 0 for the new row.
                sql = sql & "," & 0
                ' CDATE receives Now converted to text in the current culture's date format and
                ' quoted as a string literal.
                sql = sql & ",'" & Now & "'"
                sql = sql & ");"
                ' Delete then insert, as two separate calls; in the opposite order the delete
                ' would remove the new row, since both target the same year, prefecture and HCD
                ' 999.
                db.ExecuteSql(sqlstring)
                db.ExecuteSql(sql)

            Else
                db.ExecuteSql(sqlstring)
            End If
            ' Reached only when every executed statement returned without throwing.
            ret = True
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and its message is prefixed with the
            ' method name so callers can tell which summary step failed.
            Throw New Exception("J07035公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike; it stays open while the
            ' delete and insert above run.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return ret
    End Function
#End Region
End Class
