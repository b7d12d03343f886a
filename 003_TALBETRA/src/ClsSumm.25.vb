' Builds one summary row in JISY08A公 for the year gﾈﾝﾄﾞ and the code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, stored under
' HCD 999, from the column sums of JISY08A rows whose HCD lies between 1 and 299 and whose 報告マスタ
' entry has J_ADD = 1. J07032公集1 runs one grouped select and reads each sum into a Decimal. It
' then derives balance columns, section subtotals and a closing ratio in VB and writes them with a
' single insert, whose column list and value list must stay in the same order. It reads the shared
' fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv and sets gchkkey, so those must hold their
' values before the call. Every SQL statement is built as concatenated text and handed to db.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text.RegularExpressions

Partial Public Class ClsSumm


    ''' <summary>
    ''' Returns True only after the select and the delete have run, plus the insert when sums exist.
    ''' Every exception is rethrown, so a call that returns at all returns True and a caller never
    ''' sees False from it.
    ''' </summary>
    Public Function J07032公集1() As Boolean
        ' Declared outside the Try so that Finally can dispose whatever reader was obtained.
        Dim rd As Odbc.OdbcDataReader = Nothing
        Dim RtnFlg As Boolean = False
        ' gchkkey is the four-digit year of gﾈﾝﾄﾞ, six zeros, then three zero-padded codes. For
        ' example, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 7, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 45 and gdiv = 3 append "07", "045" and "03",
        ' giving 17 characters in all. A code wider than its pad width makes the key longer.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & _
                  gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        Dim sqlsel As String
        Dim sqlins As String
        Dim sqldel As String

        '======================================================================
        sqldel = "delete from JISY08A公"
        ' The old row is removed after the sums have been read, just before the insert, so a rerun
        ' never leaves two rows. If the select finds nothing, the row is still deleted; if reading
        ' the sums throws, it stays.
        sqldel += " where nendo = '" & gﾈﾝﾄﾞ & "'" _
                  & " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                  & " and hcd = " & 999 & ";"
        '======================================================================

        '=======================================================================================================
        sqlsel = "select "
        ' NENDO and TCD are both fixed by the where clause, so grouping by them gives at most one
        ' row. When no JISY08A row qualifies, a grouped query returns no row at all rather than a
        ' row of nulls, and the HasRows test below relies on that.
        sqlsel += " NENDO as tb1_NENDO "
        sqlsel += ",TCD   as tb1_TCD "

        ' Only stored input columns are summed. J0013, J0033, the subtotal columns and the ratio
        ' in the insert are computed afterwards from these sums, not read.
        sqlsel += ",sum(J0011) as tb1_J0011"
        sqlsel += ",sum(J0012) as tb1_J0012"
        sqlsel += ",sum(J0015) as tb1_J0015"
        sqlsel += ",sum(J0016) as tb1_J0016"
        sqlsel += ",sum(J0017) as tb1_J0017"
        sqlsel += ",sum(J0018) as tb1_J0018"
        sqlsel += ",sum(J0019) as tb1_J0019"
        sqlsel += ",sum(J0021) as tb1_J0021"
        sqlsel += ",sum(J0022) as tb1_J0022"
        sqlsel += ",sum(J0023) as tb1_J0023"
        sqlsel += ",sum(J0025) as tb1_J0025"
        sqlsel += ",sum(J0026) as tb1_J0026"
        sqlsel += ",sum(J0027) as tb1_J0027"
        sqlsel += ",sum(J0028) as tb1_J0028"
        sqlsel += ",sum(J0029) as tb1_J0029"
        sqlsel += ",sum(J0031) as tb1_J0031"
        sqlsel += ",sum(J0032) as tb1_J0032"
        sqlsel += ",sum(J0035) as tb1_J0035"
        sqlsel += ",sum(J0036) as tb1_J0036"
        sqlsel += ",sum(J0037) as tb1_J0037"
        sqlsel += ",sum(J0038) as tb1_J0038"
        sqlsel += ",sum(J0039) as tb1_J0039"
        sqlsel += ",sum(J0041) as tb1_J0041"
        sqlsel += ",sum(J0042) as tb1_J0042"
        sqlsel += ",sum(J0043) as tb1_J0043"
        sqlsel += ",sum(J0045) as tb1_J0045"
        sqlsel += ",sum(J0046) as tb1_J0046"
        sqlsel += ",sum(J0047) as tb1_J0047"
        sqlsel += ",sum(J0048) as tb1_J0048"
        sqlsel += ",sum(J0049) as tb1_J0049"
        sqlsel += ",sum(J0051) as tb1_J0051"
        sqlsel += ",sum(J0052) as tb1_J0052"
        sqlsel += ",sum(J0055) as tb1_J0055"
        sqlsel += ",sum(J0056) as tb1_J0056"
        sqlsel += ",sum(J0057) as tb1_J0057"
        sqlsel += ",sum(J0058) as tb1_J0058"
        sqlsel += ",sum(J0059) as tb1_J0059"
        sqlsel += ",sum(J0071) as tb1_J0071"
        sqlsel += ",sum(J0072) as tb1_J0072"
        sqlsel += ",sum(J0075) as tb1_J0075"
        sqlsel += ",sum(J0076) as tb1_J0076"
        sqlsel += ",sum(J0078) as tb1_J0078"
        sqlsel += ",sum(J0079) as tb1_J0079"
        sqlsel += ",sum(J0081) as tb1_J0081"
        sqlsel += ",sum(J0082) as tb1_J0082"
        sqlsel += ",sum(J0083) as tb1_J0083"
        sqlsel += ",sum(J0085) as tb1_J0085"
        sqlsel += ",sum(J0086) as tb1_J0086"
        sqlsel += ",sum(J0088) as tb1_J0088"
        sqlsel += ",sum(J0089) as tb1_J0089"
        sqlsel += ",sum(J0098) as tb1_J0098"
        sqlsel += ",sum(J0099) as tb1_J0099"
        ' J0098 and J0099 come before J0091 here. The order has no effect because each sum is
        ' later fetched by its tb1_ alias, not by position.
        sqlsel += ",sum(J0091) as tb1_J0091"
        sqlsel += ",sum(J0092) as tb1_J0092"
        sqlsel += ",sum(J0095) as tb1_J0095"
        sqlsel += ",sum(J0096) as tb1_J0096"
        sqlsel += ",sum(J0101) as tb1_J0101"
        sqlsel += ",sum(J0102) as tb1_J0102"
        sqlsel += ",sum(J0103) as tb1_J0103"
        sqlsel += ",sum(J0105) as tb1_J0105"
        sqlsel += ",sum(J0106) as tb1_J0106"
        sqlsel += ",sum(J0108) as tb1_J0108"
        sqlsel += ",sum(J0109) as tb1_J0109"
        sqlsel += ",sum(J0111) as tb1_J0111"
        sqlsel += ",sum(J0112) as tb1_J0112"
        sqlsel += ",sum(J0115) as tb1_J0115"
        sqlsel += ",sum(J0116) as tb1_J0116"
        sqlsel += ",sum(J0118) as tb1_J0118"
        sqlsel += ",sum(J0119) as tb1_J0119"
        sqlsel += ",sum(J0131) as tb1_J0131"
        sqlsel += ",sum(J0132) as tb1_J0132"
        sqlsel += ",sum(J0135) as tb1_J0135"
        sqlsel += ",sum(J0136) as tb1_J0136"
        sqlsel += ",sum(J0137) as tb1_J0137"
        sqlsel += ",sum(J0138) as tb1_J0138"
        sqlsel += ",sum(J0139) as tb1_J0139"
        sqlsel += ",sum(J0141) as tb1_J0141"
        sqlsel += ",sum(J0142) as tb1_J0142"
        sqlsel += ",sum(J0145) as tb1_J0145"
        sqlsel += ",sum(J0146) as tb1_J0146"
        sqlsel += ",sum(J0147) as tb1_J0147"
        sqlsel += ",sum(J0148) as tb1_J0148"
        sqlsel += ",sum(J0149) as tb1_J0149"
        sqlsel += ",sum(J0161) as tb1_J0161"
        sqlsel += ",sum(J0162) as tb1_J0162"
        sqlsel += ",sum(J0165) as tb1_J0165"
        sqlsel += ",sum(J0166) as tb1_J0166"
        sqlsel += ",sum(J0167) as tb1_J0167"
        sqlsel += ",sum(J0168) as tb1_J0168"
        sqlsel += ",sum(J0169) as tb1_J0169"
        sqlsel += ",sum(J0171) as tb1_J0171"
        sqlsel += ",sum(J0172) as tb1_J0172"
        sqlsel += ",sum(J0175) as tb1_J0175"
        sqlsel += ",sum(J0176) as tb1_J0176"
        sqlsel += ",sum(J0177) as tb1_J0177"
        sqlsel += ",sum(J0178) as tb1_J0178"
        sqlsel += ",sum(J0179) as tb1_J0179"

        ' The summary row lives in JISY08A公 while the sums come from JISY08A, so the HCD 999 row
        ' never feeds its own totals.
        sqlsel += " from JISY08A as tb1"
        ' NENDO is compared with the default string form of gﾈﾝﾄﾞ, as in the delete and the 基礎率
        ' lookup. HCD between 001 and 299 is a numeric range, so the leading zeros change nothing.
        ' The correlated lookup keeps only HCDs whose 報告マスタ row for the same TCD has J_ADD = 1. An
        ' HCD with no master row drops out, because comparing NULL with 1 is not true.
        sqlsel += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  tb1.HCD between 001 and 299 " _
                & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        ' ritu holds the 率 found in 基礎率 for this year and 区分コード 09, and it is written to J0001 of
        ' the new row.
        Dim ritu As Decimal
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

        ' The t-prefixed values are cross-section subtotals. tJ0012, tJ0014, tJ0016 and tJ0018 add
        ' the columns ending in 8, and tJ0013, tJ0015, tJ0017 and tJ0019 add those ending in 9.
        ' tJ0020 and tJ0021 are the two grand totals.
        Dim tJ0012 As Decimal
        Dim tJ0013 As Decimal
        Dim tJ0014 As Decimal
        Dim tJ0015 As Decimal
        Dim tJ0016 As Decimal
        Dim tJ0017 As Decimal
        Dim tJ0018 As Decimal
        Dim tJ0019 As Decimal
        Dim tJ0020 As Decimal
        Dim tJ0021 As Decimal
        '----------------------------------------------------------------------
        Try
            '----------------------------------------------------------------------
            rd = db.ExecuteSql2(sqlsel)
            '----------------------------------------------------------------------
            If rd.HasRows Then
                rd.Read()
                ' The lookup runs only when sums exist. Refer2 receives the table, the field and a
                ' filter string, and the result passes through cm.Round with the same 8 and 0
                ' arguments later used for the ratio in J0193.
                ritu = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' Each sum arrives as an Object and is converted implicitly to Decimal. SUM yields
                ' NULL when every value in the group is NULL, and DBNull cannot be converted to
                ' Decimal, so such a sum ends the method in the Catch before any delete or insert
                ' runs.
                J0011 = (rd.Item("tb1_J0011"))
                J0012 = (rd.Item("tb1_J0012"))
                J0015 = (rd.Item("tb1_J0015"))
                J0016 = (rd.Item("tb1_J0016"))
                J0017 = (rd.Item("tb1_J0017"))
                J0018 = (rd.Item("tb1_J0018"))
                J0019 = (rd.Item("tb1_J0019"))
                J0021 = (rd.Item("tb1_J0021"))
                J0022 = (rd.Item("tb1_J0022"))
                J0023 = (rd.Item("tb1_J0023"))
                J0025 = (rd.Item("tb1_J0025"))
                J0026 = (rd.Item("tb1_J0026"))
                J0027 = (rd.Item("tb1_J0027"))
                J0028 = (rd.Item("tb1_J0028"))
                J0029 = (rd.Item("tb1_J0029"))
                J0031 = (rd.Item("tb1_J0031"))
                J0032 = (rd.Item("tb1_J0032"))
                J0035 = (rd.Item("tb1_J0035"))
                J0036 = (rd.Item("tb1_J0036"))
                J0037 = (rd.Item("tb1_J0037"))
                J0038 = (rd.Item("tb1_J0038"))
                J0039 = (rd.Item("tb1_J0039"))
                J0041 = (rd.Item("tb1_J0041"))
                J0042 = (rd.Item("tb1_J0042"))
                J0043 = (rd.Item("tb1_J0043"))
                J0045 = (rd.Item("tb1_J0045"))
                J0046 = (rd.Item("tb1_J0046"))
                J0047 = (rd.Item("tb1_J0047"))
                J0048 = (rd.Item("tb1_J0048"))
                J0049 = (rd.Item("tb1_J0049"))
                J0051 = (rd.Item("tb1_J0051"))
                J0052 = (rd.Item("tb1_J0052"))
                J0055 = (rd.Item("tb1_J0055"))
                J0056 = (rd.Item("tb1_J0056"))
                J0057 = (rd.Item("tb1_J0057"))
                J0058 = (rd.Item("tb1_J0058"))
                J0059 = (rd.Item("tb1_J0059"))
                J0071 = (rd.Item("tb1_J0071"))
                J0072 = (rd.Item("tb1_J0072"))
                J0075 = (rd.Item("tb1_J0075"))
                J0076 = (rd.Item("tb1_J0076"))
                J0078 = (rd.Item("tb1_J0078"))
                J0079 = (rd.Item("tb1_J0079"))
                J0081 = (rd.Item("tb1_J0081"))
                J0082 = (rd.Item("tb1_J0082"))
                J0083 = (rd.Item("tb1_J0083"))
                J0085 = (rd.Item("tb1_J0085"))
                J0086 = (rd.Item("tb1_J0086"))
                J0088 = (rd.Item("tb1_J0088"))
                J0089 = (rd.Item("tb1_J0089"))
                J0091 = (rd.Item("tb1_J0091"))
                J0092 = (rd.Item("tb1_J0092"))
                J0095 = (rd.Item("tb1_J0095"))
                J0096 = (rd.Item("tb1_J0096"))
                J0098 = (rd.Item("tb1_J0098"))
                J0099 = (rd.Item("tb1_J0099"))
                J0101 = (rd.Item("tb1_J0101"))
                J0102 = (rd.Item("tb1_J0102"))
                J0103 = (rd.Item("tb1_J0103"))
                J0105 = (rd.Item("tb1_J0105"))
                J0106 = (rd.Item("tb1_J0106"))
                J0108 = (rd.Item("tb1_J0108"))
                J0109 = (rd.Item("tb1_J0109"))
                J0111 = (rd.Item("tb1_J0111"))
                J0112 = (rd.Item("tb1_J0112"))
                J0115 = (rd.Item("tb1_J0115"))
                J0116 = (rd.Item("tb1_J0116"))
                J0118 = (rd.Item("tb1_J0118"))
                J0119 = (rd.Item("tb1_J0119"))
                J0131 = (rd.Item("tb1_J0131"))
                J0132 = (rd.Item("tb1_J0132"))
                J0135 = (rd.Item("tb1_J0135"))
                J0136 = (rd.Item("tb1_J0136"))
                J0137 = (rd.Item("tb1_J0137"))
                J0138 = (rd.Item("tb1_J0138"))
                J0139 = (rd.Item("tb1_J0139"))
                J0141 = (rd.Item("tb1_J0141"))
                J0142 = (rd.Item("tb1_J0142"))
                J0145 = (rd.Item("tb1_J0145"))
                J0146 = (rd.Item("tb1_J0146"))
                J0147 = (rd.Item("tb1_J0147"))
                J0148 = (rd.Item("tb1_J0148"))
                J0149 = (rd.Item("tb1_J0149"))
                J0161 = (rd.Item("tb1_J0161"))
                J0162 = (rd.Item("tb1_J0162"))
                J0165 = (rd.Item("tb1_J0165"))
                J0166 = (rd.Item("tb1_J0166"))
                J0167 = (rd.Item("tb1_J0167"))
                J0168 = (rd.Item("tb1_J0168"))
                J0169 = (rd.Item("tb1_J0169"))
                J0171 = (rd.Item("tb1_J0171"))
                J0172 = (rd.Item("tb1_J0172"))
                J0175 = (rd.Item("tb1_J0175"))
                J0176 = (rd.Item("tb1_J0176"))
                J0177 = (rd.Item("tb1_J0177"))
                J0178 = (rd.Item("tb1_J0178"))
                J0179 = (rd.Item("tb1_J0179"))

                ' For example, with J0018, J0028, J0038, J0048 and J0058 equal to 1, 2, 3, 4 and
                ' 5, tJ0012 is 15. tJ0012 and tJ0013 are written to J0061 and J0062.
                tJ0012 = J0018 + J0028 + J0038 + J0048 + J0058
                tJ0013 = J0019 + J0029 + J0039 + J0049 + J0059
                tJ0014 = J0078 + J0088 + J0098 + J0108 + J0118
                tJ0015 = J0079 + J0089 + J0099 + J0109 + J0119
                ' The 131–149 and 161–179 ranges contribute only two columns each to their
                ' subtotals, against five for the earlier ranges.
                tJ0016 = J0138 + J0148
                tJ0017 = J0139 + J0149
                tJ0018 = J0168 + J0178
                tJ0019 = J0169 + J0179
                ' tJ0020 and tJ0021 go to J0191 and J0192, and tJ0021 divided by tJ0020 becomes
                ' J0193.
                tJ0020 = tJ0012 + tJ0014 + tJ0016 + tJ0018
                tJ0021 = tJ0013 + tJ0015 + tJ0017 + tJ0019

                ' The column list below and the values list after it pair up purely by position.
                ' Adding, removing or moving a column needs the matching value at the same place,
                ' or values land in the wrong columns or the counts differ.
                sqlins = "insert into JISY08A公("
                sqlins += "  NENDO"
                sqlins += " ,TUKI"
                sqlins += " ,TCD"
                sqlins += " ,HCD"
                sqlins += " ,DIV"
                sqlins += " ,CHKKEY"

                ' J0001 is the first data column and receives ritu, not a sum.
                sqlins += " ,J0001"

                sqlins += " ,J0011"
                sqlins += " ,J0012"
                sqlins += " ,J0013"
                sqlins += " ,J0015"
                sqlins += " ,J0016"
                sqlins += " ,J0017"
                sqlins += " ,J0018"
                sqlins += " ,J0019"
                sqlins += " ,J0021"
                sqlins += " ,J0022"
                sqlins += " ,J0023"
                sqlins += " ,J0025"
                sqlins += " ,J0026"
                sqlins += " ,J0027"
                sqlins += " ,J0028"
                sqlins += " ,J0029"
                sqlins += " ,J0031"
                sqlins += " ,J0032"
                sqlins += " ,J0033"
                sqlins += " ,J0035"
                sqlins += " ,J0036"
                sqlins += " ,J0037"
                sqlins += " ,J0038"
                sqlins += " ,J0039"
                sqlins += " ,J0041"
                sqlins += " ,J0042"
                sqlins += " ,J0043"
                sqlins += " ,J0045"
                sqlins += " ,J0046"
                sqlins += " ,J0047"
                sqlins += " ,J0048"
                sqlins += " ,J0049"
                sqlins += " ,J0051"
                sqlins += " ,J0052"
                sqlins += " ,J0053"
                sqlins += " ,J0055"
                sqlins += " ,J0056"
                sqlins += " ,J0057"
                sqlins += " ,J0058"
                sqlins += " ,J0059"
                sqlins += " ,J0061"
                sqlins += " ,J0062"
                sqlins += " ,J0063"
                sqlins += " ,J0071"
                sqlins += " ,J0072"
                sqlins += " ,J0073"
                sqlins += " ,J0075"
                sqlins += " ,J0076"
                sqlins += " ,J0078"
                sqlins += " ,J0079"
                sqlins += " ,J0081"
                sqlins += " ,J0082"
                sqlins += " ,J0083"
                sqlins += " ,J0085"
                sqlins += " ,J0086"
                sqlins += " ,J0088"
                sqlins += " ,J0089"
                sqlins += " ,J0091"
                sqlins += " ,J0092"
                sqlins += " ,J0093"
                sqlins += " ,J0095"
                sqlins += " ,J0096"
                sqlins += " ,J0098"
                sqlins += " ,J0099"
                sqlins += " ,J0101"
                sqlins += " ,J0102"
                sqlins += " ,J0103"
                sqlins += " ,J0105"
                sqlins += " ,J0106"
                sqlins += " ,J0108"
                sqlins += " ,J0109"
                sqlins += " ,J0111"
                sqlins += " ,J0112"
                sqlins += " ,J0113"
                sqlins += " ,J0115"
                sqlins += " ,J0116"
                sqlins += " ,J0118"
                sqlins += " ,J0119"
                sqlins += " ,J0121"
                sqlins += " ,J0122"
                sqlins += " ,J0123"
                sqlins += " ,J0131"
                sqlins += " ,J0132"
                sqlins += " ,J0133"
                sqlins += " ,J0135"
                sqlins += " ,J0136"
                sqlins += " ,J0137"
                sqlins += " ,J0138"
                sqlins += " ,J0139"
                sqlins += " ,J0141"
                sqlins += " ,J0142"
                sqlins += " ,J0143"
                sqlins += " ,J0145"
                sqlins += " ,J0146"
                sqlins += " ,J0147"
                sqlins += " ,J0148"
                sqlins += " ,J0149"
                sqlins += " ,J0151"
                sqlins += " ,J0152"
                sqlins += " ,J0161"
                sqlins += " ,J0162"
                sqlins += " ,J0163"
                sqlins += " ,J0165"
                sqlins += " ,J0166"
                sqlins += " ,J0167"
                sqlins += " ,J0168"
                sqlins += " ,J0169"
                sqlins += " ,J0171"
                sqlins += " ,J0172"
                sqlins += " ,J0173"
                sqlins += " ,J0175"
                sqlins += " ,J0176"
                sqlins += " ,J0177"
                sqlins += " ,J0178"
                sqlins += " ,J0179"
                sqlins += " ,J0181"
                sqlins += " ,J0182"
                sqlins += " ,J0191"
                sqlins += " ,J0192"
                sqlins += " ,J0193"

                ' SEL and CDATE close the column list and take the last two values, 0 and Now.
                sqlins += " ,SEL"

                sqlins += " ,CDATE"

                sqlins += ")"
                sqlins += " values("
                ' NENDO and TCD are copied back from the result row, TUKI is written as null, HCD
                ' is fixed at 999 (the key the delete uses), and CHKKEY carries the gchkkey built
                ' at the top.
                sqlins += " '" & rd.Item("tb1_NENDO") & "'"
                sqlins += ",null"
                sqlins += "," & rd.Item("tb1_TCD")

                sqlins += "," & 999
                sqlins += "," & gdiv
                sqlins += ",'" & gchkkey & "'"
                sqlins += "," & ritu

                sqlins += "," & J0011
                sqlins += "," & J0012
                ' VB evaluates - before &, so the whole difference is computed first and then
                ' appended. With J0011 = 100, J0012 = 30, J0015 = 20 and J0016 = 10, J0013
                ' receives 40. The same pattern fills J0033, J0053, J0073, J0093, J0113, J0133,
                ' J0143, J0163 and J0173.
                sqlins += "," & J0011 - J0012 - J0015 - J0016
                sqlins += "," & J0015
                sqlins += "," & J0016
                sqlins += "," & J0017
                sqlins += "," & J0018
                sqlins += "," & J0019
                sqlins += "," & J0021
                sqlins += "," & J0022
                ' J0023 comes straight from its sum, while J0013 and J0033 around it are derived.
                ' J0043, J0083 and J0103 are likewise taken as summed.
                sqlins += "," & J0023
                sqlins += "," & J0025
                sqlins += "," & J0026
                sqlins += "," & J0027
                sqlins += "," & J0028
                sqlins += "," & J0029
                sqlins += "," & J0031
                sqlins += "," & J0032
                sqlins += "," & J0031 - J0032 - J0035 - J0036
                sqlins += "," & J0035
                sqlins += "," & J0036
                sqlins += "," & J0037
                sqlins += "," & J0038
                sqlins += "," & J0039
                sqlins += "," & J0041
                sqlins += "," & J0042
                sqlins += "," & J0043
                sqlins += "," & J0045
                sqlins += "," & J0046
                sqlins += "," & J0047
                sqlins += "," & J0048
                sqlins += "," & J0049
                sqlins += "," & J0051
                sqlins += "," & J0052
                sqlins += "," & J0051 - J0052 - J0055 - J0056
                sqlins += "," & J0055
                sqlins += "," & J0056
                sqlins += "," & J0057
                sqlins += "," & J0058
                sqlins += "," & J0059
                ' J0061 and J0062 receive tJ0012 and tJ0013.
                sqlins += "," & tJ0012
                sqlins += "," & tJ0013
                ' J0063 also computes its additions before &. For example, J0022 = 5, J0027 = 3,
                ' J0029 = 2, J0042 = 4, J0047 = 1 and J0049 = 0 give 6 + 5 = 11.
                sqlins += "," & (J0022 + J0027 - J0029) + (J0042 + J0047 - J0049)
                sqlins += "," & J0071
                sqlins += "," & J0072
                sqlins += "," & J0071 - J0072 - J0075 - J0076
                sqlins += "," & J0075
                sqlins += "," & J0076
                sqlins += "," & J0078
                sqlins += "," & J0079
                sqlins += "," & J0081
                sqlins += "," & J0082
                sqlins += "," & J0083
                sqlins += "," & J0085
                sqlins += "," & J0086
                sqlins += "," & J0088
                sqlins += "," & J0089
                sqlins += "," & J0091
                sqlins += "," & J0092
                sqlins += "," & J0091 - J0092 - J0095 - J0096
                sqlins += "," & J0095
                sqlins += "," & J0096
                sqlins += "," & J0098
                sqlins += "," & J0099
                sqlins += "," & J0101
                sqlins += "," & J0102
                sqlins += "," & J0103
                sqlins += "," & J0105
                sqlins += "," & J0106
                sqlins += "," & J0108
                sqlins += "," & J0109
                sqlins += "," & J0111
                sqlins += "," & J0112
                sqlins += "," & J0111 - J0112 - J0115 - J0116
                sqlins += "," & J0115
                sqlins += "," & J0116
                sqlins += "," & J0118
                sqlins += "," & J0119
                ' J0121 and J0122 receive tJ0014 and tJ0015.
                sqlins += "," & tJ0014
                sqlins += "," & tJ0015
                ' J0123 uses only the columns ending in 2 and 9 of the 81 and 101 blocks. For
                ' example, J0082 = 10, J0089 = 4, J0102 = 7 and J0109 = 3 give 6 + 4 = 10.
                sqlins += "," & (J0082 - J0089) + (J0102 - J0109)
                sqlins += "," & J0131
                sqlins += "," & J0132
                sqlins += "," & J0131 - J0132 - J0135 - J0136
                sqlins += "," & J0135
                sqlins += "," & J0136
                sqlins += "," & J0137
                sqlins += "," & J0138
                sqlins += "," & J0139
                sqlins += "," & J0141
                sqlins += "," & J0142
                sqlins += "," & J0141 - J0142 - J0145 - J0146
                sqlins += "," & J0145
                sqlins += "," & J0146
                sqlins += "," & J0147
                sqlins += "," & J0148
                sqlins += "," & J0149
                ' J0151 and J0152 take tJ0016 and tJ0017. This range has no third combined column
                ' like J0063 or J0123.
                sqlins += "," & tJ0016
                sqlins += "," & tJ0017
                sqlins += "," & J0161
                sqlins += "," & J0162
                sqlins += "," & J0161 - J0162 - J0165 - J0166
                sqlins += "," & J0165
                sqlins += "," & J0166
                sqlins += "," & J0167
                sqlins += "," & J0168
                sqlins += "," & J0169
                sqlins += "," & J0171
                sqlins += "," & J0172
                sqlins += "," & J0171 - J0172 - J0175 - J0176
                sqlins += "," & J0175
                sqlins += "," & J0176
                sqlins += "," & J0177
                sqlins += "," & J0178
                sqlins += "," & J0179
                ' J0181 and J0182 take tJ0018 and tJ0019, followed by the grand totals in J0191
                ' and J0192.
                sqlins += "," & tJ0018
                sqlins += "," & tJ0019
                sqlins += "," & tJ0020
                sqlins += "," & tJ0021
                ' The zero test is needed because Decimal division by zero throws. With tJ0020 =
                ' 200 and tJ0021 = 50, the value 0.25 goes through cm.Round with 8 and 0. With
                ' tJ0020 = 0, J0193 gets 0 whatever tJ0021 is.
                sqlins += "," & If(tJ0020 = 0, 0, cm.Round(tJ0021 / tJ0020, 8, 0))
                ' SEL is set to 0 for the new row, and CDATE receives the text of Now inside
                ' single quotes.
                sqlins += "," & 0
                sqlins += ",'" & Now & "'"

                sqlins += ");"

                ' The delete keys on gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and 999, while the insert takes NENDO
                ' and TCD from the result row. The two agree because the select filtered on those
                ' same values.
                db.ExecuteSql(sqldel)
                db.ExecuteSql(sqlins)

            Else
                ' Here no replacement row is written, yet RtnFlg still becomes True, so an empty
                ' source counts as success.
                db.ExecuteSql(sqldel)
            End If
            '===================================================================================
            RtnFlg = True
            '===================================================================================

        Catch ex As Exception
            ' The caught exception is kept as InnerException, and its message gains the method
            ' name as a prefix.
            Throw New Exception("J07032公集1 " & ex.Message, ex)
        Finally
            ' rd is still Nothing if db.ExecuteSql2 threw or returned Nothing, and the check keeps
            ' Finally from raising a second exception that would hide the first.
            If rd IsNot Nothing Then rd.Dispose()
        End Try
        Return RtnFlg
    End Function
End Class
