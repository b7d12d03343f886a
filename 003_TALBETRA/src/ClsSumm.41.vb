' Totals the JISY0834 rows for one year and one local-government code into a single summary row in
' JISY0834公, written with report number 999. An aggregate select sums each J column over reports 1
' to 299 whose 報告マスタ entry has J_ADD = 1. The code then derives remainder columns, per-section
' subtotals, a grand total and a ratio, deletes any earlier 999 row for that year and code, and
' inserts the new one. The year, code, report number and process division come from the shared
' globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, and gchkkey is set as a side effect. All
' SQL runs through the shared db object, and the function either returns True or throws.
Imports System.Data.Odbc      '★データベースを使用する時に必要
Imports System.Data.Common
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsComN
Imports TALBETRA.ClsComDB
Imports System.Math

Partial Public Class ClsSumm
    '※停止させる時は、先頭に（'）を付けてください

    Function J07046公集1() As Boolean
        ' The reader is declared outside Try so the Finally block can dispose it on both the
        ' success and the error path. It stays Nothing if the select fails first.
        Dim DtRd As OdbcDataReader = Nothing
        ' SumQ holds the aggregate select. SqlIns first holds the delete and is later overwritten
        ' with the insert, so the Else branch depends on it not having been reassigned.
        Dim SumQ As String
        Dim SqlIns As String
        ' One local for each summed column. They start at 0 but are only read inside the HasRows
        ' branch, after every one has been assigned from the reader.
        Dim u_J0011 As Decimal = 0
        Dim u_J0012 As Decimal = 0
        Dim u_J0015 As Decimal = 0
        Dim u_J0016 As Decimal = 0
        Dim u_J0017 As Decimal = 0
        Dim u_J0018 As Decimal = 0
        Dim u_J0019 As Decimal = 0
        Dim u_J0021 As Decimal = 0
        Dim u_J0022 As Decimal = 0
        Dim u_J0023 As Decimal = 0
        Dim u_J0025 As Decimal = 0
        Dim u_J0026 As Decimal = 0
        Dim u_J0027 As Decimal = 0
        Dim u_J0028 As Decimal = 0
        Dim u_J0029 As Decimal = 0
        Dim u_J0031 As Decimal = 0
        Dim u_J0032 As Decimal = 0
        Dim u_J0035 As Decimal = 0
        Dim u_J0036 As Decimal = 0
        Dim u_J0037 As Decimal = 0
        Dim u_J0038 As Decimal = 0
        Dim u_J0039 As Decimal = 0
        Dim u_J0041 As Decimal = 0
        Dim u_J0042 As Decimal = 0
        Dim u_J0043 As Decimal = 0
        Dim u_J0045 As Decimal = 0
        Dim u_J0046 As Decimal = 0
        Dim u_J0047 As Decimal = 0
        Dim u_J0048 As Decimal = 0
        Dim u_J0049 As Decimal = 0
        Dim u_J0051 As Decimal = 0
        Dim u_J0052 As Decimal = 0
        Dim u_J0055 As Decimal = 0
        Dim u_J0056 As Decimal = 0
        Dim u_J0057 As Decimal = 0
        Dim u_J0058 As Decimal = 0
        Dim u_J0059 As Decimal = 0
        Dim u_J0071 As Decimal = 0
        Dim u_J0072 As Decimal = 0
        Dim u_J0075 As Decimal = 0
        Dim u_J0076 As Decimal = 0
        Dim u_J0078 As Decimal = 0
        Dim u_J0079 As Decimal = 0
        Dim u_J0081 As Decimal = 0
        Dim u_J0082 As Decimal = 0
        Dim u_J0083 As Decimal = 0
        Dim u_J0085 As Decimal = 0
        Dim u_J0086 As Decimal = 0
        Dim u_J0088 As Decimal = 0
        Dim u_J0089 As Decimal = 0
        Dim u_J0091 As Decimal = 0
        Dim u_J0092 As Decimal = 0
        Dim u_J0095 As Decimal = 0
        Dim u_J0096 As Decimal = 0
        Dim u_J0098 As Decimal = 0
        Dim u_J0099 As Decimal = 0
        Dim u_J0101 As Decimal = 0
        Dim u_J0102 As Decimal = 0
        Dim u_J0103 As Decimal = 0
        Dim u_J0105 As Decimal = 0
        Dim u_J0106 As Decimal = 0
        Dim u_J0108 As Decimal = 0
        Dim u_J0109 As Decimal = 0
        Dim u_J0111 As Decimal = 0
        Dim u_J0112 As Decimal = 0
        Dim u_J0115 As Decimal = 0
        Dim u_J0116 As Decimal = 0
        Dim u_J0118 As Decimal = 0
        Dim u_J0119 As Decimal = 0
        Dim u_J0131 As Decimal = 0
        Dim u_J0132 As Decimal = 0
        Dim u_J0135 As Decimal = 0
        Dim u_J0136 As Decimal = 0
        Dim u_J0137 As Decimal = 0
        Dim u_J0138 As Decimal = 0
        Dim u_J0139 As Decimal = 0
        Dim u_J0141 As Decimal = 0
        Dim u_J0142 As Decimal = 0
        Dim u_J0145 As Decimal = 0
        Dim u_J0146 As Decimal = 0
        Dim u_J0147 As Decimal = 0
        Dim u_J0148 As Decimal = 0
        Dim u_J0149 As Decimal = 0
        Dim u_J0161 As Decimal = 0
        Dim u_J0162 As Decimal = 0
        Dim u_J0165 As Decimal = 0
        Dim u_J0166 As Decimal = 0
        Dim u_J0167 As Decimal = 0
        Dim u_J0168 As Decimal = 0
        Dim u_J0169 As Decimal = 0
        Dim u_J0171 As Decimal = 0
        Dim u_J0172 As Decimal = 0
        Dim u_J0175 As Decimal = 0
        Dim u_J0176 As Decimal = 0
        Dim u_J0177 As Decimal = 0
        Dim u_J0178 As Decimal = 0
        Dim u_J0179 As Decimal = 0

        'チェックキー=提出年度%(YYYY)+地方公共団体コード(6)+表番号(2)+報告書番号(3)+処理区分(2)
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '削除SQL
        '---分冊追加---------------------------------------------------------------
        SqlIns = "delete from JISY0834公"
        ' The delete runs after the sums have been read, just before the insert, so rerunning the
        ' summary replaces the earlier total instead of adding a second one. Year and TCD are
        ' taken from the same globals that build gchkkey; HCD is the 999 the insert writes.
        SqlIns = SqlIns & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"
        '--------------------------------------------------------------------------

        SumQ = "select "
        ' NENDO and TCD are selected without aggregation because they are the group-by keys. Their
        ' values are copied into the insert's first columns.
        SumQ = SumQ & " NENDO as tb1_NENDO "
        SumQ = SumQ & ",TCD   as tb1_TCD "
        ' Each sum is aliased with a tb1_ prefix, and the reader looks it up by that exact alias.
        ' Adding a column means changing five places together: the alias here, a local, a read, an
        ' insert column and a value at the same position.
        SumQ = SumQ & ",sum(J0011) as tb1_J0011"
        SumQ = SumQ & ",sum(J0012) as tb1_J0012"
        SumQ = SumQ & ",sum(J0015) as tb1_J0015"
        SumQ = SumQ & ",sum(J0016) as tb1_J0016"
        SumQ = SumQ & ",sum(J0017) as tb1_J0017"
        SumQ = SumQ & ",sum(J0018) as tb1_J0018"
        SumQ = SumQ & ",sum(J0019) as tb1_J0019"
        SumQ = SumQ & ",sum(J0021) as tb1_J0021"
        SumQ = SumQ & ",sum(J0022) as tb1_J0022"
        SumQ = SumQ & ",sum(J0023) as tb1_J0023"
        SumQ = SumQ & ",sum(J0025) as tb1_J0025"
        SumQ = SumQ & ",sum(J0026) as tb1_J0026"
        SumQ = SumQ & ",sum(J0027) as tb1_J0027"
        SumQ = SumQ & ",sum(J0028) as tb1_J0028"
        SumQ = SumQ & ",sum(J0029) as tb1_J0029"
        SumQ = SumQ & ",sum(J0031) as tb1_J0031"
        SumQ = SumQ & ",sum(J0032) as tb1_J0032"
        SumQ = SumQ & ",sum(J0035) as tb1_J0035"
        SumQ = SumQ & ",sum(J0036) as tb1_J0036"
        SumQ = SumQ & ",sum(J0037) as tb1_J0037"
        SumQ = SumQ & ",sum(J0038) as tb1_J0038"
        SumQ = SumQ & ",sum(J0039) as tb1_J0039"
        SumQ = SumQ & ",sum(J0041) as tb1_J0041"
        SumQ = SumQ & ",sum(J0042) as tb1_J0042"
        SumQ = SumQ & ",sum(J0043) as tb1_J0043"
        SumQ = SumQ & ",sum(J0045) as tb1_J0045"
        SumQ = SumQ & ",sum(J0046) as tb1_J0046"
        SumQ = SumQ & ",sum(J0047) as tb1_J0047"
        SumQ = SumQ & ",sum(J0048) as tb1_J0048"
        SumQ = SumQ & ",sum(J0049) as tb1_J0049"
        SumQ = SumQ & ",sum(J0051) as tb1_J0051"
        SumQ = SumQ & ",sum(J0052) as tb1_J0052"
        SumQ = SumQ & ",sum(J0055) as tb1_J0055"
        SumQ = SumQ & ",sum(J0056) as tb1_J0056"
        SumQ = SumQ & ",sum(J0057) as tb1_J0057"
        SumQ = SumQ & ",sum(J0058) as tb1_J0058"
        SumQ = SumQ & ",sum(J0059) as tb1_J0059"
        SumQ = SumQ & ",sum(J0071) as tb1_J0071"
        SumQ = SumQ & ",sum(J0072) as tb1_J0072"
        SumQ = SumQ & ",sum(J0075) as tb1_J0075"
        SumQ = SumQ & ",sum(J0076) as tb1_J0076"
        SumQ = SumQ & ",sum(J0078) as tb1_J0078"
        SumQ = SumQ & ",sum(J0079) as tb1_J0079"
        SumQ = SumQ & ",sum(J0081) as tb1_J0081"
        SumQ = SumQ & ",sum(J0082) as tb1_J0082"
        SumQ = SumQ & ",sum(J0083) as tb1_J0083"
        SumQ = SumQ & ",sum(J0085) as tb1_J0085"
        SumQ = SumQ & ",sum(J0086) as tb1_J0086"
        SumQ = SumQ & ",sum(J0088) as tb1_J0088"
        SumQ = SumQ & ",sum(J0089) as tb1_J0089"
        SumQ = SumQ & ",sum(J0091) as tb1_J0091"
        SumQ = SumQ & ",sum(J0092) as tb1_J0092"
        SumQ = SumQ & ",sum(J0095) as tb1_J0095"
        SumQ = SumQ & ",sum(J0096) as tb1_J0096"
        SumQ = SumQ & ",sum(J0098) as tb1_J0098"
        SumQ = SumQ & ",sum(J0099) as tb1_J0099"
        SumQ = SumQ & ",sum(J0101) as tb1_J0101"
        SumQ = SumQ & ",sum(J0102) as tb1_J0102"
        SumQ = SumQ & ",sum(J0103) as tb1_J0103"
        SumQ = SumQ & ",sum(J0105) as tb1_J0105"
        SumQ = SumQ & ",sum(J0106) as tb1_J0106"
        SumQ = SumQ & ",sum(J0108) as tb1_J0108"
        SumQ = SumQ & ",sum(J0109) as tb1_J0109"
        SumQ = SumQ & ",sum(J0111) as tb1_J0111"
        SumQ = SumQ & ",sum(J0112) as tb1_J0112"
        SumQ = SumQ & ",sum(J0115) as tb1_J0115"
        SumQ = SumQ & ",sum(J0116) as tb1_J0116"
        SumQ = SumQ & ",sum(J0118) as tb1_J0118"
        SumQ = SumQ & ",sum(J0119) as tb1_J0119"
        SumQ = SumQ & ",sum(J0131) as tb1_J0131"
        SumQ = SumQ & ",sum(J0132) as tb1_J0132"
        SumQ = SumQ & ",sum(J0135) as tb1_J0135"
        SumQ = SumQ & ",sum(J0136) as tb1_J0136"
        SumQ = SumQ & ",sum(J0137) as tb1_J0137"
        SumQ = SumQ & ",sum(J0138) as tb1_J0138"
        SumQ = SumQ & ",sum(J0139) as tb1_J0139"
        SumQ = SumQ & ",sum(J0141) as tb1_J0141"
        SumQ = SumQ & ",sum(J0142) as tb1_J0142"
        SumQ = SumQ & ",sum(J0145) as tb1_J0145"
        SumQ = SumQ & ",sum(J0146) as tb1_J0146"
        SumQ = SumQ & ",sum(J0147) as tb1_J0147"
        SumQ = SumQ & ",sum(J0148) as tb1_J0148"
        SumQ = SumQ & ",sum(J0149) as tb1_J0149"
        SumQ = SumQ & ",sum(J0161) as tb1_J0161"
        SumQ = SumQ & ",sum(J0162) as tb1_J0162"
        SumQ = SumQ & ",sum(J0165) as tb1_J0165"
        SumQ = SumQ & ",sum(J0166) as tb1_J0166"
        SumQ = SumQ & ",sum(J0167) as tb1_J0167"
        SumQ = SumQ & ",sum(J0168) as tb1_J0168"
        SumQ = SumQ & ",sum(J0169) as tb1_J0169"
        SumQ = SumQ & ",sum(J0171) as tb1_J0171"
        SumQ = SumQ & ",sum(J0172) as tb1_J0172"
        SumQ = SumQ & ",sum(J0175) as tb1_J0175"
        SumQ = SumQ & ",sum(J0176) as tb1_J0176"
        SumQ = SumQ & ",sum(J0177) as tb1_J0177"
        SumQ = SumQ & ",sum(J0178) as tb1_J0178"
        SumQ = SumQ & ",sum(J0179) as tb1_J0179"
        ' The alias tb1 is required, because the correlated subquery below refers to tb1.TCD and
        ' tb1.HCD.
        SumQ = SumQ & " from JISY0834 as tb1"
        '---分冊対応--------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------
        SumQ = SumQ & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & "  and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " tb1.HCD between 001 and 299 " & " and "
        ' Only reports whose master row has J_ADD = 1 are summed. A report with no master row
        ' makes the subquery yield NULL, the comparison is not true, and the report is left out.
        ' The range 001 to 299 is numeric, so 1 to 299 inclusive, which keeps the 999 total row
        ' out of its own sum.
        SumQ = SumQ & "  (select J_ADD from 報告マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1"
        ' Both group keys are fixed by the WHERE, so there is at most one group. Because the query
        ' is grouped, no matching rows means no result row at all rather than one row of NULLs,
        ' which is what lets HasRows decide between insert and delete only.
        SumQ = SumQ & " group by nendo, tcd;"
        '------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------

        Try
            ' The returned reader stays open through the delete and insert below, and is only
            ' disposed in Finally.
            DtRd = db.ExecuteSql2(SumQ)

            ' With no qualifying body, nothing is inserted, but the delete below still runs. The
            ' old total is gone and the function still returns True.
            If DtRd.HasRows Then
                ' A single Read is enough, since the grouping yields at most one row.
                DtRd.Read()

                '標準財政規模に対する割合（％）
                Dim hyojun As Decimal = Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", "")
                ' Math.Round on Decimal rounds half to even by default. For example, 0.123456785
                ' becomes 0.12345678.
                hyojun = Round(hyojun, 8)

                ' These reads convert Object to Decimal implicitly. If every value in a column is
                ' NULL, its sum arrives as DBNull, the conversion throws, and the Catch reports
                ' the failure.
                u_J0011 = DtRd("tb1_J0011")
                u_J0012 = DtRd("tb1_J0012")
                u_J0015 = DtRd("tb1_J0015")
                u_J0016 = DtRd("tb1_J0016")
                u_J0017 = DtRd("tb1_J0017")
                u_J0018 = DtRd("tb1_J0018")
                u_J0019 = DtRd("tb1_J0019")
                u_J0021 = DtRd("tb1_J0021")
                u_J0022 = DtRd("tb1_J0022")
                u_J0023 = DtRd("tb1_J0023")
                u_J0025 = DtRd("tb1_J0025")
                u_J0026 = DtRd("tb1_J0026")
                u_J0027 = DtRd("tb1_J0027")
                u_J0028 = DtRd("tb1_J0028")
                u_J0029 = DtRd("tb1_J0029")
                u_J0031 = DtRd("tb1_J0031")
                u_J0032 = DtRd("tb1_J0032")
                u_J0035 = DtRd("tb1_J0035")
                u_J0036 = DtRd("tb1_J0036")
                u_J0037 = DtRd("tb1_J0037")
                u_J0038 = DtRd("tb1_J0038")
                u_J0039 = DtRd("tb1_J0039")
                u_J0041 = DtRd("tb1_J0041")
                u_J0042 = DtRd("tb1_J0042")
                u_J0043 = DtRd("tb1_J0043")
                u_J0045 = DtRd("tb1_J0045")
                u_J0046 = DtRd("tb1_J0046")
                u_J0047 = DtRd("tb1_J0047")
                u_J0048 = DtRd("tb1_J0048")
                u_J0049 = DtRd("tb1_J0049")
                u_J0051 = DtRd("tb1_J0051")
                u_J0052 = DtRd("tb1_J0052")
                u_J0055 = DtRd("tb1_J0055")
                u_J0056 = DtRd("tb1_J0056")
                u_J0057 = DtRd("tb1_J0057")
                u_J0058 = DtRd("tb1_J0058")
                u_J0059 = DtRd("tb1_J0059")
                u_J0071 = DtRd("tb1_J0071")
                u_J0072 = DtRd("tb1_J0072")
                u_J0075 = DtRd("tb1_J0075")
                u_J0076 = DtRd("tb1_J0076")
                u_J0078 = DtRd("tb1_J0078")
                u_J0079 = DtRd("tb1_J0079")
                u_J0081 = DtRd("tb1_J0081")
                u_J0082 = DtRd("tb1_J0082")
                u_J0083 = DtRd("tb1_J0083")
                u_J0085 = DtRd("tb1_J0085")
                u_J0086 = DtRd("tb1_J0086")
                u_J0088 = DtRd("tb1_J0088")
                u_J0089 = DtRd("tb1_J0089")
                u_J0091 = DtRd("tb1_J0091")
                u_J0092 = DtRd("tb1_J0092")
                u_J0095 = DtRd("tb1_J0095")
                u_J0096 = DtRd("tb1_J0096")
                u_J0098 = DtRd("tb1_J0098")
                u_J0099 = DtRd("tb1_J0099")
                u_J0101 = DtRd("tb1_J0101")
                u_J0102 = DtRd("tb1_J0102")
                u_J0103 = DtRd("tb1_J0103")
                u_J0105 = DtRd("tb1_J0105")
                u_J0106 = DtRd("tb1_J0106")
                u_J0108 = DtRd("tb1_J0108")
                u_J0109 = DtRd("tb1_J0109")
                u_J0111 = DtRd("tb1_J0111")
                u_J0112 = DtRd("tb1_J0112")
                u_J0115 = DtRd("tb1_J0115")
                u_J0116 = DtRd("tb1_J0116")
                u_J0118 = DtRd("tb1_J0118")
                u_J0119 = DtRd("tb1_J0119")
                u_J0131 = DtRd("tb1_J0131")
                u_J0132 = DtRd("tb1_J0132")
                u_J0135 = DtRd("tb1_J0135")
                u_J0136 = DtRd("tb1_J0136")
                u_J0137 = DtRd("tb1_J0137")
                u_J0138 = DtRd("tb1_J0138")
                u_J0139 = DtRd("tb1_J0139")
                u_J0141 = DtRd("tb1_J0141")
                u_J0142 = DtRd("tb1_J0142")
                u_J0145 = DtRd("tb1_J0145")
                u_J0146 = DtRd("tb1_J0146")
                u_J0147 = DtRd("tb1_J0147")
                u_J0148 = DtRd("tb1_J0148")
                u_J0149 = DtRd("tb1_J0149")
                u_J0161 = DtRd("tb1_J0161")
                u_J0162 = DtRd("tb1_J0162")
                u_J0165 = DtRd("tb1_J0165")
                u_J0166 = DtRd("tb1_J0166")
                u_J0167 = DtRd("tb1_J0167")
                u_J0168 = DtRd("tb1_J0168")
                u_J0169 = DtRd("tb1_J0169")
                u_J0171 = DtRd("tb1_J0171")
                u_J0172 = DtRd("tb1_J0172")
                u_J0175 = DtRd("tb1_J0175")
                u_J0176 = DtRd("tb1_J0176")
                u_J0177 = DtRd("tb1_J0177")
                u_J0178 = DtRd("tb1_J0178")
                u_J0179 = DtRd("tb1_J0179")

                ' This is the subtotal of the xx8 columns across blocks 10 to 50, and the next
                ' line does the same for xx9. Example: 10+20+30+40+50 gives 150. These values are
                ' written to J0061 and J0062, not to columns named 0020 or 0021.
                Dim J_0020 As Decimal = u_J0018 + u_J0028 + u_J0038 + u_J0048 + u_J0058
                Dim J_0021 As Decimal = u_J0019 + u_J0029 + u_J0039 + u_J0049 + u_J0059
                ' These are the same subtotals for blocks 70 to 110, written to J0121 and J0122.
                Dim J_0070 As Decimal = u_J0078 + u_J0088 + u_J0098 + u_J0108 + u_J0118
                Dim J_0071 As Decimal = u_J0079 + u_J0089 + u_J0099 + u_J0109 + u_J0119
                ' These cover blocks 130 and 140 only, and are written to J0151 and J0152.
                Dim J_0090 As Decimal = u_J0138 + u_J0148
                Dim J_0091 As Decimal = u_J0139 + u_J0149
                ' These cover blocks 160 and 170, and are written to J0181 and J0182.
                Dim J_0170 As Decimal = u_J0168 + u_J0178
                Dim J_0171 As Decimal = u_J0169 + u_J0179

                '合計
                Dim J_0190 As Decimal = J_0020 + J_0070 + J_0090 + J_0170
                ' The grand totals add the four subtotal pairs and go to J0191 and J0192. Example:
                ' subtotals of 150, 200, 50 and 100 give 500.
                Dim J_0191 As Decimal = J_0021 + J_0071 + J_0091 + J_0171

                '削除処理
                db.ExecuteSql(SqlIns)
                'STR_INSERT処理
                SqlIns = "insert into JISY0834公("
                ' The column list and the values list are matched purely by position, and nothing
                ' checks names. Any column added or removed here needs a value at the same index
                ' in the values list below.
                SqlIns = SqlIns & "  NENDO"
                SqlIns = SqlIns & " ,TUKI"
                SqlIns = SqlIns & " ,TCD"
                SqlIns = SqlIns & " ,HCD"
                SqlIns = SqlIns & " ,DIV"
                SqlIns = SqlIns & " ,CHKKEY"
                SqlIns = SqlIns & " ,J0001"
                SqlIns = SqlIns & " ,J0011"
                SqlIns = SqlIns & " ,J0012"
                ' J0013 has no summed source. Its value is computed in the values list, and the
                ' same holds for J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173.
                ' J0023, J0043, J0083 and J0103 are instead copied from the sums.
                SqlIns = SqlIns & " ,J0013"
                SqlIns = SqlIns & " ,J0015"
                SqlIns = SqlIns & " ,J0016"
                SqlIns = SqlIns & " ,J0017"
                SqlIns = SqlIns & " ,J0018"
                SqlIns = SqlIns & " ,J0019"
                SqlIns = SqlIns & " ,J0021"
                SqlIns = SqlIns & " ,J0022"
                SqlIns = SqlIns & " ,J0023"
                SqlIns = SqlIns & " ,J0025"
                SqlIns = SqlIns & " ,J0026"
                SqlIns = SqlIns & " ,J0027"
                SqlIns = SqlIns & " ,J0028"
                SqlIns = SqlIns & " ,J0029"
                SqlIns = SqlIns & " ,J0031"
                SqlIns = SqlIns & " ,J0032"
                SqlIns = SqlIns & " ,J0033"
                SqlIns = SqlIns & " ,J0035"
                SqlIns = SqlIns & " ,J0036"
                SqlIns = SqlIns & " ,J0037"
                SqlIns = SqlIns & " ,J0038"
                SqlIns = SqlIns & " ,J0039"
                SqlIns = SqlIns & " ,J0041"
                SqlIns = SqlIns & " ,J0042"
                SqlIns = SqlIns & " ,J0043"
                SqlIns = SqlIns & " ,J0045"
                SqlIns = SqlIns & " ,J0046"
                SqlIns = SqlIns & " ,J0047"
                SqlIns = SqlIns & " ,J0048"
                SqlIns = SqlIns & " ,J0049"
                SqlIns = SqlIns & " ,J0051"
                SqlIns = SqlIns & " ,J0052"
                SqlIns = SqlIns & " ,J0053"
                SqlIns = SqlIns & " ,J0055"
                SqlIns = SqlIns & " ,J0056"
                SqlIns = SqlIns & " ,J0057"
                SqlIns = SqlIns & " ,J0058"
                SqlIns = SqlIns & " ,J0059"
                ' J0061/J0062, J0121/J0122, J0151/J0152 and J0181/J0182 receive the computed
                ' subtotals rather than summed columns.
                SqlIns = SqlIns & " ,J0061"
                SqlIns = SqlIns & " ,J0062"
                SqlIns = SqlIns & " ,J0071"
                SqlIns = SqlIns & " ,J0072"
                SqlIns = SqlIns & " ,J0073"
                SqlIns = SqlIns & " ,J0075"
                SqlIns = SqlIns & " ,J0076"
                SqlIns = SqlIns & " ,J0078"
                SqlIns = SqlIns & " ,J0079"
                SqlIns = SqlIns & " ,J0081"
                SqlIns = SqlIns & " ,J0082"
                SqlIns = SqlIns & " ,J0083"
                SqlIns = SqlIns & " ,J0085"
                SqlIns = SqlIns & " ,J0086"
                SqlIns = SqlIns & " ,J0088"
                SqlIns = SqlIns & " ,J0089"
                SqlIns = SqlIns & " ,J0091"
                SqlIns = SqlIns & " ,J0092"
                SqlIns = SqlIns & " ,J0093"
                SqlIns = SqlIns & " ,J0095"
                SqlIns = SqlIns & " ,J0096"
                SqlIns = SqlIns & " ,J0098"
                SqlIns = SqlIns & " ,J0099"
                SqlIns = SqlIns & " ,J0101"
                SqlIns = SqlIns & " ,J0102"
                SqlIns = SqlIns & " ,J0103"
                SqlIns = SqlIns & " ,J0105"
                SqlIns = SqlIns & " ,J0106"
                SqlIns = SqlIns & " ,J0108"
                SqlIns = SqlIns & " ,J0109"
                SqlIns = SqlIns & " ,J0111"
                SqlIns = SqlIns & " ,J0112"
                SqlIns = SqlIns & " ,J0113"
                SqlIns = SqlIns & " ,J0115"
                SqlIns = SqlIns & " ,J0116"
                SqlIns = SqlIns & " ,J0118"
                SqlIns = SqlIns & " ,J0119"
                SqlIns = SqlIns & " ,J0121"
                SqlIns = SqlIns & " ,J0122"
                SqlIns = SqlIns & " ,J0131"
                SqlIns = SqlIns & " ,J0132"
                SqlIns = SqlIns & " ,J0133"
                SqlIns = SqlIns & " ,J0135"
                SqlIns = SqlIns & " ,J0136"
                SqlIns = SqlIns & " ,J0137"
                SqlIns = SqlIns & " ,J0138"
                SqlIns = SqlIns & " ,J0139"
                SqlIns = SqlIns & " ,J0141"
                SqlIns = SqlIns & " ,J0142"
                SqlIns = SqlIns & " ,J0143"
                SqlIns = SqlIns & " ,J0145"
                SqlIns = SqlIns & " ,J0146"
                SqlIns = SqlIns & " ,J0147"
                SqlIns = SqlIns & " ,J0148"
                SqlIns = SqlIns & " ,J0149"
                SqlIns = SqlIns & " ,J0151"
                SqlIns = SqlIns & " ,J0152"
                SqlIns = SqlIns & " ,J0161"
                SqlIns = SqlIns & " ,J0162"
                SqlIns = SqlIns & " ,J0163"
                SqlIns = SqlIns & " ,J0165"
                SqlIns = SqlIns & " ,J0166"
                SqlIns = SqlIns & " ,J0167"
                SqlIns = SqlIns & " ,J0168"
                SqlIns = SqlIns & " ,J0169"
                SqlIns = SqlIns & " ,J0171"
                SqlIns = SqlIns & " ,J0172"
                SqlIns = SqlIns & " ,J0173"
                SqlIns = SqlIns & " ,J0175"
                SqlIns = SqlIns & " ,J0176"
                SqlIns = SqlIns & " ,J0177"
                SqlIns = SqlIns & " ,J0178"
                SqlIns = SqlIns & " ,J0179"
                SqlIns = SqlIns & " ,J0181"
                SqlIns = SqlIns & " ,J0182"
                ' J0191 and J0192 take the grand totals, and J0193 takes their ratio.
                SqlIns = SqlIns & " ,J0191"
                SqlIns = SqlIns & " ,J0192"
                SqlIns = SqlIns & " ,J0193"
                ' SEL and CDATE are not taken from the summed data.
                SqlIns = SqlIns & " ,SEL"
                SqlIns = SqlIns & " ,CDATE"
                SqlIns = SqlIns & ")"
                SqlIns = SqlIns & " values("
                '年度
                SqlIns = SqlIns & " '" & DtRd("tb1_NENDO") & "'"
                'NULL
                SqlIns = SqlIns & ",null"
                '地方公共団体コード
                SqlIns = SqlIns & "," & DtRd("tb1_TCD")
                '報告書番号
                SqlIns = SqlIns & "," & 999
                '処理区分
                SqlIns = SqlIns & "," & gdiv
                'チェックキー
                SqlIns = SqlIns & ",'" & gchkkey & "'"
                '標準財政規模に対する割合（％）
                SqlIns = SqlIns & "," & hyojun
                ' The values continue in column order after J0001, which received hyojun.
                SqlIns = SqlIns & "," & u_J0011
                SqlIns = SqlIns & "," & u_J0012
                ' In VB the minus operator binds tighter than &, so the difference is computed as
                ' a Decimal before it is appended. Example: 1000 - 300 - 200 - 100 gives 400 for
                ' J0013.
                SqlIns = SqlIns & "," & u_J0011 - u_J0012 - u_J0015 - u_J0016
                SqlIns = SqlIns & "," & u_J0015
                SqlIns = SqlIns & "," & u_J0016
                SqlIns = SqlIns & "," & u_J0017
                SqlIns = SqlIns & "," & u_J0018
                SqlIns = SqlIns & "," & u_J0019
                ' This block copies J0023 straight from its sum instead of deriving it.
                SqlIns = SqlIns & "," & u_J0021
                SqlIns = SqlIns & "," & u_J0022
                SqlIns = SqlIns & "," & u_J0023
                SqlIns = SqlIns & "," & u_J0025
                SqlIns = SqlIns & "," & u_J0026
                SqlIns = SqlIns & "," & u_J0027
                SqlIns = SqlIns & "," & u_J0028
                SqlIns = SqlIns & "," & u_J0029
                SqlIns = SqlIns & "," & u_J0031
                SqlIns = SqlIns & "," & u_J0032
                SqlIns = SqlIns & "," & u_J0031 - u_J0032 - u_J0035 - u_J0036
                SqlIns = SqlIns & "," & u_J0035
                SqlIns = SqlIns & "," & u_J0036
                SqlIns = SqlIns & "," & u_J0037
                SqlIns = SqlIns & "," & u_J0038
                SqlIns = SqlIns & "," & u_J0039
                SqlIns = SqlIns & "," & u_J0041
                SqlIns = SqlIns & "," & u_J0042
                SqlIns = SqlIns & "," & u_J0043
                SqlIns = SqlIns & "," & u_J0045
                SqlIns = SqlIns & "," & u_J0046
                SqlIns = SqlIns & "," & u_J0047
                SqlIns = SqlIns & "," & u_J0048
                SqlIns = SqlIns & "," & u_J0049
                SqlIns = SqlIns & "," & u_J0051
                SqlIns = SqlIns & "," & u_J0052
                SqlIns = SqlIns & "," & u_J0051 - u_J0052 - u_J0055 - u_J0056
                SqlIns = SqlIns & "," & u_J0055
                SqlIns = SqlIns & "," & u_J0056
                SqlIns = SqlIns & "," & u_J0057
                SqlIns = SqlIns & "," & u_J0058
                SqlIns = SqlIns & "," & u_J0059
                ' The subtotal of blocks 10 to 50 lands in J0061 and J0062, matching their
                ' position in the column list.
                SqlIns = SqlIns & "," & J_0020
                SqlIns = SqlIns & "," & J_0021
                ' Blocks 70 to 110 have seven values each and no xx7 column, unlike the
                ' eight-value blocks before and after them.
                SqlIns = SqlIns & "," & u_J0071
                SqlIns = SqlIns & "," & u_J0072
                SqlIns = SqlIns & "," & u_J0071 - u_J0072 - u_J0075 - u_J0076
                SqlIns = SqlIns & "," & u_J0075
                SqlIns = SqlIns & "," & u_J0076
                SqlIns = SqlIns & "," & u_J0078
                SqlIns = SqlIns & "," & u_J0079
                SqlIns = SqlIns & "," & u_J0081
                SqlIns = SqlIns & "," & u_J0082
                ' J0083 is copied from its sum, and blocks 80 and 100 derive nothing.
                SqlIns = SqlIns & "," & u_J0083
                SqlIns = SqlIns & "," & u_J0085
                SqlIns = SqlIns & "," & u_J0086
                SqlIns = SqlIns & "," & u_J0088
                SqlIns = SqlIns & "," & u_J0089
                SqlIns = SqlIns & "," & u_J0091
                SqlIns = SqlIns & "," & u_J0092
                SqlIns = SqlIns & "," & u_J0091 - u_J0092 - u_J0095 - u_J0096
                SqlIns = SqlIns & "," & u_J0095
                SqlIns = SqlIns & "," & u_J0096
                SqlIns = SqlIns & "," & u_J0098
                SqlIns = SqlIns & "," & u_J0099
                SqlIns = SqlIns & "," & u_J0101
                SqlIns = SqlIns & "," & u_J0102
                SqlIns = SqlIns & "," & u_J0103
                SqlIns = SqlIns & "," & u_J0105
                SqlIns = SqlIns & "," & u_J0106
                SqlIns = SqlIns & "," & u_J0108
                SqlIns = SqlIns & "," & u_J0109
                SqlIns = SqlIns & "," & u_J0111
                SqlIns = SqlIns & "," & u_J0112
                SqlIns = SqlIns & "," & u_J0111 - u_J0112 - u_J0115 - u_J0116
                SqlIns = SqlIns & "," & u_J0115
                SqlIns = SqlIns & "," & u_J0116
                SqlIns = SqlIns & "," & u_J0118
                SqlIns = SqlIns & "," & u_J0119
                ' This subtotal pair fills J0121 and J0122.
                SqlIns = SqlIns & "," & J_0070
                SqlIns = SqlIns & "," & J_0071
                SqlIns = SqlIns & "," & u_J0131
                SqlIns = SqlIns & "," & u_J0132
                SqlIns = SqlIns & "," & u_J0131 - u_J0132 - u_J0135 - u_J0136
                SqlIns = SqlIns & "," & u_J0135
                SqlIns = SqlIns & "," & u_J0136
                SqlIns = SqlIns & "," & u_J0137
                SqlIns = SqlIns & "," & u_J0138
                SqlIns = SqlIns & "," & u_J0139
                SqlIns = SqlIns & "," & u_J0141
                SqlIns = SqlIns & "," & u_J0142
                SqlIns = SqlIns & "," & u_J0141 - u_J0142 - u_J0145 - u_J0146
                SqlIns = SqlIns & "," & u_J0145
                SqlIns = SqlIns & "," & u_J0146
                SqlIns = SqlIns & "," & u_J0147
                SqlIns = SqlIns & "," & u_J0148
                SqlIns = SqlIns & "," & u_J0149
                ' This subtotal pair fills J0151 and J0152.
                SqlIns = SqlIns & "," & J_0090
                SqlIns = SqlIns & "," & J_0091
                SqlIns = SqlIns & "," & u_J0161
                SqlIns = SqlIns & "," & u_J0162
                SqlIns = SqlIns & "," & u_J0161 - u_J0162 - u_J0165 - u_J0166
                SqlIns = SqlIns & "," & u_J0165
                SqlIns = SqlIns & "," & u_J0166
                SqlIns = SqlIns & "," & u_J0167
                SqlIns = SqlIns & "," & u_J0168
                SqlIns = SqlIns & "," & u_J0169
                SqlIns = SqlIns & "," & u_J0171
                SqlIns = SqlIns & "," & u_J0172
                SqlIns = SqlIns & "," & u_J0171 - u_J0172 - u_J0175 - u_J0176
                SqlIns = SqlIns & "," & u_J0175
                SqlIns = SqlIns & "," & u_J0176
                SqlIns = SqlIns & "," & u_J0177
                SqlIns = SqlIns & "," & u_J0178
                SqlIns = SqlIns & "," & u_J0179
                ' This subtotal pair fills J0181 and J0182.
                SqlIns = SqlIns & "," & J_0170
                SqlIns = SqlIns & "," & J_0171
                ' These are the grand totals for J0191 and J0192.
                SqlIns = SqlIns & "," & J_0190
                SqlIns = SqlIns & "," & J_0191
                ' The ratio of J0192 to J0191 is guarded against division by zero, with 0 written
                ' when the denominator total is zero. Example: 1000 / 4000 gives 0.25, and 1 / 3
                ' gives 0.33333333.
                SqlIns = SqlIns & "," & If(
                          J_0190 = 0,
                          0,
                          Round(J_0191 / J_0190, 8))
                ' SEL is always written as 0 for the total row.
                SqlIns = SqlIns & "," & "0"
                '登録日付
                SqlIns = SqlIns & ",'" & Now & "'"

                SqlIns = SqlIns & ");"
                ' The insert runs only after the delete above, so each run leaves the freshly
                ' computed 999 row in place of the earlier one.
                db.ExecuteSql(SqlIns)
            Else
                ' SqlIns still holds the delete here, because only the Then branch overwrites it
                ' with the insert.
                db.ExecuteSql(SqlIns)
            End If

            ' This is the only assignment to the result. On any failure the Catch throws, so
            ' callers never receive False.
            J07046公集1 = True

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J07046公集1 " & ex.Message, ex)
        Finally
            ' The check covers a failure inside ExecuteSql2, which leaves DtRd as Nothing.
            If DtRd IsNot Nothing Then
                DtRd.Dispose()
            End If
        End Try
    End Function
End Class
