' Builds one summary row in JISY0922公 for the prefecture and fiscal year held in the shared fields
' gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. It works from the per-insurer rows in JISY0922. One grouped SELECT
' adds up each figure column in the database. The code then reads that single row, derives the
' group subtotals, grand totals and a ratio in Decimal arithmetic, and writes the result back as
' literal SQL text. The shared fields, including gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, must be set before the
' call, and the shared gchkkey is overwritten as a side effect. The statements run in this order:
' the select, then the delete, then the insert.
Imports System.Data.Odbc
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Imports TALBETRA.ClsKyoutuu
Imports System.Math

Partial Public Class ClsSumm
    ''' <summary>
    ''' Rebuilds the prefecture summary row for one fiscal year. It sums the included insurer rows,
    ''' deletes the existing row, and inserts one new row with HCD 999. It never returns False: it
    ''' returns True on success, including when nothing was inserted, and any failure is rethrown.
    ''' </summary>
    Public Function J07023公集1() As Boolean


        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim dw As OdbcDataReader = Nothing
        ' Stays False unless every statement in the Try block completes. On any failure the Catch
        ' rethrows, so False is never returned.
        Dim sRtn As Boolean = False

        ' Builds the check key from the year part of gﾈﾝﾄﾞ, six zeros, the prefecture number
        ' padded to 2 digits, the insurer number padded to 3 and gdiv padded to 2. For example,
        ' prefecture 5, insurer 7 and div 3 give yyyy followed by "000000" "05" "007" "03", 17
        ' characters in all. It uses the shared insurer number, not 999, and stores the key in the
        ' shared field before any SQL runs.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")


        Dim StrSql As String
        ' Kept in its own variable because StrSql is reused later for the insert text. The year
        ' goes in quoted and the prefecture code unquoted, the same way the select below filters
        ' them.
        Dim Sqlw As String = "delete from JISY0922公"
        ' This deletes the existing summary row, HCD 999, which the insert below always writes
        ' again.
        Sqlw &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' Each figure column is summed under a tb1_ alias, which the CDec reads below depend on.
        ' Columns such as J0013 or J0061 are not selected because the code computes them itself.
        StrSql = "select "
        StrSql = StrSql & " NENDO as tb1_NENDO "
        StrSql = StrSql & ",TCD   as tb1_TCD "
        StrSql = StrSql & ",sum(J0011) as tb1_J0011"
        StrSql = StrSql & ",sum(J0012) as tb1_J0012"
        StrSql = StrSql & ",sum(J0015) as tb1_J0015"
        StrSql = StrSql & ",sum(J0016) as tb1_J0016"
        StrSql = StrSql & ",sum(J0017) as tb1_J0017"
        StrSql = StrSql & ",sum(J0018) as tb1_J0018"
        StrSql = StrSql & ",sum(J0019) as tb1_J0019"
        StrSql = StrSql & ",sum(J0021) as tb1_J0021"
        StrSql = StrSql & ",sum(J0022) as tb1_J0022"
        StrSql = StrSql & ",sum(J0023) as tb1_J0023"
        StrSql = StrSql & ",sum(J0025) as tb1_J0025"
        StrSql = StrSql & ",sum(J0026) as tb1_J0026"
        StrSql = StrSql & ",sum(J0027) as tb1_J0027"
        StrSql = StrSql & ",sum(J0028) as tb1_J0028"
        StrSql = StrSql & ",sum(J0029) as tb1_J0029"
        StrSql = StrSql & ",sum(J0031) as tb1_J0031"
        StrSql = StrSql & ",sum(J0032) as tb1_J0032"
        StrSql = StrSql & ",sum(J0035) as tb1_J0035"
        StrSql = StrSql & ",sum(J0036) as tb1_J0036"
        StrSql = StrSql & ",sum(J0037) as tb1_J0037"
        StrSql = StrSql & ",sum(J0038) as tb1_J0038"
        StrSql = StrSql & ",sum(J0039) as tb1_J0039"
        StrSql = StrSql & ",sum(J0041) as tb1_J0041"
        StrSql = StrSql & ",sum(J0042) as tb1_J0042"
        StrSql = StrSql & ",sum(J0043) as tb1_J0043"
        StrSql = StrSql & ",sum(J0045) as tb1_J0045"
        StrSql = StrSql & ",sum(J0046) as tb1_J0046"
        StrSql = StrSql & ",sum(J0047) as tb1_J0047"
        StrSql = StrSql & ",sum(J0048) as tb1_J0048"
        StrSql = StrSql & ",sum(J0049) as tb1_J0049"
        StrSql = StrSql & ",sum(J0051) as tb1_J0051"
        StrSql = StrSql & ",sum(J0052) as tb1_J0052"
        StrSql = StrSql & ",sum(J0055) as tb1_J0055"
        StrSql = StrSql & ",sum(J0056) as tb1_J0056"
        StrSql = StrSql & ",sum(J0057) as tb1_J0057"
        StrSql = StrSql & ",sum(J0058) as tb1_J0058"
        StrSql = StrSql & ",sum(J0059) as tb1_J0059"
        StrSql = StrSql & ",sum(J0071) as tb1_J0071"
        StrSql = StrSql & ",sum(J0072) as tb1_J0072"
        StrSql = StrSql & ",sum(J0075) as tb1_J0075"
        StrSql = StrSql & ",sum(J0076) as tb1_J0076"
        StrSql = StrSql & ",sum(J0078) as tb1_J0078"
        StrSql = StrSql & ",sum(J0079) as tb1_J0079"
        StrSql = StrSql & ",sum(J0081) as tb1_J0081"
        StrSql = StrSql & ",sum(J0082) as tb1_J0082"
        StrSql = StrSql & ",sum(J0083) as tb1_J0083"
        StrSql = StrSql & ",sum(J0085) as tb1_J0085"
        StrSql = StrSql & ",sum(J0086) as tb1_J0086"
        StrSql = StrSql & ",sum(J0088) as tb1_J0088"
        StrSql = StrSql & ",sum(J0089) as tb1_J0089"
        StrSql = StrSql & ",sum(J0091) as tb1_J0091"
        StrSql = StrSql & ",sum(J0092) as tb1_J0092"
        StrSql = StrSql & ",sum(J0095) as tb1_J0095"
        StrSql = StrSql & ",sum(J0096) as tb1_J0096"
        StrSql = StrSql & ",sum(J0098) as tb1_J0098"
        StrSql = StrSql & ",sum(J0099) as tb1_J0099"
        StrSql = StrSql & ",sum(J0101) as tb1_J0101"
        StrSql = StrSql & ",sum(J0102) as tb1_J0102"
        StrSql = StrSql & ",sum(J0103) as tb1_J0103"
        StrSql = StrSql & ",sum(J0105) as tb1_J0105"
        StrSql = StrSql & ",sum(J0106) as tb1_J0106"
        StrSql = StrSql & ",sum(J0108) as tb1_J0108"
        StrSql = StrSql & ",sum(J0109) as tb1_J0109"
        StrSql = StrSql & ",sum(J0111) as tb1_J0111"
        StrSql = StrSql & ",sum(J0112) as tb1_J0112"
        StrSql = StrSql & ",sum(J0115) as tb1_J0115"
        StrSql = StrSql & ",sum(J0116) as tb1_J0116"
        StrSql = StrSql & ",sum(J0118) as tb1_J0118"
        StrSql = StrSql & ",sum(J0119) as tb1_J0119"
        StrSql = StrSql & ",sum(J0131) as tb1_J0131"
        StrSql = StrSql & ",sum(J0132) as tb1_J0132"
        StrSql = StrSql & ",sum(J0135) as tb1_J0135"
        StrSql = StrSql & ",sum(J0136) as tb1_J0136"
        StrSql = StrSql & ",sum(J0137) as tb1_J0137"
        StrSql = StrSql & ",sum(J0138) as tb1_J0138"
        StrSql = StrSql & ",sum(J0139) as tb1_J0139"
        StrSql = StrSql & ",sum(J0141) as tb1_J0141"
        StrSql = StrSql & ",sum(J0142) as tb1_J0142"
        StrSql = StrSql & ",sum(J0145) as tb1_J0145"
        StrSql = StrSql & ",sum(J0146) as tb1_J0146"
        StrSql = StrSql & ",sum(J0147) as tb1_J0147"
        StrSql = StrSql & ",sum(J0148) as tb1_J0148"
        StrSql = StrSql & ",sum(J0149) as tb1_J0149"
        StrSql = StrSql & ",sum(J0161) as tb1_J0161"
        StrSql = StrSql & ",sum(J0162) as tb1_J0162"
        StrSql = StrSql & ",sum(J0165) as tb1_J0165"
        StrSql = StrSql & ",sum(J0166) as tb1_J0166"
        StrSql = StrSql & ",sum(J0167) as tb1_J0167"
        StrSql = StrSql & ",sum(J0168) as tb1_J0168"
        StrSql = StrSql & ",sum(J0169) as tb1_J0169"
        StrSql = StrSql & ",sum(J0171) as tb1_J0171"
        StrSql = StrSql & ",sum(J0172) as tb1_J0172"
        StrSql = StrSql & ",sum(J0175) as tb1_J0175"
        StrSql = StrSql & ",sum(J0176) as tb1_J0176"
        StrSql = StrSql & ",sum(J0177) as tb1_J0177"
        StrSql = StrSql & ",sum(J0178) as tb1_J0178"
        StrSql = StrSql & ",sum(J0179) as tb1_J0179"
        ' The sums come from JISY0922, while the delete and insert target JISY0922公. The source
        ' rows are never changed.
        StrSql = StrSql & " from JISY0922 as tb1"
        StrSql = StrSql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' Only insurer codes 1 to 299 count, so a 999 row is never added into its own total. An
        ' insurer also needs J_ADD = 1 in 報告マスタ. If no master row exists, the comparison is NULL
        ' rather than true, so that insurer is left out.
        StrSql = StrSql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299  and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1"
        ' NENDO and TCD are each fixed to one value by the WHERE clause, so grouping on them
        ' yields at most one row.
        StrSql = StrSql & " group by nendo, tcd"
        StrSql = StrSql & ";"

        Try
            ' The delete runs and commits on its own after the sums have been read, just before the
            ' insert. If reading them fails, the old summary row stays.
            dw = DirectCast(db.ExecuteSql2(StrSql), OdbcDataReader)


            ' No rows means no insurer qualified. Only the delete takes effect, and the method
            ' still returns True.
            If dw.HasRows Then

                ' Moves to the single grouped row. No loop is needed because at most one row can
                ' exist.
                dw.Read()

                ' The J0001 value is fetched once per call, using the same fiscal year and 区分コード
                ' 09. It is passed through cm.Round with 8 and MidpointRounding.ToEven and written
                ' unchanged to J0001.
                Dim wJ0001 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = " & "09", ""), 8, MidpointRounding.ToEven)

                Dim wJ0011 As Decimal
                Dim wJ0012 As Decimal
                Dim wJ0015 As Decimal
                Dim wJ0016 As Decimal
                Dim wJ0017 As Decimal
                Dim wJ0018 As Decimal
                Dim wJ0019 As Decimal
                Dim wJ0021 As Decimal
                Dim wJ0022 As Decimal
                Dim wJ0023 As Decimal
                Dim wJ0025 As Decimal
                Dim wJ0026 As Decimal
                Dim wJ0027 As Decimal
                Dim wJ0028 As Decimal
                Dim wJ0029 As Decimal
                Dim wJ0031 As Decimal
                Dim wJ0032 As Decimal
                Dim wJ0035 As Decimal
                Dim wJ0036 As Decimal
                Dim wJ0037 As Decimal
                Dim wJ0038 As Decimal
                Dim wJ0039 As Decimal
                Dim wJ0041 As Decimal
                Dim wJ0042 As Decimal
                Dim wJ0043 As Decimal
                Dim wJ0045 As Decimal
                Dim wJ0046 As Decimal
                Dim wJ0047 As Decimal
                Dim wJ0048 As Decimal
                Dim wJ0049 As Decimal
                Dim wJ0051 As Decimal
                Dim wJ0052 As Decimal
                Dim wJ0055 As Decimal
                Dim wJ0056 As Decimal
                Dim wJ0057 As Decimal
                Dim wJ0058 As Decimal
                Dim wJ0059 As Decimal
                Dim wJ0071 As Decimal
                Dim wJ0072 As Decimal
                Dim wJ0075 As Decimal
                Dim wJ0076 As Decimal
                Dim wJ0078 As Decimal
                Dim wJ0079 As Decimal
                Dim wJ0081 As Decimal
                Dim wJ0082 As Decimal
                Dim wJ0083 As Decimal
                Dim wJ0085 As Decimal
                Dim wJ0086 As Decimal
                Dim wJ0088 As Decimal
                Dim wJ0089 As Decimal
                Dim wJ0091 As Decimal
                Dim wJ0092 As Decimal
                Dim wJ0095 As Decimal
                Dim wJ0096 As Decimal
                Dim wJ0098 As Decimal
                Dim wJ0099 As Decimal
                Dim wJ0101 As Decimal
                Dim wJ0102 As Decimal
                Dim wJ0103 As Decimal
                Dim wJ0105 As Decimal
                Dim wJ0106 As Decimal
                Dim wJ0108 As Decimal
                Dim wJ0109 As Decimal
                Dim wJ0111 As Decimal
                Dim wJ0112 As Decimal
                Dim wJ0115 As Decimal
                Dim wJ0116 As Decimal
                Dim wJ0118 As Decimal
                Dim wJ0119 As Decimal
                Dim wJ0131 As Decimal
                Dim wJ0132 As Decimal
                Dim wJ0135 As Decimal
                Dim wJ0136 As Decimal
                Dim wJ0137 As Decimal
                Dim wJ0138 As Decimal
                Dim wJ0139 As Decimal
                Dim wJ0141 As Decimal
                Dim wJ0142 As Decimal
                Dim wJ0145 As Decimal
                Dim wJ0146 As Decimal
                Dim wJ0147 As Decimal
                Dim wJ0148 As Decimal
                Dim wJ0149 As Decimal
                Dim wJ0161 As Decimal
                Dim wJ0162 As Decimal
                Dim wJ0165 As Decimal
                Dim wJ0166 As Decimal
                Dim wJ0167 As Decimal
                Dim wJ0168 As Decimal
                Dim wJ0169 As Decimal
                Dim wJ0171 As Decimal
                Dim wJ0172 As Decimal
                Dim wJ0175 As Decimal
                Dim wJ0176 As Decimal
                Dim wJ0177 As Decimal
                Dim wJ0178 As Decimal
                Dim wJ0179 As Decimal


                ' If every qualifying row holds NULL in a column, its SUM is NULL and CDec throws.
                ' Control then goes to the Catch before the delete runs, so the existing summary
                ' row stays.
                wJ0011 = CDec(dw("tb1_J0011"))
                wJ0012 = CDec(dw("tb1_J0012"))
                wJ0015 = CDec(dw("tb1_J0015"))
                wJ0016 = CDec(dw("tb1_J0016"))
                wJ0017 = CDec(dw("tb1_J0017"))
                wJ0018 = CDec(dw("tb1_J0018"))
                wJ0019 = CDec(dw("tb1_J0019"))
                wJ0021 = CDec(dw("tb1_J0021"))
                wJ0022 = CDec(dw("tb1_J0022"))
                wJ0023 = CDec(dw("tb1_J0023"))
                wJ0025 = CDec(dw("tb1_J0025"))
                wJ0026 = CDec(dw("tb1_J0026"))
                wJ0027 = CDec(dw("tb1_J0027"))
                wJ0028 = CDec(dw("tb1_J0028"))
                wJ0029 = CDec(dw("tb1_J0029"))
                wJ0031 = CDec(dw("tb1_J0031"))
                wJ0032 = CDec(dw("tb1_J0032"))
                wJ0035 = CDec(dw("tb1_J0035"))
                wJ0036 = CDec(dw("tb1_J0036"))
                wJ0037 = CDec(dw("tb1_J0037"))
                wJ0038 = CDec(dw("tb1_J0038"))
                wJ0039 = CDec(dw("tb1_J0039"))
                wJ0041 = CDec(dw("tb1_J0041"))
                wJ0042 = CDec(dw("tb1_J0042"))
                wJ0043 = CDec(dw("tb1_J0043"))
                wJ0045 = CDec(dw("tb1_J0045"))
                wJ0046 = CDec(dw("tb1_J0046"))
                wJ0047 = CDec(dw("tb1_J0047"))
                wJ0048 = CDec(dw("tb1_J0048"))
                wJ0049 = CDec(dw("tb1_J0049"))
                wJ0051 = CDec(dw("tb1_J0051"))
                wJ0052 = CDec(dw("tb1_J0052"))
                wJ0055 = CDec(dw("tb1_J0055"))
                wJ0056 = CDec(dw("tb1_J0056"))
                wJ0057 = CDec(dw("tb1_J0057"))
                wJ0058 = CDec(dw("tb1_J0058"))
                wJ0059 = CDec(dw("tb1_J0059"))
                wJ0071 = CDec(dw("tb1_J0071"))
                wJ0072 = CDec(dw("tb1_J0072"))
                wJ0075 = CDec(dw("tb1_J0075"))
                wJ0076 = CDec(dw("tb1_J0076"))
                wJ0078 = CDec(dw("tb1_J0078"))
                wJ0079 = CDec(dw("tb1_J0079"))
                wJ0081 = CDec(dw("tb1_J0081"))
                wJ0082 = CDec(dw("tb1_J0082"))
                wJ0083 = CDec(dw("tb1_J0083"))
                wJ0085 = CDec(dw("tb1_J0085"))
                wJ0086 = CDec(dw("tb1_J0086"))
                wJ0088 = CDec(dw("tb1_J0088"))
                wJ0089 = CDec(dw("tb1_J0089"))
                wJ0091 = CDec(dw("tb1_J0091"))
                wJ0092 = CDec(dw("tb1_J0092"))
                wJ0095 = CDec(dw("tb1_J0095"))
                wJ0096 = CDec(dw("tb1_J0096"))
                wJ0098 = CDec(dw("tb1_J0098"))
                wJ0099 = CDec(dw("tb1_J0099"))
                wJ0101 = CDec(dw("tb1_J0101"))
                wJ0102 = CDec(dw("tb1_J0102"))
                wJ0103 = CDec(dw("tb1_J0103"))
                wJ0105 = CDec(dw("tb1_J0105"))
                wJ0106 = CDec(dw("tb1_J0106"))
                wJ0108 = CDec(dw("tb1_J0108"))
                wJ0109 = CDec(dw("tb1_J0109"))
                wJ0111 = CDec(dw("tb1_J0111"))
                wJ0112 = CDec(dw("tb1_J0112"))
                wJ0115 = CDec(dw("tb1_J0115"))
                wJ0116 = CDec(dw("tb1_J0116"))
                wJ0118 = CDec(dw("tb1_J0118"))
                wJ0119 = CDec(dw("tb1_J0119"))
                wJ0131 = CDec(dw("tb1_J0131"))
                wJ0132 = CDec(dw("tb1_J0132"))
                wJ0135 = CDec(dw("tb1_J0135"))
                wJ0136 = CDec(dw("tb1_J0136"))
                wJ0137 = CDec(dw("tb1_J0137"))
                wJ0138 = CDec(dw("tb1_J0138"))
                wJ0139 = CDec(dw("tb1_J0139"))
                wJ0141 = CDec(dw("tb1_J0141"))
                wJ0142 = CDec(dw("tb1_J0142"))
                wJ0145 = CDec(dw("tb1_J0145"))
                wJ0146 = CDec(dw("tb1_J0146"))
                wJ0147 = CDec(dw("tb1_J0147"))
                wJ0148 = CDec(dw("tb1_J0148"))
                wJ0149 = CDec(dw("tb1_J0149"))
                wJ0161 = CDec(dw("tb1_J0161"))
                wJ0162 = CDec(dw("tb1_J0162"))
                wJ0165 = CDec(dw("tb1_J0165"))
                wJ0166 = CDec(dw("tb1_J0166"))
                wJ0167 = CDec(dw("tb1_J0167"))
                wJ0168 = CDec(dw("tb1_J0168"))
                wJ0169 = CDec(dw("tb1_J0169"))
                wJ0171 = CDec(dw("tb1_J0171"))
                wJ0172 = CDec(dw("tb1_J0172"))
                wJ0175 = CDec(dw("tb1_J0175"))
                wJ0176 = CDec(dw("tb1_J0176"))
                wJ0177 = CDec(dw("tb1_J0177"))
                wJ0178 = CDec(dw("tb1_J0178"))
                wJ0179 = CDec(dw("tb1_J0179"))

                ' Adds the x8 columns of the first five groups (J0018 through J0058); the line
                ' below adds their x9 columns. These two totals are written to J0061 and J0062,
                ' not to the columns their names suggest.
                Dim wJ0192 As Decimal = wJ0018 + wJ0028 + wJ0038 + wJ0048 + wJ0058
                Dim wJ0193 As Decimal = wJ0019 + wJ0029 + wJ0039 + wJ0049 + wJ0059

                ' Does the same for the five groups J0071 to J0119. The results go into J0121 and
                ' J0122.
                Dim wJ0212 As Decimal = wJ0078 + wJ0088 + wJ0098 + wJ0108 + wJ0118
                Dim wJ0213 As Decimal = wJ0079 + wJ0089 + wJ0099 + wJ0109 + wJ0119

                ' Only two groups feed this pair, J0138/J0148 and J0139/J0149. The results go into
                ' J0151 and J0152.
                Dim wJ0222 As Decimal = wJ0138 + wJ0148
                Dim wJ0223 As Decimal = wJ0139 + wJ0149

                ' Covers the last two groups, J0168/J0178 and J0169/J0179. The results go into
                ' J0181 and J0182.
                Dim wJ0232 As Decimal = wJ0168 + wJ0178
                Dim wJ0233 As Decimal = wJ0169 + wJ0179

                ' The grand totals add up the four subtotal pairs. For example, subtotals 10, 20,
                ' 5 and 5 give watotal 40.
                Dim watotal As Decimal = wJ0192 + wJ0212 + wJ0222 + wJ0232
                Dim wbtotal As Decimal = wJ0193 + wJ0213 + wJ0223 + wJ0233


                ' The column list here and the values list below are built separately, so they
                ' match only by position. Adding, removing or moving a column means making the
                ' same change at the same place in both lists.
                StrSql = "insert into JISY0922公("
                StrSql = StrSql & "  NENDO"
                StrSql = StrSql & " ,TUKI"
                StrSql = StrSql & " ,TCD"
                StrSql = StrSql & " ,HCD"
                StrSql = StrSql & " ,DIV"
                StrSql = StrSql & " ,CHKKEY"
                StrSql = StrSql & " ,J0001"
                StrSql = StrSql & " ,J0011"
                StrSql = StrSql & " ,J0012"
                StrSql = StrSql & " ,J0013"
                StrSql = StrSql & " ,J0015"
                StrSql = StrSql & " ,J0016"
                StrSql = StrSql & " ,J0017"
                StrSql = StrSql & " ,J0018"
                StrSql = StrSql & " ,J0019"
                StrSql = StrSql & " ,J0021"
                StrSql = StrSql & " ,J0022"
                StrSql = StrSql & " ,J0023"
                StrSql = StrSql & " ,J0025"
                StrSql = StrSql & " ,J0026"
                StrSql = StrSql & " ,J0027"
                StrSql = StrSql & " ,J0028"
                StrSql = StrSql & " ,J0029"
                StrSql = StrSql & " ,J0031"
                StrSql = StrSql & " ,J0032"
                StrSql = StrSql & " ,J0033"
                StrSql = StrSql & " ,J0035"
                StrSql = StrSql & " ,J0036"
                StrSql = StrSql & " ,J0037"
                StrSql = StrSql & " ,J0038"
                StrSql = StrSql & " ,J0039"
                StrSql = StrSql & " ,J0041"

                StrSql = StrSql & " ,J0042"
                StrSql = StrSql & " ,J0043"
                StrSql = StrSql & " ,J0045"
                StrSql = StrSql & " ,J0046"
                StrSql = StrSql & " ,J0047"
                StrSql = StrSql & " ,J0048"
                StrSql = StrSql & " ,J0049"
                StrSql = StrSql & " ,J0051"
                StrSql = StrSql & " ,J0052"
                StrSql = StrSql & " ,J0053"
                StrSql = StrSql & " ,J0055"
                StrSql = StrSql & " ,J0056"
                StrSql = StrSql & " ,J0057"
                StrSql = StrSql & " ,J0058"
                StrSql = StrSql & " ,J0059"
                StrSql = StrSql & " ,J0061"
                StrSql = StrSql & " ,J0062"
                StrSql = StrSql & " ,J0071"
                StrSql = StrSql & " ,J0072"
                StrSql = StrSql & " ,J0073"
                StrSql = StrSql & " ,J0075"
                StrSql = StrSql & " ,J0076"
                StrSql = StrSql & " ,J0078"
                StrSql = StrSql & " ,J0079"

                StrSql = StrSql & " ,J0081"
                StrSql = StrSql & " ,J0082"
                StrSql = StrSql & " ,J0083"
                StrSql = StrSql & " ,J0085"
                StrSql = StrSql & " ,J0086"
                StrSql = StrSql & " ,J0088"
                StrSql = StrSql & " ,J0089"
                StrSql = StrSql & " ,J0091"
                StrSql = StrSql & " ,J0092"
                StrSql = StrSql & " ,J0093"
                StrSql = StrSql & " ,J0095"
                StrSql = StrSql & " ,J0096"
                StrSql = StrSql & " ,J0098"
                StrSql = StrSql & " ,J0099"
                StrSql = StrSql & " ,J0101"
                StrSql = StrSql & " ,J0102"
                StrSql = StrSql & " ,J0103"

                StrSql = StrSql & " ,J0105"
                StrSql = StrSql & " ,J0106"
                StrSql = StrSql & " ,J0108"
                StrSql = StrSql & " ,J0109"
                StrSql = StrSql & " ,J0111"
                StrSql = StrSql & " ,J0112"
                StrSql = StrSql & " ,J0113"
                StrSql = StrSql & " ,J0115"
                StrSql = StrSql & " ,J0116"
                StrSql = StrSql & " ,J0118"
                StrSql = StrSql & " ,J0119"
                StrSql = StrSql & " ,J0121"
                StrSql = StrSql & " ,J0122"
                StrSql = StrSql & " ,J0131"
                StrSql = StrSql & " ,J0132"
                StrSql = StrSql & " ,J0133"
                StrSql = StrSql & " ,J0135"
                StrSql = StrSql & " ,J0136"
                StrSql = StrSql & " ,J0137"
                StrSql = StrSql & " ,J0138"
                StrSql = StrSql & " ,J0139"
                StrSql = StrSql & " ,J0141"
                StrSql = StrSql & " ,J0142"
                StrSql = StrSql & " ,J0143"
                StrSql = StrSql & " ,J0145"
                StrSql = StrSql & " ,J0146"
                StrSql = StrSql & " ,J0147"
                StrSql = StrSql & " ,J0148"
                StrSql = StrSql & " ,J0149"
                StrSql = StrSql & " ,J0151"
                StrSql = StrSql & " ,J0152"

                StrSql = StrSql & " ,J0161"
                StrSql = StrSql & " ,J0162"
                StrSql = StrSql & " ,J0163"
                StrSql = StrSql & " ,J0165"
                StrSql = StrSql & " ,J0166"
                StrSql = StrSql & " ,J0167"
                StrSql = StrSql & " ,J0168"
                StrSql = StrSql & " ,J0169"
                StrSql = StrSql & " ,J0171"
                StrSql = StrSql & " ,J0172"
                StrSql = StrSql & " ,J0173"
                StrSql = StrSql & " ,J0175"
                StrSql = StrSql & " ,J0176"
                StrSql = StrSql & " ,J0177"
                StrSql = StrSql & " ,J0178"
                StrSql = StrSql & " ,J0179"
                StrSql = StrSql & " ,J0181"
                StrSql = StrSql & " ,J0182"
                StrSql = StrSql & " ,J0191"
                StrSql = StrSql & " ,J0192"
                StrSql = StrSql & " ,J0193"
                StrSql = StrSql & " ,SEL"
                StrSql = StrSql & " ,CDATE"
                StrSql = StrSql & ")"
                StrSql = StrSql & " values("

                ' NENDO and TCD are copied from the grouped row, which holds the same values the
                ' WHERE clause filtered on. TUKI is always written as NULL.
                StrSql = StrSql + " '" & dw("tb1_NENDO") & "'"
                StrSql = StrSql + ",null"
                StrSql = StrSql + "," & dw("tb1_TCD")
                ' HCD is fixed at 999, which the delete also targets, so repeated runs keep one
                ' summary row per year and prefecture.
                StrSql = StrSql + "," & 999
                StrSql = StrSql + "," & gdiv
                ' Written with the key built at the start of the method, which carries the shared
                ' insurer number.
                StrSql = StrSql + ",'" & gchkkey & "'"
                ' Goes into J0001 as the rounded value read earlier.
                StrSql = StrSql + "," & wJ0001
                StrSql = StrSql + "," & wJ0011
                StrSql = StrSql + "," & wJ0012
                ' In VB, & binds more loosely than -, so the difference is computed first and then
                ' appended. For example, 100 - 20 - 5 - 3 appends ",72". Replacing & with + here
                ' would change how the expression is evaluated. The value goes into J0013.
                StrSql = StrSql + "," & wJ0011 - wJ0012 - wJ0015 - wJ0016
                StrSql = StrSql + "," & wJ0015
                StrSql = StrSql + "," & wJ0016
                StrSql = StrSql + "," & wJ0017
                StrSql = StrSql + "," & wJ0018
                StrSql = StrSql + "," & wJ0019
                StrSql = StrSql + "," & wJ0021
                StrSql = StrSql + "," & wJ0022
                ' J0023 is the summed column itself, not derived like J0013. The same holds for
                ' J0043, J0083 and J0103. Groups 1x, 3x, 5x, 7x, 9x, 11x, 13x, 14x, 16x and 17x
                ' derive their x3 column as x1 − x2 − x5 − x6.
                StrSql = StrSql + "," & wJ0023
                StrSql = StrSql + "," & wJ0025
                StrSql = StrSql + "," & wJ0026
                StrSql = StrSql + "," & wJ0027
                StrSql = StrSql + "," & wJ0028
                StrSql = StrSql + "," & wJ0029
                StrSql = StrSql + "," & wJ0031
                StrSql = StrSql + "," & wJ0032
                ' Goes into J0033, using the same subtraction pattern as J0013.
                StrSql = StrSql + "," & wJ0031 - wJ0032 - wJ0035 - wJ0036
                StrSql = StrSql + "," & wJ0035
                StrSql = StrSql + "," & wJ0036
                StrSql = StrSql + "," & wJ0037
                StrSql = StrSql + "," & wJ0038
                StrSql = StrSql + "," & wJ0039
                StrSql = StrSql + "," & wJ0041
                StrSql = StrSql + "," & wJ0042
                StrSql = StrSql + "," & wJ0043
                StrSql = StrSql + "," & wJ0045
                StrSql = StrSql + "," & wJ0046
                StrSql = StrSql + "," & wJ0047
                StrSql = StrSql + "," & wJ0048
                StrSql = StrSql + "," & wJ0049
                StrSql = StrSql + "," & wJ0051
                StrSql = StrSql + "," & wJ0052
                StrSql = StrSql + "," & wJ0051 - wJ0052 - wJ0055 - wJ0056
                StrSql = StrSql + "," & wJ0055
                StrSql = StrSql + "," & wJ0056
                StrSql = StrSql + "," & wJ0057
                StrSql = StrSql + "," & wJ0058
                StrSql = StrSql + "," & wJ0059
                ' These two subtotals fill J0061 and J0062, between the J0059 and J0071 values.
                StrSql = StrSql + "," & wJ0192
                StrSql = StrSql + "," & wJ0193
                StrSql = StrSql + "," & wJ0071
                StrSql = StrSql + "," & wJ0072
                StrSql = StrSql + "," & wJ0071 - wJ0072 - wJ0075 - wJ0076
                StrSql = StrSql + "," & wJ0075
                StrSql = StrSql + "," & wJ0076
                StrSql = StrSql + "," & wJ0078
                StrSql = StrSql + "," & wJ0079
                StrSql = StrSql + "," & wJ0081
                StrSql = StrSql + "," & wJ0082
                StrSql = StrSql + "," & wJ0083
                StrSql = StrSql + "," & wJ0085
                StrSql = StrSql + "," & wJ0086
                StrSql = StrSql + "," & wJ0088
                StrSql = StrSql + "," & wJ0089
                StrSql = StrSql + "," & wJ0091
                StrSql = StrSql + "," & wJ0092
                StrSql = StrSql + "," & wJ0091 - wJ0092 - wJ0095 - wJ0096
                StrSql = StrSql + "," & wJ0095
                StrSql = StrSql + "," & wJ0096
                StrSql = StrSql + "," & wJ0098
                StrSql = StrSql + "," & wJ0099
                StrSql = StrSql + "," & wJ0101
                StrSql = StrSql + "," & wJ0102
                StrSql = StrSql + "," & wJ0103
                StrSql = StrSql + "," & wJ0105
                StrSql = StrSql + "," & wJ0106
                StrSql = StrSql + "," & wJ0108
                StrSql = StrSql + "," & wJ0109
                StrSql = StrSql + "," & wJ0111
                StrSql = StrSql + "," & wJ0112
                StrSql = StrSql + "," & wJ0111 - wJ0112 - wJ0115 - wJ0116
                StrSql = StrSql + "," & wJ0115
                StrSql = StrSql + "," & wJ0116
                StrSql = StrSql + "," & wJ0118
                StrSql = StrSql + "," & wJ0119
                ' Fills J0121 and J0122 with the second subtotal pair.
                StrSql = StrSql + "," & wJ0212
                StrSql = StrSql + "," & wJ0213
                StrSql = StrSql + "," & wJ0131
                StrSql = StrSql + "," & wJ0132
                StrSql = StrSql + "," & wJ0131 - wJ0132 - wJ0135 - wJ0136
                StrSql = StrSql + "," & wJ0135
                StrSql = StrSql + "," & wJ0136
                StrSql = StrSql + "," & wJ0137
                StrSql = StrSql + "," & wJ0138
                StrSql = StrSql + "," & wJ0139
                StrSql = StrSql + "," & wJ0141
                StrSql = StrSql + "," & wJ0142
                StrSql = StrSql + "," & wJ0141 - wJ0142 - wJ0145 - wJ0146
                StrSql = StrSql + "," & wJ0145
                StrSql = StrSql + "," & wJ0146
                StrSql = StrSql + "," & wJ0147
                StrSql = StrSql + "," & wJ0148
                StrSql = StrSql + "," & wJ0149
                ' Fills J0151 and J0152 with the third subtotal pair.
                StrSql = StrSql + "," & wJ0222
                StrSql = StrSql + "," & wJ0223

                StrSql = StrSql + "," & wJ0161
                StrSql = StrSql + "," & wJ0162
                StrSql = StrSql + "," & wJ0161 - wJ0162 - wJ0165 - wJ0166
                StrSql = StrSql + "," & wJ0165
                StrSql = StrSql + "," & wJ0166
                StrSql = StrSql + "," & wJ0167
                StrSql = StrSql + "," & wJ0168
                StrSql = StrSql + "," & wJ0169
                StrSql = StrSql + "," & wJ0171
                StrSql = StrSql + "," & wJ0172
                StrSql = StrSql + "," & wJ0171 - wJ0172 - wJ0175 - wJ0176
                StrSql = StrSql + "," & wJ0175
                StrSql = StrSql + "," & wJ0176
                StrSql = StrSql + "," & wJ0177
                StrSql = StrSql + "," & wJ0178
                StrSql = StrSql + "," & wJ0179
                ' Fills J0181 and J0182 with the fourth subtotal pair.
                StrSql = StrSql + "," & wJ0232
                StrSql = StrSql + "," & wJ0233

                ' watotal goes into J0191 and wbtotal into J0192.
                StrSql = StrSql + "," & watotal
                StrSql = StrSql + "," & wbtotal
                ' J0193 gets the ratio wbtotal / watotal, or 0 when watotal is 0 so the division
                ' cannot fail. For example, wbtotal 1 and watotal 3 give 0.33333333 after the call
                ' to cm.Round with 8 and ToEven.
                StrSql = StrSql + "," & If(watotal = 0, 0, cm.Round(wbtotal / watotal, 8, MidpointRounding.ToEven))

                ' SEL is always written as 0.
                StrSql = StrSql + "," & 0
                ' CDATE takes the current local time, in the text form that concatenating Now
                ' produces.
                StrSql = StrSql + ",'" & Now & "'"
                StrSql = StrSql & ");"

                ' The delete runs only after the sums are read and the insert text is fully built.
                ' If the insert then fails, the summary row is gone and the error goes to the
                ' Catch.
                db.ExecuteSql(Sqlw)
                db.ExecuteSql(StrSql)

            Else
                db.ExecuteSql(Sqlw)
            End If

            ' Reached on both branches, so a run that only deleted still reports True.
            sRtn = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception, so callers see where the failure came from.
            Throw New Exception("J07023公集1 " & ex.Message, ex)
        Finally
            ' Disposes the reader on success and on failure. When ExecuteSql2 threw before
            ' assigning it, dw is still Nothing and is skipped.
            If dw IsNot Nothing Then dw.Dispose()

        End Try

        ' Only True can be returned here, because every failure path leaves through the rethrow in
        ' the Catch.
        Return sRtn
    End Function
End Class
