' Rolls the per-insurer rows of JISY0923 for one year and prefecture into a single row with HCD
' 999 in JISY0923公. The function sums the detail columns of every insurer numbered 001 to 299
' whose 報告マスタ row has J_ADD = 1. From those sums it rebuilds the remainder, subtotal, grand-total
' and ratio columns, then deletes the old 999 row and inserts the new one. It reads the shared
' year, prefecture, insurer and division values, writes the shared gchkkey, and uses db, cm and
' Refer2, so the caller must set the shared values before calling it.
Imports System.Drawing
Imports System.Data.Odbc
Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsSumm

#Region "公集計処理"

#Region "JISY0923公「（１）集約処理」"

    ''' <summary>
    ''' J07024 公集計１
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function J07024公集1() As Boolean

        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned one before it disposes it.
        Dim dbReader As OdbcDataReader = Nothing

        ' The result stays False until the database work finishes. Any exception is rethrown, so a
        ' caller gets True or an exception and never a plain False.
        J07024公集1 = False

        ' Builds the 17-character check key and stores it in the shared gchkkey, which the insert
        ' writes to CHKKEY. For example, prefecture 7, insurer 5 and division 1 give the
        ' four-digit year, then "000000", then "07", "005" and "01". The key carries the insurer
        ' number even though the row written here has HCD 999.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '-- JISY0923 削除 ------------------------------------------------------------------------
        Dim wDelSql As String = "delete from JISY0923公"
        ' The delete keys on year, prefecture and HCD 999, the row the insert writes, not on CHKKEY.
        wDelSql = wDelSql & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = " & 999 & ";"

        ' NENDO and TCD come back under tb1_ aliases, and each sum is aliased tb1_ plus its column
        ' name. The reader fetches every value by that alias, so renaming one side without the
        ' other breaks the lookup.
        Dim Selsql As String = "select "
        Selsql &= " NENDO as tb1_NENDO "
        Selsql &= ",TCD   as tb1_TCD "

        ' Only base columns are summed. J0013, J0033, J0053, J0073, J0093, J0113, J0133, J0143,
        ' J0163, J0173 and the subtotal and ratio columns are not selected, because they are
        ' recomputed below from these sums. J0023, J0043, J0083 and J0103 are summed like the
        ' other base columns.
        Selsql &= ",sum(J0011) as tb1_J0011"
        Selsql &= ",sum(J0012) as tb1_J0012"
        Selsql &= ",sum(J0015) as tb1_J0015"
        Selsql &= ",sum(J0016) as tb1_J0016"
        Selsql &= ",sum(J0017) as tb1_J0017"
        Selsql &= ",sum(J0018) as tb1_J0018"
        Selsql &= ",sum(J0019) as tb1_J0019"
        Selsql &= ",sum(J0021) as tb1_J0021"
        Selsql &= ",sum(J0022) as tb1_J0022"
        Selsql &= ",sum(J0023) as tb1_J0023"
        Selsql &= ",sum(J0025) as tb1_J0025"
        Selsql &= ",sum(J0026) as tb1_J0026"
        Selsql &= ",sum(J0027) as tb1_J0027"
        Selsql &= ",sum(J0028) as tb1_J0028"
        Selsql &= ",sum(J0029) as tb1_J0029"
        Selsql &= ",sum(J0031) as tb1_J0031"
        Selsql &= ",sum(J0032) as tb1_J0032"
        Selsql &= ",sum(J0035) as tb1_J0035"
        Selsql &= ",sum(J0036) as tb1_J0036"
        Selsql &= ",sum(J0037) as tb1_J0037"
        Selsql &= ",sum(J0038) as tb1_J0038"
        Selsql &= ",sum(J0039) as tb1_J0039"
        Selsql &= ",sum(J0041) as tb1_J0041"
        Selsql &= ",sum(J0042) as tb1_J0042"
        Selsql &= ",sum(J0043) as tb1_J0043"
        Selsql &= ",sum(J0045) as tb1_J0045"
        Selsql &= ",sum(J0046) as tb1_J0046"
        Selsql &= ",sum(J0047) as tb1_J0047"
        Selsql &= ",sum(J0048) as tb1_J0048"
        Selsql &= ",sum(J0049) as tb1_J0049"
        Selsql &= ",sum(J0051) as tb1_J0051"
        Selsql &= ",sum(J0052) as tb1_J0052"
        Selsql &= ",sum(J0055) as tb1_J0055"
        Selsql &= ",sum(J0056) as tb1_J0056"
        Selsql &= ",sum(J0057) as tb1_J0057"
        Selsql &= ",sum(J0058) as tb1_J0058"
        Selsql &= ",sum(J0059) as tb1_J0059"
        Selsql &= ",sum(J0071) as tb1_J0071"
        Selsql &= ",sum(J0072) as tb1_J0072"
        Selsql &= ",sum(J0075) as tb1_J0075"
        Selsql &= ",sum(J0076) as tb1_J0076"
        Selsql &= ",sum(J0078) as tb1_J0078"
        Selsql &= ",sum(J0079) as tb1_J0079"
        Selsql &= ",sum(J0081) as tb1_J0081"
        Selsql &= ",sum(J0082) as tb1_J0082"
        Selsql &= ",sum(J0083) as tb1_J0083"
        Selsql &= ",sum(J0085) as tb1_J0085"
        Selsql &= ",sum(J0086) as tb1_J0086"
        Selsql &= ",sum(J0088) as tb1_J0088"
        Selsql &= ",sum(J0089) as tb1_J0089"
        Selsql &= ",sum(J0091) as tb1_J0091"
        Selsql &= ",sum(J0092) as tb1_J0092"
        Selsql &= ",sum(J0095) as tb1_J0095"
        Selsql &= ",sum(J0096) as tb1_J0096"
        Selsql &= ",sum(J0098) as tb1_J0098"
        Selsql &= ",sum(J0099) as tb1_J0099"
        Selsql &= ",sum(J0101) as tb1_J0101"
        Selsql &= ",sum(J0102) as tb1_J0102"
        Selsql &= ",sum(J0103) as tb1_J0103"
        Selsql &= ",sum(J0105) as tb1_J0105"
        Selsql &= ",sum(J0106) as tb1_J0106"
        Selsql &= ",sum(J0108) as tb1_J0108"
        Selsql &= ",sum(J0109) as tb1_J0109"
        Selsql &= ",sum(J0111) as tb1_J0111"
        Selsql &= ",sum(J0112) as tb1_J0112"
        Selsql &= ",sum(J0115) as tb1_J0115"
        Selsql &= ",sum(J0116) as tb1_J0116"
        Selsql &= ",sum(J0118) as tb1_J0118"
        Selsql &= ",sum(J0119) as tb1_J0119"
        Selsql &= ",sum(J0131) as tb1_J0131"
        Selsql &= ",sum(J0132) as tb1_J0132"
        Selsql &= ",sum(J0135) as tb1_J0135"
        Selsql &= ",sum(J0136) as tb1_J0136"
        Selsql &= ",sum(J0137) as tb1_J0137"
        Selsql &= ",sum(J0138) as tb1_J0138"
        Selsql &= ",sum(J0139) as tb1_J0139"
        Selsql &= ",sum(J0141) as tb1_J0141"
        Selsql &= ",sum(J0142) as tb1_J0142"
        Selsql &= ",sum(J0145) as tb1_J0145"
        Selsql &= ",sum(J0146) as tb1_J0146"
        Selsql &= ",sum(J0147) as tb1_J0147"
        Selsql &= ",sum(J0148) as tb1_J0148"
        Selsql &= ",sum(J0149) as tb1_J0149"
        Selsql &= ",sum(J0161) as tb1_J0161"
        Selsql &= ",sum(J0162) as tb1_J0162"
        Selsql &= ",sum(J0165) as tb1_J0165"
        Selsql &= ",sum(J0166) as tb1_J0166"
        Selsql &= ",sum(J0167) as tb1_J0167"
        Selsql &= ",sum(J0168) as tb1_J0168"
        Selsql &= ",sum(J0169) as tb1_J0169"
        Selsql &= ",sum(J0171) as tb1_J0171"
        Selsql &= ",sum(J0172) as tb1_J0172"
        Selsql &= ",sum(J0175) as tb1_J0175"
        Selsql &= ",sum(J0176) as tb1_J0176"
        Selsql &= ",sum(J0177) as tb1_J0177"
        Selsql &= ",sum(J0178) as tb1_J0178"
        Selsql &= ",sum(J0179) as tb1_J0179"
        Selsql &= " from JISY0923 as tb1"
        ' The correlated subquery looks up J_ADD for each insurer's own TCD and HCD. An insurer
        ' with no master row yields NULL, which never equals 1, so its rows are left out of the
        ' sums. The year is concatenated as is here, while the key above formats it with "yyyy".
        Selsql &= "  where " _
          & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
          & "  and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
          & "  and  tb1.HCD between 001 and 299" _
          & "  and   " _
          & "(select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
          & " = 1" _
          & " group by nendo, tcd;"

        Try

            ' The delete runs after the sums have been read, just before the insert. When no insurer
            ' qualifies, the rows for this key are still removed and nothing replaces them.
            ' The where clause fixes both NENDO and TCD, so grouping by them yields at most one
            ' row. That is why a single Read is enough.
            dbReader = DirectCast(db.ExecuteSql2(Selsql), OdbcDataReader)
            '-- JISY0923を参照
            If dbReader.HasRows = True Then
                dbReader.Read()

                ' The rate is looked up for the same year with 区分コード 09 and passed through
                ' cm.Round with 8 and 0. It fills J0001 as the first value after CHKKEY.
                Dim kisoritsu01 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                '-- 変数の定義
                Dim vJ0011 As Decimal = dbReader("tb1_J0011")
                ' Each sum is read into a Decimal local. The derived columns below are built from
                ' these locals, not from stored totals.
                Dim vJ0012 As Decimal = dbReader("tb1_J0012")

                Dim vJ0015 As Decimal = dbReader("tb1_J0015")
                Dim vJ0016 As Decimal = dbReader("tb1_J0016")
                Dim vJ0017 As Decimal = dbReader("tb1_J0017")
                Dim vJ0018 As Decimal = dbReader("tb1_J0018")
                Dim vJ0019 As Decimal = dbReader("tb1_J0019")
                Dim vJ0021 As Decimal = dbReader("tb1_J0021")
                Dim vJ0022 As Decimal = dbReader("tb1_J0022")
                Dim vJ0023 As Decimal = dbReader("tb1_J0023")
                Dim vJ0025 As Decimal = dbReader("tb1_J0025")
                Dim vJ0026 As Decimal = dbReader("tb1_J0026")
                Dim vJ0027 As Decimal = dbReader("tb1_J0027")
                Dim vJ0028 As Decimal = dbReader("tb1_J0028")
                Dim vJ0029 As Decimal = dbReader("tb1_J0029")

                Dim vJ0031 As Decimal = dbReader("tb1_J0031")
                Dim vJ0032 As Decimal = dbReader("tb1_J0032")
                Dim vJ0035 As Decimal = dbReader("tb1_J0035")
                Dim vJ0036 As Decimal = dbReader("tb1_J0036")
                Dim vJ0037 As Decimal = dbReader("tb1_J0037")
                Dim vJ0038 As Decimal = dbReader("tb1_J0038")
                Dim vJ0039 As Decimal = dbReader("tb1_J0039")

                Dim vJ0041 As Decimal = dbReader("tb1_J0041")
                Dim vJ0042 As Decimal = dbReader("tb1_J0042")
                Dim vJ0043 As Decimal = dbReader("tb1_J0043")
                Dim vJ0045 As Decimal = dbReader("tb1_J0045")
                Dim vJ0046 As Decimal = dbReader("tb1_J0046")
                Dim vJ0047 As Decimal = dbReader("tb1_J0047")
                Dim vJ0048 As Decimal = dbReader("tb1_J0048")
                Dim vJ0049 As Decimal = dbReader("tb1_J0049")

                Dim vJ0051 As Decimal = dbReader("tb1_J0051")
                Dim vJ0052 As Decimal = dbReader("tb1_J0052")
                Dim vJ0055 As Decimal = dbReader("tb1_J0055")
                Dim vJ0056 As Decimal = dbReader("tb1_J0056")
                Dim vJ0057 As Decimal = dbReader("tb1_J0057")
                Dim vJ0058 As Decimal = dbReader("tb1_J0058")
                Dim vJ0059 As Decimal = dbReader("tb1_J0059")

                Dim vJ0071 As Decimal = dbReader("tb1_J0071")
                Dim vJ0072 As Decimal = dbReader("tb1_J0072")
                Dim vJ0075 As Decimal = dbReader("tb1_J0075")
                Dim vJ0076 As Decimal = dbReader("tb1_J0076")
                Dim vJ0078 As Decimal = dbReader("tb1_J0078")
                Dim vJ0079 As Decimal = dbReader("tb1_J0079")

                Dim vJ0081 As Decimal = dbReader("tb1_J0081")
                Dim vJ0082 As Decimal = dbReader("tb1_J0082")
                Dim vJ0083 As Decimal = dbReader("tb1_J0083")
                Dim vJ0085 As Decimal = dbReader("tb1_J0085")
                Dim vJ0086 As Decimal = dbReader("tb1_J0086")
                Dim vJ0088 As Decimal = dbReader("tb1_J0088")
                Dim vJ0089 As Decimal = dbReader("tb1_J0089")

                Dim vJ0091 As Decimal = dbReader("tb1_J0091")
                Dim vJ0092 As Decimal = dbReader("tb1_J0092")
                Dim vJ0095 As Decimal = dbReader("tb1_J0095")
                Dim vJ0096 As Decimal = dbReader("tb1_J0096")
                Dim vJ0098 As Decimal = dbReader("tb1_J0098")
                Dim vJ0099 As Decimal = dbReader("tb1_J0099")

                Dim vJ0101 As Decimal = dbReader("tb1_J0101")
                Dim vJ0102 As Decimal = dbReader("tb1_J0102")
                Dim vJ0103 As Decimal = dbReader("tb1_J0103")
                Dim vJ0105 As Decimal = dbReader("tb1_J0105")
                Dim vJ0106 As Decimal = dbReader("tb1_J0106")
                Dim vJ0108 As Decimal = dbReader("tb1_J0108")
                Dim vJ0109 As Decimal = dbReader("tb1_J0109")
                Dim vJ0111 As Decimal = dbReader("tb1_J0111")
                Dim vJ0112 As Decimal = dbReader("tb1_J0112")

                Dim vJ0115 As Decimal = dbReader("tb1_J0115")
                Dim vJ0116 As Decimal = dbReader("tb1_J0116")
                Dim vJ0118 As Decimal = dbReader("tb1_J0118")
                Dim vJ0119 As Decimal = dbReader("tb1_J0119")

                Dim vJ0131 As Decimal = dbReader("tb1_J0131")
                Dim vJ0132 As Decimal = dbReader("tb1_J0132")
                Dim vJ0135 As Decimal = dbReader("tb1_J0135")
                Dim vJ0136 As Decimal = dbReader("tb1_J0136")
                Dim vJ0137 As Decimal = dbReader("tb1_J0137")

                Dim vJ0138 As Decimal = dbReader("tb1_J0138")
                Dim vJ0139 As Decimal = dbReader("tb1_J0139")
                Dim vJ0141 As Decimal = dbReader("tb1_J0141")
                Dim vJ0142 As Decimal = dbReader("tb1_J0142")

                Dim vJ0145 As Decimal = dbReader("tb1_J0145")
                Dim vJ0146 As Decimal = dbReader("tb1_J0146")
                Dim vJ0147 As Decimal = dbReader("tb1_J0147")
                Dim vJ0148 As Decimal = dbReader("tb1_J0148")
                Dim vJ0149 As Decimal = dbReader("tb1_J0149")

                Dim vJ0161 As Decimal = dbReader("tb1_J0161")
                Dim vJ0162 As Decimal = dbReader("tb1_J0162")

                Dim vJ0165 As Decimal = dbReader("tb1_J0165")
                Dim vJ0166 As Decimal = dbReader("tb1_J0166")
                Dim vJ0167 As Decimal = dbReader("tb1_J0167")
                Dim vJ0168 As Decimal = dbReader("tb1_J0168")
                Dim vJ0169 As Decimal = dbReader("tb1_J0169")

                Dim vJ0171 As Decimal = dbReader("tb1_J0171")
                Dim vJ0172 As Decimal = dbReader("tb1_J0172")
                Dim vJ0175 As Decimal = dbReader("tb1_J0175")
                Dim vJ0176 As Decimal = dbReader("tb1_J0176")
                Dim vJ0177 As Decimal = dbReader("tb1_J0177")
                Dim vJ0178 As Decimal = dbReader("tb1_J0178")
                Dim vJ0179 As Decimal = dbReader("tb1_J0179")

                ' J0061 adds the "8" column of each of the five blocks 10 to 50, and J0062 adds
                ' their "9" columns. For example, J0018=1, J0028=2, J0038=3, J0048=4 and J0058=5
                ' give J0061=15.
                Dim vJ0061 As Decimal = vJ0018 + vJ0028 + vJ0038 + vJ0048 + vJ0058
                Dim vJ0062 As Decimal = vJ0019 + vJ0029 + vJ0039 + vJ0049 + vJ0059

                ' J0121 and J0122 do the same for the five blocks 70 to 110, taking the 8 and 9
                ' columns of each.
                Dim vJ0121 As Decimal = vJ0078 + vJ0088 + vJ0098 + vJ0108 + vJ0118
                Dim vJ0122 As Decimal = vJ0079 + vJ0089 + vJ0099 + vJ0109 + vJ0119

                ' The 130 and 140 blocks have only two members, so J0151 and J0152 add just those
                ' two.
                Dim vJ0151 As Decimal = vJ0138 + vJ0148
                Dim vJ0152 As Decimal = vJ0139 + vJ0149

                ' J0181 and J0182 add the 8 and 9 columns of the 160 and 170 blocks.
                Dim vJ0181 As Decimal = vJ0168 + vJ0178
                Dim vJ0182 As Decimal = vJ0169 + vJ0179

                ' J0191 and J0192 add the four group subtotals. J0191 is also the divisor for the
                ' ratio written to J0193.
                Dim vJ0191 As Decimal = vJ0061 + vJ0121 + vJ0151 + vJ0181
                Dim vJ0192 As Decimal = vJ0062 + vJ0122 + vJ0152 + vJ0182


                'INSERT文生成
                Dim InSertSql As String
                ' The column list and the values list are matched by position only. A column added
                ' or moved here needs its value added or moved at the same place in the values
                ' list.
                InSertSql = "insert into JISY0923公("

                InSertSql &= "  NENDO"
                InSertSql &= " ,TUKI"
                InSertSql &= " ,TCD"                 '都道府県コード
                InSertSql &= " ,HCD"                 '保険者番号コード
                InSertSql &= " ,DIV"
                InSertSql &= " ,CHKKEY"
                InSertSql &= " ,J0001"               '基礎率
                InSertSql &= " ,J0011"
                InSertSql &= " ,J0012"
                InSertSql &= " ,J0013"
                InSertSql &= " ,J0015"
                InSertSql &= " ,J0016"
                InSertSql &= " ,J0017"
                InSertSql &= " ,J0018"
                InSertSql &= " ,J0019"
                InSertSql &= " ,J0021"
                InSertSql &= " ,J0022"
                InSertSql &= " ,J0023"
                InSertSql &= " ,J0025"
                InSertSql &= " ,J0026"
                InSertSql &= " ,J0027"
                InSertSql &= " ,J0028"
                InSertSql &= " ,J0029"
                InSertSql &= " ,J0031"
                InSertSql &= " ,J0032"
                InSertSql &= " ,J0033"
                InSertSql &= " ,J0035"
                InSertSql &= " ,J0036"
                InSertSql &= " ,J0037"
                InSertSql &= " ,J0038"
                InSertSql &= " ,J0039"
                InSertSql &= " ,J0041"
                InSertSql &= " ,J0042"
                InSertSql &= " ,J0043"
                InSertSql &= " ,J0045"
                InSertSql &= " ,J0046"
                InSertSql &= " ,J0047"
                InSertSql &= " ,J0048"
                InSertSql &= " ,J0049"
                InSertSql &= " ,J0051"
                InSertSql &= " ,J0052"
                InSertSql &= " ,J0053"
                InSertSql &= " ,J0055"
                InSertSql &= " ,J0056"
                InSertSql &= " ,J0057"
                InSertSql &= " ,J0058"
                InSertSql &= " ,J0059"
                InSertSql &= " ,J0061"
                InSertSql &= " ,J0062"

                InSertSql &= " ,J0071"
                InSertSql &= " ,J0072"
                InSertSql &= " ,J0073"
                InSertSql &= " ,J0075"
                InSertSql &= " ,J0076"
                InSertSql &= " ,J0078"
                InSertSql &= " ,J0079"
                InSertSql &= " ,J0081"
                InSertSql &= " ,J0082"
                InSertSql &= " ,J0083"
                InSertSql &= " ,J0085"
                InSertSql &= " ,J0086"
                InSertSql &= " ,J0088"
                InSertSql &= " ,J0089"
                InSertSql &= " ,J0091"
                InSertSql &= " ,J0092"
                InSertSql &= " ,J0093"
                InSertSql &= " ,J0095"
                InSertSql &= " ,J0096"
                InSertSql &= " ,J0098"
                InSertSql &= " ,J0099"
                InSertSql &= " ,J0101"
                InSertSql &= " ,J0102"
                InSertSql &= " ,J0103"
                InSertSql &= " ,J0105"
                InSertSql &= " ,J0106"
                InSertSql &= " ,J0108"
                InSertSql &= " ,J0109"
                InSertSql &= " ,J0111"
                InSertSql &= " ,J0112"
                InSertSql &= " ,J0113"

                InSertSql &= " ,J0115"
                InSertSql &= " ,J0116"
                InSertSql &= " ,J0118"
                InSertSql &= " ,J0119"

                InSertSql &= " ,J0121"
                InSertSql &= " ,J0122"

                InSertSql &= " ,J0131"
                InSertSql &= " ,J0132"
                InSertSql &= " ,J0133"
                InSertSql &= " ,J0135"
                InSertSql &= " ,J0136"
                InSertSql &= " ,J0137"
                InSertSql &= " ,J0138"
                InSertSql &= " ,J0139"
                InSertSql &= " ,J0141"
                InSertSql &= " ,J0142"
                InSertSql &= " ,J0143"
                InSertSql &= " ,J0145"
                InSertSql &= " ,J0146"
                InSertSql &= " ,J0147"
                InSertSql &= " ,J0148"
                InSertSql &= " ,J0149"
                InSertSql &= " ,J0151"
                InSertSql &= " ,J0152"
                InSertSql &= " ,J0161"
                InSertSql &= " ,J0162"
                InSertSql &= " ,J0163"
                InSertSql &= " ,J0165"
                InSertSql &= " ,J0166"
                InSertSql &= " ,J0167"
                InSertSql &= " ,J0168"
                InSertSql &= " ,J0169"
                InSertSql &= " ,J0171"
                InSertSql &= " ,J0172"
                InSertSql &= " ,J0173"
                InSertSql &= " ,J0175"
                InSertSql &= " ,J0176"
                InSertSql &= " ,J0177"
                InSertSql &= " ,J0178"
                InSertSql &= " ,J0179"
                InSertSql &= " ,J0181"
                InSertSql &= " ,J0182"
                InSertSql &= " ,J0191"
                InSertSql &= " ,J0192"
                InSertSql &= " ,J0193"
                ' SEL and CDATE close both lists, after J0193.
                InSertSql &= " ,SEL"                 '抽出フラグ
                InSertSql &= " ,CDATE"               '作成日時
                InSertSql &= ")"

                '欄数、項目数の指定があって不一致であればエラーが発生する
                InSertSql &= " values("

                ' NENDO and TCD are taken from the grouped row rather than from the shared values,
                ' so they are exactly what the select matched. TUKI is written as null.
                InSertSql += " '" & dbReader("tb1_NENDO") & "'"
                InSertSql &= ",null"

                InSertSql += "," & dbReader("tb1_TCD")               '都道府県コード
                ' HCD is fixed at 999, the same value the delete clears, so running the function
                ' again replaces the row instead of adding a second one.
                InSertSql &= "," & 999               '保険者番号コード
                ' The division goes in unpadded here, while the key above pads it to two digits.
                InSertSql &= "," & gdiv

                ' The key is quoted because it is text with leading zeros, for example "07" and
                ' "005".
                InSertSql &= ",'" & gchkkey & "'"

                InSertSql &= "," & kisoritsu01             '基礎率
                InSertSql &= "," & vJ0011
                InSertSql &= "," & vJ0012
                ' In Visual Basic, subtraction binds tighter than &, so the difference is computed
                ' first and then appended as text. For example, J0011=100, J0012=20, J0015=30 and
                ' J0016=10 append ",40" as J0013.
                InSertSql &= "," & vJ0011 - vJ0012 - vJ0015 - vJ0016
                InSertSql &= "," & vJ0015
                InSertSql &= "," & vJ0016
                InSertSql &= "," & vJ0017
                InSertSql &= "," & vJ0018
                InSertSql &= "," & vJ0019
                InSertSql &= "," & vJ0021
                InSertSql &= "," & vJ0022
                InSertSql &= "," & vJ0023
                InSertSql &= "," & vJ0025
                InSertSql &= "," & vJ0026
                InSertSql &= "," & vJ0027
                InSertSql &= "," & vJ0028
                InSertSql &= "," & vJ0029
                InSertSql &= "," & vJ0031
                InSertSql &= "," & vJ0032
                ' This gives J0033 by the same pattern, taking J0031 minus J0032, J0035 and J0036
                ' from the summed values.
                InSertSql &= "," & vJ0031 - vJ0032 - vJ0035 - vJ0036
                InSertSql &= "," & vJ0035
                InSertSql &= "," & vJ0036
                InSertSql &= "," & vJ0037
                InSertSql &= "," & vJ0038
                InSertSql &= "," & vJ0039
                InSertSql &= "," & vJ0041
                InSertSql &= "," & vJ0042
                InSertSql &= "," & vJ0043
                InSertSql &= "," & vJ0045
                InSertSql &= "," & vJ0046
                InSertSql &= "," & vJ0047
                InSertSql &= "," & vJ0048
                InSertSql &= "," & vJ0049
                InSertSql &= "," & vJ0051
                InSertSql &= "," & vJ0052
                ' This is J0053 for the 50 block. The block then ends with its 8 and 9 columns and
                ' the J0061 and J0062 subtotals.
                InSertSql &= "," & vJ0051 - vJ0052 - vJ0055 - vJ0056
                InSertSql &= "," & vJ0055
                InSertSql &= "," & vJ0056
                InSertSql &= "," & vJ0057
                InSertSql &= "," & vJ0058
                InSertSql &= "," & vJ0059
                InSertSql &= "," & vJ0061
                InSertSql &= "," & vJ0062
                '--
                InSertSql &= "," & vJ0071
                InSertSql &= "," & vJ0072
                ' This is J0073, the 70-block remainder. J0093 and J0113 follow the same pattern
                ' further down.
                InSertSql &= "," & vJ0071 - vJ0072 - vJ0075 - vJ0076
                InSertSql &= "," & vJ0075
                InSertSql &= "," & vJ0076
                InSertSql &= "," & vJ0078
                InSertSql &= "," & vJ0079
                InSertSql &= "," & vJ0081
                InSertSql &= "," & vJ0082
                InSertSql &= "," & vJ0083
                InSertSql &= "," & vJ0085
                InSertSql &= "," & vJ0086
                InSertSql &= "," & vJ0088
                InSertSql &= "," & vJ0089
                InSertSql &= "," & vJ0091
                InSertSql &= "," & vJ0092
                InSertSql &= "," & vJ0091 - vJ0092 - vJ0095 - vJ0096
                InSertSql &= "," & vJ0095
                InSertSql &= "," & vJ0096
                InSertSql &= "," & vJ0098
                InSertSql &= "," & vJ0099
                InSertSql &= "," & vJ0101
                InSertSql &= "," & vJ0102
                InSertSql &= "," & vJ0103
                InSertSql &= "," & vJ0105
                InSertSql &= "," & vJ0106
                InSertSql &= "," & vJ0108
                InSertSql &= "," & vJ0109
                InSertSql &= "," & vJ0111
                InSertSql &= "," & vJ0112
                InSertSql &= "," & vJ0111 - vJ0112 - vJ0115 - vJ0116
                InSertSql &= "," & vJ0115
                InSertSql &= "," & vJ0116
                InSertSql &= "," & vJ0118
                InSertSql &= "," & vJ0119

                ' The J0121 and J0122 subtotals sit after the 110 block, in the same place J0061
                ' and J0062 hold in the first group.
                InSertSql &= "," & vJ0121
                InSertSql &= "," & vJ0122

                InSertSql &= "," & vJ0131
                InSertSql &= "," & vJ0132
                ' The 130 and 140 blocks each compute a remainder (J0133, J0143) and finish with
                ' the subtotals J0151 and J0152.
                InSertSql &= "," & vJ0131 - vJ0132 - vJ0135 - vJ0136
                InSertSql &= "," & vJ0135
                InSertSql &= "," & vJ0136
                InSertSql &= "," & vJ0137
                InSertSql &= "," & vJ0138
                InSertSql &= "," & vJ0139
                InSertSql &= "," & vJ0141
                InSertSql &= "," & vJ0142
                InSertSql &= "," & vJ0141 - vJ0142 - vJ0145 - vJ0146
                InSertSql &= "," & vJ0145
                InSertSql &= "," & vJ0146
                InSertSql &= "," & vJ0147
                InSertSql &= "," & vJ0148
                InSertSql &= "," & vJ0149
                InSertSql &= "," & vJ0151
                InSertSql &= "," & vJ0152
                InSertSql &= "," & vJ0161
                InSertSql &= "," & vJ0162
                ' The 160 and 170 blocks repeat that two-block pattern, giving J0163, J0173, J0181
                ' and J0182.
                InSertSql &= "," & vJ0161 - vJ0162 - vJ0165 - vJ0166
                InSertSql &= "," & vJ0165
                InSertSql &= "," & vJ0166
                InSertSql &= "," & vJ0167
                InSertSql &= "," & vJ0168
                InSertSql &= "," & vJ0169
                InSertSql &= "," & vJ0171
                InSertSql &= "," & vJ0172
                InSertSql &= "," & vJ0171 - vJ0172 - vJ0175 - vJ0176
                InSertSql &= "," & vJ0175
                InSertSql &= "," & vJ0176
                InSertSql &= "," & vJ0177
                InSertSql &= "," & vJ0178
                InSertSql &= "," & vJ0179
                InSertSql &= "," & vJ0181
                InSertSql &= "," & vJ0182
                ' The grand totals are written just before the ratio that is computed from them.
                InSertSql &= "," & vJ0191
                InSertSql &= "," & vJ0192
                ' J0193 is J0192 divided by J0191, passed through cm.Round with 8 and 0. A zero
                ' total writes 0 instead of dividing. For example, J0191=200 and J0192=50 give
                ' 0.25.
                InSertSql &= "," & If(vJ0191 = 0, 0D, cm.Round(vJ0192 / vJ0191, 8, 0))

                ' The new row is written with SEL set to 0.
                Const cellSEL As Integer = 0
                InSertSql &= "," & cellSEL
                ' The creation time is written as quoted text in the current default Now format.
                InSertSql &= ",'" & Now & "'"   '作成日時
                InSertSql &= ");"

                ' The delete and the insert run as two separate calls while the reader is still
                ' open. If the insert fails after the delete has succeeded, the 999 row is left
                ' missing.
                Call db.ExecuteSql(wDelSql)
                Call db.ExecuteSql(InSertSql)

            Else
                ' The old row is cleared even when nothing qualifies, so a stale total does not
                ' survive.
                Call db.ExecuteSql(wDelSql)
            End If
            ' Both branches reach this line only after their ExecuteSql calls have returned.
            J07024公集1 = True

        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as the
            ' inner exception for the caller.
            Throw New Exception("J07024公集1 " + ex.Message, ex)
        Finally
            ' The reader is released whether the function succeeded or threw.
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
        End Try

    End Function

#End Region

#End Region

End Class
