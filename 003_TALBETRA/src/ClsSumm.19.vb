' Builds one roll-up row in JISY0822公 for a year and organisation code from the per-facility rows
' of JISY0822. J07025公集1 sums the detail columns of facilities numbered 1 to 299 that 報告マスタ flags
' with J_ADD = 1. It then works out the balance, subtotal, grand-total and ratio columns in memory
' and writes everything back under facility number 999. It reads the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv, sets the shared gchkkey, and relies on db for SQL, cm for
' rounding and Refer2 for a rate lookup. The order is fixed: select and read, build the insert
' text, delete the old 999 row, then insert.
Imports TALBETRA.ClsCom
Imports TALBETRA.ClsMain
Partial Public Class ClsSumm

#Region "コピー"
    ''' <summary>
    ''' (旧)様式５ 固定資産の明細（キャッシュフロー計算書）
    ''' JISY0822よりデータ集計し公会計集計テーブルに更新するもの
    ''' </summary>
    Public Function J07025公集1() As Boolean
        ' Reader for the single aggregate row, declared outside the Try so the Finally block can
        ' reach it; it stays open until the Finally block, after the delete and insert have run.
        Dim myReader As Odbc.OdbcDataReader = Nothing
        ' Set to True only after the delete, and the insert when there is data, have completed;
        ' every exception is rethrown rather than turned into False, so a normal return always
        ' yields True.
        Dim blnRtn As Boolean = False
        ' Shared key written into CHKKEY: the year, six zeros, the prefecture number padded to 2
        ' digits, the insurer number padded to 3 and gdiv padded to 2. For example prefecture 5,
        ' insurer 12 and gdiv 1 give the tail "0501201" after the year and the zeros.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")
        '対象データ削除
        Dim delsql As String = "delete from JISY0822公"
        ' The delete runs after the aggregate has been read. When no facility qualifies, the old
        ' row is still removed and nothing is written back.
        delsql &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = " & 999 & ";"

        ' Reused: it first holds the aggregate select, then is overwritten with the insert
        ' statement once the row has been read.
        Dim sql As String

        ' Each sum is aliased as tb1_ plus the column name, and the reads below fetch it by that
        ' alias. A new column therefore needs an alias here, a CDec read, and a slot in both
        ' insert lists. Third-of-block columns such as J0013, J0033 and J0053 are not summed,
        ' because the insert recomputes them from other sums.
        sql = "select "
        sql &= " NENDO as tb1_NENDO "           '年度
        sql &= ",TCD   as tb1_TCD "             '団体コード
        sql &= ",sum(J0011) as tb1_J0011"
        sql &= ",sum(J0012) as tb1_J0012"
        sql &= ",sum(J0015) as tb1_J0015"
        sql &= ",sum(J0016) as tb1_J0016"
        sql &= ",sum(J0017) as tb1_J0017"
        sql &= ",sum(J0018) as tb1_J0018"
        sql &= ",sum(J0019) as tb1_J0019"
        sql &= ",sum(J0021) as tb1_J0021"
        sql &= ",sum(J0022) as tb1_J0022"
        sql &= ",sum(J0023) as tb1_J0023"
        sql &= ",sum(J0025) as tb1_J0025"
        sql &= ",sum(J0026) as tb1_J0026"
        sql &= ",sum(J0027) as tb1_J0027"
        sql &= ",sum(J0028) as tb1_J0028"
        sql &= ",sum(J0029) as tb1_J0029"
        sql &= ",sum(J0031) as tb1_J0031"
        sql &= ",sum(J0032) as tb1_J0032"
        sql &= ",sum(J0035) as tb1_J0035"
        sql &= ",sum(J0036) as tb1_J0036"
        sql &= ",sum(J0037) as tb1_J0037"
        sql &= ",sum(J0038) as tb1_J0038"
        sql &= ",sum(J0039) as tb1_J0039"
        sql &= ",sum(J0041) as tb1_J0041"
        sql &= ",sum(J0042) as tb1_J0042"
        sql &= ",sum(J0043) as tb1_J0043"
        sql &= ",sum(J0045) as tb1_J0045"
        sql &= ",sum(J0046) as tb1_J0046"
        sql &= ",sum(J0047) as tb1_J0047"
        sql &= ",sum(J0048) as tb1_J0048"
        sql &= ",sum(J0049) as tb1_J0049"
        sql &= ",sum(J0051) as tb1_J0051"
        sql &= ",sum(J0052) as tb1_J0052"
        sql &= ",sum(J0055) as tb1_J0055"
        sql &= ",sum(J0056) as tb1_J0056"
        sql &= ",sum(J0057) as tb1_J0057"
        sql &= ",sum(J0058) as tb1_J0058"
        sql &= ",sum(J0059) as tb1_J0059"
        sql &= ",sum(J0071) as tb1_J0071"
        sql &= ",sum(J0072) as tb1_J0072"
        sql &= ",sum(J0075) as tb1_J0075"
        sql &= ",sum(J0076) as tb1_J0076"
        sql &= ",sum(J0078) as tb1_J0078"
        sql &= ",sum(J0079) as tb1_J0079"
        sql &= ",sum(J0081) as tb1_J0081"
        sql &= ",sum(J0082) as tb1_J0082"
        sql &= ",sum(J0083) as tb1_J0083"
        sql &= ",sum(J0085) as tb1_J0085"
        sql &= ",sum(J0086) as tb1_J0086"
        sql &= ",sum(J0088) as tb1_J0088"
        sql &= ",sum(J0089) as tb1_J0089"
        sql &= ",sum(J0091) as tb1_J0091"
        sql &= ",sum(J0092) as tb1_J0092"
        sql &= ",sum(J0095) as tb1_J0095"
        sql &= ",sum(J0096) as tb1_J0096"
        sql &= ",sum(J0098) as tb1_J0098"
        sql &= ",sum(J0099) as tb1_J0099"
        sql &= ",sum(J0101) as tb1_J0101"
        sql &= ",sum(J0102) as tb1_J0102"
        sql &= ",sum(J0103) as tb1_J0103"
        sql &= ",sum(J0105) as tb1_J0105"
        sql &= ",sum(J0106) as tb1_J0106"
        sql &= ",sum(J0108) as tb1_J0108"
        sql &= ",sum(J0109) as tb1_J0109"
        sql &= ",sum(J0111) as tb1_J0111"
        sql &= ",sum(J0112) as tb1_J0112"
        sql &= ",sum(J0115) as tb1_J0115"
        sql &= ",sum(J0116) as tb1_J0116"
        sql &= ",sum(J0118) as tb1_J0118"
        sql &= ",sum(J0119) as tb1_J0119"
        sql &= ",sum(J0131) as tb1_J0131"
        sql &= ",sum(J0132) as tb1_J0132"
        sql &= ",sum(J0135) as tb1_J0135"
        sql &= ",sum(J0136) as tb1_J0136"
        sql &= ",sum(J0137) as tb1_J0137"
        sql &= ",sum(J0138) as tb1_J0138"
        sql &= ",sum(J0139) as tb1_J0139"
        sql &= ",sum(J0141) as tb1_J0141"
        sql &= ",sum(J0142) as tb1_J0142"
        sql &= ",sum(J0145) as tb1_J0145"
        sql &= ",sum(J0146) as tb1_J0146"
        sql &= ",sum(J0147) as tb1_J0147"
        sql &= ",sum(J0148) as tb1_J0148"
        sql &= ",sum(J0149) as tb1_J0149"
        sql &= ",sum(J0161) as tb1_J0161"
        sql &= ",sum(J0162) as tb1_J0162"
        sql &= ",sum(J0165) as tb1_J0165"
        sql &= ",sum(J0166) as tb1_J0166"
        sql &= ",sum(J0167) as tb1_J0167"
        sql &= ",sum(J0168) as tb1_J0168"
        sql &= ",sum(J0169) as tb1_J0169"
        sql &= ",sum(J0171) as tb1_J0171"
        sql &= ",sum(J0172) as tb1_J0172"
        sql &= ",sum(J0175) as tb1_J0175"
        sql &= ",sum(J0176) as tb1_J0176"
        sql &= ",sum(J0177) as tb1_J0177"
        sql &= ",sum(J0178) as tb1_J0178"
        sql &= ",sum(J0179) as tb1_J0179"
        sql &= " from JISY0822 as tb1"
        ' A facility counts only when its 報告マスタ row has J_ADD = 1; with no matching row the
        ' comparison is NULL and the facility is left out. The where clause fixes NENDO and TCD,
        ' so grouping by those two yields at most one row.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and  tb1.HCD between 001 and 299 " & " and  " & _
                  " (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 group by nendo, tcd;"

        ' Every database step, including the delete in either branch, sits inside this block, so
        ' any failure ends up in the Catch below.
        Try

            ' Only the select goes through ExecuteSql2, which hands back a reader; the delete and
            ' insert use ExecuteSql.
            myReader = db.ExecuteSql2(sql)

            ' No qualifying facility means no row at all; in that case control goes to the Else
            ' branch and only the delete runs.
            If myReader.HasRows Then

                ' A single Read is enough because the grouped query returns at most one row.
                myReader.Read()

                ' J0001 is looked up from 基礎率 for this year with 区分コード 09 and rounded by cm.Round
                ' with arguments 8 and 0. It is written unchanged into J0001 and takes no part in
                ' any of the sums below.
                Dim J0001 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = " & "09", ""), 8, 0)
                ' SUM gives NULL when every value in a column is NULL, and CDec cannot convert
                ' DBNull, so such a column throws here, before the delete has run.
                Dim J0011 As Decimal = CDec(myReader("tb1_J0011"))
                ' Each read mirrors one alias in the select. Reading a name the select does not
                ' return makes the reader's indexer throw, which surfaces through the Catch.
                Dim J0012 As Decimal = CDec(myReader("tb1_J0012"))
                Dim J0015 As Decimal = CDec(myReader("tb1_J0015"))
                Dim J0016 As Decimal = CDec(myReader("tb1_J0016"))
                Dim J0017 As Decimal = CDec(myReader("tb1_J0017"))
                Dim J0018 As Decimal = CDec(myReader("tb1_J0018"))
                Dim J0019 As Decimal = CDec(myReader("tb1_J0019"))
                Dim J0021 As Decimal = CDec(myReader("tb1_J0021"))
                Dim J0022 As Decimal = CDec(myReader("tb1_J0022"))
                Dim J0023 As Decimal = CDec(myReader("tb1_J0023"))
                Dim J0025 As Decimal = CDec(myReader("tb1_J0025"))
                Dim J0026 As Decimal = CDec(myReader("tb1_J0026"))
                Dim J0027 As Decimal = CDec(myReader("tb1_J0027"))
                Dim J0028 As Decimal = CDec(myReader("tb1_J0028"))
                Dim J0029 As Decimal = CDec(myReader("tb1_J0029"))
                Dim J0031 As Decimal = CDec(myReader("tb1_J0031"))
                Dim J0032 As Decimal = CDec(myReader("tb1_J0032"))
                Dim J0035 As Decimal = CDec(myReader("tb1_J0035"))
                Dim J0036 As Decimal = CDec(myReader("tb1_J0036"))
                Dim J0037 As Decimal = CDec(myReader("tb1_J0037"))
                Dim J0038 As Decimal = CDec(myReader("tb1_J0038"))
                Dim J0039 As Decimal = CDec(myReader("tb1_J0039"))
                Dim J0041 As Decimal = CDec(myReader("tb1_J0041"))
                Dim J0042 As Decimal = CDec(myReader("tb1_J0042"))
                Dim J0043 As Decimal = CDec(myReader("tb1_J0043"))
                Dim J0045 As Decimal = CDec(myReader("tb1_J0045"))
                Dim J0046 As Decimal = CDec(myReader("tb1_J0046"))
                Dim J0047 As Decimal = CDec(myReader("tb1_J0047"))
                Dim J0048 As Decimal = CDec(myReader("tb1_J0048"))
                Dim J0049 As Decimal = CDec(myReader("tb1_J0049"))
                Dim J0051 As Decimal = CDec(myReader("tb1_J0051"))
                Dim J0052 As Decimal = CDec(myReader("tb1_J0052"))
                Dim J0055 As Decimal = CDec(myReader("tb1_J0055"))
                Dim J0056 As Decimal = CDec(myReader("tb1_J0056"))
                Dim J0057 As Decimal = CDec(myReader("tb1_J0057"))
                Dim J0058 As Decimal = CDec(myReader("tb1_J0058"))
                Dim J0059 As Decimal = CDec(myReader("tb1_J0059"))
                Dim J0071 As Decimal = CDec(myReader("tb1_J0071"))
                Dim J0072 As Decimal = CDec(myReader("tb1_J0072"))
                Dim J0075 As Decimal = CDec(myReader("tb1_J0075"))
                Dim J0076 As Decimal = CDec(myReader("tb1_J0076"))
                Dim J0078 As Decimal = CDec(myReader("tb1_J0078"))
                Dim J0079 As Decimal = CDec(myReader("tb1_J0079"))
                Dim J0081 As Decimal = CDec(myReader("tb1_J0081"))
                Dim J0082 As Decimal = CDec(myReader("tb1_J0082"))
                Dim J0083 As Decimal = CDec(myReader("tb1_J0083"))
                Dim J0085 As Decimal = CDec(myReader("tb1_J0085"))
                Dim J0086 As Decimal = CDec(myReader("tb1_J0086"))
                Dim J0088 As Decimal = CDec(myReader("tb1_J0088"))
                Dim J0089 As Decimal = CDec(myReader("tb1_J0089"))
                Dim J0091 As Decimal = CDec(myReader("tb1_J0091"))
                Dim J0092 As Decimal = CDec(myReader("tb1_J0092"))
                Dim J0095 As Decimal = CDec(myReader("tb1_J0095"))
                Dim J0096 As Decimal = CDec(myReader("tb1_J0096"))
                Dim J0098 As Decimal = CDec(myReader("tb1_J0098"))
                Dim J0099 As Decimal = CDec(myReader("tb1_J0099"))
                Dim J0101 As Decimal = CDec(myReader("tb1_J0101"))
                Dim J0102 As Decimal = CDec(myReader("tb1_J0102"))
                Dim J0103 As Decimal = CDec(myReader("tb1_J0103"))
                Dim J0105 As Decimal = CDec(myReader("tb1_J0105"))
                Dim J0106 As Decimal = CDec(myReader("tb1_J0106"))
                Dim J0108 As Decimal = CDec(myReader("tb1_J0108"))
                Dim J0109 As Decimal = CDec(myReader("tb1_J0109"))
                Dim J0111 As Decimal = CDec(myReader("tb1_J0111"))
                Dim J0112 As Decimal = CDec(myReader("tb1_J0112"))
                Dim J0115 As Decimal = CDec(myReader("tb1_J0115"))
                Dim J0116 As Decimal = CDec(myReader("tb1_J0116"))
                Dim J0118 As Decimal = CDec(myReader("tb1_J0118"))
                Dim J0119 As Decimal = CDec(myReader("tb1_J0119"))
                Dim J0131 As Decimal = CDec(myReader("tb1_J0131"))
                Dim J0132 As Decimal = CDec(myReader("tb1_J0132"))
                Dim J0135 As Decimal = CDec(myReader("tb1_J0135"))
                Dim J0136 As Decimal = CDec(myReader("tb1_J0136"))
                Dim J0137 As Decimal = CDec(myReader("tb1_J0137"))
                Dim J0138 As Decimal = CDec(myReader("tb1_J0138"))
                Dim J0139 As Decimal = CDec(myReader("tb1_J0139"))
                Dim J0141 As Decimal = CDec(myReader("tb1_J0141"))
                Dim J0142 As Decimal = CDec(myReader("tb1_J0142"))
                Dim J0145 As Decimal = CDec(myReader("tb1_J0145"))
                Dim J0146 As Decimal = CDec(myReader("tb1_J0146"))
                Dim J0147 As Decimal = CDec(myReader("tb1_J0147"))
                Dim J0148 As Decimal = CDec(myReader("tb1_J0148"))
                Dim J0149 As Decimal = CDec(myReader("tb1_J0149"))
                Dim J0161 As Decimal = CDec(myReader("tb1_J0161"))
                Dim J0162 As Decimal = CDec(myReader("tb1_J0162"))
                Dim J0165 As Decimal = CDec(myReader("tb1_J0165"))
                Dim J0166 As Decimal = CDec(myReader("tb1_J0166"))
                Dim J0167 As Decimal = CDec(myReader("tb1_J0167"))
                Dim J0168 As Decimal = CDec(myReader("tb1_J0168"))
                Dim J0169 As Decimal = CDec(myReader("tb1_J0169"))
                Dim J0171 As Decimal = CDec(myReader("tb1_J0171"))
                Dim J0172 As Decimal = CDec(myReader("tb1_J0172"))
                Dim J0175 As Decimal = CDec(myReader("tb1_J0175"))
                Dim J0176 As Decimal = CDec(myReader("tb1_J0176"))
                Dim J0177 As Decimal = CDec(myReader("tb1_J0177"))
                Dim J0178 As Decimal = CDec(myReader("tb1_J0178"))
                Dim J0179 As Decimal = CDec(myReader("tb1_J0179"))

                '集計用
                Dim TJ0121 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                ' Subtotals across blocks: TJ0121, on the line above, adds the x8 columns of
                ' blocks 001x to 005x, and this line adds their x9 columns. For example J0019=10,
                ' J0029=20, J0039=0, J0049=5 and J0059=15 give TJ0122=50. These two land in J0061
                ' and J0062.
                Dim TJ0122 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                ' Same pattern for blocks 007x to 011x. TJ0131 and TJ0133 are written to columns
                ' J0121 and J0122, not to any column named J0131 or J0133; the local J0131 is a
                ' separate summed value that goes to column J0131.
                Dim TJ0131 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim TJ0133 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119
                ' The 013x/014x pair gives TJ0143/TJ0144, written to J0151/J0152, and the
                ' 016x/017x pair gives TJ0151/TJ0152, written to J0181/J0182.
                Dim TJ0143 As Decimal = J0138 + J0148
                Dim TJ0144 As Decimal = J0139 + J0149
                Dim TJ0151 As Decimal = J0168 + J0178
                Dim TJ0152 As Decimal = J0169 + J0179
                ' Grand totals over the four subtotals. They are written to J0191 and J0192, and
                ' their ratio goes to J0193.
                Dim TJ0171 As Decimal = TJ0121 + TJ0131 + TJ0143 + TJ0151
                Dim TJ0172 As Decimal = TJ0122 + TJ0133 + TJ0144 + TJ0152


                ' The column list and the values list are matched purely by position. Adding or
                ' removing a column here needs the same change at the same place in the values
                ' list, or every later value shifts into the wrong column.
                sql = "insert into JISY0822公("
                sql &= "  NENDO"                    '年度
                sql &= " ,TUKI"                     '月
                sql &= " ,TCD"                      '団体コード
                sql &= " ,HCD"                      '施設番号"
                sql &= " ,DIV"                      '処理区分
                sql &= " ,CHKKEY"                   '複数フラグ
                sql &= " ,J0001"                      '基礎率
                sql &= " ,J0011"                      '年度首
                sql &= " ,J0012"
                ' J0013 has no source sum; its value is a difference computed in the values list.
                ' J0033, J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173 are handled the
                ' same way. J0023, J0043, J0083 and J0103 are copied sums instead.
                sql &= " ,J0013"
                sql &= " ,J0015"
                sql &= " ,J0016"
                sql &= " ,J0017"
                sql &= " ,J0018"
                sql &= " ,J0019"
                sql &= " ,J0021"
                sql &= " ,J0022"
                sql &= " ,J0023"
                sql &= " ,J0025"
                sql &= " ,J0026"
                sql &= " ,J0027"
                sql &= " ,J0028"
                sql &= " ,J0029"
                sql &= " ,J0031"
                sql &= " ,J0032"
                sql &= " ,J0033"
                sql &= " ,J0035"
                sql &= " ,J0036"
                sql &= " ,J0037"
                sql &= " ,J0038"
                sql &= " ,J0039"
                sql &= " ,J0041"
                sql &= " ,J0042"
                sql &= " ,J0043"
                sql &= " ,J0045"
                sql &= " ,J0046"
                sql &= " ,J0047"
                sql &= " ,J0048"
                sql &= " ,J0049"
                sql &= " ,J0051"
                sql &= " ,J0052"
                sql &= " ,J0053"
                sql &= " ,J0055"
                sql &= " ,J0056"
                sql &= " ,J0057"
                sql &= " ,J0058"
                sql &= " ,J0059"
                ' J0061 and J0062 take the TJ0121/TJ0122 subtotals rather than summed source
                ' columns.
                sql &= " ,J0061"
                sql &= " ,J0062"
                sql &= " ,J0071"
                sql &= " ,J0072"
                sql &= " ,J0073"
                sql &= " ,J0075"
                sql &= " ,J0076"
                sql &= " ,J0078"
                sql &= " ,J0079"
                sql &= " ,J0081"
                sql &= " ,J0082"
                sql &= " ,J0083"
                sql &= " ,J0085"
                sql &= " ,J0086"
                sql &= " ,J0088"
                sql &= " ,J0089"
                sql &= " ,J0091"
                sql &= " ,J0092"
                sql &= " ,J0093"
                sql &= " ,J0095"
                sql &= " ,J0096"
                sql &= " ,J0098"
                sql &= " ,J0099"
                sql &= " ,J0101"
                sql &= " ,J0102"
                sql &= " ,J0103"
                sql &= " ,J0105"
                sql &= " ,J0106"
                sql &= " ,J0108"
                sql &= " ,J0109"
                sql &= " ,J0111"
                sql &= " ,J0112"
                sql &= " ,J0113"
                sql &= " ,J0115"
                sql &= " ,J0116"
                sql &= " ,J0118"
                sql &= " ,J0119"
                sql &= " ,J0121"
                sql &= " ,J0122"
                sql &= " ,J0131"
                sql &= " ,J0132"
                sql &= " ,J0133"
                sql &= " ,J0135"
                sql &= " ,J0136"
                sql &= " ,J0137"
                sql &= " ,J0138"
                sql &= " ,J0139"
                sql &= " ,J0141"
                sql &= " ,J0142"
                sql &= " ,J0143"
                sql &= " ,J0145"
                sql &= " ,J0146"
                sql &= " ,J0147"
                sql &= " ,J0148"
                sql &= " ,J0149"
                sql &= " ,J0151"
                sql &= " ,J0152"
                sql &= " ,J0161"
                sql &= " ,J0162"
                sql &= " ,J0163"
                sql &= " ,J0165"
                sql &= " ,J0166"
                sql &= " ,J0167"
                sql &= " ,J0168"
                sql &= " ,J0169"
                sql &= " ,J0171"
                sql &= " ,J0172"
                sql &= " ,J0173"
                sql &= " ,J0175"
                sql &= " ,J0176"
                sql &= " ,J0177"
                sql &= " ,J0178"
                sql &= " ,J0179"
                sql &= " ,J0181"
                sql &= " ,J0182"
                sql &= " ,J0191"
                sql &= " ,J0192"
                sql &= " ,J0193"
                ' SEL is always written as 0 by this method, and CDATE gets the current time.
                sql &= " ,SEL"                      '要素件数
                sql &= " ,CDATE"                    '更新日

                sql &= ")"
                sql &= " values("



                ' Values are concatenated straight into the SQL text: numbers as CStr output and
                ' text between single quotes. Each value's string form therefore has to be valid
                ' SQL as it stands. NENDO and TCD come from the read row and equal the filter
                ' values.
                sql &= " '" & myReader("tb1_NENDO") & "'"            '年度
                sql &= ",null"                     '月
                sql &= "," & myReader("tb1_TCD")                     '団体コード
                ' 999 marks the roll-up row. The delete targets the same HCD, so each run replaces
                ' the row instead of adding a second one.
                sql &= "," & CStr(999)                               '施設番号"
                sql &= "," & CStr(gdiv)                              '処理区分
                sql &= ",'" & gchkkey & "'"                          '複数フラグ
                sql &= "," & CStr(J0001)
                sql &= "," & CStr(J0011)                              '年度首
                sql &= "," & CStr(J0012)
                ' Balance for block 001x: J0011 minus J0012, J0015 and J0016. For example 1000 -
                ' 200 - 300 - 100 = 400 goes into J0013. Blocks 003x, 005x, 007x, 009x, 011x,
                ' 013x, 014x, 016x and 017x repeat this pattern.
                sql &= "," & CStr(J0011 - J0012 - J0015 - J0016)
                sql &= "," & CStr(J0015)
                sql &= "," & CStr(J0016)
                sql &= "," & CStr(J0017)
                sql &= "," & CStr(J0018)
                sql &= "," & CStr(J0019)
                sql &= "," & CStr(J0021)
                sql &= "," & CStr(J0022)
                ' In block 002x the third value is the summed J0023 itself, not a difference;
                ' blocks 004x, 008x and 010x do the same.
                sql &= "," & CStr(J0023)
                sql &= "," & CStr(J0025)
                sql &= "," & CStr(J0026)
                sql &= "," & CStr(J0027)
                sql &= "," & CStr(J0028)
                sql &= "," & CStr(J0029)
                sql &= "," & CStr(J0031)
                sql &= "," & CStr(J0032)
                sql &= "," & CStr(J0031 - J0032 - J0035 - J0036)
                sql &= "," & CStr(J0035)
                sql &= "," & CStr(J0036)
                sql &= "," & CStr(J0037)
                sql &= "," & CStr(J0038)
                sql &= "," & CStr(J0039)
                sql &= "," & CStr(J0041)
                sql &= "," & CStr(J0042)
                sql &= "," & CStr(J0043)
                sql &= "," & CStr(J0045)
                sql &= "," & CStr(J0046)
                sql &= "," & CStr(J0047)
                sql &= "," & CStr(J0048)
                sql &= "," & CStr(J0049)
                sql &= "," & CStr(J0051)
                sql &= "," & CStr(J0052)
                sql &= "," & CStr(J0051 - J0052 - J0055 - J0056)
                sql &= "," & CStr(J0055)
                sql &= "," & CStr(J0056)
                sql &= "," & CStr(J0057)
                sql &= "," & CStr(J0058)
                sql &= "," & CStr(J0059)
                ' Subtotals of blocks 001x to 005x, filling J0061 and J0062.
                sql &= "," & CStr(TJ0121)
                sql &= "," & CStr(TJ0122)
                sql &= "," & CStr(J0071)
                sql &= "," & CStr(J0072)
                sql &= "," & CStr(J0071 - J0072 - J0075 - J0076)
                sql &= "," & CStr(J0075)
                sql &= "," & CStr(J0076)
                ' Block 007x has no x7 column, so J0078 follows J0076 directly in both lists;
                ' blocks 008x to 011x follow the same shape.
                sql &= "," & CStr(J0078)
                sql &= "," & CStr(J0079)
                sql &= "," & CStr(J0081)
                sql &= "," & CStr(J0082)
                sql &= "," & CStr(J0083)
                sql &= "," & CStr(J0085)
                sql &= "," & CStr(J0086)
                sql &= "," & CStr(J0088)
                sql &= "," & CStr(J0089)
                sql &= "," & CStr(J0091)
                sql &= "," & CStr(J0092)
                sql &= "," & CStr(J0091 - J0092 - J0095 - J0096)
                sql &= "," & CStr(J0095)
                sql &= "," & CStr(J0096)
                sql &= "," & CStr(J0098)
                sql &= "," & CStr(J0099)
                sql &= "," & CStr(J0101)
                sql &= "," & CStr(J0102)
                sql &= "," & CStr(J0103)
                sql &= "," & CStr(J0105)
                sql &= "," & CStr(J0106)
                sql &= "," & CStr(J0108)
                sql &= "," & CStr(J0109)
                sql &= "," & CStr(J0111)
                sql &= "," & CStr(J0112)
                sql &= "," & CStr(J0111 - J0112 - J0115 - J0116)
                sql &= "," & CStr(J0115)
                sql &= "," & CStr(J0116)
                sql &= "," & CStr(J0118)
                sql &= "," & CStr(J0119)
                ' TJ0131 and TJ0133 fill columns J0121 and J0122.
                sql &= "," & CStr(TJ0131)
                sql &= "," & CStr(TJ0133)
                sql &= "," & CStr(J0131)
                sql &= "," & CStr(J0132)
                sql &= "," & CStr(J0131 - J0132 - J0135 - J0136)
                sql &= "," & CStr(J0135)
                sql &= "," & CStr(J0136)
                sql &= "," & CStr(J0137)
                sql &= "," & CStr(J0138)
                sql &= "," & CStr(J0139)
                sql &= "," & CStr(J0141)
                sql &= "," & CStr(J0142)
                sql &= "," & CStr(J0141 - J0142 - J0145 - J0146)
                sql &= "," & CStr(J0145)
                sql &= "," & CStr(J0146)
                sql &= "," & CStr(J0147)
                sql &= "," & CStr(J0148)
                sql &= "," & CStr(J0149)
                ' TJ0143 and TJ0144 fill columns J0151 and J0152.
                sql &= "," & CStr(TJ0143)
                sql &= "," & CStr(TJ0144)
                sql &= "," & CStr(J0161)
                sql &= "," & CStr(J0162)
                sql &= "," & CStr(J0161 - J0162 - J0165 - J0166)
                sql &= "," & CStr(J0165)
                sql &= "," & CStr(J0166)
                sql &= "," & CStr(J0167)
                sql &= "," & CStr(J0168)
                sql &= "," & CStr(J0169)
                sql &= "," & CStr(J0171)
                sql &= "," & CStr(J0172)
                sql &= "," & CStr(J0171 - J0172 - J0175 - J0176)
                sql &= "," & CStr(J0175)
                sql &= "," & CStr(J0176)
                sql &= "," & CStr(J0177)
                sql &= "," & CStr(J0178)
                sql &= "," & CStr(J0179)
                ' TJ0151 and TJ0152 fill columns J0181 and J0182.
                sql &= "," & CStr(TJ0151)
                sql &= "," & CStr(TJ0152)
                ' Grand totals, filling J0191 and J0192.
                sql &= "," & CStr(TJ0171)
                sql &= "," & CStr(TJ0172)
                ' J0193 is TJ0172 / TJ0171 rounded by cm.Round with 8 and 0; for example 500 /
                ' 2000 = 0.25. When TJ0171 is 0 the division is skipped and 0 is written, because
                ' Decimal division by zero throws.
                sql &= "," & CStr(If(TJ0171 = 0, 0D, cm.Round(TJ0172 / TJ0171, 8, 0)))
                sql &= "," & CStr(0)
                ' CDATE is the local clock turned into text by CStr, so its format follows the
                ' current culture settings.
                sql &= ",'" & CStr(Now) & "'"          '更新日
                sql &= ");"
                ' The delete and the insert are separate calls. If the insert fails, the old row
                ' has already been deleted, and the exception propagates through the Catch.
                db.ExecuteSql(delsql)
                db.ExecuteSql(sql)

            Else
                db.ExecuteSql(delsql)
            End If
            blnRtn = True

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original exception as
            ' InnerException.
            Throw New Exception("J07025公集1 " & ex.Message, ex)
        Finally
            ' Runs on success and on error. myReader is still Nothing if the select threw, so the
            ' check is needed.
            If myReader IsNot Nothing Then
                myReader.Dispose()
            End If
        End Try

        Return blnRtn

    End Function


#End Region


End Class
