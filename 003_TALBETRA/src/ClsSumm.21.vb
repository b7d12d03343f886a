' Collapses the JISY0832 detail rows for one NENDO and TCD into a single JISY0832公 row with HCD
' 999, through the one function in this part of ClsSumm. Control runs in a fixed order: set the
' shared gchkkey, build the delete and the aggregate select, read the one aggregate row, derive
' the extra columns, then run the delete and the insert through db. The only external lookup is
' the J0001 rate, fetched through Refer2. Callers get True or an exception, and must set gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv first, because every string below reads them directly.
Partial Public Class ClsSumm
    ''' <summary>
    ''' Rebuilds one summary row in JISY0832公 for the current fiscal year and prefecture. It sums
    ''' the detail columns of JISY0832 over every included insurer, derives balances, subtotals,
    ''' grand totals and a ratio, deletes the existing row and inserts the result. It depends on the
    ''' shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv being set by the caller.
    ''' </summary>
    Public Function J07026公集1() As Boolean
        Dim DR As System.Data.Odbc.OdbcDataReader = Nothing
        ' False is only a starting value. Every path that finishes normally sets True, and every
        ' failure leaves through the Throw in the Catch block, so a caller never receives False
        ' from this function.
        J07026公集1 = False

        ' gchkkey is a shared field written here and then stored as CHKKEY. It is the year as four
        ' digits from the "yyyy" pattern, a fixed "000000", then the caller's three numbers
        ' zero-padded. For example, with TCD 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ 5 and gdiv 1, the part after the
        ' zeros is "07" + "005" + "01", giving 17 characters in total. It uses gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not
        ' the literal 999 written to HCD.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") + gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        Dim DelSqlstr As String
        Dim SqlStr1 As String
        ' The insert text is only built when the aggregate returns a row, so it stays unassigned
        ' on the empty path, which never uses it.
        Dim InsSqlstr As String

        ' The delete is scoped by year, prefecture and HCD 999, which the row inserted below always
        ' carries.
        DelSqlstr = "delete from JISY0832公"
        ' NENDO is compared as a quoted string built from gﾈﾝﾄﾞ's default string conversion, the
        ' same form the select's where clause uses, while TCD and HCD are unquoted numbers. DIV is
        ' not in the condition, so the delete removes every HCD 999 row for that NENDO and TCD,
        ' whatever DIV it carries.
        DelSqlstr = DelSqlstr & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & _
                                                      gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & _
                                                      999 & ";"

        ' Each aggregate gets a "tb1_" alias, and the reader below fetches columns by exactly
        ' those alias strings. Adding a column therefore means four matching edits: the sum here,
        ' the CDec read, the insert column name and its value in the same position.
        SqlStr1 = "select "

        SqlStr1 = SqlStr1 & " NENDO as tb1_NENDO "
        SqlStr1 = SqlStr1 & ",TCD   as tb1_TCD "
        ' Only the stored detail columns are summed. J0013, J0033 and the other balance, subtotal
        ' and ratio columns are not selected, because the insert computes them from these sums
        ' rather than summing per-row values.
        SqlStr1 = SqlStr1 & ",sum(J0011) as tb1_J0011"
        SqlStr1 = SqlStr1 & ",sum(J0012) as tb1_J0012"
        SqlStr1 = SqlStr1 & ",sum(J0015) as tb1_J0015"
        SqlStr1 = SqlStr1 & ",sum(J0016) as tb1_J0016"
        SqlStr1 = SqlStr1 & ",sum(J0017) as tb1_J0017"
        SqlStr1 = SqlStr1 & ",sum(J0018) as tb1_J0018"
        SqlStr1 = SqlStr1 & ",sum(J0019) as tb1_J0019"
        SqlStr1 = SqlStr1 & ",sum(J0021) as tb1_J0021"
        SqlStr1 = SqlStr1 & ",sum(J0022) as tb1_J0022"
        SqlStr1 = SqlStr1 & ",sum(J0023) as tb1_J0023"
        SqlStr1 = SqlStr1 & ",sum(J0025) as tb1_J0025"
        SqlStr1 = SqlStr1 & ",sum(J0026) as tb1_J0026"
        SqlStr1 = SqlStr1 & ",sum(J0027) as tb1_J0027"
        SqlStr1 = SqlStr1 & ",sum(J0028) as tb1_J0028"
        SqlStr1 = SqlStr1 & ",sum(J0029) as tb1_J0029"
        SqlStr1 = SqlStr1 & ",sum(J0031) as tb1_J0031"
        SqlStr1 = SqlStr1 & ",sum(J0032) as tb1_J0032"
        SqlStr1 = SqlStr1 & ",sum(J0035) as tb1_J0035"
        SqlStr1 = SqlStr1 & ",sum(J0036) as tb1_J0036"
        SqlStr1 = SqlStr1 & ",sum(J0037) as tb1_J0037"
        SqlStr1 = SqlStr1 & ",sum(J0038) as tb1_J0038"
        SqlStr1 = SqlStr1 & ",sum(J0039) as tb1_J0039"
        SqlStr1 = SqlStr1 & ",sum(J0041) as tb1_J0041"
        SqlStr1 = SqlStr1 & ",sum(J0042) as tb1_J0042"
        SqlStr1 = SqlStr1 & ",sum(J0043) as tb1_J0043"
        SqlStr1 = SqlStr1 & ",sum(J0045) as tb1_J0045"
        SqlStr1 = SqlStr1 & ",sum(J0046) as tb1_J0046"
        SqlStr1 = SqlStr1 & ",sum(J0047) as tb1_J0047"
        SqlStr1 = SqlStr1 & ",sum(J0048) as tb1_J0048"
        SqlStr1 = SqlStr1 & ",sum(J0049) as tb1_J0049"
        SqlStr1 = SqlStr1 & ",sum(J0051) as tb1_J0051"
        SqlStr1 = SqlStr1 & ",sum(J0052) as tb1_J0052"
        SqlStr1 = SqlStr1 & ",sum(J0055) as tb1_J0055"
        SqlStr1 = SqlStr1 & ",sum(J0056) as tb1_J0056"
        SqlStr1 = SqlStr1 & ",sum(J0057) as tb1_J0057"
        SqlStr1 = SqlStr1 & ",sum(J0058) as tb1_J0058"
        SqlStr1 = SqlStr1 & ",sum(J0059) as tb1_J0059"
        SqlStr1 = SqlStr1 & ",sum(J0071) as tb1_J0071"
        SqlStr1 = SqlStr1 & ",sum(J0072) as tb1_J0072"
        SqlStr1 = SqlStr1 & ",sum(J0075) as tb1_J0075"
        SqlStr1 = SqlStr1 & ",sum(J0076) as tb1_J0076"
        SqlStr1 = SqlStr1 & ",sum(J0078) as tb1_J0078"
        SqlStr1 = SqlStr1 & ",sum(J0079) as tb1_J0079"
        SqlStr1 = SqlStr1 & ",sum(J0081) as tb1_J0081"
        SqlStr1 = SqlStr1 & ",sum(J0082) as tb1_J0082"
        SqlStr1 = SqlStr1 & ",sum(J0083) as tb1_J0083"
        SqlStr1 = SqlStr1 & ",sum(J0085) as tb1_J0085"
        SqlStr1 = SqlStr1 & ",sum(J0086) as tb1_J0086"
        SqlStr1 = SqlStr1 & ",sum(J0088) as tb1_J0088"
        SqlStr1 = SqlStr1 & ",sum(J0089) as tb1_J0089"
        SqlStr1 = SqlStr1 & ",sum(J0091) as tb1_J0091"
        SqlStr1 = SqlStr1 & ",sum(J0092) as tb1_J0092"
        SqlStr1 = SqlStr1 & ",sum(J0095) as tb1_J0095"
        SqlStr1 = SqlStr1 & ",sum(J0096) as tb1_J0096"
        SqlStr1 = SqlStr1 & ",sum(J0098) as tb1_J0098"
        SqlStr1 = SqlStr1 & ",sum(J0099) as tb1_J0099"
        SqlStr1 = SqlStr1 & ",sum(J0101) as tb1_J0101"
        SqlStr1 = SqlStr1 & ",sum(J0102) as tb1_J0102"
        SqlStr1 = SqlStr1 & ",sum(J0103) as tb1_J0103"
        SqlStr1 = SqlStr1 & ",sum(J0105) as tb1_J0105"
        SqlStr1 = SqlStr1 & ",sum(J0106) as tb1_J0106"
        SqlStr1 = SqlStr1 & ",sum(J0108) as tb1_J0108"
        SqlStr1 = SqlStr1 & ",sum(J0109) as tb1_J0109"
        SqlStr1 = SqlStr1 & ",sum(J0111) as tb1_J0111"
        SqlStr1 = SqlStr1 & ",sum(J0112) as tb1_J0112"
        SqlStr1 = SqlStr1 & ",sum(J0115) as tb1_J0115"
        SqlStr1 = SqlStr1 & ",sum(J0116) as tb1_J0116"
        SqlStr1 = SqlStr1 & ",sum(J0118) as tb1_J0118"
        SqlStr1 = SqlStr1 & ",sum(J0119) as tb1_J0119"
        SqlStr1 = SqlStr1 & ",sum(J0131) as tb1_J0131"
        SqlStr1 = SqlStr1 & ",sum(J0132) as tb1_J0132"
        SqlStr1 = SqlStr1 & ",sum(J0135) as tb1_J0135"
        SqlStr1 = SqlStr1 & ",sum(J0136) as tb1_J0136"
        SqlStr1 = SqlStr1 & ",sum(J0137) as tb1_J0137"
        SqlStr1 = SqlStr1 & ",sum(J0138) as tb1_J0138"
        SqlStr1 = SqlStr1 & ",sum(J0139) as tb1_J0139"
        SqlStr1 = SqlStr1 & ",sum(J0141) as tb1_J0141"
        SqlStr1 = SqlStr1 & ",sum(J0142) as tb1_J0142"
        SqlStr1 = SqlStr1 & ",sum(J0145) as tb1_J0145"
        SqlStr1 = SqlStr1 & ",sum(J0146) as tb1_J0146"
        SqlStr1 = SqlStr1 & ",sum(J0147) as tb1_J0147"
        SqlStr1 = SqlStr1 & ",sum(J0148) as tb1_J0148"
        SqlStr1 = SqlStr1 & ",sum(J0149) as tb1_J0149"
        SqlStr1 = SqlStr1 & ",sum(J0161) as tb1_J0161"
        SqlStr1 = SqlStr1 & ",sum(J0162) as tb1_J0162"
        SqlStr1 = SqlStr1 & ",sum(J0165) as tb1_J0165"
        SqlStr1 = SqlStr1 & ",sum(J0166) as tb1_J0166"
        SqlStr1 = SqlStr1 & ",sum(J0167) as tb1_J0167"
        SqlStr1 = SqlStr1 & ",sum(J0168) as tb1_J0168"
        SqlStr1 = SqlStr1 & ",sum(J0169) as tb1_J0169"
        SqlStr1 = SqlStr1 & ",sum(J0171) as tb1_J0171"
        SqlStr1 = SqlStr1 & ",sum(J0172) as tb1_J0172"
        SqlStr1 = SqlStr1 & ",sum(J0175) as tb1_J0175"
        SqlStr1 = SqlStr1 & ",sum(J0176) as tb1_J0176"
        SqlStr1 = SqlStr1 & ",sum(J0177) as tb1_J0177"
        SqlStr1 = SqlStr1 & ",sum(J0178) as tb1_J0178"
        SqlStr1 = SqlStr1 & ",sum(J0179) as tb1_J0179"

        ' The alias tb1 is required because the correlated subquery in the where clause refers to
        ' tb1.TCD and tb1.HCD.
        SqlStr1 = SqlStr1 & " from JISY0832 as tb1"
        ' A detail row counts only if its HCD lies from 1 to 299 inclusive (the leading zeros are
        ' plain numeric literals) and the matching 報告マスタ row for the same TCD and HCD has J_ADD
        ' equal to 1. When no master row matches, the subquery yields NULL, the comparison is not
        ' true and the row is left out. Grouping by nendo and tcd while both are fixed by the
        ' where clause yields at most one result row.
        SqlStr1 = SqlStr1 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & _
                            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " & _
                            "and  tb1.HCD between 001 and 299  " & _
                            "and   (select J_ADD from 報告マスタ " & _
                            "where  TCD = tb1.TCD" & _
                            "  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        Try
            ' The delete runs on its own after the sums have been read, just before the insert, so
            ' a failure while reading them leaves the old summary in place.

            DR = db.ExecuteSql2(SqlStr1)

            ' HasRows is false when no detail row passes the filter. The grouped query then
            ' returns nothing rather than a row of NULL sums, and control goes to the delete-only
            ' branch.
            If DR.HasRows = True Then
                ' The return value of Read is not checked, because HasRows has already shown that
                ' there is one row, the only one the grouping can produce.
                DR.Read()

                ' J0001 is not aggregated. It is looked up by Refer2 from 基礎率, column 率, for the
                ' same year and 区分コード 09, with "" passed as the last argument, and rounded to 8
                ' decimal places before it is written unchanged into the summary row.
                Dim w_J0001 As Decimal = Math.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8)
                ' Each sum is converted with CDec. A NULL sum, which happens when every included
                ' row holds NULL in that column, makes CDec throw. The exception reaches the Catch
                ' before any delete has run.
                Dim w_J0011 As Decimal = CDec(DR.Item("tb1_J0011"))
                Dim w_J0012 As Decimal = CDec(DR.Item("tb1_J0012"))
                Dim w_J0015 As Decimal = CDec(DR.Item("tb1_J0015"))
                Dim w_J0016 As Decimal = CDec(DR.Item("tb1_J0016"))
                Dim w_J0017 As Decimal = CDec(DR.Item("tb1_J0017"))
                Dim w_J0018 As Decimal = CDec(DR.Item("tb1_J0018"))
                Dim w_J0019 As Decimal = CDec(DR.Item("tb1_J0019"))
                Dim w_J0021 As Decimal = CDec(DR.Item("tb1_J0021"))
                Dim w_J0022 As Decimal = CDec(DR.Item("tb1_J0022"))
                Dim w_J0023 As Decimal = CDec(DR.Item("tb1_J0023"))
                Dim w_J0025 As Decimal = CDec(DR.Item("tb1_J0025"))
                Dim w_J0026 As Decimal = CDec(DR.Item("tb1_J0026"))
                Dim w_J0027 As Decimal = CDec(DR.Item("tb1_J0027"))
                Dim w_J0028 As Decimal = CDec(DR.Item("tb1_J0028"))
                Dim w_J0029 As Decimal = CDec(DR.Item("tb1_J0029"))
                Dim w_J0031 As Decimal = CDec(DR.Item("tb1_J0031"))
                Dim w_J0032 As Decimal = CDec(DR.Item("tb1_J0032"))
                Dim w_J0035 As Decimal = CDec(DR.Item("tb1_J0035"))
                Dim w_J0036 As Decimal = CDec(DR.Item("tb1_J0036"))
                Dim w_J0037 As Decimal = CDec(DR.Item("tb1_J0037"))
                Dim w_J0038 As Decimal = CDec(DR.Item("tb1_J0038"))
                Dim w_J0039 As Decimal = CDec(DR.Item("tb1_J0039"))
                Dim w_J0041 As Decimal = CDec(DR.Item("tb1_J0041"))
                Dim w_J0042 As Decimal = CDec(DR.Item("tb1_J0042"))
                Dim w_J0043 As Decimal = CDec(DR.Item("tb1_J0043"))
                Dim w_J0045 As Decimal = CDec(DR.Item("tb1_J0045"))
                Dim w_J0046 As Decimal = CDec(DR.Item("tb1_J0046"))
                Dim w_J0047 As Decimal = CDec(DR.Item("tb1_J0047"))
                Dim w_J0048 As Decimal = CDec(DR.Item("tb1_J0048"))
                Dim w_J0049 As Decimal = CDec(DR.Item("tb1_J0049"))
                Dim w_J0051 As Decimal = CDec(DR.Item("tb1_J0051"))
                Dim w_J0052 As Decimal = CDec(DR.Item("tb1_J0052"))
                Dim w_J0055 As Decimal = CDec(DR.Item("tb1_J0055"))
                Dim w_J0056 As Decimal = CDec(DR.Item("tb1_J0056"))
                Dim w_J0057 As Decimal = CDec(DR.Item("tb1_J0057"))
                Dim w_J0058 As Decimal = CDec(DR.Item("tb1_J0058"))
                Dim w_J0059 As Decimal = CDec(DR.Item("tb1_J0059"))
                Dim w_J0071 As Decimal = CDec(DR.Item("tb1_J0071"))
                Dim w_J0072 As Decimal = CDec(DR.Item("tb1_J0072"))
                Dim w_J0075 As Decimal = CDec(DR.Item("tb1_J0075"))
                Dim w_J0076 As Decimal = CDec(DR.Item("tb1_J0076"))
                Dim w_J0078 As Decimal = CDec(DR.Item("tb1_J0078"))
                Dim w_J0079 As Decimal = CDec(DR.Item("tb1_J0079"))
                Dim w_J0081 As Decimal = CDec(DR.Item("tb1_J0081"))
                Dim w_J0082 As Decimal = CDec(DR.Item("tb1_J0082"))
                Dim w_J0083 As Decimal = CDec(DR.Item("tb1_J0083"))
                Dim w_J0085 As Decimal = CDec(DR.Item("tb1_J0085"))
                Dim w_J0086 As Decimal = CDec(DR.Item("tb1_J0086"))
                Dim w_J0088 As Decimal = CDec(DR.Item("tb1_J0088"))
                Dim w_J0089 As Decimal = CDec(DR.Item("tb1_J0089"))
                Dim w_J0091 As Decimal = CDec(DR.Item("tb1_J0091"))
                Dim w_J0092 As Decimal = CDec(DR.Item("tb1_J0092"))
                Dim w_J0095 As Decimal = CDec(DR.Item("tb1_J0095"))
                Dim w_J0096 As Decimal = CDec(DR.Item("tb1_J0096"))
                Dim w_J0098 As Decimal = CDec(DR.Item("tb1_J0098"))
                Dim w_J0099 As Decimal = CDec(DR.Item("tb1_J0099"))
                Dim w_J0101 As Decimal = CDec(DR.Item("tb1_J0101"))
                Dim w_J0102 As Decimal = CDec(DR.Item("tb1_J0102"))
                Dim w_J0103 As Decimal = CDec(DR.Item("tb1_J0103"))
                Dim w_J0105 As Decimal = CDec(DR.Item("tb1_J0105"))
                Dim w_J0106 As Decimal = CDec(DR.Item("tb1_J0106"))
                Dim w_J0108 As Decimal = CDec(DR.Item("tb1_J0108"))
                Dim w_J0109 As Decimal = CDec(DR.Item("tb1_J0109"))
                Dim w_J0111 As Decimal = CDec(DR.Item("tb1_J0111"))
                Dim w_J0112 As Decimal = CDec(DR.Item("tb1_J0112"))
                Dim w_J0115 As Decimal = CDec(DR.Item("tb1_J0115"))
                Dim w_J0116 As Decimal = CDec(DR.Item("tb1_J0116"))
                Dim w_J0118 As Decimal = CDec(DR.Item("tb1_J0118"))
                Dim w_J0119 As Decimal = CDec(DR.Item("tb1_J0119"))
                Dim w_J0131 As Decimal = CDec(DR.Item("tb1_J0131"))
                Dim w_J0132 As Decimal = CDec(DR.Item("tb1_J0132"))
                Dim w_J0135 As Decimal = CDec(DR.Item("tb1_J0135"))
                Dim w_J0136 As Decimal = CDec(DR.Item("tb1_J0136"))
                Dim w_J0137 As Decimal = CDec(DR.Item("tb1_J0137"))
                Dim w_J0138 As Decimal = CDec(DR.Item("tb1_J0138"))
                Dim w_J0139 As Decimal = CDec(DR.Item("tb1_J0139"))
                Dim w_J0141 As Decimal = CDec(DR.Item("tb1_J0141"))
                Dim w_J0142 As Decimal = CDec(DR.Item("tb1_J0142"))
                Dim w_J0145 As Decimal = CDec(DR.Item("tb1_J0145"))
                Dim w_J0146 As Decimal = CDec(DR.Item("tb1_J0146"))
                Dim w_J0147 As Decimal = CDec(DR.Item("tb1_J0147"))
                Dim w_J0148 As Decimal = CDec(DR.Item("tb1_J0148"))
                Dim w_J0149 As Decimal = CDec(DR.Item("tb1_J0149"))
                Dim w_J0161 As Decimal = CDec(DR.Item("tb1_J0161"))
                Dim w_J0162 As Decimal = CDec(DR.Item("tb1_J0162"))
                Dim w_J0165 As Decimal = CDec(DR.Item("tb1_J0165"))
                Dim w_J0166 As Decimal = CDec(DR.Item("tb1_J0166"))
                Dim w_J0167 As Decimal = CDec(DR.Item("tb1_J0167"))
                Dim w_J0168 As Decimal = CDec(DR.Item("tb1_J0168"))
                Dim w_J0169 As Decimal = CDec(DR.Item("tb1_J0169"))
                Dim w_J0171 As Decimal = CDec(DR.Item("tb1_J0171"))
                Dim w_J0172 As Decimal = CDec(DR.Item("tb1_J0172"))
                Dim w_J0175 As Decimal = CDec(DR.Item("tb1_J0175"))
                Dim w_J0176 As Decimal = CDec(DR.Item("tb1_J0176"))
                Dim w_J0177 As Decimal = CDec(DR.Item("tb1_J0177"))
                Dim w_J0178 As Decimal = CDec(DR.Item("tb1_J0178"))
                Dim w_J0179 As Decimal = CDec(DR.Item("tb1_J0179"))

                ' Subtotals are built from the fifth and last columns of each detail block. The
                ' sum of the J0018 through J0058 series is written to J0061 and the sum of J0019
                ' through J0059 to J0062, even though the variables are named wJ0124 and wJ0125.
                ' For example, sums of 10, 20, 30, 40 and 50 give 150 in J0061.
                Dim wJ0124 As Decimal = w_J0018 + w_J0028 + w_J0038 + w_J0048 + w_J0058
                Dim wJ0125 As Decimal = w_J0019 + w_J0029 + w_J0039 + w_J0049 + w_J0059
                ' The same pattern applies over the J0078 through J0118 blocks, and these two
                ' variables are written to J0121 and J0122.
                Dim wJ0154 As Decimal = w_J0078 + w_J0088 + w_J0098 + w_J0108 + w_J0118
                Dim wJ0155 As Decimal = w_J0079 + w_J0089 + w_J0099 + w_J0109 + w_J0119
                ' Only two blocks feed this pair, J0138 and J0148 (and J0139 and J0149), and the
                ' results go to J0151 and J0152.
                Dim wJ0184 As Decimal = w_J0138 + w_J0148
                Dim wJ0185 As Decimal = w_J0139 + w_J0149
                ' Likewise, J0168 plus J0178 goes to J0181 and J0169 plus J0179 goes to J0182.
                Dim wJ0194 As Decimal = w_J0168 + w_J0178
                Dim wJ0195 As Decimal = w_J0169 + w_J0179

                ' The grand totals add the four subtotals of each kind and are written to J0191
                ' and J0192. For example, subtotals of 150, 300, 40 and 10 give 500 in J0191.
                Dim wJ0214 As Decimal = wJ0124 + wJ0154 + wJ0184 + wJ0194
                Dim wJ0215 As Decimal = wJ0125 + wJ0155 + wJ0185 + wJ0195

                ' The column list is positional. Each name here must match, in the same order, one
                ' value appended after "values(", so inserting or removing a column means making
                ' the same move in both lists.
                InsSqlstr = "insert into JISY0832公("
                InsSqlstr = InsSqlstr & "  NENDO"
                InsSqlstr = InsSqlstr & " ,TUKI"
                InsSqlstr = InsSqlstr & " ,TCD"
                InsSqlstr = InsSqlstr & " ,HCD"
                InsSqlstr = InsSqlstr & " ,DIV"
                InsSqlstr = InsSqlstr & " ,CHKKEY"
                InsSqlstr = InsSqlstr & " ,J0001"
                InsSqlstr = InsSqlstr & " ,J0011"
                InsSqlstr = InsSqlstr & " ,J0012"
                InsSqlstr = InsSqlstr & " ,J0013"
                InsSqlstr = InsSqlstr & " ,J0015"
                InsSqlstr = InsSqlstr & " ,J0016"
                InsSqlstr = InsSqlstr & " ,J0017"
                InsSqlstr = InsSqlstr & " ,J0018"
                InsSqlstr = InsSqlstr & " ,J0019"
                InsSqlstr = InsSqlstr & " ,J0021"
                InsSqlstr = InsSqlstr & " ,J0022"
                InsSqlstr = InsSqlstr & " ,J0023"
                InsSqlstr = InsSqlstr & " ,J0025"
                InsSqlstr = InsSqlstr & " ,J0026"
                InsSqlstr = InsSqlstr & " ,J0027"
                InsSqlstr = InsSqlstr & " ,J0028"
                InsSqlstr = InsSqlstr & " ,J0029"
                InsSqlstr = InsSqlstr & " ,J0031"
                InsSqlstr = InsSqlstr & " ,J0032"
                InsSqlstr = InsSqlstr & " ,J0033"
                InsSqlstr = InsSqlstr & " ,J0035"
                InsSqlstr = InsSqlstr & " ,J0036"
                InsSqlstr = InsSqlstr & " ,J0037"
                InsSqlstr = InsSqlstr & " ,J0038"
                InsSqlstr = InsSqlstr & " ,J0039"
                InsSqlstr = InsSqlstr & " ,J0041"
                InsSqlstr = InsSqlstr & " ,J0042"
                InsSqlstr = InsSqlstr & " ,J0043"
                InsSqlstr = InsSqlstr & " ,J0045"
                InsSqlstr = InsSqlstr & " ,J0046"
                InsSqlstr = InsSqlstr & " ,J0047"
                InsSqlstr = InsSqlstr & " ,J0048"
                InsSqlstr = InsSqlstr & " ,J0049"
                InsSqlstr = InsSqlstr & " ,J0051"
                InsSqlstr = InsSqlstr & " ,J0052"
                InsSqlstr = InsSqlstr & " ,J0053"
                InsSqlstr = InsSqlstr & " ,J0055"
                InsSqlstr = InsSqlstr & " ,J0056"
                InsSqlstr = InsSqlstr & " ,J0057"
                InsSqlstr = InsSqlstr & " ,J0058"
                InsSqlstr = InsSqlstr & " ,J0059"
                InsSqlstr = InsSqlstr & " ,J0061"
                InsSqlstr = InsSqlstr & " ,J0062"
                InsSqlstr = InsSqlstr & " ,J0071"
                InsSqlstr = InsSqlstr & " ,J0072"
                InsSqlstr = InsSqlstr & " ,J0073"
                InsSqlstr = InsSqlstr & " ,J0075"
                InsSqlstr = InsSqlstr & " ,J0076"
                InsSqlstr = InsSqlstr & " ,J0078"
                InsSqlstr = InsSqlstr & " ,J0079"
                InsSqlstr = InsSqlstr & " ,J0081"
                InsSqlstr = InsSqlstr & " ,J0082"
                InsSqlstr = InsSqlstr & " ,J0083"
                InsSqlstr = InsSqlstr & " ,J0085"
                InsSqlstr = InsSqlstr & " ,J0086"
                InsSqlstr = InsSqlstr & " ,J0088"
                InsSqlstr = InsSqlstr & " ,J0089"
                InsSqlstr = InsSqlstr & " ,J0091"
                InsSqlstr = InsSqlstr & " ,J0092"
                InsSqlstr = InsSqlstr & " ,J0093"
                InsSqlstr = InsSqlstr & " ,J0095"
                InsSqlstr = InsSqlstr & " ,J0096"
                InsSqlstr = InsSqlstr & " ,J0098"
                InsSqlstr = InsSqlstr & " ,J0099"
                InsSqlstr = InsSqlstr & " ,J0101"
                InsSqlstr = InsSqlstr & " ,J0102"
                InsSqlstr = InsSqlstr & " ,J0103"
                InsSqlstr = InsSqlstr & " ,J0105"
                InsSqlstr = InsSqlstr & " ,J0106"
                InsSqlstr = InsSqlstr & " ,J0108"
                InsSqlstr = InsSqlstr & " ,J0109"
                InsSqlstr = InsSqlstr & " ,J0111"
                InsSqlstr = InsSqlstr & " ,J0112"
                InsSqlstr = InsSqlstr & " ,J0113"
                InsSqlstr = InsSqlstr & " ,J0115"
                InsSqlstr = InsSqlstr & " ,J0116"
                InsSqlstr = InsSqlstr & " ,J0118"
                InsSqlstr = InsSqlstr & " ,J0119"
                InsSqlstr = InsSqlstr & " ,J0121"
                InsSqlstr = InsSqlstr & " ,J0122"
                InsSqlstr = InsSqlstr & " ,J0131"
                InsSqlstr = InsSqlstr & " ,J0132"
                InsSqlstr = InsSqlstr & " ,J0133"
                InsSqlstr = InsSqlstr & " ,J0135"
                InsSqlstr = InsSqlstr & " ,J0136"
                InsSqlstr = InsSqlstr & " ,J0137"
                InsSqlstr = InsSqlstr & " ,J0138"
                InsSqlstr = InsSqlstr & " ,J0139"
                InsSqlstr = InsSqlstr & " ,J0141"
                InsSqlstr = InsSqlstr & " ,J0142"
                InsSqlstr = InsSqlstr & " ,J0143"
                InsSqlstr = InsSqlstr & " ,J0145"
                InsSqlstr = InsSqlstr & " ,J0146"
                InsSqlstr = InsSqlstr & " ,J0147"
                InsSqlstr = InsSqlstr & " ,J0148"
                InsSqlstr = InsSqlstr & " ,J0149"
                InsSqlstr = InsSqlstr & " ,J0151"
                InsSqlstr = InsSqlstr & " ,J0152"
                InsSqlstr = InsSqlstr & " ,J0161"
                InsSqlstr = InsSqlstr & " ,J0162"
                InsSqlstr = InsSqlstr & " ,J0163"
                InsSqlstr = InsSqlstr & " ,J0165"
                InsSqlstr = InsSqlstr & " ,J0166"
                InsSqlstr = InsSqlstr & " ,J0167"
                InsSqlstr = InsSqlstr & " ,J0168"
                InsSqlstr = InsSqlstr & " ,J0169"
                InsSqlstr = InsSqlstr & " ,J0171"
                InsSqlstr = InsSqlstr & " ,J0172"
                InsSqlstr = InsSqlstr & " ,J0173"
                InsSqlstr = InsSqlstr & " ,J0175"
                InsSqlstr = InsSqlstr & " ,J0176"
                InsSqlstr = InsSqlstr & " ,J0177"
                InsSqlstr = InsSqlstr & " ,J0178"
                InsSqlstr = InsSqlstr & " ,J0179"
                InsSqlstr = InsSqlstr & " ,J0181"
                InsSqlstr = InsSqlstr & " ,J0182"
                InsSqlstr = InsSqlstr & " ,J0191"
                InsSqlstr = InsSqlstr & " ,J0192"
                InsSqlstr = InsSqlstr & " ,J0193"
                InsSqlstr = InsSqlstr & " ,SEL"
                InsSqlstr = InsSqlstr & " ,CDATE"
                InsSqlstr = InsSqlstr & ")"

                ' The first six values are keys and bookkeeping, not sums: NENDO, a NULL TUKI,
                ' TCD, the fixed HCD 999, gdiv and gchkkey.
                InsSqlstr = InsSqlstr & " values("
                ' NENDO and TCD are copied from the aggregate row, not from the globals. They
                ' match the globals because the where clause fixed them, and they keep the same
                ' quoting as the delete: NENDO quoted, TCD bare.
                InsSqlstr += " '" & DR.Item("tb1_NENDO") & "'"
                InsSqlstr += ",null"
                InsSqlstr += "," & DR.Item("tb1_TCD")
                ' HCD 999 lies outside the 1 to 299 range that is summed, and it is the value the
                ' delete targets on the next run.
                InsSqlstr += "," & 999
                InsSqlstr += "," & gdiv
                ' J0013, J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173 are
                ' computed, not summed: the block's first column minus its second, fifth and
                ' sixth, for example J0011 1000 − J0012 200 − J0015 50 − J0016 30 = 720. In VB, &
                ' binds more loosely than -, so the whole difference is computed before it is
                ' appended. The J0021, J0041, J0081 and J0101 blocks instead pass J0023, J0043,
                ' J0083 and J0103 through as summed.
                InsSqlstr += ",'" & gchkkey & "'"

                'J0001
                InsSqlstr += "," & w_J0001

                'J0011
                InsSqlstr += "," & w_J0011

                'J0012
                InsSqlstr += "," & w_J0012

                'J0013

                InsSqlstr += "," & w_J0011 - w_J0012 - w_J0015 - w_J0016


                'J0015
                InsSqlstr += "," & w_J0015

                'J0016
                InsSqlstr += "," & w_J0016

                'J0017
                InsSqlstr += "," & w_J0017

                'J0018
                InsSqlstr += "," & w_J0018

                'J0019
                InsSqlstr += "," & w_J0019

                'J0021
                InsSqlstr += "," & w_J0021

                'J0022
                InsSqlstr += "," & w_J0022

                'J0023
                InsSqlstr += "," & w_J0023

                'J0025
                InsSqlstr += "," & w_J0025

                'J0026
                InsSqlstr += "," & w_J0026

                'J0027
                InsSqlstr += "," & w_J0027

                'J0028
                InsSqlstr += "," & w_J0028

                'J0029
                InsSqlstr += "," & w_J0029

                'J0031
                InsSqlstr += "," & w_J0031

                'J0032
                InsSqlstr += "," & w_J0032

                'J0033
                InsSqlstr += "," & w_J0031 - w_J0032 - w_J0035 - w_J0036

                'J0035
                InsSqlstr += "," & w_J0035

                'J0036
                InsSqlstr += "," & w_J0036

                'J0037
                InsSqlstr += "," & w_J0037

                'J0038
                InsSqlstr += "," & w_J0038

                'J0039
                InsSqlstr += "," & w_J0039

                'J0041
                InsSqlstr += "," & w_J0041

                'J0042
                InsSqlstr += "," & w_J0042

                'J0043
                InsSqlstr += "," & w_J0043

                'J0045
                InsSqlstr += "," & w_J0045

                'J0046
                InsSqlstr += "," & w_J0046

                'J0047
                InsSqlstr += "," & w_J0047

                'J0048
                InsSqlstr += "," & w_J0048

                'J0049
                InsSqlstr += "," & w_J0049

                'J0051
                InsSqlstr += "," & w_J0051

                'J0052
                InsSqlstr += "," & w_J0052

                'J0053
                InsSqlstr += "," & w_J0051 - w_J0052 - w_J0055 - w_J0056

                'J0055
                InsSqlstr += "," & w_J0055

                'J0056
                InsSqlstr += "," & w_J0056

                'J0057
                InsSqlstr += "," & w_J0057

                'J0058
                InsSqlstr += "," & w_J0058

                'J0059
                InsSqlstr += "," & w_J0059

                'J0061
                InsSqlstr += "," & wJ0124

                'J0062
                InsSqlstr += "," & wJ0125

                'J0071
                InsSqlstr += "," & w_J0071

                'J0072
                InsSqlstr += "," & w_J0072

                'J0073
                InsSqlstr += "," & w_J0071 - w_J0072 - w_J0075 - w_J0076

                'J0075
                InsSqlstr += "," & w_J0075

                'J0076 
                InsSqlstr += "," & w_J0076

                'J0078
                InsSqlstr += "," & w_J0078

                'J0079 
                InsSqlstr += "," & w_J0079

                'J0081
                InsSqlstr += "," & w_J0081

                'J0082
                InsSqlstr += "," & w_J0082

                'J0083
                InsSqlstr += "," & w_J0083

                'J0085 
                InsSqlstr += "," & w_J0085

                'J0086 
                InsSqlstr += "," & w_J0086

                'J0088 
                InsSqlstr += "," & w_J0088

                'J0089
                InsSqlstr += "," & w_J0089

                'J0091
                InsSqlstr += "," & w_J0091

                'J0092 
                InsSqlstr += "," & w_J0092

                'J0093
                InsSqlstr += "," & w_J0091 - w_J0092 - w_J0095 - w_J0096

                'J0095
                InsSqlstr += "," & w_J0095

                'J0096
                InsSqlstr += "," & w_J0096

                'J0098
                InsSqlstr += "," & w_J0098

                'J0099 
                InsSqlstr += "," & w_J0099

                'J0101
                InsSqlstr += "," & w_J0101

                'J0102
                InsSqlstr += "," & w_J0102

                'J0103
                InsSqlstr += "," & w_J0103

                'J0105 
                InsSqlstr += "," & w_J0105

                'J0106
                InsSqlstr += "," & w_J0106

                'J0108
                InsSqlstr += "," & w_J0108

                'J0109
                InsSqlstr += "," & w_J0109

                'J0111
                InsSqlstr += "," & w_J0111

                'J0112
                InsSqlstr += "," & w_J0112

                'J0113
                InsSqlstr += "," & w_J0111 - w_J0112 - w_J0115 - w_J0116

                'J0115
                InsSqlstr += "," & w_J0115

                'J0116 
                InsSqlstr += "," & w_J0116

                'J0118 
                InsSqlstr += "," & w_J0118

                'J0119 
                InsSqlstr += "," & w_J0119

                'J0121
                InsSqlstr += "," & wJ0154

                'J0122
                InsSqlstr += "," & wJ0155

                'J0131
                InsSqlstr += "," & w_J0131

                'J0132
                InsSqlstr += "," & w_J0132

                'J0133
                InsSqlstr += "," & w_J0131 - w_J0132 - w_J0135 - w_J0136

                'J0135
                InsSqlstr += "," & w_J0135

                'J0136 
                InsSqlstr += "," & w_J0136

                'J0137
                InsSqlstr += "," & w_J0137

                'J0138
                InsSqlstr += "," & w_J0138

                'J0139
                InsSqlstr += "," & w_J0139

                'J0141
                InsSqlstr += "," & w_J0141

                'J0142
                InsSqlstr += "," & w_J0142

                'J0143
                InsSqlstr += "," & w_J0141 - w_J0142 - w_J0145 - w_J0146

                'J0145
                InsSqlstr += "," & w_J0145

                'J0146
                InsSqlstr += "," & w_J0146

                'J0147
                InsSqlstr += "," & w_J0147

                'J0148
                InsSqlstr += "," & w_J0148

                'J0149
                InsSqlstr += "," & w_J0149

                'J0151
                InsSqlstr += "," & wJ0184

                'J0152
                InsSqlstr += "," & wJ0185

                'J0161
                InsSqlstr += "," & w_J0161

                'J0162
                InsSqlstr += "," & w_J0162

                'J0163
                InsSqlstr += "," & w_J0161 - w_J0162 - w_J0165 - w_J0166

                'J0165
                InsSqlstr += "," & w_J0165

                'J0166
                InsSqlstr += "," & w_J0166

                'J0167
                InsSqlstr += "," & w_J0167

                'J0168
                InsSqlstr += "," & w_J0168

                'J0169
                InsSqlstr += "," & w_J0169

                'J0171
                InsSqlstr += "," & w_J0171

                'J0172
                InsSqlstr += "," & w_J0172

                'J0173
                InsSqlstr += "," & w_J0171 - w_J0172 - w_J0175 - w_J0176

                'J0175
                InsSqlstr += "," & w_J0175

                'J0176
                InsSqlstr += "," & w_J0176

                'J0177
                InsSqlstr += "," & w_J0177

                'J0178
                InsSqlstr += "," & w_J0178

                'J0179
                InsSqlstr += "," & w_J0179

                'J0181
                InsSqlstr += "," & wJ0194

                'J0182
                InsSqlstr += "," & wJ0195

                'J0191
                InsSqlstr += "," & wJ0214

                'J0192
                InsSqlstr += "," & wJ0215

                'J0193
                If wJ0214 = 0 Then
                    ' When J0191 is zero the ratio is written as 0, because dividing a Decimal by
                    ' zero would throw DivideByZeroException.
                    InsSqlstr += "," & 0
                Else
                    ' J0193 is J0192 divided by J0191, rounded to 8 places with Math.Round's
                    ' default to-even midpoint rule. For example, 30 / 120 gives 0.25 and 1 / 3
                    ' gives 0.33333333.
                    InsSqlstr += "," & Math.Round(wJ0215 / wJ0214, 8)
                End If

                'SEL
                InsSqlstr += "," & 0
                ' CDATE is Now in its default string conversion, quoted. SEL is always written as
                ' 0 just before it.
                InsSqlstr += ",'" & Now & "'"
                InsSqlstr = InsSqlstr & ");"

                ' The delete and the insert are sent as two separate calls, delete first, so that
                ' the new row does not sit alongside an older HCD 999 row for the same NENDO and
                ' TCD.
                db.ExecuteSql(DelSqlstr)
                db.ExecuteSql(InsSqlstr)
            Else
                ' With no included detail rows, any existing summary row is removed and none is
                ' written, so the table reflects the empty result.
                db.ExecuteSql(DelSqlstr)
            End If

            ' Reached only after the delete, and the insert when there was a row, have returned
            ' without throwing.
            J07026公集1 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so a caller can see both where the failure happened and its cause.
            Throw New Exception("J07026公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the method succeeds or fails. It is still Nothing if
            ' the select throws, which this check covers.
            If DR IsNot Nothing Then
                DR.Dispose()
            End If
        End Try

    End Function

End Class
