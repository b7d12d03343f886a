' Rebuilds one prefecture-wide summary row in JISY081公 for the current year from per-insurer rows
' in JISY081. A single function sums a fixed set of J columns over insurer codes 1 to 299 whose
' 報告マスタ entry has J_ADD = 1. It reads one base rate through Refer2, derives subtotals, totals,
' differences and a ratio, then deletes the old HCD 999 row and inserts the new one. It takes
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gdiv as inputs, uses db to run SQL and cm to round, and
' leaves gchkkey set as a side effect. All SQL is built by concatenating strings, so the insert's
' column list and value list must stay in step.
Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Data.Odbc


Imports System.Web.UI.WebControls


Partial Public Class ClsSumm

   ''' <summary>
    ''' Ｊ０７０１１公集計０１
   ''' </summary>
    Public Function J07011公集1() As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it whether the
        ' query returned a row, returned nothing or threw. It stays Nothing only if ExecuteSql2
        ' itself throws, which is why Finally checks it before disposing.
        Dim myreader As OdbcDataReader = Nothing

        ' Callers never receive this False. The Try either reaches the True assignment and exits,
        ' or the Catch rethrows, so a caller gets True or an exception.
        J07011公集1 = False
        ' The check key is fixed-width when the values fit: a four-digit year, six zeros, a
        ' two-digit prefecture, a three-digit insurer number and a two-digit division, 17
        ' characters in all. For example, prefecture 7, insurer 12 and division 3 give the year
        ' followed by 00000007 01203. The d formats pad but never truncate, so a value wider than
        ' its width lengthens the key. The key is assigned to gchkkey rather than to a local, so
        ' it stays set after this call, and it is stored in the CHKKEY column below.
        gchkkey = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString("d3") & gdiv.ToString("d2")

        '
        'サマリーテーブル　削除ＳＱＬ文
        '
        Dim sqld As String = "delete from JISY081公"
        ' The year is compared as quoted text, while the prefecture and insurer are compared as
        ' bare numbers. This delete runs after the select has been read, inside the same Try.
        sqld = sqld & " where nendo = '" & gﾈﾝﾄﾞ & "'" &
             " and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() &
             " and hcd = " & 999 & ";"
        '
        'ＳＱＬ文作成
        '
        Dim sqlb As String = "select "
        ' ｻﾏﾘｰテーブル１ 年度、都道府県・・・グループ化
        sqlb = sqlb & " NENDO as tb1_NENDO "
        ' NENDO above and TCD here are the grouping keys. Because the WHERE clause pins both to a
        ' single value, the query returns at most one row.
        sqlb = sqlb & ",TCD   as tb1_TCD "
        ' Every other output is a sum across the included insurers, aliased with a tb1_ prefix
        ' that the reads below must match exactly. Columns the insert computes itself, such as
        ' J0013, J0033, J0061 or J0191, are not summed here but rebuilt from the summed parts. A
        ' change to a part column must therefore be made both here and in the derived expressions.
        sqlb = sqlb & ",sum(J0011) as tb1_J0011"
        sqlb = sqlb & ",sum(J0012) as tb1_J0012"
        sqlb = sqlb & ",sum(J0014) as tb1_J0014"
        sqlb = sqlb & ",sum(J0015) as tb1_J0015"
        sqlb = sqlb & ",sum(J0016) as tb1_J0016"
        sqlb = sqlb & ",sum(J0017) as tb1_J0017"
        sqlb = sqlb & ",sum(J0018) as tb1_J0018"
        sqlb = sqlb & ",sum(J0019) as tb1_J0019"
        sqlb = sqlb & ",sum(J0021) as tb1_J0021"
        sqlb = sqlb & ",sum(J0022) as tb1_J0022"
        sqlb = sqlb & ",sum(J0023) as tb1_J0023"
        sqlb = sqlb & ",sum(J0024) as tb1_J0024"
        sqlb = sqlb & ",sum(J0025) as tb1_J0025"
        sqlb = sqlb & ",sum(J0026) as tb1_J0026"
        sqlb = sqlb & ",sum(J0027) as tb1_J0027"
        sqlb = sqlb & ",sum(J0028) as tb1_J0028"
        sqlb = sqlb & ",sum(J0029) as tb1_J0029"
        sqlb = sqlb & ",sum(J0031) as tb1_J0031"
        sqlb = sqlb & ",sum(J0032) as tb1_J0032"
        sqlb = sqlb & ",sum(J0034) as tb1_J0034"
        sqlb = sqlb & ",sum(J0035) as tb1_J0035"
        sqlb = sqlb & ",sum(J0036) as tb1_J0036"
        sqlb = sqlb & ",sum(J0037) as tb1_J0037"
        sqlb = sqlb & ",sum(J0038) as tb1_J0038"
        sqlb = sqlb & ",sum(J0039) as tb1_J0039"
        sqlb = sqlb & ",sum(J0041) as tb1_J0041"
        sqlb = sqlb & ",sum(J0042) as tb1_J0042"
        sqlb = sqlb & ",sum(J0043) as tb1_J0043"
        sqlb = sqlb & ",sum(J0044) as tb1_J0044"
        sqlb = sqlb & ",sum(J0045) as tb1_J0045"
        sqlb = sqlb & ",sum(J0046) as tb1_J0046"
        sqlb = sqlb & ",sum(J0047) as tb1_J0047"
        sqlb = sqlb & ",sum(J0048) as tb1_J0048"
        sqlb = sqlb & ",sum(J0049) as tb1_J0049"
        sqlb = sqlb & ",sum(J0051) as tb1_J0051"
        sqlb = sqlb & ",sum(J0052) as tb1_J0052"
        sqlb = sqlb & ",sum(J0054) as tb1_J0054"
        sqlb = sqlb & ",sum(J0055) as tb1_J0055"
        sqlb = sqlb & ",sum(J0056) as tb1_J0056"
        sqlb = sqlb & ",sum(J0057) as tb1_J0057"
        sqlb = sqlb & ",sum(J0058) as tb1_J0058"
        sqlb = sqlb & ",sum(J0059) as tb1_J0059"
        sqlb = sqlb & ",sum(J0071) as tb1_J0071"
        sqlb = sqlb & ",sum(J0072) as tb1_J0072"
        sqlb = sqlb & ",sum(J0075) as tb1_J0075"
        sqlb = sqlb & ",sum(J0076) as tb1_J0076"
        sqlb = sqlb & ",sum(J0078) as tb1_J0078"
        sqlb = sqlb & ",sum(J0079) as tb1_J0079"
        sqlb = sqlb & ",sum(J0081) as tb1_J0081"
        sqlb = sqlb & ",sum(J0082) as tb1_J0082"
        sqlb = sqlb & ",sum(J0083) as tb1_J0083"
        sqlb = sqlb & ",sum(J0085) as tb1_J0085"
        sqlb = sqlb & ",sum(J0086) as tb1_J0086"
        sqlb = sqlb & ",sum(J0088) as tb1_J0088"
        sqlb = sqlb & ",sum(J0089) as tb1_J0089"
        sqlb = sqlb & ",sum(J0091) as tb1_J0091"
        sqlb = sqlb & ",sum(J0092) as tb1_J0092"
        sqlb = sqlb & ",sum(J0095) as tb1_J0095"
        sqlb = sqlb & ",sum(J0096) as tb1_J0096"
        sqlb = sqlb & ",sum(J0098) as tb1_J0098"
        sqlb = sqlb & ",sum(J0099) as tb1_J0099"
        sqlb = sqlb & ",sum(J0101) as tb1_J0101"
        sqlb = sqlb & ",sum(J0102) as tb1_J0102"
        sqlb = sqlb & ",sum(J0103) as tb1_J0103"
        sqlb = sqlb & ",sum(J0105) as tb1_J0105"
        sqlb = sqlb & ",sum(J0106) as tb1_J0106"
        sqlb = sqlb & ",sum(J0108) as tb1_J0108"
        sqlb = sqlb & ",sum(J0109) as tb1_J0109"
        sqlb = sqlb & ",sum(J0111) as tb1_J0111"
        sqlb = sqlb & ",sum(J0112) as tb1_J0112"
        sqlb = sqlb & ",sum(J0115) as tb1_J0115"
        sqlb = sqlb & ",sum(J0116) as tb1_J0116"
        sqlb = sqlb & ",sum(J0118) as tb1_J0118"
        sqlb = sqlb & ",sum(J0119) as tb1_J0119"
        sqlb = sqlb & ",sum(J0131) as tb1_J0131"
        sqlb = sqlb & ",sum(J0132) as tb1_J0132"
        sqlb = sqlb & ",sum(J0134) as tb1_J0134"
        sqlb = sqlb & ",sum(J0135) as tb1_J0135"
        sqlb = sqlb & ",sum(J0136) as tb1_J0136"
        sqlb = sqlb & ",sum(J0137) as tb1_J0137"
        sqlb = sqlb & ",sum(J0138) as tb1_J0138"
        sqlb = sqlb & ",sum(J0139) as tb1_J0139"
        sqlb = sqlb & ",sum(J0141) as tb1_J0141"
        sqlb = sqlb & ",sum(J0142) as tb1_J0142"
        sqlb = sqlb & ",sum(J0144) as tb1_J0144"
        sqlb = sqlb & ",sum(J0145) as tb1_J0145"
        sqlb = sqlb & ",sum(J0146) as tb1_J0146"
        sqlb = sqlb & ",sum(J0147) as tb1_J0147"
        sqlb = sqlb & ",sum(J0148) as tb1_J0148"
        sqlb = sqlb & ",sum(J0149) as tb1_J0149"
        sqlb = sqlb & ",sum(J0161) as tb1_J0161"
        sqlb = sqlb & ",sum(J0162) as tb1_J0162"
        sqlb = sqlb & ",sum(J0165) as tb1_J0165"
        sqlb = sqlb & ",sum(J0166) as tb1_J0166"
        sqlb = sqlb & ",sum(J0167) as tb1_J0167"
        sqlb = sqlb & ",sum(J0168) as tb1_J0168"
        sqlb = sqlb & ",sum(J0169) as tb1_J0169"
        sqlb = sqlb & ",sum(J0171) as tb1_J0171"
        sqlb = sqlb & ",sum(J0172) as tb1_J0172"
        sqlb = sqlb & ",sum(J0175) as tb1_J0175"
        sqlb = sqlb & ",sum(J0176) as tb1_J0176"
        sqlb = sqlb & ",sum(J0177) as tb1_J0177"
        sqlb = sqlb & ",sum(J0178) as tb1_J0178"
        sqlb = sqlb & ",sum(J0179) as tb1_J0179"
        ' Rows are read from JISY081, but the result is written to a different table, JISY081公.
        sqlb = sqlb & " from JISY081 as tb1"
        ' HCD between 001 and 299 compares numbers, so the leading zeros have no effect and the
        ' range is 1 to 299 inclusive. Code 999 and every other code above 299 are excluded. As in
        ' the delete statement, the year is quoted as text and the prefecture is written bare.
        sqlb = sqlb & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  tb1.HCD between 001 and 299 "
        ' The correlated subquery keeps an insurer only when its 報告マスタ row for the same TCD and
        ' HCD has J_ADD = 1. An insurer with no master row yields NULL, which does not equal 1, so
        ' it is dropped. If the same pair has more than one master row, the scalar subquery fails
        ' and the whole call throws.
        sqlb = sqlb & " and   (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1"
        sqlb = sqlb & " group by nendo, tcd" & ";"
        Try
            'サマリーテーブル　読み込み
            myreader = db.ExecuteSql2(sqlb)
            ' The old summary is deleted only after the sums have been read, just before the insert.
            ' When no included insurer has a row, the query returns nothing, the old summary is
            ' still deleted and no new row is written. The function still returns True, and the
            ' prefecture is left without a summary.
            If myreader.HasRows() Then
                ' One Read is enough because the grouping returns at most one row. The base rate
                ' is then looked up once through Refer2 from table 基礎率, column 率, for this year
                ' and 区分コード 09, and passed through cm.Round with 8 and 0. Despite its variable
                ' name J0013, it is written to column J0001 of the summary, not to J0013.
                Call myreader.Read()

                '基礎率
                Dim J0013 As Decimal = cm.Round(Refer2("基礎率", "率", "年度 = '" & gﾈﾝﾄﾞ & "' And 区分コード = 09", ""), 8, 0)

                ' Each sum reaches Decimal through an implicit conversion of the reader value. A
                ' SUM over rows where the column is NULL comes back as DBNull, which cannot
                ' convert to Decimal. That raises an exception, and the Catch rethrows it; no row
                ' is inserted and the delete has not yet run.
                Dim J0011 As Decimal = myreader("tb1_J0011")
                Dim J0012 As Decimal = myreader("tb1_J0012")
                Dim J0014 As Decimal = myreader("tb1_J0014")
                Dim J0015 As Decimal = myreader("tb1_J0015")
                Dim J0016 As Decimal = myreader("tb1_J0016")
                Dim J0017 As Decimal = myreader("tb1_J0017")
                Dim J0018 As Decimal = myreader("tb1_J0018")
                Dim J0019 As Decimal = myreader("tb1_J0019")
                Dim J0021 As Decimal = myreader("tb1_J0021")
                Dim J0022 As Decimal = myreader("tb1_J0022")
                Dim J0023 As Decimal = myreader("tb1_J0023")
                Dim J0024 As Decimal = myreader("tb1_J0024")
                Dim J0025 As Decimal = myreader("tb1_J0025")
                Dim J0026 As Decimal = myreader("tb1_J0026")
                Dim J0027 As Decimal = myreader("tb1_J0027")
                Dim J0028 As Decimal = myreader("tb1_J0028")
                Dim J0029 As Decimal = myreader("tb1_J0029")
                Dim J0031 As Decimal = myreader("tb1_J0031")
                Dim J0032 As Decimal = myreader("tb1_J0032")
                Dim J0034 As Decimal = myreader("tb1_J0034")
                Dim J0035 As Decimal = myreader("tb1_J0035")
                Dim J0036 As Decimal = myreader("tb1_J0036")
                Dim J0037 As Decimal = myreader("tb1_J0037")
                Dim J0038 As Decimal = myreader("tb1_J0038")
                Dim J0039 As Decimal = myreader("tb1_J0039")
                Dim J0041 As Decimal = myreader("tb1_J0041")
                Dim J0042 As Decimal = myreader("tb1_J0042")
                Dim J0043 As Decimal = myreader("tb1_J0043")
                Dim J0044 As Decimal = myreader("tb1_J0044")
                Dim J0045 As Decimal = myreader("tb1_J0045")
                Dim J0046 As Decimal = myreader("tb1_J0046")
                Dim J0047 As Decimal = myreader("tb1_J0047")
                Dim J0048 As Decimal = myreader("tb1_J0048")
                Dim J0049 As Decimal = myreader("tb1_J0049")
                Dim J0051 As Decimal = myreader("tb1_J0051")
                Dim J0052 As Decimal = myreader("tb1_J0052")
                Dim J0054 As Decimal = myreader("tb1_J0054")
                Dim J0055 As Decimal = myreader("tb1_J0055")
                Dim J0056 As Decimal = myreader("tb1_J0056")
                Dim J0057 As Decimal = myreader("tb1_J0057")
                Dim J0058 As Decimal = myreader("tb1_J0058")
                Dim J0059 As Decimal = myreader("tb1_J0059")
                Dim J0071 As Decimal = myreader("tb1_J0071")
                Dim J0072 As Decimal = myreader("tb1_J0072")
                Dim J0075 As Decimal = myreader("tb1_J0075")
                Dim J0076 As Decimal = myreader("tb1_J0076")
                Dim J0078 As Decimal = myreader("tb1_J0078")
                Dim J0079 As Decimal = myreader("tb1_J0079")
                Dim J0081 As Decimal = myreader("tb1_J0081")
                Dim J0082 As Decimal = myreader("tb1_J0082")
                Dim J0083 As Decimal = myreader("tb1_J0083")
                Dim J0085 As Decimal = myreader("tb1_J0085")
                Dim J0086 As Decimal = myreader("tb1_J0086")
                Dim J0088 As Decimal = myreader("tb1_J0088")
                Dim J0089 As Decimal = myreader("tb1_J0089")
                Dim J0091 As Decimal = myreader("tb1_J0091")
                Dim J0092 As Decimal = myreader("tb1_J0092")
                Dim J0095 As Decimal = myreader("tb1_J0095")
                Dim J0096 As Decimal = myreader("tb1_J0096")
                Dim J0098 As Decimal = myreader("tb1_J0098")
                Dim J0099 As Decimal = myreader("tb1_J0099")
                Dim J0101 As Decimal = myreader("tb1_J0101")
                Dim J0102 As Decimal = myreader("tb1_J0102")
                Dim J0103 As Decimal = myreader("tb1_J0103")
                Dim J0105 As Decimal = myreader("tb1_J0105")
                Dim J0106 As Decimal = myreader("tb1_J0106")
                Dim J0108 As Decimal = myreader("tb1_J0108")
                Dim J0109 As Decimal = myreader("tb1_J0109")
                Dim J0111 As Decimal = myreader("tb1_J0111")
                Dim J0112 As Decimal = myreader("tb1_J0112")
                Dim J0115 As Decimal = myreader("tb1_J0115")
                Dim J0116 As Decimal = myreader("tb1_J0116")
                Dim J0118 As Decimal = myreader("tb1_J0118")
                Dim J0119 As Decimal = myreader("tb1_J0119")
                Dim J0131 As Decimal = myreader("tb1_J0131")
                Dim J0132 As Decimal = myreader("tb1_J0132")
                Dim J0134 As Decimal = myreader("tb1_J0134")
                Dim J0135 As Decimal = myreader("tb1_J0135")
                Dim J0136 As Decimal = myreader("tb1_J0136")
                Dim J0137 As Decimal = myreader("tb1_J0137")
                Dim J0138 As Decimal = myreader("tb1_J0138")
                Dim J0139 As Decimal = myreader("tb1_J0139")
                Dim J0141 As Decimal = myreader("tb1_J0141")
                Dim J0142 As Decimal = myreader("tb1_J0142")
                Dim J0144 As Decimal = myreader("tb1_J0144")
                Dim J0145 As Decimal = myreader("tb1_J0145")
                Dim J0146 As Decimal = myreader("tb1_J0146")
                Dim J0147 As Decimal = myreader("tb1_J0147")
                Dim J0148 As Decimal = myreader("tb1_J0148")
                Dim J0149 As Decimal = myreader("tb1_J0149")
                Dim J0161 As Decimal = myreader("tb1_J0161")
                Dim J0162 As Decimal = myreader("tb1_J0162")
                Dim J0165 As Decimal = myreader("tb1_J0165")
                Dim J0166 As Decimal = myreader("tb1_J0166")
                Dim J0167 As Decimal = myreader("tb1_J0167")
                Dim J0168 As Decimal = myreader("tb1_J0168")
                Dim J0169 As Decimal = myreader("tb1_J0169")
                Dim J0171 As Decimal = myreader("tb1_J0171")
                Dim J0172 As Decimal = myreader("tb1_J0172")
                Dim J0175 As Decimal = myreader("tb1_J0175")
                Dim J0176 As Decimal = myreader("tb1_J0176")
                Dim J0177 As Decimal = myreader("tb1_J0177")
                Dim J0178 As Decimal = myreader("tb1_J0178")
                Dim J0179 As Decimal = myreader("tb1_J0179")

                '小計
                Dim J0061 As Decimal = J0018 + J0028 + J0038 + J0048 + J0058
                ' Each subtotal takes one matching column from several blocks. J0061 above adds
                ' J0018, J0028, J0038, J0048 and J0058, and J0062 does the same for the columns
                ' ending in 9. J0121 and J0122 do this for blocks J007x to J011x, J0151 and J0152
                ' for J013x and J014x, and J0181 and J0182 for J016x and J017x. For example, 10,
                ' 20, 30, 40 and 50 give J0061 = 150.
                Dim J0062 As Decimal = J0019 + J0029 + J0039 + J0049 + J0059
                Dim J0121 As Decimal = J0078 + J0088 + J0098 + J0108 + J0118
                Dim J0122 As Decimal = J0079 + J0089 + J0099 + J0109 + J0119
                Dim J0151 As Decimal = J0138 + J0148
                Dim J0152 As Decimal = J0139 + J0149
                Dim J0181 As Decimal = J0168 + J0178
                Dim J0182 As Decimal = J0169 + J0179

                '合計
                Dim J0191 As Decimal = J0061 + J0121 + J0151 + J0181
                ' The grand totals add the four subtotals: J0191 above uses the subtotals ending
                ' in 1, and J0192 here uses those ending in 2. With J0061 = 150, J0121 = 100,
                ' J0151 = 30 and J0181 = 20, J0191 = 300. J0191 also guards the ratio at the end
                ' of the insert.
                Dim J0192 As Decimal = J0062 + J0122 + J0152 + J0182

                '
                'サマリーテーブル　新規登録ＳＱＬ文生成
                '
                Dim sql As String
                ' Columns and values are matched only by position, since the values part carries
                ' no names. Adding, removing or moving a column on one side without the same
                ' change on the other shifts every later value into the wrong column. If the two
                ' counts differ, the insert fails.
                sql = "insert into JISY081公("
                sql = sql & "  NENDO"
                sql = sql & " ,TUKI"
                sql = sql & " ,TCD"
                sql = sql & " ,HCD"
                sql = sql & " ,DIV"
                sql = sql & " ,CHKKEY"
                ' J0001 receives the base rate, the first value after CHKKEY.
                sql = sql & " ,J0001"
                sql = sql & " ,J0011"
                sql = sql & " ,J0012"
                ' J0013, and the other columns ending in 3 such as J0033, J0053, J0063 and J0193,
                ' are not copied from the source. Expressions in the values list fill them
                ' instead.
                sql = sql & " ,J0013"
                sql = sql & " ,J0014"
                sql = sql & " ,J0015"
                sql = sql & " ,J0016"
                sql = sql & " ,J0017"
                sql = sql & " ,J0018"
                sql = sql & " ,J0019"
                sql = sql & " ,J0021"
                sql = sql & " ,J0022"
                sql = sql & " ,J0023"
                sql = sql & " ,J0024"
                sql = sql & " ,J0025"
                sql = sql & " ,J0026"
                sql = sql & " ,J0027"
                sql = sql & " ,J0028"
                sql = sql & " ,J0029"
                sql = sql & " ,J0031"
                sql = sql & " ,J0032"
                sql = sql & " ,J0033"
                sql = sql & " ,J0034"
                sql = sql & " ,J0035"
                sql = sql & " ,J0036"
                sql = sql & " ,J0037"
                sql = sql & " ,J0038"
                sql = sql & " ,J0039"
                sql = sql & " ,J0041"
                sql = sql & " ,J0042"
                sql = sql & " ,J0043"
                sql = sql & " ,J0044"
                sql = sql & " ,J0045"
                sql = sql & " ,J0046"
                sql = sql & " ,J0047"
                sql = sql & " ,J0048"
                sql = sql & " ,J0049"
                sql = sql & " ,J0051"
                sql = sql & " ,J0052"
                sql = sql & " ,J0053"
                sql = sql & " ,J0054"
                sql = sql & " ,J0055"
                sql = sql & " ,J0056"
                sql = sql & " ,J0057"
                sql = sql & " ,J0058"
                sql = sql & " ,J0059"
                sql = sql & " ,J0061"
                sql = sql & " ,J0062"
                sql = sql & " ,J0063"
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
                sql = sql & " ,J0123"
                sql = sql & " ,J0131"
                sql = sql & " ,J0132"
                sql = sql & " ,J0133"
                sql = sql & " ,J0134"
                sql = sql & " ,J0135"
                sql = sql & " ,J0136"
                sql = sql & " ,J0137"
                sql = sql & " ,J0138"
                sql = sql & " ,J0139"
                sql = sql & " ,J0141"
                sql = sql & " ,J0142"
                sql = sql & " ,J0143"
                sql = sql & " ,J0144"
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
                ' SEL and CDATE are filled with values from this run, not from the source rows.
                sql = sql & " ,SEL"
                sql = sql & " ,CDATE"
                sql = sql & ")"
                sql = sql & " values("
                ' The year is read back from the query result rather than from gﾈﾝﾄﾞ, and it is
                ' quoted as text. TCD is written bare as a number.
                sql = sql & " '" & myreader("tb1_NENDO") & "'"      'tb1_NENDO
                sql = sql & ",null"                                 '月なし
                sql = sql & "," & myreader("tb1_TCD")               'tb1_TCD
                ' HCD 999 is the same code the delete targets, so a rerun removes the row an
                ' earlier run inserted and then writes it again. The delete does not filter on
                ' DIV, so it removes HCD 999 rows of any division for this year and prefecture.
                sql = sql & "," & 999                               'tb1_HCD
                ' DIV comes from gdiv, the same value that ends the check key.
                sql = sql & "," & gdiv                              'DIV
                sql = sql & ",'" & gchkkey & "'"                    'CHKKEY
                sql = sql & "," & J0013                             'サマリー用基礎率
                ' Decimals become SQL text through ordinary concatenation, which uses the current
                ' culture's number format. The statement depends on that format using a period as
                ' the decimal separator.
                sql = sql & "," & J0011
                sql = sql & "," & J0012
                ' Column J0013 gets J0011 minus J0012, J0015 and J0016, computed from the sums.
                ' For example, 100, 30, 10 and 5 give 55. The same four-term pattern fills J0033,
                ' J0053, J0073, J0093, J0113, J0133, J0143, J0163 and J0173, each from its own
                ' block.
                sql = sql & "," & (J0011 - J0012 - J0015 - J0016)
                sql = sql & "," & J0014
                sql = sql & "," & J0015
                sql = sql & "," & J0016
                sql = sql & "," & J0017
                sql = sql & "," & J0018
                sql = sql & "," & J0019
                sql = sql & "," & J0021
                sql = sql & "," & J0022
                sql = sql & "," & J0023
                sql = sql & "," & J0024
                sql = sql & "," & J0025
                sql = sql & "," & J0026
                sql = sql & "," & J0027
                sql = sql & "," & J0028
                sql = sql & "," & J0029
                sql = sql & "," & J0031
                sql = sql & "," & J0032
                ' J0033 follows the same pattern from block J003x: J0031 minus J0032, J0035 and
                ' J0036.
                sql = sql & "," & (J0031 - J0032 - J0035 - J0036)
                sql = sql & "," & J0034
                sql = sql & "," & J0035
                sql = sql & "," & J0036
                sql = sql & "," & J0037
                sql = sql & "," & J0038
                sql = sql & "," & J0039
                sql = sql & "," & J0041
                sql = sql & "," & J0042
                sql = sql & "," & J0043
                sql = sql & "," & J0044
                sql = sql & "," & J0045
                sql = sql & "," & J0046
                sql = sql & "," & J0047
                sql = sql & "," & J0048
                sql = sql & "," & J0049
                sql = sql & "," & J0051
                sql = sql & "," & J0052
                sql = sql & "," & (J0051 - J0052 - J0055 - J0056)
                sql = sql & "," & J0054
                sql = sql & "," & J0055
                sql = sql & "," & J0056
                sql = sql & "," & J0057
                sql = sql & "," & J0058
                sql = sql & "," & J0059
                sql = sql & "," & J0061
                sql = sql & "," & J0062
                ' J0063 is (J0022 + J0027 - J0029) + (J0042 + J0047 - J0049), drawing only on
                ' blocks J002x and J004x. For example, 50 + 20 - 10 and 30 + 10 - 5 give 60 + 35 =
                ' 95.
                sql = sql & "," & ((J0022 + J0027 - J0029) + (J0042 + J0047 - J0049))
                sql = sql & "," & J0071
                sql = sql & "," & J0072
                sql = sql & "," & (J0071 - J0072 - J0075 - J0076)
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
                sql = sql & "," & (J0091 - J0092 - J0095 - J0096)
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
                sql = sql & "," & (J0111 - J0112 - J0115 - J0116)
                sql = sql & "," & J0115
                sql = sql & "," & J0116
                sql = sql & "," & J0118
                sql = sql & "," & J0119
                sql = sql & "," & J0121
                sql = sql & "," & J0122
                ' J0123 is (J0082 - J0089) + (J0102 - J0109), drawing only on blocks J008x and
                ' J010x. For example, 40 - 15 and 25 - 5 give 25 + 20 = 45.
                sql = sql & "," & ((J0082 - J0089) + (J0102 - J0109))
                sql = sql & "," & J0131
                sql = sql & "," & J0132
                sql = sql & "," & (J0131 - J0132 - J0135 - J0136)
                sql = sql & "," & J0134
                sql = sql & "," & J0135
                sql = sql & "," & J0136
                sql = sql & "," & J0137
                sql = sql & "," & J0138
                sql = sql & "," & J0139
                sql = sql & "," & J0141
                sql = sql & "," & J0142
                sql = sql & "," & (J0141 - J0142 - J0145 - J0146)
                sql = sql & "," & J0144
                sql = sql & "," & J0145
                sql = sql & "," & J0146
                sql = sql & "," & J0147
                sql = sql & "," & J0148
                sql = sql & "," & J0149
                sql = sql & "," & J0151
                sql = sql & "," & J0152
                sql = sql & "," & J0161
                sql = sql & "," & J0162
                sql = sql & "," & (J0161 - J0162 - J0165 - J0166)
                sql = sql & "," & J0165
                sql = sql & "," & J0166
                sql = sql & "," & J0167
                sql = sql & "," & J0168
                sql = sql & "," & J0169
                sql = sql & "," & J0171
                sql = sql & "," & J0172
                sql = sql & "," & (J0171 - J0172 - J0175 - J0176)
                sql = sql & "," & J0175
                sql = sql & "," & J0176
                sql = sql & "," & J0177
                sql = sql & "," & J0178
                sql = sql & "," & J0179
                sql = sql & "," & J0181
                sql = sql & "," & J0182
                sql = sql & "," & J0191
                sql = sql & "," & J0192
                ' J0193 is J0192 divided by J0191, rounded by cm.Round with 8 and 0. When J0191 is
                ' zero it is written as 0, which avoids the exception that Decimal division by
                ' zero throws. For example, J0192 = 75 and J0191 = 300 give 0.25.
                sql = sql & "," & If(J0191 = 0, 0D, cm.Round(J0192 / J0191, 8, 0))
                sql = sql & "," & 0                                 'SEL
                ' CDATE is Now turned into text with the current culture's date format and sent as
                ' a quoted literal. The database must accept that format.
                sql = sql & ",'" & Now & "'"                        'CDATE
                sql = sql & ");"

                'サマリーテーブルの初期化
                db.ExecuteSql(sqld)
                ' The delete runs just before the insert, after every value has been read and
                ' computed. An error while reading or computing therefore leaves the old summary
                ' row in place.
                db.ExecuteSql(sql)
            Else
                db.ExecuteSql(sqld)
            End If
            ' Exit Function returns True, and the Finally block still runs and disposes the
            ' reader.
            J07011公集1 = True
            Exit Function
        Catch ex As Exception
            ' Every failure here, whether from the query, a conversion, the base-rate lookup or
            ' either statement, is rethrown with the function name prefixed to the message. The
            ' original exception is kept as InnerException, so callers can tell which summary step
            ' failed.
            Throw New Exception("J07011公集1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path, including the early Exit Function.
            If myreader IsNot Nothing Then
                myreader.Dispose()
            End If
        End Try
    End Function

End Class
