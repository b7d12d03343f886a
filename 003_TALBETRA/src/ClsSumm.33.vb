' Builds one prefecture-wide summary row for the current year. It sums the report figures in
' JISY0833 over insurer codes 001 to 299 whose entry in 報告マスタ has J_ADD = 1, then derives
' subtotal, grand total and ratio columns from those sums. The result is written into JISY0833公
' under HCD 999, and any earlier 999 row for that year and prefecture is deleted just before the
' insert. The method reads shared values that callers must set first (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gdiv) and works through the class's db, cm and Refer2 members. Option Strict Off
' lets the reader's Object values go straight into Decimal locals and lets numbers join SQL text
' with &.
Option Strict Off
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Imports TALBETRA.clsCom
Imports TALBETRA.clsOdbc
Imports TALBETRA.clsReport

''' <summary>
''' 集計処理
''' </summary>
Partial Public Class ClsSumm
    ''' <summary>
    ''' Runs select, read, derive, delete and insert in that order, all inside one Try. It returns
    ''' True once the SQL calls finish without an exception. Any failure is rethrown with the method
    ''' name prefixed, so the caller never receives False from a failed run.
    ''' </summary>
    Public Function J07036公集1() As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before it disposes one.
        Dim sdr As OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        Dim strSql As String
        ' Holds the delete statement built before the select; both branches of the HasRows check
        ' run it.
        Dim strUpsSql As String
        Dim strInsSQL As String

        '2017/07/21 仕様対応 ---------------------------------------------------------------------------- START
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")
        '2017/07/21 仕様対応 ---------------------------------------------------------------------------- END

        strUpsSql = "delete from JISY0833公"
        ' The delete matches hcd 999, the HCD the insert below always writes, so the new row takes
        ' the old row's place.
        strUpsSql = strUpsSql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' Each selected column is a SUM over the qualifying insurers. The WHERE clause fixes both
        ' NENDO and TCD, so GROUP BY nendo, tcd yields at most one row. If no insurer qualifies,
        ' the grouped query returns no row at all rather than a row of zeros.
        strSql = "select "
        strSql += " NENDO as tb1_NENDO "
        strSql += ",TCD   as tb1_TCD "
        strSql += ",sum(J0011) as tb1_J0011"
        strSql += ",sum(J0012) as tb1_J0012"
        strSql += ",sum(J0015) as tb1_J0015"
        strSql += ",sum(J0016) as tb1_J0016"
        strSql += ",sum(J0017) as tb1_J0017"
        strSql += ",sum(J0018) as tb1_J0018"
        strSql += ",sum(J0019) as tb1_J0019"
        strSql += ",sum(J0021) as tb1_J0021"
        strSql += ",sum(J0022) as tb1_J0022"
        strSql += ",sum(J0023) as tb1_J0023"
        strSql += ",sum(J0025) as tb1_J0025"
        strSql += ",sum(J0026) as tb1_J0026"
        strSql += ",sum(J0027) as tb1_J0027"
        strSql += ",sum(J0028) as tb1_J0028"
        strSql += ",sum(J0029) as tb1_J0029"
        strSql += ",sum(J0031) as tb1_J0031"
        strSql += ",sum(J0032) as tb1_J0032"
        strSql += ",sum(J0035) as tb1_J0035"
        strSql += ",sum(J0036) as tb1_J0036"
        strSql += ",sum(J0037) as tb1_J0037"
        strSql += ",sum(J0038) as tb1_J0038"
        strSql += ",sum(J0039) as tb1_J0039"
        strSql += ",sum(J0041) as tb1_J0041"
        strSql += ",sum(J0042) as tb1_J0042"
        strSql += ",sum(J0043) as tb1_J0043"
        strSql += ",sum(J0045) as tb1_J0045"
        strSql += ",sum(J0046) as tb1_J0046"
        strSql += ",sum(J0047) as tb1_J0047"
        strSql += ",sum(J0048) as tb1_J0048"
        strSql += ",sum(J0049) as tb1_J0049"
        strSql += ",sum(J0051) as tb1_J0051"
        strSql += ",sum(J0052) as tb1_J0052"
        strSql += ",sum(J0055) as tb1_J0055"
        strSql += ",sum(J0056) as tb1_J0056"
        strSql += ",sum(J0057) as tb1_J0057"
        strSql += ",sum(J0058) as tb1_J0058"
        strSql += ",sum(J0059) as tb1_J0059"
        strSql += ",sum(J0071) as tb1_J0071"
        strSql += ",sum(J0072) as tb1_J0072"
        strSql += ",sum(J0075) as tb1_J0075"
        strSql += ",sum(J0076) as tb1_J0076"
        strSql += ",sum(J0078) as tb1_J0078"
        strSql += ",sum(J0079) as tb1_J0079"
        strSql += ",sum(J0081) as tb1_J0081"
        strSql += ",sum(J0082) as tb1_J0082"
        strSql += ",sum(J0083) as tb1_J0083"
        strSql += ",sum(J0085) as tb1_J0085"
        strSql += ",sum(J0086) as tb1_J0086"
        strSql += ",sum(J0088) as tb1_J0088"
        strSql += ",sum(J0089) as tb1_J0089"
        strSql += ",sum(J0091) as tb1_J0091"
        strSql += ",sum(J0092) as tb1_J0092"
        strSql += ",sum(J0095) as tb1_J0095"
        strSql += ",sum(J0096) as tb1_J0096"
        strSql += ",sum(J0098) as tb1_J0098"
        strSql += ",sum(J0099) as tb1_J0099"
        strSql += ",sum(J0101) as tb1_J0101"
        strSql += ",sum(J0102) as tb1_J0102"
        strSql += ",sum(J0103) as tb1_J0103"
        strSql += ",sum(J0105) as tb1_J0105"
        strSql += ",sum(J0106) as tb1_J0106"
        strSql += ",sum(J0108) as tb1_J0108"
        strSql += ",sum(J0109) as tb1_J0109"
        strSql += ",sum(J0111) as tb1_J0111"
        strSql += ",sum(J0112) as tb1_J0112"
        strSql += ",sum(J0115) as tb1_J0115"
        strSql += ",sum(J0116) as tb1_J0116"
        strSql += ",sum(J0118) as tb1_J0118"
        strSql += ",sum(J0119) as tb1_J0119"
        strSql += ",sum(J0131) as tb1_J0131"
        strSql += ",sum(J0132) as tb1_J0132"
        strSql += ",sum(J0135) as tb1_J0135"
        strSql += ",sum(J0136) as tb1_J0136"
        strSql += ",sum(J0137) as tb1_J0137"
        strSql += ",sum(J0138) as tb1_J0138"
        strSql += ",sum(J0139) as tb1_J0139"
        strSql += ",sum(J0141) as tb1_J0141"
        strSql += ",sum(J0142) as tb1_J0142"
        strSql += ",sum(J0145) as tb1_J0145"
        strSql += ",sum(J0146) as tb1_J0146"
        strSql += ",sum(J0147) as tb1_J0147"
        strSql += ",sum(J0148) as tb1_J0148"
        strSql += ",sum(J0149) as tb1_J0149"
        strSql += ",sum(J0161) as tb1_J0161"
        strSql += ",sum(J0162) as tb1_J0162"
        strSql += ",sum(J0165) as tb1_J0165"
        strSql += ",sum(J0166) as tb1_J0166"
        strSql += ",sum(J0167) as tb1_J0167"
        strSql += ",sum(J0168) as tb1_J0168"
        strSql += ",sum(J0169) as tb1_J0169"
        strSql += ",sum(J0171) as tb1_J0171"
        strSql += ",sum(J0172) as tb1_J0172"
        strSql += ",sum(J0175) as tb1_J0175"
        strSql += ",sum(J0176) as tb1_J0176"
        strSql += ",sum(J0177) as tb1_J0177"
        strSql += ",sum(J0178) as tb1_J0178"
        strSql += ",sum(J0179) as tb1_J0179"
        ' The tb1 alias lets the correlated subquery in the WHERE clause look up 報告マスタ by each
        ' row's own TCD and HCD. A row with no master entry gets NULL from the subquery, fails the
        ' = 1 test and is left out of the sums. The subquery has to yield a single value per row
        ' for the statement to run.
        strSql += " from JISY0833 as tb1"

        '2017/07/21 仕様対応 -------------------------------------------------------------------
        '除外IBが付いている報告はスルー
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                  "  and  tb1.HCD between 001 and 299" &
                  "  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & (" = 1") &
                  " group by nendo, tcd;"
        '--------------------------------------------------------------------------------------------------

        Try

            'レコードチェック
            sdr = db.ExecuteSql2(strSql)
            ' HasRows is True only when at least one insurer matched. That decides whether a new
            ' 999 row is inserted or the old one is only removed.
            If sdr.HasRows = True Then
                ' One Read is enough, because the grouping on the two fixed keys produces a single
                ' row.
                sdr.Read()
                '計算用
                Dim dKJRatio As Decimal = 0
                ' The base rate comes from Refer2 on table 基礎率, column 率, filtered by the current
                ' year and 区分コード 09. It is stored unchanged in meaning as J0001 of the summary
                ' row.
                dKJRatio = Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", "")
                ' Passed through cm.Round with 8 and 0, the same call used later for the J0193
                ' ratio, before it goes into the insert.
                dKJRatio = cm.Round(dKJRatio, 8, 0)

                ' One local per summed column. The zero initial values are always overwritten by
                ' the reads below, because the reads run only when a row exists.
                Dim J0011 As Decimal = 0
                Dim J0012 As Decimal = 0
                Dim J0015 As Decimal = 0
                Dim J0016 As Decimal = 0
                Dim J0017 As Decimal = 0
                Dim J0018 As Decimal = 0
                Dim J0019 As Decimal = 0
                Dim J0021 As Decimal = 0
                Dim J0022 As Decimal = 0
                Dim J0023 As Decimal = 0
                Dim J0025 As Decimal = 0
                Dim J0026 As Decimal = 0
                Dim J0027 As Decimal = 0
                Dim J0028 As Decimal = 0
                Dim J0029 As Decimal = 0
                Dim J0031 As Decimal = 0
                Dim J0032 As Decimal = 0
                Dim J0035 As Decimal = 0
                Dim J0036 As Decimal = 0
                Dim J0037 As Decimal = 0
                Dim J0038 As Decimal = 0
                Dim J0039 As Decimal = 0
                Dim J0041 As Decimal = 0
                Dim J0042 As Decimal = 0
                Dim J0043 As Decimal = 0
                Dim J0045 As Decimal = 0
                Dim J0046 As Decimal = 0
                Dim J0047 As Decimal = 0
                Dim J0048 As Decimal = 0
                Dim J0049 As Decimal = 0
                Dim J0051 As Decimal = 0
                Dim J0052 As Decimal = 0
                Dim J0055 As Decimal = 0
                Dim J0056 As Decimal = 0
                Dim J0057 As Decimal = 0
                Dim J0058 As Decimal = 0
                Dim J0059 As Decimal = 0
                Dim J0071 As Decimal = 0
                Dim J0072 As Decimal = 0
                Dim J0075 As Decimal = 0
                Dim J0076 As Decimal = 0
                Dim J0078 As Decimal = 0
                Dim J0079 As Decimal = 0
                Dim J0081 As Decimal = 0
                Dim J0082 As Decimal = 0
                Dim J0083 As Decimal = 0
                Dim J0085 As Decimal = 0
                Dim J0086 As Decimal = 0
                Dim J0088 As Decimal = 0
                Dim J0089 As Decimal = 0
                Dim J0091 As Decimal = 0
                Dim J0092 As Decimal = 0
                Dim J0095 As Decimal = 0
                Dim J0096 As Decimal = 0
                Dim J0098 As Decimal = 0
                Dim J0099 As Decimal = 0
                Dim J0101 As Decimal = 0
                Dim J0102 As Decimal = 0
                Dim J0103 As Decimal = 0
                Dim J0105 As Decimal = 0
                Dim J0106 As Decimal = 0
                Dim J0108 As Decimal = 0
                Dim J0109 As Decimal = 0
                Dim J0111 As Decimal = 0
                Dim J0112 As Decimal = 0
                Dim J0115 As Decimal = 0
                Dim J0116 As Decimal = 0
                Dim J0118 As Decimal = 0
                Dim J0119 As Decimal = 0
                Dim J0131 As Decimal = 0
                Dim J0132 As Decimal = 0
                Dim J0135 As Decimal = 0
                Dim J0136 As Decimal = 0
                Dim J0137 As Decimal = 0
                Dim J0138 As Decimal = 0
                Dim J0139 As Decimal = 0
                Dim J0141 As Decimal = 0
                Dim J0142 As Decimal = 0
                Dim J0145 As Decimal = 0
                Dim J0146 As Decimal = 0
                Dim J0147 As Decimal = 0
                Dim J0148 As Decimal = 0
                Dim J0149 As Decimal = 0
                Dim J0161 As Decimal = 0
                Dim J0162 As Decimal = 0
                Dim J0165 As Decimal = 0
                Dim J0166 As Decimal = 0
                Dim J0167 As Decimal = 0
                Dim J0168 As Decimal = 0
                Dim J0169 As Decimal = 0
                Dim J0171 As Decimal = 0
                Dim J0172 As Decimal = 0
                Dim J0175 As Decimal = 0
                Dim J0176 As Decimal = 0
                Dim J0177 As Decimal = 0
                Dim J0178 As Decimal = 0
                Dim J0179 As Decimal = 0

                ' Each reader value is an Object that is converted to Decimal implicitly under
                ' Option Strict Off. A SUM that comes back NULL, which happens when every summed
                ' value in a column is NULL, cannot convert. It would raise an exception and end
                ' in the Catch block.
                J0011 = sdr("tb1_J0011")
                J0012 = sdr("tb1_J0012")
                J0015 = sdr("tb1_J0015")
                J0016 = sdr("tb1_J0016")
                J0017 = sdr("tb1_J0017")
                J0018 = sdr("tb1_J0018")
                J0019 = sdr("tb1_J0019")
                J0021 = sdr("tb1_J0021")
                J0022 = sdr("tb1_J0022")
                J0023 = sdr("tb1_J0023")
                J0025 = sdr("tb1_J0025")
                J0026 = sdr("tb1_J0026")
                J0027 = sdr("tb1_J0027")
                J0028 = sdr("tb1_J0028")
                J0029 = sdr("tb1_J0029")
                J0031 = sdr("tb1_J0031")
                J0032 = sdr("tb1_J0032")
                J0035 = sdr("tb1_J0035")
                J0036 = sdr("tb1_J0036")
                J0037 = sdr("tb1_J0037")
                J0038 = sdr("tb1_J0038")
                J0039 = sdr("tb1_J0039")
                J0041 = sdr("tb1_J0041")
                J0042 = sdr("tb1_J0042")
                J0043 = sdr("tb1_J0043")
                J0045 = sdr("tb1_J0045")
                J0046 = sdr("tb1_J0046")
                J0047 = sdr("tb1_J0047")
                J0048 = sdr("tb1_J0048")
                J0049 = sdr("tb1_J0049")
                J0051 = sdr("tb1_J0051")
                J0052 = sdr("tb1_J0052")
                J0055 = sdr("tb1_J0055")
                J0056 = sdr("tb1_J0056")
                J0057 = sdr("tb1_J0057")
                J0058 = sdr("tb1_J0058")
                J0059 = sdr("tb1_J0059")
                J0071 = sdr("tb1_J0071")
                J0072 = sdr("tb1_J0072")
                J0075 = sdr("tb1_J0075")
                J0076 = sdr("tb1_J0076")
                J0078 = sdr("tb1_J0078")
                J0079 = sdr("tb1_J0079")
                J0081 = sdr("tb1_J0081")
                J0082 = sdr("tb1_J0082")
                J0083 = sdr("tb1_J0083")
                J0085 = sdr("tb1_J0085")
                J0086 = sdr("tb1_J0086")
                J0088 = sdr("tb1_J0088")
                J0089 = sdr("tb1_J0089")
                J0091 = sdr("tb1_J0091")
                J0092 = sdr("tb1_J0092")
                J0095 = sdr("tb1_J0095")
                J0096 = sdr("tb1_J0096")
                J0098 = sdr("tb1_J0098")
                J0099 = sdr("tb1_J0099")
                J0101 = sdr("tb1_J0101")
                J0102 = sdr("tb1_J0102")
                J0103 = sdr("tb1_J0103")
                J0105 = sdr("tb1_J0105")
                J0106 = sdr("tb1_J0106")
                J0108 = sdr("tb1_J0108")
                J0109 = sdr("tb1_J0109")
                J0111 = sdr("tb1_J0111")
                J0112 = sdr("tb1_J0112")
                J0115 = sdr("tb1_J0115")
                J0116 = sdr("tb1_J0116")
                J0118 = sdr("tb1_J0118")
                J0119 = sdr("tb1_J0119")
                J0131 = sdr("tb1_J0131")
                J0132 = sdr("tb1_J0132")
                J0135 = sdr("tb1_J0135")
                J0136 = sdr("tb1_J0136")
                J0137 = sdr("tb1_J0137")
                J0138 = sdr("tb1_J0138")
                J0139 = sdr("tb1_J0139")
                J0141 = sdr("tb1_J0141")
                J0142 = sdr("tb1_J0142")
                J0145 = sdr("tb1_J0145")
                J0146 = sdr("tb1_J0146")
                J0147 = sdr("tb1_J0147")
                J0148 = sdr("tb1_J0148")
                J0149 = sdr("tb1_J0149")
                J0161 = sdr("tb1_J0161")
                J0162 = sdr("tb1_J0162")
                J0165 = sdr("tb1_J0165")
                J0166 = sdr("tb1_J0166")
                J0167 = sdr("tb1_J0167")
                J0168 = sdr("tb1_J0168")
                J0169 = sdr("tb1_J0169")
                J0171 = sdr("tb1_J0171")
                J0172 = sdr("tb1_J0172")
                J0175 = sdr("tb1_J0175")
                J0176 = sdr("tb1_J0176")
                J0177 = sdr("tb1_J0177")
                J0178 = sdr("tb1_J0178")
                J0179 = sdr("tb1_J0179")

                ' J0061 adds the columns ending in 8 from the 01x to 05x groups, and J0062 does
                ' the same for the columns ending in 9. For example, J0018 = 10, J0028 = 20, J0038
                ' = 0, J0048 = 5 and J0059-group partner J0058 = 1 give J0061 = 36.
                Dim J0061 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                Dim J0062 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                ' J0121 and J0122 repeat the same pattern for the 07x to 11x groups, adding J0078,
                ' J0088, J0098, J0108 and J0118, and the matching columns ending in 9.
                Dim J0121 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J0122 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119
                ' The 13x and 14x groups contribute only two columns each, so J0151 and J0152 add
                ' just two terms.
                Dim J0151 As Decimal = J0138 + J0148
                Dim J0152 As Decimal = J0139 + J0149
                ' J0181 and J0182 combine the 16x and 17x groups in the same two-term way.
                Dim J0181 As Decimal = J0168 + J0178
                Dim J0182 As Decimal = J0169 + J0179

                '合計
                Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                ' J0192 is the grand total of the four column-9 subtotals, just as J0191 totals
                ' the column-8 subtotals. For example, subtotals of 36, 100, 40 and 24 give J0191
                ' = 200.
                Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                ' The insert lists its columns by name and then supplies values by position. Each
                ' entry added here must line up with the value appended at the same position
                ' below, including the derived columns J0013, J0061, J0191, J0193 and the like.
                ' Adding or removing a column on one side only shifts every later value into the
                ' wrong column.
                strInsSQL = "insert into JISY0833公("
                strInsSQL += "  NENDO"
                strInsSQL += " ,TUKI"
                strInsSQL += " ,TCD"
                strInsSQL += " ,HCD"
                strInsSQL += " ,DIV"
                strInsSQL += " ,CHKKEY"
                strInsSQL += " ,J0001"
                strInsSQL += " ,J0011"
                strInsSQL += " ,J0012"
                strInsSQL += " ,J0013"
                strInsSQL += " ,J0015"
                strInsSQL += " ,J0016"
                strInsSQL += " ,J0017"
                strInsSQL += " ,J0018"
                strInsSQL += " ,J0019"
                strInsSQL += " ,J0021"
                strInsSQL += " ,J0022"
                strInsSQL += " ,J0023"
                strInsSQL += " ,J0025"
                strInsSQL += " ,J0026"
                strInsSQL += " ,J0027"
                strInsSQL += " ,J0028"
                strInsSQL += " ,J0029"
                strInsSQL += " ,J0031"
                strInsSQL += " ,J0032"
                strInsSQL += " ,J0033"
                strInsSQL += " ,J0035"
                strInsSQL += " ,J0036"
                strInsSQL += " ,J0037"
                strInsSQL += " ,J0038"
                strInsSQL += " ,J0039"
                strInsSQL += " ,J0041"
                strInsSQL += " ,J0042"
                strInsSQL += " ,J0043"
                strInsSQL += " ,J0045"
                strInsSQL += " ,J0046"
                strInsSQL += " ,J0047"
                strInsSQL += " ,J0048"
                strInsSQL += " ,J0049"
                strInsSQL += " ,J0051"
                strInsSQL += " ,J0052"
                strInsSQL += " ,J0053"
                strInsSQL += " ,J0055"
                strInsSQL += " ,J0056"
                strInsSQL += " ,J0057"
                strInsSQL += " ,J0058"
                strInsSQL += " ,J0059"
                strInsSQL += " ,J0061"
                strInsSQL += " ,J0062"
                strInsSQL += " ,J0071"
                strInsSQL += " ,J0072"
                strInsSQL += " ,J0073"
                strInsSQL += " ,J0075"
                strInsSQL += " ,J0076"
                strInsSQL += " ,J0078"
                strInsSQL += " ,J0079"
                strInsSQL += " ,J0081"
                strInsSQL += " ,J0082"
                strInsSQL += " ,J0083"
                strInsSQL += " ,J0085"
                strInsSQL += " ,J0086"
                strInsSQL += " ,J0088"
                strInsSQL += " ,J0089"
                strInsSQL += " ,J0091"
                strInsSQL += " ,J0092"
                strInsSQL += " ,J0093"
                strInsSQL += " ,J0095"
                strInsSQL += " ,J0096"
                strInsSQL += " ,J0098"
                strInsSQL += " ,J0099"
                strInsSQL += " ,J0101"
                strInsSQL += " ,J0102"
                strInsSQL += " ,J0103"
                strInsSQL += " ,J0105"
                strInsSQL += " ,J0106"
                strInsSQL += " ,J0108"
                strInsSQL += " ,J0109"
                strInsSQL += " ,J0111"
                strInsSQL += " ,J0112"
                strInsSQL += " ,J0113"
                strInsSQL += " ,J0115"
                strInsSQL += " ,J0116"
                strInsSQL += " ,J0118"
                strInsSQL += " ,J0119"
                strInsSQL += " ,J0121"
                strInsSQL += " ,J0122"
                strInsSQL += " ,J0131"
                strInsSQL += " ,J0132"
                strInsSQL += " ,J0133"
                strInsSQL += " ,J0135"
                strInsSQL += " ,J0136"
                strInsSQL += " ,J0137"
                strInsSQL += " ,J0138"
                strInsSQL += " ,J0139"
                strInsSQL += " ,J0141"
                strInsSQL += " ,J0142"
                strInsSQL += " ,J0143"
                strInsSQL += " ,J0145"
                strInsSQL += " ,J0146"
                strInsSQL += " ,J0147"
                strInsSQL += " ,J0148"
                strInsSQL += " ,J0149"
                strInsSQL += " ,J0151"
                strInsSQL += " ,J0152"
                strInsSQL += " ,J0161"
                strInsSQL += " ,J0162"
                strInsSQL += " ,J0163"
                strInsSQL += " ,J0165"
                strInsSQL += " ,J0166"
                strInsSQL += " ,J0167"
                strInsSQL += " ,J0168"
                strInsSQL += " ,J0169"
                strInsSQL += " ,J0171"
                strInsSQL += " ,J0172"
                strInsSQL += " ,J0173"
                strInsSQL += " ,J0175"
                strInsSQL += " ,J0176"
                strInsSQL += " ,J0177"
                strInsSQL += " ,J0178"
                strInsSQL += " ,J0179"
                strInsSQL += " ,J0181"
                strInsSQL += " ,J0182"
                strInsSQL += " ,J0191"
                strInsSQL += " ,J0192"
                strInsSQL += " ,J0193"
                strInsSQL += " ,SEL"
                strInsSQL += " ,CDATE"
                strInsSQL += ")"
                strInsSQL += " values("
                ' NENDO and TCD are copied from the grouped row, so they match the select's
                ' filter. TUKI is written as null because the row covers the whole year.
                strInsSQL += " '" & sdr("tb1_NENDO") & "'"
                strInsSQL += ",null"
                strInsSQL += "," & sdr("tb1_TCD")
                ' HCD 999 marks the row as the prefecture total. It lies outside the 001 to 299
                ' range the select sums, so the summary row never feeds its own next run.
                strInsSQL += "," & 999
                ' DIV is taken from gdiv. The delete built earlier does not filter on DIV.
                strInsSQL += "," & gdiv
                ' gchkkey was built at the top of the method from the year in yyyy form, six
                ' zeros, the prefecture code padded to 2 digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv
                ' padded to 2. For example, 2017, 5, 12 and 1 give 201700000005012001.
                strInsSQL += ",'" & gchkkey & "'"
                strInsSQL += "," & dKJRatio 'J0001
                strInsSQL += "," & J0011 'J0011
                strInsSQL += "," & J0012 'J0012
                ' In VB, & binds more loosely than + and -, so the subtraction is finished before
                ' the text is joined. J0013 is the remainder J0011 − J0012 − J0015 − J0016. For
                ' example, 100 − 30 − 20 − 10 = 40. J0033, J0053, J0073, J0093, J0113, J0133,
                ' J0143, J0163 and J0173 follow the same rule within their groups.
                strInsSQL += "," & J0011 - J0012 - J0015 - J0016 'J0013
                strInsSQL += "," & J0015 'J0015
                strInsSQL += "," & J0016 'J0016
                strInsSQL += "," & J0017 'J0017
                strInsSQL += "," & J0018 'J0018
                strInsSQL += "," & J0019 'J0019
                strInsSQL += "," & J0021 'J0021
                strInsSQL += "," & J0022 'J0022
                ' J0023 is written from its summed value rather than derived by subtraction.
                ' J0043, J0083 and J0103 are handled the same way later in the list.
                strInsSQL += "," & J0023 'J0023
                strInsSQL += "," & J0025 'J0025
                strInsSQL += "," & J0026 'J0026
                strInsSQL += "," & J0027 'J0027
                strInsSQL += "," & J0028 'J0028
                strInsSQL += "," & J0029 'J0029
                strInsSQL += "," & J0031 'J0031
                strInsSQL += "," & J0032 'J0032
                strInsSQL += "," & J0031 - J0032 - J0035 - J0036 'J0033
                strInsSQL += "," & J0035 'J0035
                strInsSQL += "," & J0036 'J0036
                ' From here through J0049 the values are the plain sums. Their order must stay
                ' matched to J0037 to J0049 in the column list.
                strInsSQL += "," & J0037
                strInsSQL += "," & J0038
                strInsSQL += "," & J0039
                strInsSQL += "," & J0041
                strInsSQL += "," & J0042
                strInsSQL += "," & J0043
                strInsSQL += "," & J0045
                strInsSQL += "," & J0046
                strInsSQL += "," & J0047
                strInsSQL += "," & J0048
                strInsSQL += "," & J0049
                strInsSQL += "," & J0051
                strInsSQL += "," & J0052
                ' J0053 follows the same remainder rule as J0013, here applied to the 05x group.
                strInsSQL += "," & J0051 - J0052 - J0055 - J0056 'J0053
                strInsSQL += "," & J0055 'J0055
                strInsSQL += "," & J0056 'J0056
                strInsSQL += "," & J0057 'J0057
                strInsSQL += "," & J0058 'J0058
                strInsSQL += "," & J0059 'J0059
                ' The derived subtotals take the column positions right after the 05x group, in
                ' the same order as J0061 and J0062 appear in the column list.
                strInsSQL += "," & J0061 'J0061
                strInsSQL += "," & J0062 'J0062
                strInsSQL += "," & J0071 'J0071
                strInsSQL += "," & J0072 'J0072
                strInsSQL += "," & J0071 - J0072 - J0075 - J0076 'J0073
                ' These plain sums must stay in step with J0075 to J0092 in the column list, with
                ' J0093 derived right after J0092.
                strInsSQL += "," & J0075
                strInsSQL += "," & J0076
                strInsSQL += "," & J0078
                strInsSQL += "," & J0079
                strInsSQL += "," & J0081
                strInsSQL += "," & J0082
                strInsSQL += "," & J0083
                strInsSQL += "," & J0085
                strInsSQL += "," & J0086
                strInsSQL += "," & J0088
                strInsSQL += "," & J0089
                strInsSQL += "," & J0091
                strInsSQL += "," & J0092
                strInsSQL += "," & J0091 - J0092 - J0095 - J0096 'J0093
                strInsSQL += "," & J0095 'J0095
                strInsSQL += "," & J0096 'J0096
                strInsSQL += "," & J0098 'J0098
                strInsSQL += "," & J0099 'J0099
                strInsSQL += "," & J0101 'J0101
                strInsSQL += "," & J0102 'J0102
                strInsSQL += "," & J0103 'J0103
                strInsSQL += "," & J0105 'J0105
                strInsSQL += "," & J0106 'J0106
                strInsSQL += "," & J0108 'J0108
                strInsSQL += "," & J0109 'J0109
                strInsSQL += "," & J0111 'J0111
                strInsSQL += "," & J0112 'J0112
                strInsSQL += "," & J0111 - J0112 - J0115 - J0116 'J0113
                strInsSQL += "," & J0115 'J0115
                strInsSQL += "," & J0116 'J0116
                strInsSQL += "," & J0118 'J0118
                strInsSQL += "," & J0119 'J0119
                strInsSQL += "," & J0121 'J0121
                strInsSQL += "," & J0122 'J0122
                strInsSQL += "," & J0131 'J0131
                strInsSQL += "," & J0132 'J0132
                strInsSQL += "," & J0131 - J0132 - J0135 - J0136 'J0133
                strInsSQL += "," & J0135 'J0135
                strInsSQL += "," & J0136 'J0136
                strInsSQL += "," & J0137 'J0137
                strInsSQL += "," & J0138 'J0138
                strInsSQL += "," & J0139 'J0139
                ' The 14x group writes its sums and derives J0143 in the same way, keeping the
                ' column-list order J0141, J0142, J0143, J0145 and onward.
                strInsSQL += "," & J0141
                strInsSQL += "," & J0142
                strInsSQL += "," & J0141 - J0142 - J0145 - J0146 'J0143
                strInsSQL += "," & J0145
                strInsSQL += "," & J0146
                strInsSQL += "," & J0147
                strInsSQL += "," & J0148
                strInsSQL += "," & J0149
                strInsSQL += "," & J0151 'J0151
                strInsSQL += "," & J0152 'J0152
                ' The 16x group does the same, with J0163 computed as J0161 − J0162 − J0165 −
                ' J0166.
                strInsSQL += "," & J0161
                strInsSQL += "," & J0162
                strInsSQL += "," & J0161 - J0162 - J0165 - J0166 'J0163
                strInsSQL += "," & J0165
                strInsSQL += "," & J0166
                strInsSQL += "," & J0167 'J0167
                strInsSQL += "," & J0168 'J0168
                strInsSQL += "," & J0169 'J0169
                strInsSQL += "," & J0171 'J0171
                strInsSQL += "," & J0172 'J0172
                strInsSQL += "," & J0171 - J0172 - J0175 - J0176 'J0173
                strInsSQL += "," & J0175 'J0175
                strInsSQL += "," & J0176 'J0176
                strInsSQL += "," & J0177 'J0177
                strInsSQL += "," & J0178 'J0178
                strInsSQL += "," & J0179 'J0179
                strInsSQL += "," & J0181 'J0181
                strInsSQL += "," & J0182 'J0182
                ' J0191 and J0192 are written last among the totals, just before the ratio that is
                ' built from them.
                strInsSQL += "," & J0191 'J0191
                strInsSQL += "," & J0192 'J0192
                ' J0193 is J0192 / J0191 passed through cm.Round with 8 and 0. When J0191 is 0 the
                ' division is skipped and 0 is written, because Decimal division by zero would
                ' throw. For example, J0192 = 25 and J0191 = 200 give 0.125.
                strInsSQL += "," & If(J0191 = 0, 0D, cm.Round(J0192 / J0191, 8, 0)) 'J0193
                ' SEL is always written as 0 for this summary row.
                strInsSQL += "," & 0
                ' CDATE receives Now() converted to text with the current culture's date format,
                ' wrapped in quotes.
                strInsSQL += ",'" & Now() & "'"
                strInsSQL += ");"
                ' The delete runs here, after the sums have been read, as a separate call. If no
                ' insurer qualifies, the year's summary row is still removed and nothing is written
                ' in its place.
                '削除
                db.ExecuteSql(strUpsSql)
                ' The insert runs only after the delete has returned. Both are separate calls on
                ' db, and if the insert fails the old row is already gone.
                db.ExecuteSql(strInsSQL)
            Else
                ' This is the same delete string as in the other branch, built before the select,
                ' so the 999 row is cleared whether or not any insurer qualified.
                db.ExecuteSql(strUpsSql)
            End If
            ' This line is reached only when every SQL call has finished without throwing.
            rtn = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which summary step failed.
            Throw New Exception("J07036公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the failure path. The Nothing
            ' check covers the case where ExecuteSql2 threw before assigning it.
            If sdr IsNot Nothing Then
                sdr.Dispose()
            End If
        End Try
        ' Returns True from the success path. Failures leave through the Throw in the Catch block
        ' instead of returning False.
        Return rtn
    End Function
End Class
