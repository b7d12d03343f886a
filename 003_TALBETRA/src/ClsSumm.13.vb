' Builds one prefecture-wide summary row for a year: it sums the yearly figures of qualifying
' insurers from JISY0812A, derives subtotals, differences and a ratio from those sums, and writes
' the result into JISY0812A公 under insurer code 999. Control runs in one pass. The key and the
' delete and select statements are composed first, then the select runs, and only when it returns
' a row are the sums converted, combined and turned into an insert. The delete runs inside the
' Try, only after the select has succeeded, and before the insert when there is one. The code
' reads the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, so they must be set before
' the call, and it overwrites gchkkey, which keeps the new key after the call returns. Database
' access goes through db and rounding through cm.
Imports TALBETRA.CmnMod
Imports TALBETRA.CmnDb
Imports TALBETRA.ClsComFnc
Imports System.Math
Imports Microsoft.Office.Interop

Partial Public Class ClsSumm


#Region "集計"

    ''' <summary>
    ''' Sums the qualifying insurers' year figures for prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ into one JISY0812A公
    ''' row with HCD 999, after deleting the earlier row. It either returns True or throws.
    ''' </summary>
    Public Function J07022公集1() As Boolean

        ' Used only in the Catch, as the prefix of the rethrown message, so that message names
        ' this function.
        Const cFncNm As String = "J07022公集1"
        ' Declared outside the Try and starting as Nothing so the Finally can see it. If
        ' ExecuteSql2 throws before the assignment, the Nothing check skips Dispose.
        Dim dtb As System.Data.Odbc.OdbcDataReader = Nothing
        ' This is only ever set to True, after the work finishes. Any failure leaves through the
        ' Throw in the Catch, so callers never receive False.
        Dim blnRet As Boolean = False
        ' Filled only on the branch where the select returned a row. On the other branch it stays
        ' empty and is never executed.
        Dim strSQL As String = ""

        ' This is a fixed-width key: four-digit year, six zeros, two-digit prefecture, three-digit
        ' insurer, then two-digit div. For example, 2023, 5, 999 and 1 give "20230000000599901". A
        ' code wider than its pad width lengthens the key rather than being cut.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") + "000000" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") +
                                            gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") + gdiv.ToString("d2")

        '作業テーブルのデータを削除
        Dim deleteSQL As String = "delete from JISY0812A公"
        ' The insert below writes HCD 999, the row this delete removes. tcd and hcd are written
        ' unquoted and compared as numbers.
        deleteSQL &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        '39市町を保険者から取得
        Dim selectSQL As String = "select "
        ' NENDO and TCD appear without an aggregate, which the database accepts because both are
        ' GROUP BY keys. Their aliases tb1_NENDO and tb1_TCD are read back as the insert's NENDO
        ' and TCD values.
        selectSQL &= " NENDO as tb1_NENDO "
        selectSQL &= ",TCD   as tb1_TCD "
        ' Each sum is aliased as tb1_ plus its column name, and the conversions below fetch values
        ' by exactly these aliases. Renaming one side without the other makes the Item lookup
        ' throw. Columns such as J0013, J0033, J0061 to J0063 and J0121 to J0123 are never
        ' selected; their stored values are derived in code instead.
        selectSQL &= ",sum(J0011) as tb1_J0011"
        selectSQL &= ",sum(J0012) as tb1_J0012"
        selectSQL &= ",sum(J0015) as tb1_J0015"
        selectSQL &= ",sum(J0016) as tb1_J0016"
        selectSQL &= ",sum(J0017) as tb1_J0017"
        ' J0018, J0028, J0038, J0048 and J0058 selected here are later added together into the
        ' local J0121, and their xx9 partners into J0122.
        selectSQL &= ",sum(J0018) as tb1_J0018"
        selectSQL &= ",sum(J0019) as tb1_J0019"
        selectSQL &= ",sum(J0021) as tb1_J0021"
        selectSQL &= ",sum(J0022) as tb1_J0022"
        selectSQL &= ",sum(J0023) as tb1_J0023"
        selectSQL &= ",sum(J0025) as tb1_J0025"
        selectSQL &= ",sum(J0026) as tb1_J0026"
        selectSQL &= ",sum(J0027) as tb1_J0027"
        selectSQL &= ",sum(J0028) as tb1_J0028"
        selectSQL &= ",sum(J0029) as tb1_J0029"
        selectSQL &= ",sum(J0031) as tb1_J0031"
        selectSQL &= ",sum(J0032) as tb1_J0032"
        selectSQL &= ",sum(J0035) as tb1_J0035"
        selectSQL &= ",sum(J0036) as tb1_J0036"
        selectSQL &= ",sum(J0037) as tb1_J0037"
        selectSQL &= ",sum(J0038) as tb1_J0038"
        selectSQL &= ",sum(J0039) as tb1_J0039"
        selectSQL &= ",sum(J0041) as tb1_J0041"
        selectSQL &= ",sum(J0042) as tb1_J0042"
        selectSQL &= ",sum(J0043) as tb1_J0043"
        selectSQL &= ",sum(J0045) as tb1_J0045"
        selectSQL &= ",sum(J0046) as tb1_J0046"
        selectSQL &= ",sum(J0047) as tb1_J0047"
        selectSQL &= ",sum(J0048) as tb1_J0048"
        selectSQL &= ",sum(J0049) as tb1_J0049"
        selectSQL &= ",sum(J0051) as tb1_J0051"
        selectSQL &= ",sum(J0052) as tb1_J0052"
        selectSQL &= ",sum(J0055) as tb1_J0055"
        selectSQL &= ",sum(J0056) as tb1_J0056"
        selectSQL &= ",sum(J0057) as tb1_J0057"
        selectSQL &= ",sum(J0058) as tb1_J0058"
        selectSQL &= ",sum(J0059) as tb1_J0059"
        ' The 6x range is skipped: no J006x sum is selected, and the insert fills columns J0061 to
        ' J0063 from values computed out of earlier blocks. In the 7x to 11x blocks, J0077, J0087,
        ' J0097, J0107 and J0117 are not selected, unlike J0017 to J0057 in the first five blocks.
        selectSQL &= ",sum(J0071) as tb1_J0071"
        selectSQL &= ",sum(J0072) as tb1_J0072"
        selectSQL &= ",sum(J0075) as tb1_J0075"
        selectSQL &= ",sum(J0076) as tb1_J0076"
        selectSQL &= ",sum(J0078) as tb1_J0078"
        selectSQL &= ",sum(J0079) as tb1_J0079"
        selectSQL &= ",sum(J0081) as tb1_J0081"
        selectSQL &= ",sum(J0082) as tb1_J0082"
        selectSQL &= ",sum(J0083) as tb1_J0083"
        selectSQL &= ",sum(J0085) as tb1_J0085"
        selectSQL &= ",sum(J0086) as tb1_J0086"
        selectSQL &= ",sum(J0088) as tb1_J0088"
        selectSQL &= ",sum(J0089) as tb1_J0089"
        selectSQL &= ",sum(J0091) as tb1_J0091"
        selectSQL &= ",sum(J0092) as tb1_J0092"
        selectSQL &= ",sum(J0095) as tb1_J0095"
        selectSQL &= ",sum(J0096) as tb1_J0096"
        selectSQL &= ",sum(J0098) as tb1_J0098"
        selectSQL &= ",sum(J0099) as tb1_J0099"
        selectSQL &= ",sum(J0101) as tb1_J0101"
        selectSQL &= ",sum(J0102) as tb1_J0102"
        selectSQL &= ",sum(J0103) as tb1_J0103"
        selectSQL &= ",sum(J0105) as tb1_J0105"
        selectSQL &= ",sum(J0106) as tb1_J0106"
        selectSQL &= ",sum(J0108) as tb1_J0108"
        selectSQL &= ",sum(J0109) as tb1_J0109"
        selectSQL &= ",sum(J0111) as tb1_J0111"
        selectSQL &= ",sum(J0112) as tb1_J0112"
        selectSQL &= ",sum(J0115) as tb1_J0115"
        selectSQL &= ",sum(J0116) as tb1_J0116"
        selectSQL &= ",sum(J0118) as tb1_J0118"
        selectSQL &= ",sum(J0119) as tb1_J0119"
        ' Blocks 13x, 14x, 16x and 17x follow the 1x to 5x layout, including the xx7 field. The
        ' 15x range is not selected, and columns J0151 and J0152 are computed instead.
        selectSQL &= ",sum(J0131) as tb1_J0131"
        selectSQL &= ",sum(J0132) as tb1_J0132"
        selectSQL &= ",sum(J0135) as tb1_J0135"
        selectSQL &= ",sum(J0136) as tb1_J0136"
        selectSQL &= ",sum(J0137) as tb1_J0137"
        selectSQL &= ",sum(J0138) as tb1_J0138"
        selectSQL &= ",sum(J0139) as tb1_J0139"
        selectSQL &= ",sum(J0141) as tb1_J0141"
        selectSQL &= ",sum(J0142) as tb1_J0142"
        selectSQL &= ",sum(J0145) as tb1_J0145"
        selectSQL &= ",sum(J0146) as tb1_J0146"
        selectSQL &= ",sum(J0147) as tb1_J0147"
        selectSQL &= ",sum(J0148) as tb1_J0148"
        selectSQL &= ",sum(J0149) as tb1_J0149"
        selectSQL &= ",sum(J0161) as tb1_J0161"
        selectSQL &= ",sum(J0162) as tb1_J0162"
        selectSQL &= ",sum(J0165) as tb1_J0165"
        selectSQL &= ",sum(J0166) as tb1_J0166"
        selectSQL &= ",sum(J0167) as tb1_J0167"
        selectSQL &= ",sum(J0168) as tb1_J0168"
        selectSQL &= ",sum(J0169) as tb1_J0169"
        selectSQL &= ",sum(J0171) as tb1_J0171"
        selectSQL &= ",sum(J0172) as tb1_J0172"
        selectSQL &= ",sum(J0175) as tb1_J0175"
        selectSQL &= ",sum(J0176) as tb1_J0176"
        selectSQL &= ",sum(J0177) as tb1_J0177"
        selectSQL &= ",sum(J0178) as tb1_J0178"
        selectSQL &= ",sum(J0179) as tb1_J0179"
        ' The alias tb1 lets the correlated subquery in the WHERE clause refer to the outer row's
        ' TCD and HCD, so the J_ADD check is made per insurer row before grouping.
        selectSQL &= " from JISY0812A as tb1"
        ' Only insurer codes 1 to 299 are summed; the leading zeros in the literals are lost
        ' because they are numbers. The insurer's 報告マスタ row must also have J_ADD = 1. An insurer
        ' with no 報告マスタ row gets NULL from the subquery and is left out. More than one row for the
        ' same TCD and HCD makes the subquery fail.
        selectSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " &
                             " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                             " and  tb1.HCD between 001 and 299 " &
                             " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" &
                             " group by nendo, tcd;"

        ' Everything from the select on sits in this Try, so any database or conversion error
        ' leaves through the single Catch below. Errors while building the key and SQL strings
        ' above are not wrapped with the function name.
        Try
            ' The delete runs after the sums have been read, just before the insert. When no insurer
            ' qualifies, the earlier summary is still removed, nothing replaces it, and the function
            ' still returns True.
            dtb = db.ExecuteSql2(selectSQL)

            ' NENDO and TCD are both fixed in the WHERE clause, so the GROUP BY returns at most
            ' one row. A single Read is therefore enough, and HasRows ensures it finds that row.
            If dtb.HasRows Then

                ' Read must run before any Item call. The reader starts positioned before the
                ' first row, and Item would throw there.
                dtb.Read()

                '仮振は未処理

                Dim patten As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' sum() yields NULL when every qualifying insurer has NULL in that column. CType
                ' of DBNull to Decimal then throws InvalidCastException, the Catch rewraps it, no row
                ' is inserted and the earlier summary is kept, since the delete has not run yet.
                Dim s1_J0011 As Decimal = CType(dtb.Item("tb1_J0011"), Decimal)
                ' Each s1_ value is the plain SUM over the qualifying insurer rows. For example,
                ' three insurers with J0012 of 10, 20 and 30 give s1_J0012 = 60, and CType
                ' converts that boxed sum to Decimal.
                Dim s1_J0012 As Decimal = CType(dtb.Item("tb1_J0012"), Decimal)
                Dim s1_J0015 As Decimal = CType(dtb.Item("tb1_J0015"), Decimal)
                Dim s1_J0016 As Decimal = CType(dtb.Item("tb1_J0016"), Decimal)
                Dim s1_J0017 As Decimal = CType(dtb.Item("tb1_J0017"), Decimal)
                Dim s1_J0018 As Decimal = CType(dtb.Item("tb1_J0018"), Decimal)
                Dim s1_J0019 As Decimal = CType(dtb.Item("tb1_J0019"), Decimal)
                Dim s1_J0021 As Decimal = CType(dtb.Item("tb1_J0021"), Decimal)
                Dim s1_J0022 As Decimal = CType(dtb.Item("tb1_J0022"), Decimal)
                Dim s1_J0023 As Decimal = CType(dtb.Item("tb1_J0023"), Decimal)
                Dim s1_J0025 As Decimal = CType(dtb.Item("tb1_J0025"), Decimal)
                Dim s1_J0026 As Decimal = CType(dtb.Item("tb1_J0026"), Decimal)
                Dim s1_J0027 As Decimal = CType(dtb.Item("tb1_J0027"), Decimal)
                Dim s1_J0028 As Decimal = CType(dtb.Item("tb1_J0028"), Decimal)
                Dim s1_J0029 As Decimal = CType(dtb.Item("tb1_J0029"), Decimal)
                Dim s1_J0031 As Decimal = CType(dtb.Item("tb1_J0031"), Decimal)
                Dim s1_J0032 As Decimal = CType(dtb.Item("tb1_J0032"), Decimal)
                Dim s1_J0035 As Decimal = CType(dtb.Item("tb1_J0035"), Decimal)
                Dim s1_J0036 As Decimal = CType(dtb.Item("tb1_J0036"), Decimal)
                Dim s1_J0037 As Decimal = CType(dtb.Item("tb1_J0037"), Decimal)
                Dim s1_J0038 As Decimal = CType(dtb.Item("tb1_J0038"), Decimal)
                Dim s1_J0039 As Decimal = CType(dtb.Item("tb1_J0039"), Decimal)
                Dim s1_J0041 As Decimal = CType(dtb.Item("tb1_J0041"), Decimal)
                Dim s1_J0042 As Decimal = CType(dtb.Item("tb1_J0042"), Decimal)
                Dim s1_J0043 As Decimal = CType(dtb.Item("tb1_J0043"), Decimal)
                Dim s1_J0045 As Decimal = CType(dtb.Item("tb1_J0045"), Decimal)
                Dim s1_J0046 As Decimal = CType(dtb.Item("tb1_J0046"), Decimal)
                Dim s1_J0047 As Decimal = CType(dtb.Item("tb1_J0047"), Decimal)
                Dim s1_J0048 As Decimal = CType(dtb.Item("tb1_J0048"), Decimal)
                Dim s1_J0049 As Decimal = CType(dtb.Item("tb1_J0049"), Decimal)
                Dim s1_J0051 As Decimal = CType(dtb.Item("tb1_J0051"), Decimal)
                Dim s1_J0052 As Decimal = CType(dtb.Item("tb1_J0052"), Decimal)
                Dim s1_J0055 As Decimal = CType(dtb.Item("tb1_J0055"), Decimal)
                Dim s1_J0056 As Decimal = CType(dtb.Item("tb1_J0056"), Decimal)
                Dim s1_J0057 As Decimal = CType(dtb.Item("tb1_J0057"), Decimal)
                Dim s1_J0058 As Decimal = CType(dtb.Item("tb1_J0058"), Decimal)
                Dim s1_J0059 As Decimal = CType(dtb.Item("tb1_J0059"), Decimal)
                ' The conversions here mirror the selected 7x to 11x columns. Reading an alias the
                ' select does not produce, such as tb1_J0077, would throw at this point.
                Dim s1_J0071 As Decimal = CType(dtb.Item("tb1_J0071"), Decimal)
                Dim s1_J0072 As Decimal = CType(dtb.Item("tb1_J0072"), Decimal)
                Dim s1_J0075 As Decimal = CType(dtb.Item("tb1_J0075"), Decimal)
                Dim s1_J0076 As Decimal = CType(dtb.Item("tb1_J0076"), Decimal)
                Dim s1_J0078 As Decimal = CType(dtb.Item("tb1_J0078"), Decimal)
                Dim s1_J0079 As Decimal = CType(dtb.Item("tb1_J0079"), Decimal)
                Dim s1_J0081 As Decimal = CType(dtb.Item("tb1_J0081"), Decimal)
                Dim s1_J0082 As Decimal = CType(dtb.Item("tb1_J0082"), Decimal)
                Dim s1_J0083 As Decimal = CType(dtb.Item("tb1_J0083"), Decimal)
                Dim s1_J0085 As Decimal = CType(dtb.Item("tb1_J0085"), Decimal)
                Dim s1_J0086 As Decimal = CType(dtb.Item("tb1_J0086"), Decimal)
                Dim s1_J0088 As Decimal = CType(dtb.Item("tb1_J0088"), Decimal)
                Dim s1_J0089 As Decimal = CType(dtb.Item("tb1_J0089"), Decimal)
                Dim s1_J0091 As Decimal = CType(dtb.Item("tb1_J0091"), Decimal)
                Dim s1_J0092 As Decimal = CType(dtb.Item("tb1_J0092"), Decimal)
                Dim s1_J0095 As Decimal = CType(dtb.Item("tb1_J0095"), Decimal)
                Dim s1_J0096 As Decimal = CType(dtb.Item("tb1_J0096"), Decimal)
                Dim s1_J0098 As Decimal = CType(dtb.Item("tb1_J0098"), Decimal)
                Dim s1_J0099 As Decimal = CType(dtb.Item("tb1_J0099"), Decimal)
                Dim s1_J0101 As Decimal = CType(dtb.Item("tb1_J0101"), Decimal)
                Dim s1_J0102 As Decimal = CType(dtb.Item("tb1_J0102"), Decimal)
                Dim s1_J0103 As Decimal = CType(dtb.Item("tb1_J0103"), Decimal)
                Dim s1_J0105 As Decimal = CType(dtb.Item("tb1_J0105"), Decimal)
                Dim s1_J0106 As Decimal = CType(dtb.Item("tb1_J0106"), Decimal)
                Dim s1_J0108 As Decimal = CType(dtb.Item("tb1_J0108"), Decimal)
                Dim s1_J0109 As Decimal = CType(dtb.Item("tb1_J0109"), Decimal)
                Dim s1_J0111 As Decimal = CType(dtb.Item("tb1_J0111"), Decimal)
                Dim s1_J0112 As Decimal = CType(dtb.Item("tb1_J0112"), Decimal)
                Dim s1_J0115 As Decimal = CType(dtb.Item("tb1_J0115"), Decimal)
                Dim s1_J0116 As Decimal = CType(dtb.Item("tb1_J0116"), Decimal)
                Dim s1_J0118 As Decimal = CType(dtb.Item("tb1_J0118"), Decimal)
                Dim s1_J0119 As Decimal = CType(dtb.Item("tb1_J0119"), Decimal)
                ' The 13x and 14x values feed their own columns and also the pairwise totals J0151
                ' and J0152 computed below.
                Dim s1_J0131 As Decimal = CType(dtb.Item("tb1_J0131"), Decimal)
                Dim s1_J0132 As Decimal = CType(dtb.Item("tb1_J0132"), Decimal)
                Dim s1_J0135 As Decimal = CType(dtb.Item("tb1_J0135"), Decimal)
                Dim s1_J0136 As Decimal = CType(dtb.Item("tb1_J0136"), Decimal)
                Dim s1_J0137 As Decimal = CType(dtb.Item("tb1_J0137"), Decimal)
                Dim s1_J0138 As Decimal = CType(dtb.Item("tb1_J0138"), Decimal)
                Dim s1_J0139 As Decimal = CType(dtb.Item("tb1_J0139"), Decimal)
                Dim s1_J0141 As Decimal = CType(dtb.Item("tb1_J0141"), Decimal)
                Dim s1_J0142 As Decimal = CType(dtb.Item("tb1_J0142"), Decimal)
                Dim s1_J0145 As Decimal = CType(dtb.Item("tb1_J0145"), Decimal)
                Dim s1_J0146 As Decimal = CType(dtb.Item("tb1_J0146"), Decimal)
                Dim s1_J0147 As Decimal = CType(dtb.Item("tb1_J0147"), Decimal)
                Dim s1_J0148 As Decimal = CType(dtb.Item("tb1_J0148"), Decimal)
                Dim s1_J0149 As Decimal = CType(dtb.Item("tb1_J0149"), Decimal)
                ' The 16x and 17x values feed their own columns and also the local totals J0171
                ' and J0172.
                Dim s1_J0161 As Decimal = CType(dtb.Item("tb1_J0161"), Decimal)
                Dim s1_J0162 As Decimal = CType(dtb.Item("tb1_J0162"), Decimal)
                Dim s1_J0165 As Decimal = CType(dtb.Item("tb1_J0165"), Decimal)
                Dim s1_J0166 As Decimal = CType(dtb.Item("tb1_J0166"), Decimal)
                Dim s1_J0167 As Decimal = CType(dtb.Item("tb1_J0167"), Decimal)
                Dim s1_J0168 As Decimal = CType(dtb.Item("tb1_J0168"), Decimal)
                Dim s1_J0169 As Decimal = CType(dtb.Item("tb1_J0169"), Decimal)
                Dim s1_J0171 As Decimal = CType(dtb.Item("tb1_J0171"), Decimal)
                Dim s1_J0172 As Decimal = CType(dtb.Item("tb1_J0172"), Decimal)
                Dim s1_J0175 As Decimal = CType(dtb.Item("tb1_J0175"), Decimal)
                Dim s1_J0176 As Decimal = CType(dtb.Item("tb1_J0176"), Decimal)
                Dim s1_J0177 As Decimal = CType(dtb.Item("tb1_J0177"), Decimal)
                Dim s1_J0178 As Decimal = CType(dtb.Item("tb1_J0178"), Decimal)
                Dim s1_J0179 As Decimal = CType(dtb.Item("tb1_J0179"), Decimal)

                '27歯科診療
                Dim J0121 As Decimal = s1_J0018 + s1_J0028 + s1_J0038 + s1_J0048 + s1_J0058
                ' J0122 mirrors J0121 with the xx9 fields of the same five blocks. For example,
                ' J0019 to J0059 of 1, 2, 3, 4 and 5 give 15. Despite their names, these two
                ' locals are written to columns J0061 and J0062.
                Dim J0122 As Decimal = s1_J0019 + s1_J0029 + s1_J0039 + s1_J0049 + s1_J0059
                ' J0141 and J0142 repeat that pairing for blocks 7x to 11x. For example, J0078,
                ' J0088, J0098, J0108 and J0118 of 10, 20, 30, 40 and 50 give 150. These locals
                ' land in columns J0121 and J0122, while column J0141 receives the selected sum
                ' s1_J0141.
                Dim J0141 As Decimal = s1_J0078 + s1_J0088 + s1_J0098 + s1_J0108 + s1_J0118
                Dim J0142 As Decimal = s1_J0079 + s1_J0089 + s1_J0099 + s1_J0109 + s1_J0119
                ' J0151 and J0152 add only two fields each, because the 13x and 14x blocks each
                ' have one xx8 and xx9 pair.
                Dim J0151 As Decimal = s1_J0138 + s1_J0148
                Dim J0152 As Decimal = s1_J0139 + s1_J0149
                ' J0171 and J0172 total the xx8 and xx9 fields of the 16x and 17x blocks and are
                ' written to columns J0181 and J0182. Columns J0171 and J0172 receive the selected
                ' s1_J0171 and s1_J0172 instead.
                Dim J0171 As Decimal = s1_J0168 + s1_J0178
                Dim J0172 As Decimal = s1_J0169 + s1_J0179

                ' work1 and work2 are grand totals over the four block subtotals and are written
                ' to columns J0191 and J0192. work1 is also the denominator of the rate written to
                ' J0193.
                Dim work1 As Decimal = J0121 + J0141 + J0151 + J0171
                ' With local totals of 150, 250, 60 and 40, work1 is 500. work2 adds the matching
                ' xx9 totals the same way.
                Dim work2 As Decimal = J0122 + J0142 + J0152 + J0172

                ' Columns and values are matched by position only. Any column added here needs its
                ' value at the same place in the values list below, or every later value shifts
                ' into the wrong column.
                strSQL = "insert into JISY0812A公("
                strSQL &= "  NENDO"
                strSQL &= " ,TUKI"
                strSQL &= " ,TCD"
                strSQL &= " ,HCD"
                strSQL &= " ,DIV"
                strSQL &= " ,CHKKEY"
                ' J0001 receives patten rather than a sum. patten is the value Refer2 returns for
                ' 基礎率 and 率 under this year and 区分コード 09, passed through cm.Round, and it is
                ' looked up only on the branch that inserts.
                strSQL &= " ,J0001"
                strSQL &= " ,J0011"
                strSQL &= " ,J0012"
                ' J0013, J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173 have no
                ' selected source. Each receives its block's xx1 field minus the xx2, xx5 and xx6
                ' fields.
                strSQL &= " ,J0013"
                strSQL &= " ,J0015"
                strSQL &= " ,J0016"
                strSQL &= " ,J0017"
                strSQL &= " ,J0018"
                strSQL &= " ,J0019"
                strSQL &= " ,J0021"
                strSQL &= " ,J0022"
                strSQL &= " ,J0023"
                strSQL &= " ,J0025"
                strSQL &= " ,J0026"
                strSQL &= " ,J0027"
                strSQL &= " ,J0028"
                strSQL &= " ,J0029"
                strSQL &= " ,J0031"
                strSQL &= " ,J0032"
                strSQL &= " ,J0033"
                strSQL &= " ,J0035"
                strSQL &= " ,J0036"
                strSQL &= " ,J0037"
                strSQL &= " ,J0038"
                strSQL &= " ,J0039"
                strSQL &= " ,J0041"
                strSQL &= " ,J0042"
                strSQL &= " ,J0043"
                strSQL &= " ,J0045"
                strSQL &= " ,J0046"
                strSQL &= " ,J0047"
                strSQL &= " ,J0048"
                strSQL &= " ,J0049"
                strSQL &= " ,J0051"
                strSQL &= " ,J0052"
                strSQL &= " ,J0053"
                strSQL &= " ,J0055"
                strSQL &= " ,J0056"
                strSQL &= " ,J0057"
                strSQL &= " ,J0058"
                strSQL &= " ,J0059"
                ' Columns J0061 and J0062 take the locals J0121 and J0122, and J0063 takes a
                ' computed expression. This position in the list must stay in step with those
                ' three values.
                strSQL &= " ,J0061"
                strSQL &= " ,J0062"
                strSQL &= " ,J0063"
                strSQL &= " ,J0071"
                strSQL &= " ,J0072"
                strSQL &= " ,J0073"
                strSQL &= " ,J0075"
                strSQL &= " ,J0076"
                strSQL &= " ,J0078"
                strSQL &= " ,J0079"
                strSQL &= " ,J0081"
                strSQL &= " ,J0082"
                strSQL &= " ,J0083"
                strSQL &= " ,J0085"
                strSQL &= " ,J0086"
                strSQL &= " ,J0088"
                strSQL &= " ,J0089"
                strSQL &= " ,J0091"
                strSQL &= " ,J0092"
                strSQL &= " ,J0093"
                strSQL &= " ,J0095"
                strSQL &= " ,J0096"
                strSQL &= " ,J0098"
                strSQL &= " ,J0099"
                strSQL &= " ,J0101"
                strSQL &= " ,J0102"
                strSQL &= " ,J0103"
                strSQL &= " ,J0105"
                strSQL &= " ,J0106"
                strSQL &= " ,J0108"
                strSQL &= " ,J0109"
                strSQL &= " ,J0111"
                strSQL &= " ,J0112"
                strSQL &= " ,J0113"
                strSQL &= " ,J0115"
                strSQL &= " ,J0116"
                strSQL &= " ,J0118"
                strSQL &= " ,J0119"
                ' Columns J0121 and J0122 take the locals J0141 and J0142, the totals of blocks 7x
                ' to 11x, and J0123 takes a computed difference.
                strSQL &= " ,J0121"
                strSQL &= " ,J0122"
                strSQL &= " ,J0123"
                strSQL &= " ,J0131"
                strSQL &= " ,J0132"
                strSQL &= " ,J0133"
                strSQL &= " ,J0135"
                strSQL &= " ,J0136"
                strSQL &= " ,J0137"
                strSQL &= " ,J0138"
                strSQL &= " ,J0139"
                strSQL &= " ,J0141"
                strSQL &= " ,J0142"
                strSQL &= " ,J0143"
                strSQL &= " ,J0145"
                strSQL &= " ,J0146"
                strSQL &= " ,J0147"
                strSQL &= " ,J0148"
                strSQL &= " ,J0149"
                ' J0151 and J0152 take the locals of the same names, each the sum of one 13x field
                ' and one 14x field.
                strSQL &= " ,J0151"
                strSQL &= " ,J0152"
                strSQL &= " ,J0161"
                strSQL &= " ,J0162"
                strSQL &= " ,J0163"
                strSQL &= " ,J0165"
                strSQL &= " ,J0166"
                strSQL &= " ,J0167"
                strSQL &= " ,J0168"
                strSQL &= " ,J0169"
                ' Columns J0171 and J0172 take s1_J0171 and s1_J0172 directly. The locals J0171
                ' and J0172 go to J0181 and J0182 below.
                strSQL &= " ,J0171"
                strSQL &= " ,J0172"
                strSQL &= " ,J0173"
                strSQL &= " ,J0175"
                strSQL &= " ,J0176"
                strSQL &= " ,J0177"
                strSQL &= " ,J0178"
                strSQL &= " ,J0179"
                strSQL &= " ,J0181"
                strSQL &= " ,J0182"
                ' J0191 and J0192 take work1 and work2, and J0193 takes the ratio work2 / work1.
                strSQL &= " ,J0191"
                strSQL &= " ,J0192"
                strSQL &= " ,J0193"
                ' SEL and CDATE are filled last, with 0 and the current time. Neither comes from a
                ' query.
                strSQL &= " ,SEL"
                strSQL &= " ,CDATE"
                strSQL &= ")"
                strSQL &= " values("
                ' NENDO is copied from the selected row rather than from gﾈﾝﾄﾞ, and is quoted as
                ' text like the filter that selected it.
                strSQL += " '" & dtb.Item("tb1_NENDO") & "'"
                ' TUKI is left null because the row covers the whole year.
                strSQL &= ",null"
                ' TCD is unquoted, matching how the delete and select compare it as a number.
                strSQL += "," & dtb.Item("tb1_TCD")
                ' 999 marks the summary row and lies outside the 1 to 299 range summed above.
                strSQL &= "," & 999
                ' DIV is written as the plain number, while CHKKEY holds it zero-padded. For
                ' example, gdiv 1 gives DIV 1 and a key ending in 01.
                strSQL &= "," & gdiv
                ' CHKKEY reuses the key built at the start of the function, so the stored key and
                ' gchkkey match after the call.
                strSQL &= ",'" & gchkkey & "'"

                '国保
                '当年度実績　前年度実績
                '給付費等（療養給付費、療養費、高額療養、移送費、柔道整復）
                strSQL &= "," & patten                                      '*0105
                ' Each value becomes SQL text through & using the current culture. Decimals must
                ' therefore come out with a period as the decimal separator, or the insert fails
                ' to parse.
                strSQL &= "," & s1_J0011                                    '*0112
                strSQL &= "," & s1_J0012                                    '*0113
                ' In VB, + and - bind tighter than &, so the subtraction finishes before its
                ' result is appended to the text. The same holds for every computed value in this
                ' list. For example, 1000 - 200 - 300 - 100 appends ",400". Nothing clamps a
                ' negative result.
                strSQL &= "," & s1_J0011 - s1_J0012 - s1_J0015 - s1_J0016   '*0114 ' J0011 – J0012 – J0015 – J0016
                ' J0015 and J0016 are stored as themselves and are also subtracted in the J0013
                ' value just above. The same double use holds for the xx5 and xx6 fields of every
                ' block.
                strSQL &= "," & s1_J0015                                    '*0117' J0015
                strSQL &= "," & s1_J0016                                    '*0119' J0016
                strSQL &= "," & s1_J0017                                    '*0211' J0017
                strSQL &= "," & s1_J0018                                    '1)入院外*0121'
                strSQL &= "," & s1_J0019                                    '*0122'
                strSQL &= "," & s1_J0021                                    '*0125'
                strSQL &= "," & s1_J0022                                    '2)入院*0126'
                strSQL &= "," & s1_J0023                                    '*0127'
                ' J0025 to J0029 pass through unchanged, like most selected fields. Only the xx3
                ' positions and the subtotal positions carry computed values.
                strSQL &= "," & s1_J0025                                    '調剤　医科*0129
                strSQL &= "," & s1_J0026                                    '*0131
                strSQL &= "," & s1_J0027                                    '*0132'
                strSQL &= "," & s1_J0028                                    '    *0133'
                strSQL &= "," & s1_J0029                                    '*0134'
                strSQL &= "," & s1_J0031                                    '        *0135'
                strSQL &= "," & s1_J0032                                    '*0137'
                ' Column J0033 follows the J0013 rule for the 3x block. With J0031 of 900, J0032
                ' of 100, J0035 of 50 and J0036 of 50, it is 700.
                strSQL &= "," & s1_J0031 - s1_J0032 - s1_J0035 - s1_J0036                   '*0138' J0031 – J0032 – J0035 – J0036
                strSQL &= "," & s1_J0035                                    '*0141'
                strSQL &= "," & s1_J0036                                    '*0143'
                strSQL &= "," & s1_J0037                                    '*0216'
                strSQL &= "," & s1_J0038                                    '    1)入院外*0146'
                strSQL &= "," & s1_J0039                                    '*0147'
                strSQL &= "," & s1_J0041                                    '*0150'
                strSQL &= "," & s1_J0042                                    '    2)入院*0151'
                strSQL &= "," & s1_J0043                                    '*0152'
                strSQL &= "," & s1_J0045                                    '    歯科*0153'
                strSQL &= "," & s1_J0046                                    '*0154'
                strSQL &= "," & s1_J0047                                    '*0155'
                strSQL &= "," & s1_J0048                                    '*0156'
                strSQL &= "," & s1_J0049                                    '*0157'
                strSQL &= "," & s1_J0051                                    '*0159'
                strSQL &= "," & s1_J0052                                    '*0160'
                ' Column J0053 applies the same xx1 minus xx2, xx5 and xx6 rule to the 5x block.
                strSQL &= "," & s1_J0051 - s1_J0052 - s1_J0055 - s1_J0056                   '*0161' J0051 – J0052 – J0055 – J0056
                strSQL &= "," & s1_J0055                                    '*0164'
                strSQL &= "," & s1_J0056                                    '*0166'
                strSQL &= "," & s1_J0057                                    '*0220'
                strSQL &= "," & s1_J0058                                    '*0169'
                strSQL &= "," & s1_J0059                                    '*0170'
                ' Here the local J0121 fills column J0061 and J0122 fills J0062. These are the
                ' sums of the xx8 and xx9 fields across blocks 1x to 5x.
                strSQL &= "," & J0121                                       '*0176'
                strSQL &= "," & J0122                                       '*0177'
                ' Column J0063 is (J0022 + J0027 - J0029) + (J0042 + J0047 - J0049); the
                ' parentheses don't change the result. For example, (100 + 50 - 30) + (200 + 40 -
                ' 60) = 300.
                strSQL &= "," & s1_J0022 + s1_J0027 - s1_J0029 + (s1_J0042 + s1_J0047 - s1_J0049)   '*0179'
                strSQL &= "," & s1_J0071                                    '*0181'
                strSQL &= "," & s1_J0072                                    '*0182'
                ' Column J0073 comes from the 7x block in the same way. No J0077 value appears in
                ' the list, because that column is not in the insert.
                strSQL &= "," & s1_J0071 - s1_J0072 - s1_J0075 - s1_J0076                   ' J0071 – J0072 – J0075 – J0076
                strSQL &= "," & s1_J0075                                    '再掲［入院再掲］高額*0185'
                strSQL &= "," & s1_J0076                                    '*0186'
                strSQL &= "," & s1_J0078                                    '*0188'
                strSQL &= "," & s1_J0079                                    '*0189'
                strSQL &= "," & s1_J0081                                    '*0193'
                strSQL &= "," & s1_J0082                                    '*0194'
                strSQL &= "," & s1_J0083                                    '*0195'
                strSQL &= "," & s1_J0085                                    '*0197'
                strSQL &= "," & s1_J0086                                    '*0198'
                strSQL &= "," & s1_J0088                                    '*0200'
                strSQL &= "," & s1_J0089                                    '*0201'
                strSQL &= "," & s1_J0091                                    '*0203'
                strSQL &= "," & s1_J0092                                    '*0204'
                ' Column J0093 applies the difference rule to the 9x block.
                strSQL &= "," & s1_J0091 - s1_J0092 - s1_J0095 - s1_J0096                   '*0205' J0091 – J0092 – J0095 – J0096
                strSQL &= "," & s1_J0095                                    '*0207'
                strSQL &= "," & s1_J0096                                    '*0209'
                strSQL &= "," & s1_J0098                                    '*0226'
                strSQL &= "," & s1_J0099                                    '*0212'
                strSQL &= "," & s1_J0101                                    '*0214'
                strSQL &= "," & s1_J0102                                    '*0215'
                strSQL &= "," & s1_J0103                                    '*0216'
                strSQL &= "," & s1_J0105                                    '*0218'
                strSQL &= "," & s1_J0106                                    '*0219'
                strSQL &= "," & s1_J0108                                    '*0221'
                strSQL &= "," & s1_J0109                                    '*0222'
                strSQL &= "," & s1_J0111                                    '*0224'
                strSQL &= "," & s1_J0112                                    '*0226'
                ' Column J0113 applies the difference rule to the 11x block.
                strSQL &= "," & s1_J0111 - s1_J0112 - s1_J0115 - s1_J0116                   '*0227' J0111 – J0112 – J0115 – J0116
                strSQL &= "," & s1_J0115                                    '*0230'
                strSQL &= "," & s1_J0116                                    '*0232'
                strSQL &= "," & s1_J0118                                    '*0238'
                strSQL &= "," & s1_J0119                                    '*0239'
                ' The locals J0141 and J0142 fill columns J0121 and J0122. They are the xx8 and
                ' xx9 sums of blocks 7x to 11x.
                strSQL &= "," & J0141                                       '*0241'
                strSQL &= "," & J0142                                       '*0242'
                ' Column J0123 follows the same shape for the later blocks: (J0082 - J0089) +
                ' (J0102 - J0109). For example, (500 - 80) + (300 - 20) = 700.
                strSQL &= "," & s1_J0082 - s1_J0089 + (s1_J0102 - s1_J0109)
                ' From here the selected 13x sums go to columns with the same numbers.
                strSQL &= "," & s1_J0131                                    '*0244'
                strSQL &= "," & s1_J0132                                    '*0245'
                ' Column J0133 applies the xx1 minus xx2, xx5 and xx6 rule to the 13x block.
                strSQL &= "," & s1_J0131 - s1_J0132 - s1_J0135 - s1_J0136                   '*0246' J0131 – J0132 – J0135 – J0136
                strSQL &= "," & s1_J0135                                    '*0247'
                strSQL &= "," & s1_J0136                                    '*0249'
                strSQL &= "," & s1_J0137                                    '*0251'
                strSQL &= "," & s1_J0138                                    '*0253'
                strSQL &= "," & s1_J0139                                    '*0254'
                ' Column J0141 takes the selected sum s1_J0141, not the local J0141 that was
                ' written earlier to column J0121.
                strSQL &= "," & s1_J0141                                    '*0256'
                strSQL &= "," & s1_J0142                                    '*0257'
                strSQL &= "," & s1_J0141 - s1_J0142 - s1_J0145 - s1_J0146                   '*0258' J0141 – J0142 – J0145 – J0146
                strSQL &= "," & s1_J0145                                    '*0260'
                strSQL &= "," & s1_J0146                                    '*0262'
                strSQL &= "," & s1_J0147                                    '*0263'
                strSQL &= "," & s1_J0148                                    '*0264'
                strSQL &= "," & s1_J0149                                    '*0265'
                ' Column J0151 takes J0138 + J0148. For example, 60 and 40 give 100.
                strSQL &= "," & J0151
                strSQL &= "," & J0152
                strSQL &= "," & s1_J0161                                    '*493'
                strSQL &= "," & s1_J0162                                    '*0272'
                ' Column J0163 applies the difference rule to the 16x block.
                strSQL &= "," & s1_J0161 - s1_J0162 - s1_J0165 - s1_J0166                   '*0273' J0161 － J0162 － J0165 － J0166
                strSQL &= "," & s1_J0165                                    '*0276'
                strSQL &= "," & s1_J0166                                    '*0277'
                strSQL &= "," & s1_J0167                                    '*0279'
                strSQL &= "," & s1_J0168                                    '*0281'
                strSQL &= "," & s1_J0169                                    '*0282'
                ' Columns J0171 and J0172 take the selected sums here. The locals with the same
                ' names come last, at J0181 and J0182.
                strSQL &= "," & s1_J0171                                    '*0284'
                strSQL &= "," & s1_J0172                                    '*0285'
                strSQL &= "," & s1_J0171 - s1_J0172 - s1_J0175 - s1_J0176                   '*0286' J0171 － J0172 － J0175 － J0176
                strSQL &= "," & s1_J0175                                    '*0289'
                strSQL &= "," & s1_J0176                                    '*0290'
                strSQL &= "," & s1_J0177                                    '*520'
                strSQL &= "," & s1_J0178                                    '*0293'
                strSQL &= "," & s1_J0179                                    '*0294'
                ' The locals J0171 and J0172, the 16x plus 17x xx8 and xx9 totals, fill J0181 and
                ' J0182. For example, J0168 of 30 and J0178 of 10 give 40.
                strSQL &= "," & J0171                                       '*0296'
                strSQL &= "," & J0172                                       '*0297'
                ' Across the four locals, work1 and work2 count each xx8 or xx9 field exactly
                ' once, so they equal the sum of columns J0061, J0121, J0151 and J0181 and of
                ' their xx2 counterparts.
                strSQL &= "," & work1                                       '*0298'
                strSQL &= "," & work2                                       '*0299'
                ' Decimal division by zero throws, so a zero denominator stores 0 instead. For
                ' example, work2 of 2100 over work1 of 2000 gives 1.05 before cm.Round.
                strSQL &= "," & If(work1 = 0, 0D, cm.Round(work2 / work1, 8, 0))   '3月以降は変化率
                strSQL &= "," & 0                                           'エラーフラグ
                ' Now() is also converted with the current culture's date format, and the database
                ' must accept that text for CDATE.
                strSQL &= ",'" & Now() & "'"
                ' The statement ends with a semicolon inside the text, as the delete does, and is
                ' sent to db.ExecuteSql as one string.
                strSQL &= ");"

                ' The delete runs after every value has been converted and the insert text built,
                ' so a conversion failure leaves the earlier row in place. The two statements go
                ' through separate ExecuteSql calls, and this function opens no transaction around
                ' them.
                db.ExecuteSql(deleteSQL)
                db.ExecuteSql(strSQL)

            Else
                ' No insert text is built on this path, so strSQL stays empty and only deleteSQL
                ' is sent.
                db.ExecuteSql(deleteSQL)
            End If

            ' Reached only when the select, the delete and any insert returned without throwing.
            blnRet = True

        Catch ex As Exception
            ' Prefixes the function name and keeps the original exception as InnerException, so
            ' the failing step can still be traced.
            Throw New Exception(cFncNm & " " & ex.Message, ex)
        Finally
            ' Runs on both success and exception, so the reader is closed even when a conversion
            ' or the insert throws.
            If dtb IsNot Nothing Then dtb.Dispose()
        End Try

        ' Reached only on the success path, after the Finally has closed the reader.
        Return blnRet

    End Function

#End Region

End Class
