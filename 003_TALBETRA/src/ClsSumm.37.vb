' Builds one summary row per year and TCD in JISY093公 under table code 999 by totalling rows from
' JISY093. A single grouped select sums the J columns over HCD 1 to 299, keeping only rows whose
' matching 報告マスタ entry has J_ADD = 1. The one aggregated row is read into local Decimals, and
' several columns are derived from them: ten remainder columns, subtotals, two grand totals and a
' ratio. After that, any earlier 999 row for the same year and TCD is deleted and the new row is
' inserted. The globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv must be set before the call,
' and gchkkey is overwritten as a side effect.
Imports TALBETRA.Cls_Util
Imports System.Data.Odbc

Partial Public Class ClsSumm
    ''' <summary>
    ''' Returns True once the delete, and the insert when there are rows, have run. On any failure
    ''' it throws instead of returning, so callers never actually receive False.
    ''' </summary>
    Public Function J07043公集1() As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when the select throws
        ' first.
        Dim OdbcReader As OdbcDataReader = Nothing

        ' Set to True only at the end of the Try block. Because the Catch block rethrows, the
        ' initial False is never returned. The check key is built before the Try block, so gchkkey
        ' changes even if the select later fails.
        Dim flg As Boolean = False

        'チェックキー生成
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & _
                  gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '「帳票用積上(計画)」に書込処理
        Dim SQLzzz As String = "delete from JISY093公"
        ' Built here but executed only after the select has been read. It matches on year, TCD and
        ' hcd 999 and ignores DIV, so a rerun with a different gdiv still removes the existing 999
        ' row for that year and TCD before writing a new one.
        SQLzzz = SQLzzz + " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        Dim SQL1 As String
        ' The aliases are prefixed with tb1_ so the reader can fetch each sum by name below. The
        ' alias list must stay in step with the CDec reads, because a missing alias makes the
        ' indexer throw.
        SQL1 = "select "
        SQL1 = SQL1 + " NENDO as tb1_NENDO "
        SQL1 = SQL1 + ",TCD   as tb1_TCD "
        ' Only the columns stored in the source are summed. J0013, J0033, J0053, J0073, J0093,
        ' J0113, J0133, J0143, J0163 and J0173 are absent here because they are recomputed from
        ' the summed parts after the read, not summed directly.
        SQL1 = SQL1 + ",sum(J0011) as tb1_J0011"
        SQL1 = SQL1 + ",sum(J0012) as tb1_J0012"
        SQL1 = SQL1 + ",sum(J0015) as tb1_J0015"
        SQL1 = SQL1 + ",sum(J0016) as tb1_J0016"
        SQL1 = SQL1 + ",sum(J0017) as tb1_J0017"
        SQL1 = SQL1 + ",sum(J0018) as tb1_J0018"
        SQL1 = SQL1 + ",sum(J0019) as tb1_J0019"
        SQL1 = SQL1 + ",sum(J0021) as tb1_J0021"
        SQL1 = SQL1 + ",sum(J0022) as tb1_J0022"
        SQL1 = SQL1 + ",sum(J0023) as tb1_J0023"
        SQL1 = SQL1 + ",sum(J0025) as tb1_J0025"
        SQL1 = SQL1 + ",sum(J0026) as tb1_J0026"
        SQL1 = SQL1 + ",sum(J0027) as tb1_J0027"
        SQL1 = SQL1 + ",sum(J0028) as tb1_J0028"
        SQL1 = SQL1 + ",sum(J0029) as tb1_J0029"

        SQL1 = SQL1 + ",sum(J0031) as tb1_J0031"
        SQL1 = SQL1 + ",sum(J0032) as tb1_J0032"
        SQL1 = SQL1 + ",sum(J0035) as tb1_J0035"
        SQL1 = SQL1 + ",sum(J0036) as tb1_J0036"
        SQL1 = SQL1 + ",sum(J0037) as tb1_J0037"
        SQL1 = SQL1 + ",sum(J0038) as tb1_J0038"
        SQL1 = SQL1 + ",sum(J0039) as tb1_J0039"
        SQL1 = SQL1 + ",sum(J0041) as tb1_J0041"
        SQL1 = SQL1 + ",sum(J0042) as tb1_J0042"
        SQL1 = SQL1 + ",sum(J0043) as tb1_J0043"
        SQL1 = SQL1 + ",sum(J0045) as tb1_J0045"
        SQL1 = SQL1 + ",sum(J0046) as tb1_J0046"
        SQL1 = SQL1 + ",sum(J0047) as tb1_J0047"
        SQL1 = SQL1 + ",sum(J0048) as tb1_J0048"
        SQL1 = SQL1 + ",sum(J0049) as tb1_J0049"

        SQL1 = SQL1 + ",sum(J0051) as tb1_J0051"
        SQL1 = SQL1 + ",sum(J0052) as tb1_J0052"
        SQL1 = SQL1 + ",sum(J0055) as tb1_J0055"
        SQL1 = SQL1 + ",sum(J0056) as tb1_J0056"
        SQL1 = SQL1 + ",sum(J0057) as tb1_J0057"
        SQL1 = SQL1 + ",sum(J0058) as tb1_J0058"
        SQL1 = SQL1 + ",sum(J0059) as tb1_J0059"

        SQL1 = SQL1 + ",sum(J0071) as tb1_J0071"
        SQL1 = SQL1 + ",sum(J0072) as tb1_J0072"
        SQL1 = SQL1 + ",sum(J0075) as tb1_J0075"
        SQL1 = SQL1 + ",sum(J0076) as tb1_J0076"
        SQL1 = SQL1 + ",sum(J0078) as tb1_J0078"
        SQL1 = SQL1 + ",sum(J0079) as tb1_J0079"

        SQL1 = SQL1 + ",sum(J0081) as tb1_J0081"
        SQL1 = SQL1 + ",sum(J0082) as tb1_J0082"
        SQL1 = SQL1 + ",sum(J0083) as tb1_J0083"
        SQL1 = SQL1 + ",sum(J0085) as tb1_J0085"
        SQL1 = SQL1 + ",sum(J0086) as tb1_J0086"
        SQL1 = SQL1 + ",sum(J0088) as tb1_J0088"
        SQL1 = SQL1 + ",sum(J0089) as tb1_J0089"
        SQL1 = SQL1 + ",sum(J0091) as tb1_J0091"
        SQL1 = SQL1 + ",sum(J0092) as tb1_J0092"
        SQL1 = SQL1 + ",sum(J0095) as tb1_J0095"
        SQL1 = SQL1 + ",sum(J0096) as tb1_J0096"
        SQL1 = SQL1 + ",sum(J0098) as tb1_J0098"
        SQL1 = SQL1 + ",sum(J0099) as tb1_J0099"

        SQL1 = SQL1 + ",sum(J0101) as tb1_J0101"
        SQL1 = SQL1 + ",sum(J0102) as tb1_J0102"
        SQL1 = SQL1 + ",sum(J0103) as tb1_J0103"
        SQL1 = SQL1 + ",sum(J0105) as tb1_J0105"
        SQL1 = SQL1 + ",sum(J0106) as tb1_J0106"
        SQL1 = SQL1 + ",sum(J0108) as tb1_J0108"
        SQL1 = SQL1 + ",sum(J0109) as tb1_J0109"
        SQL1 = SQL1 + ",sum(J0111) as tb1_J0111"
        SQL1 = SQL1 + ",sum(J0112) as tb1_J0112"
        SQL1 = SQL1 + ",sum(J0115) as tb1_J0115"
        SQL1 = SQL1 + ",sum(J0116) as tb1_J0116"
        SQL1 = SQL1 + ",sum(J0118) as tb1_J0118"
        SQL1 = SQL1 + ",sum(J0119) as tb1_J0119"

        SQL1 = SQL1 + ",sum(J0131) as tb1_J0131"
        SQL1 = SQL1 + ",sum(J0132) as tb1_J0132"
        SQL1 = SQL1 + ",sum(J0135) as tb1_J0135"
        SQL1 = SQL1 + ",sum(J0136) as tb1_J0136"
        SQL1 = SQL1 + ",sum(J0137) as tb1_J0137"
        SQL1 = SQL1 + ",sum(J0138) as tb1_J0138"
        SQL1 = SQL1 + ",sum(J0139) as tb1_J0139"
        SQL1 = SQL1 + ",sum(J0141) as tb1_J0141"
        SQL1 = SQL1 + ",sum(J0142) as tb1_J0142"
        SQL1 = SQL1 + ",sum(J0145) as tb1_J0145"
        SQL1 = SQL1 + ",sum(J0146) as tb1_J0146"
        SQL1 = SQL1 + ",sum(J0147) as tb1_J0147"
        SQL1 = SQL1 + ",sum(J0148) as tb1_J0148"
        SQL1 = SQL1 + ",sum(J0149) as tb1_J0149"

        SQL1 = SQL1 + ",sum(J0161) as tb1_J0161"
        SQL1 = SQL1 + ",sum(J0162) as tb1_J0162"
        SQL1 = SQL1 + ",sum(J0165) as tb1_J0165"
        SQL1 = SQL1 + ",sum(J0166) as tb1_J0166"
        SQL1 = SQL1 + ",sum(J0167) as tb1_J0167"
        SQL1 = SQL1 + ",sum(J0168) as tb1_J0168"
        SQL1 = SQL1 + ",sum(J0169) as tb1_J0169"
        SQL1 = SQL1 + ",sum(J0171) as tb1_J0171"
        SQL1 = SQL1 + ",sum(J0172) as tb1_J0172"
        SQL1 = SQL1 + ",sum(J0175) as tb1_J0175"
        SQL1 = SQL1 + ",sum(J0176) as tb1_J0176"
        SQL1 = SQL1 + ",sum(J0177) as tb1_J0177"
        SQL1 = SQL1 + ",sum(J0178) as tb1_J0178"
        SQL1 = SQL1 + ",sum(J0179) as tb1_J0179"

        ' The year and TCD come from the same globals as the delete, so the row that is replaced
        ' and the rows that are summed always refer to the same year and prefecture key.
        SQL1 = SQL1 + " from JISY093 as tb1"
        ' Only rows with HCD between 1 and 299 are summed, and the literal 999 used for the output
        ' row lies outside that range. The correlated subquery keeps a row only when its 報告マスタ
        ' entry for the same TCD and HCD has J_ADD equal to 1. If that entry is missing, the
        ' comparison is null and the row is dropped. Because of GROUP BY, an empty filter result
        ' yields no row at all rather than one row of nulls, and that is what sends control to the
        ' Else branch.
        SQL1 = SQL1 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & _
                       " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
                       " and  tb1.HCD between 001 and 299 " & _
                       " and  " & _
                       " (select J_ADD from 報告マスタ where " & _
                       " TCD = tb1.TCD " & _
                       " and  HCD = tb1.HCD) " & _
                       " = 1 " & _
                       "group by nendo, tcd;"

        ' Everything that touches the database is inside this block, so any failure is reported
        ' with the method name attached.
        Try
            ' The delete runs after the sums have been read, just before the insert. When no insurer
            ' qualifies, the old total is still removed, nothing replaces it, and the method still
            ' returns True.

            OdbcReader = db.ExecuteSql2(SQL1)              'SELECT SQL文実行

            ' The WHERE clause fixes both NENDO and TCD and the query groups by exactly those two
            ' columns, so the result holds at most one row. A single Read is therefore enough.
            If OdbcReader.HasRows Then                         'データが取得出来た場合
                ' The reader's return value is not checked, which relies on HasRows having just
                ' confirmed that a row exists.
                OdbcReader.Read()
                ' These locals hold the summed columns together with the derived ones. Some of
                ' them, such as J0013, J0061, J0121 and J0193, have no counterpart in the select
                ' and are filled only by the arithmetic further down.
                Dim J0001 As Decimal '率
                Dim J0011 As Decimal
                Dim J0012 As Decimal
                Dim J0013 As Decimal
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
                Dim J0033 As Decimal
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
                Dim J0053 As Decimal
                Dim J0055 As Decimal
                Dim J0056 As Decimal
                Dim J0057 As Decimal
                Dim J0058 As Decimal
                Dim J0059 As Decimal

                ' J0061 and J0062 are subtotals across the first five column groups. They are
                ' declared here but assigned only after all the reads.
                Dim J0061 As Decimal
                Dim J0062 As Decimal
                Dim J0071 As Decimal
                Dim J0072 As Decimal
                Dim J0073 As Decimal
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
                Dim J0093 As Decimal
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
                Dim J0113 As Decimal
                Dim J0115 As Decimal
                Dim J0116 As Decimal
                Dim J0118 As Decimal
                Dim J0119 As Decimal
                Dim J0121 As Decimal
                Dim J0122 As Decimal
                Dim J0131 As Decimal
                Dim J0132 As Decimal
                Dim J0133 As Decimal
                Dim J0135 As Decimal
                Dim J0136 As Decimal
                Dim J0137 As Decimal
                Dim J0138 As Decimal
                Dim J0139 As Decimal
                Dim J0141 As Decimal
                Dim J0142 As Decimal
                Dim J0143 As Decimal
                Dim J0145 As Decimal
                Dim J0146 As Decimal
                Dim J0147 As Decimal
                Dim J0148 As Decimal
                Dim J0149 As Decimal

                Dim J0151 As Decimal
                Dim J0152 As Decimal
                Dim J0161 As Decimal
                Dim J0162 As Decimal
                Dim J0163 As Decimal
                Dim J0165 As Decimal
                Dim J0166 As Decimal
                Dim J0167 As Decimal
                Dim J0168 As Decimal
                Dim J0169 As Decimal
                Dim J0171 As Decimal
                Dim J0172 As Decimal
                Dim J0173 As Decimal
                Dim J0175 As Decimal
                Dim J0176 As Decimal
                Dim J0177 As Decimal
                Dim J0178 As Decimal
                Dim J0179 As Decimal

                ' J0181 and J0182 are subtotals of the last two groups. J0191 to J0193 hold the
                ' grand totals and their ratio.
                Dim J0181 As Decimal
                Dim J0182 As Decimal
                Dim J0191 As Decimal
                Dim J0192 As Decimal
                Dim J0193 As Decimal

                ' The rate is not part of the sums. It is looked up through Refer2 in 基礎率, column
                ' 率, for the same year and 区分コード 09, and then passed through cm.Round with 8 and
                ' 0. This happens only when summed rows exist, so an empty run never performs the
                ' lookup.
                J0001 = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)                         '率
                ' CDec raises InvalidCastException when a SUM returns DBNull. That happens when
                ' every summed value in a column is null. The exception reaches the Catch block,
                ' which wraps it, and neither the delete nor the insert runs.
                J0011 = CDec(OdbcReader("tb1_J0011"))
                J0012 = CDec(OdbcReader("tb1_J0012"))
                J0015 = CDec(OdbcReader("tb1_J0015"))
                J0016 = CDec(OdbcReader("tb1_J0016"))
                J0017 = CDec(OdbcReader("tb1_J0017"))
                J0018 = CDec(OdbcReader("tb1_J0018"))
                J0019 = CDec(OdbcReader("tb1_J0019"))
                J0021 = CDec(OdbcReader("tb1_J0021"))
                J0022 = CDec(OdbcReader("tb1_J0022"))
                J0023 = CDec(OdbcReader("tb1_J0023"))
                J0025 = CDec(OdbcReader("tb1_J0025"))
                J0026 = CDec(OdbcReader("tb1_J0026"))
                J0027 = CDec(OdbcReader("tb1_J0027"))
                J0028 = CDec(OdbcReader("tb1_J0028"))
                J0029 = CDec(OdbcReader("tb1_J0029"))

                J0031 = CDec(OdbcReader("tb1_J0031"))
                J0032 = CDec(OdbcReader("tb1_J0032"))
                J0035 = CDec(OdbcReader("tb1_J0035"))
                J0036 = CDec(OdbcReader("tb1_J0036"))
                J0037 = CDec(OdbcReader("tb1_J0037"))
                J0038 = CDec(OdbcReader("tb1_J0038"))
                J0039 = CDec(OdbcReader("tb1_J0039"))
                J0041 = CDec(OdbcReader("tb1_J0041"))
                J0042 = CDec(OdbcReader("tb1_J0042"))
                J0043 = CDec(OdbcReader("tb1_J0043"))
                J0045 = CDec(OdbcReader("tb1_J0045"))
                J0046 = CDec(OdbcReader("tb1_J0046"))
                J0047 = CDec(OdbcReader("tb1_J0047"))
                J0048 = CDec(OdbcReader("tb1_J0048"))
                J0049 = CDec(OdbcReader("tb1_J0049"))

                J0051 = CDec(OdbcReader("tb1_J0051"))
                J0052 = CDec(OdbcReader("tb1_J0052"))
                J0055 = CDec(OdbcReader("tb1_J0055"))
                J0056 = CDec(OdbcReader("tb1_J0056"))
                J0057 = CDec(OdbcReader("tb1_J0057"))
                J0058 = CDec(OdbcReader("tb1_J0058"))
                J0059 = CDec(OdbcReader("tb1_J0059"))

                J0071 = CDec(OdbcReader("tb1_J0071"))
                J0072 = CDec(OdbcReader("tb1_J0072"))
                J0075 = CDec(OdbcReader("tb1_J0075"))
                J0076 = CDec(OdbcReader("tb1_J0076"))
                J0078 = CDec(OdbcReader("tb1_J0078"))
                J0079 = CDec(OdbcReader("tb1_J0079"))

                J0081 = CDec(OdbcReader("tb1_J0081"))
                J0082 = CDec(OdbcReader("tb1_J0082"))
                J0083 = CDec(OdbcReader("tb1_J0083"))
                J0085 = CDec(OdbcReader("tb1_J0085"))
                J0086 = CDec(OdbcReader("tb1_J0086"))
                J0088 = CDec(OdbcReader("tb1_J0088"))
                J0089 = CDec(OdbcReader("tb1_J0089"))
                J0091 = CDec(OdbcReader("tb1_J0091"))
                J0092 = CDec(OdbcReader("tb1_J0092"))
                J0095 = CDec(OdbcReader("tb1_J0095"))
                J0096 = CDec(OdbcReader("tb1_J0096"))
                J0098 = CDec(OdbcReader("tb1_J0098"))
                J0099 = CDec(OdbcReader("tb1_J0099"))

                J0101 = CDec(OdbcReader("tb1_J0101"))
                J0102 = CDec(OdbcReader("tb1_J0102"))
                J0103 = CDec(OdbcReader("tb1_J0103"))
                J0105 = CDec(OdbcReader("tb1_J0105"))
                J0106 = CDec(OdbcReader("tb1_J0106"))
                J0108 = CDec(OdbcReader("tb1_J0108"))
                J0109 = CDec(OdbcReader("tb1_J0109"))
                J0111 = CDec(OdbcReader("tb1_J0111"))
                J0112 = CDec(OdbcReader("tb1_J0112"))
                J0115 = CDec(OdbcReader("tb1_J0115"))
                J0116 = CDec(OdbcReader("tb1_J0116"))
                J0118 = CDec(OdbcReader("tb1_J0118"))
                J0119 = CDec(OdbcReader("tb1_J0119"))

                J0131 = CDec(OdbcReader("tb1_J0131"))
                J0132 = CDec(OdbcReader("tb1_J0132"))
                J0135 = CDec(OdbcReader("tb1_J0135"))
                J0136 = CDec(OdbcReader("tb1_J0136"))
                J0137 = CDec(OdbcReader("tb1_J0137"))
                J0138 = CDec(OdbcReader("tb1_J0138"))
                J0139 = CDec(OdbcReader("tb1_J0139"))
                J0141 = CDec(OdbcReader("tb1_J0141"))
                J0142 = CDec(OdbcReader("tb1_J0142"))
                J0145 = CDec(OdbcReader("tb1_J0145"))
                J0146 = CDec(OdbcReader("tb1_J0146"))
                J0147 = CDec(OdbcReader("tb1_J0147"))
                J0148 = CDec(OdbcReader("tb1_J0148"))
                J0149 = CDec(OdbcReader("tb1_J0149"))

                J0161 = CDec(OdbcReader("tb1_J0161"))
                J0162 = CDec(OdbcReader("tb1_J0162"))
                J0165 = CDec(OdbcReader("tb1_J0165"))
                J0166 = CDec(OdbcReader("tb1_J0166"))
                J0167 = CDec(OdbcReader("tb1_J0167"))
                J0168 = CDec(OdbcReader("tb1_J0168"))
                J0169 = CDec(OdbcReader("tb1_J0169"))
                J0171 = CDec(OdbcReader("tb1_J0171"))
                J0172 = CDec(OdbcReader("tb1_J0172"))
                J0175 = CDec(OdbcReader("tb1_J0175"))
                J0176 = CDec(OdbcReader("tb1_J0176"))
                J0177 = CDec(OdbcReader("tb1_J0177"))
                J0178 = CDec(OdbcReader("tb1_J0178"))
                J0179 = CDec(OdbcReader("tb1_J0179"))

                ' Each remainder column is the first column of its group minus the second, fifth
                ' and sixth, all computed from the totals rather than from the per-row values. For
                ' example, 1000 - 200 - 50 - 30 gives 720. Nothing clamps the result, so it can be
                ' negative.
                J0013 = J0011 - J0012 - J0015 - J0016
                J0033 = J0031 - J0032 - J0035 - J0036
                J0053 = J0051 - J0052 - J0055 - J0056
                J0073 = J0071 - J0072 - J0075 - J0076
                J0093 = J0091 - J0092 - J0095 - J0096
                J0113 = J0111 - J0112 - J0115 - J0116
                J0133 = J0131 - J0132 - J0135 - J0136
                J0143 = J0141 - J0142 - J0145 - J0146
                J0163 = J0161 - J0162 - J0165 - J0166
                J0173 = J0171 - J0172 - J0175 - J0176

                ' These subtotals add the columns ending in 8, and in 9 on the next line, across
                ' the groups starting at 11, 21, 31, 41 and 51. For example, with J0018 through
                ' J0058 equal to 10, 20, 30, 40 and 50, J0061 becomes 150.
                J0061 = J0018 + J0028 + J0038 + J0048 + J0058
                J0062 = J0019 + J0029 + J0039 + J0049 + J0059
                ' The same pattern applied to the five groups from 71 to 111: the ...8 columns go
                ' into J0121 and the ...9 columns into J0122.
                J0121 = J0078 + J0088 + J0098 + J0108 + J0118
                J0122 = J0079 + J0089 + J0099 + J0109 + J0119
                ' The two groups starting at 131 and 141 contribute only their ...8 and ...9
                ' columns to these subtotals.
                J0151 = J0138 + J0148
                J0152 = J0139 + J0149
                ' The two groups starting at 161 and 171 are combined the same way into J0181 and
                ' J0182.
                J0181 = J0168 + J0178
                J0182 = J0169 + J0179
                ' The grand totals are the sum of the four subtotals. In effect they add all
                ' fourteen ...8 columns into J0191 and all fourteen ...9 columns into J0192.
                J0191 = J0061 + J0121 + J0151 + J0181
                J0192 = J0062 + J0122 + J0152 + J0182
                ' The zero check avoids the DivideByZeroException that Decimal division would
                ' throw. An empty or zero base therefore stores 0. Otherwise the quotient is
                ' passed to cm.Round with 8 and 0, as the rate is. For example, J0192 = 30 and
                ' J0191 = 120 give a quotient of 0.25.
                J0193 = If(J0191 = 0, 0, cm.Round(J0192 / J0191, 8, 0))


                ' The column list and the values list below are matched only by position. Adding,
                ' removing or reordering a J column has to be done in both places, or values will
                ' land in the wrong columns or the insert will fail.
                SQL1 = "insert into JISY093公("
                SQL1 = SQL1 & "  NENDO"
                SQL1 = SQL1 & " ,TUKI"
                SQL1 = SQL1 & " ,TCD"
                SQL1 = SQL1 & " ,HCD"
                SQL1 = SQL1 & " ,DIV"
                SQL1 = SQL1 & " ,CHKKEY"
                SQL1 = SQL1 & " ,J0001"
                SQL1 = SQL1 & " ,J0011"
                SQL1 = SQL1 & " ,J0012"
                SQL1 = SQL1 & " ,J0013"
                SQL1 = SQL1 & " ,J0015"
                SQL1 = SQL1 & " ,J0016"
                SQL1 = SQL1 & " ,J0017"
                SQL1 = SQL1 & " ,J0018"
                SQL1 = SQL1 & " ,J0019"
                SQL1 = SQL1 & " ,J0021"
                SQL1 = SQL1 & " ,J0022"
                SQL1 = SQL1 & " ,J0023"
                SQL1 = SQL1 & " ,J0025"
                SQL1 = SQL1 & " ,J0026"
                SQL1 = SQL1 & " ,J0027"
                SQL1 = SQL1 & " ,J0028"
                SQL1 = SQL1 & " ,J0029"

                SQL1 = SQL1 & " ,J0031"
                SQL1 = SQL1 & " ,J0032"
                SQL1 = SQL1 & " ,J0033"
                SQL1 = SQL1 & " ,J0035"
                SQL1 = SQL1 & " ,J0036"
                SQL1 = SQL1 & " ,J0037"
                SQL1 = SQL1 & " ,J0038"
                SQL1 = SQL1 & " ,J0039"
                SQL1 = SQL1 & " ,J0041"
                SQL1 = SQL1 & " ,J0042"
                SQL1 = SQL1 & " ,J0043"
                SQL1 = SQL1 & " ,J0045"
                SQL1 = SQL1 & " ,J0046"
                SQL1 = SQL1 & " ,J0047"
                SQL1 = SQL1 & " ,J0048"
                SQL1 = SQL1 & " ,J0049"

                SQL1 = SQL1 & " ,J0051"
                SQL1 = SQL1 & " ,J0052"
                SQL1 = SQL1 & " ,J0053"
                SQL1 = SQL1 & " ,J0055"
                SQL1 = SQL1 & " ,J0056"
                SQL1 = SQL1 & " ,J0057"
                SQL1 = SQL1 & " ,J0058"
                SQL1 = SQL1 & " ,J0059"
                SQL1 = SQL1 & " ,J0061"
                SQL1 = SQL1 & " ,J0062"

                SQL1 = SQL1 & " ,J0071"
                SQL1 = SQL1 & " ,J0072"
                SQL1 = SQL1 & " ,J0073"
                SQL1 = SQL1 & " ,J0075"
                SQL1 = SQL1 & " ,J0076"
                SQL1 = SQL1 & " ,J0078"
                SQL1 = SQL1 & " ,J0079"

                SQL1 = SQL1 & " ,J0081"
                SQL1 = SQL1 & " ,J0082"
                SQL1 = SQL1 & " ,J0083"
                SQL1 = SQL1 & " ,J0085"
                SQL1 = SQL1 & " ,J0086"
                SQL1 = SQL1 & " ,J0088"
                SQL1 = SQL1 & " ,J0089"
                SQL1 = SQL1 & " ,J0091"
                SQL1 = SQL1 & " ,J0092"
                SQL1 = SQL1 & " ,J0093"
                SQL1 = SQL1 & " ,J0095"
                SQL1 = SQL1 & " ,J0096"
                SQL1 = SQL1 & " ,J0098"
                SQL1 = SQL1 & " ,J0099"

                SQL1 = SQL1 & " ,J0101"
                SQL1 = SQL1 & " ,J0102"
                SQL1 = SQL1 & " ,J0103"
                SQL1 = SQL1 & " ,J0105"
                SQL1 = SQL1 & " ,J0106"
                SQL1 = SQL1 & " ,J0108"
                SQL1 = SQL1 & " ,J0109"
                SQL1 = SQL1 & " ,J0111"
                SQL1 = SQL1 & " ,J0112"
                SQL1 = SQL1 & " ,J0113"
                SQL1 = SQL1 & " ,J0115"
                SQL1 = SQL1 & " ,J0116"
                SQL1 = SQL1 & " ,J0118"
                SQL1 = SQL1 & " ,J0119"
                SQL1 = SQL1 & " ,J0121"
                SQL1 = SQL1 & " ,J0122"

                SQL1 = SQL1 & " ,J0131"
                SQL1 = SQL1 & " ,J0132"
                SQL1 = SQL1 & " ,J0133"
                SQL1 = SQL1 & " ,J0135"
                SQL1 = SQL1 & " ,J0136"
                SQL1 = SQL1 & " ,J0137"
                SQL1 = SQL1 & " ,J0138"
                SQL1 = SQL1 & " ,J0139"
                SQL1 = SQL1 & " ,J0141"
                SQL1 = SQL1 & " ,J0142"
                SQL1 = SQL1 & " ,J0143"
                SQL1 = SQL1 & " ,J0145"
                SQL1 = SQL1 & " ,J0146"
                SQL1 = SQL1 & " ,J0147"
                SQL1 = SQL1 & " ,J0148"
                SQL1 = SQL1 & " ,J0149"
                SQL1 = SQL1 & " ,J0151"
                SQL1 = SQL1 & " ,J0152"

                SQL1 = SQL1 & " ,J0161"
                SQL1 = SQL1 & " ,J0162"
                SQL1 = SQL1 & " ,J0163"
                SQL1 = SQL1 & " ,J0165"
                SQL1 = SQL1 & " ,J0166"
                SQL1 = SQL1 & " ,J0167"
                SQL1 = SQL1 & " ,J0168"
                SQL1 = SQL1 & " ,J0169"
                SQL1 = SQL1 & " ,J0171"
                SQL1 = SQL1 & " ,J0172"
                SQL1 = SQL1 & " ,J0173"
                SQL1 = SQL1 & " ,J0175"
                SQL1 = SQL1 & " ,J0176"
                SQL1 = SQL1 & " ,J0177"
                SQL1 = SQL1 & " ,J0178"
                SQL1 = SQL1 & " ,J0179"
                SQL1 = SQL1 & " ,J0181"
                SQL1 = SQL1 & " ,J0182"

                SQL1 = SQL1 & " ,J0191"
                SQL1 = SQL1 & " ,J0192"
                SQL1 = SQL1 & " ,J0193"
                ' SEL and CDATE come last, after J0193, and their values are the final two entries
                ' of the values list.
                SQL1 = SQL1 & " ,SEL"
                SQL1 = SQL1 & " ,CDATE"
                SQL1 = SQL1 & ")"

                SQL1 = SQL1 & " values("
                ' NENDO and TCD are copied from the grouped result rather than from the globals.
                ' Because the WHERE clause filters on those same globals, they hold the same year
                ' and TCD.
                SQL1 += " '" & OdbcReader("tb1_NENDO") & "'"     '年度
                ' TUKI is always written as null for this summary row.
                SQL1 += ",null"              '月
                SQL1 += "," & OdbcReader("tb1_TCD")   '団体コード
                ' Table code 999 matches the hcd in the delete statement, which is why each run
                ' replaces the previous summary row instead of adding a second one.
                SQL1 += "," & 999                                     '表コード
                ' DIV is written from gdiv, but the delete does not filter on it.
                SQL1 += "," & gdiv                                    '事業区分
                ' The check key is the four-digit year of gﾈﾝﾄﾞ, then six zeros, TCD padded to 2
                ' digits, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ padded to 3 and gdiv padded to 2. For example, a year of
                ' 2023 with codes 1, 5 and 2 gives 20230000000100502, which is 17 characters long.
                SQL1 += "," & "'" & gchkkey & "'"                     'チェックキー

                ' From here on the values follow the column list order exactly, starting with the
                ' rate and then each summed or derived J column.
                SQL1 += "," & J0001          '率
                SQL1 += "," & J0011
                SQL1 += "," & J0012
                SQL1 += "," & J0013
                SQL1 += "," & J0015
                SQL1 += "," & J0016
                SQL1 += "," & J0017
                SQL1 += "," & J0018
                SQL1 += "," & J0019
                SQL1 += "," & J0021
                SQL1 += "," & J0022
                SQL1 += "," & J0023
                SQL1 += "," & J0025
                SQL1 += "," & J0026
                SQL1 += "," & J0027
                SQL1 += "," & J0028
                SQL1 += "," & J0029

                SQL1 += "," & J0031
                SQL1 += "," & J0032
                SQL1 += "," & J0033
                SQL1 += "," & J0035
                SQL1 += "," & J0036
                SQL1 += "," & J0037
                SQL1 += "," & J0038
                SQL1 += "," & J0039
                SQL1 += "," & J0041
                SQL1 += "," & J0042
                SQL1 += "," & J0043
                SQL1 += "," & J0045
                SQL1 += "," & J0046
                SQL1 += "," & J0047
                SQL1 += "," & J0048
                SQL1 += "," & J0049

                SQL1 += "," & J0051
                SQL1 += "," & J0052
                SQL1 += "," & J0053
                SQL1 += "," & J0055
                SQL1 += "," & J0056
                SQL1 += "," & J0057
                SQL1 += "," & J0058
                SQL1 += "," & J0059
                SQL1 += "," & J0061
                SQL1 += "," & J0062

                SQL1 += "," & J0071
                SQL1 += "," & J0072
                SQL1 += "," & J0073
                SQL1 += "," & J0075
                SQL1 += "," & J0076
                SQL1 += "," & J0078
                SQL1 += "," & J0079

                SQL1 += "," & J0081
                SQL1 += "," & J0082
                SQL1 += "," & J0083
                SQL1 += "," & J0085
                SQL1 += "," & J0086
                SQL1 += "," & J0088
                SQL1 += "," & J0089
                SQL1 += "," & J0091
                SQL1 += "," & J0092
                SQL1 += "," & J0093
                SQL1 += "," & J0095
                SQL1 += "," & J0096
                SQL1 += "," & J0098
                SQL1 += "," & J0099

                SQL1 += "," & J0101
                SQL1 += "," & J0102
                SQL1 += "," & J0103
                SQL1 += "," & J0105
                SQL1 += "," & J0106
                SQL1 += "," & J0108
                SQL1 += "," & J0109
                SQL1 += "," & J0111
                SQL1 += "," & J0112
                SQL1 += "," & J0113
                SQL1 += "," & J0115
                SQL1 += "," & J0116
                SQL1 += "," & J0118
                SQL1 += "," & J0119
                SQL1 += "," & J0121
                SQL1 += "," & J0122
                SQL1 += "," & J0131
                SQL1 += "," & J0132
                SQL1 += "," & J0133
                SQL1 += "," & J0135
                SQL1 += "," & J0136
                SQL1 += "," & J0137
                SQL1 += "," & J0138
                SQL1 += "," & J0139
                SQL1 += "," & J0141
                SQL1 += "," & J0142
                SQL1 += "," & J0143
                SQL1 += "," & J0145
                SQL1 += "," & J0146
                SQL1 += "," & J0147
                SQL1 += "," & J0148
                SQL1 += "," & J0149
                SQL1 += "," & J0151
                SQL1 += "," & J0152
                SQL1 += "," & J0161
                SQL1 += "," & J0162
                SQL1 += "," & J0163
                SQL1 += "," & J0165
                SQL1 += "," & J0166
                SQL1 += "," & J0167
                SQL1 += "," & J0168
                SQL1 += "," & J0169
                SQL1 += "," & J0171
                SQL1 += "," & J0172
                SQL1 += "," & J0173
                SQL1 += "," & J0175
                SQL1 += "," & J0176
                SQL1 += "," & J0177
                SQL1 += "," & J0178
                SQL1 += "," & J0179
                SQL1 += "," & J0181
                SQL1 += "," & J0182
                SQL1 += "," & J0191
                SQL1 += "," & J0192
                SQL1 += "," & J0193
                ' SEL always starts at 0 for a newly written row.
                SQL1 += "," & 0 'SEL
                ' The creation time is the local clock's Now, converted to text with the default
                ' Date conversion and quoted as a literal.
                SQL1 += ",'" & Now & "'"
                SQL1 += ");"

                ' The insert runs only inside the HasRows branch. With no qualifying insurer, only
                ' the delete takes effect.
                db.ExecuteSql(SQLzzz)                          'デリートSQL文実行
                db.ExecuteSql(SQL1)
            Else
                db.ExecuteSql(SQLzzz)
            End If

            ' This point is reached after either branch, so the method reports success both when a
            ' row was written and when the delete alone ran.
            flg = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the original exception is kept as
            ' InnerException. Callers therefore see the failing step, and the stack trace stays
            ' available.
            Throw New Exception("J07043公集1 " & ex.Message, ex)
        Finally
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If
        End Try

        ' In practice this value is True, because every failure path leaves the method by
        ' throwing.
        Return flg
    End Function

End Class
