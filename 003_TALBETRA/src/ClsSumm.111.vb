' Adds figures from JISY0812A and JISY0912A into the HCD 888 rows of JB06012 for the NENDO in
' gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, then recomputes the total columns that depend on them. An
' outer ODBC reader yields one row for each matching HCD from 300 to 887 whose 報告マスタ entry has
' J_ADD = 1. For each such row the target JB06012 row is re-read by PKSEQ, new values are
' computed, and one UPDATE writes them back. The same target row comes up once for every
' qualifying HCD, so each pass starts from what the previous pass wrote. Both readers are disposed
' in Finally, and any error is rethrown with the method name in front.
Imports System.Data.Odbc


Partial Public Class ClsSumm

    'JB620A2~75(集計)
    Public Function JB62集75() As Boolean
        ' Outer reader: one row per qualifying tb2/tb3 HCD pair, each carrying the PKSEQ of a
        ' JB06012 row whose HCD is 888.
        Dim drJB62 As OdbcDataReader = Nothing
        ' Inner reader, created anew in each iteration to hold the current contents of the target
        ' row; it is declared at method scope so Finally can dispose it if an iteration fails.
        Dim drJB62_2 As OdbcDataReader = Nothing

        ' This stays False only until the end of the Try; a failure throws instead, so callers see
        ' either True or an exception.
        JB62集75 = False
        Dim SQL As String

        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"

        SQL &= ",tb2.J0021 as tb2_J0021"
        SQL &= ",tb2.J0148 as tb2_J0148"
        SQL &= ",tb2.J0149 as tb2_J0149"
        SQL &= ",tb2.J0147 as tb2_J0147"
        SQL &= ",tb2.J0138 as tb2_J0138"
        SQL &= ",tb2.J0178 as tb2_J0178"
        SQL &= ",tb2.J0179 as tb2_J0179"
        SQL &= ",tb2.J0177 as tb2_J0177"
        SQL &= ",tb2.J0168 as tb2_J0168"

        SQL &= ",tb3.J0021 as tb3_J0021"
        SQL &= ",tb3.J0148 as tb3_J0148"
        SQL &= ",tb3.J0149 as tb3_J0149"
        SQL &= ",tb3.J0147 as tb3_J0147"
        SQL &= ",tb3.J0138 as tb3_J0138"
        SQL &= ",tb3.J0178 as tb3_J0178"
        SQL &= ",tb3.J0179 as tb3_J0179"
        SQL &= ",tb3.J0177 as tb3_J0177"
        SQL &= ",tb3.J0168 as tb3_J0168"
        '*****2013.01.17 Upd Start "--------------" *****
        SQL &= " from JB06012 as tb1"
        ' The joins match only on NENDO and TCD; the WHERE clause adds the tb2/tb3 HCD pairing and
        ' the HCD 888 filter on tb1, so one tb1 row is returned once for every tb2/tb3 HCD pair.
        SQL &= " inner join JISY0812A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD"
        SQL &= " inner join JISY0912A as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD"
        ' NENDO is embedded as a quoted string and TCD as a bare number; an HCD with no 報告マスタ row
        ' makes the subquery NULL, so that row is dropped.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " and  tb1.HCD = 888" _
               & " and  tb1.NENDO = tb2.NENDO " _
               & " and  tb1.TCD = tb2.TCD " _
               & " and  tb1.NENDO = tb3.NENDO " _
               & " and  tb1.TCD = tb3.TCD " _
               & " and  tb2.HCD between 300 and 887 " _
               & " and  tb2.HCD = tb3.HCD " _
               & " and   (select J_ADD from 報告マスタ where  TCD = tb2.TCD  and  HCD = tb2.HCD)  = 1"

        Try
            '基本マスタ情報抽出
            drJB62 = db.ExecuteSql2(SQL)
            ' With no matching rows the loop is skipped and the function still returns True
            ' without updating anything.
            If drJB62.HasRows Then
                While drJB62.Read()
                    SQL = "select "
                    SQL &= " tb1.NENDO as tb1_NENDO"
                    SQL &= ",tb1.TCD as tb1_TCD"
                    SQL &= ",tb1.HCD as tb1_HCD"
                    SQL &= ",tb1.DIV as tb1_DIV"
                    SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
                    SQL &= ",tb1.JB0014 as tb1_JB0014"
                    SQL &= ",tb1.JB0015 as tb1_JB0015"
                    SQL &= ",tb1.JB0016 as tb1_JB0016"
                    SQL &= ",tb1.JB0017 as tb1_JB0017"
                    SQL &= ",tb1.JB0018 as tb1_JB0018"
                    SQL &= ",tb1.JB0021 as tb1_JB0021"
                    SQL &= ",tb1.JB0022 as tb1_JB0022"
                    SQL &= ",tb1.JB0024 as tb1_JB0024"
                    SQL &= ",tb1.JB0025 as tb1_JB0025"
                    SQL &= ",tb1.JB0026 as tb1_JB0026"
                    SQL &= ",tb1.JB0027 as tb1_JB0027"
                    SQL &= ",tb1.JB0028 as tb1_JB0028"
                    SQL &= ",tb1.JB0031 as tb1_JB0031"
                    SQL &= ",tb1.JB0032 as tb1_JB0032"
                    SQL &= ",tb1.JB0034 as tb1_JB0034"
                    SQL &= ",tb1.JB0035 as tb1_JB0035"
                    SQL &= ",tb1.JB0036 as tb1_JB0036"
                    SQL &= ",tb1.JB0037 as tb1_JB0037"
                    SQL &= ",tb1.JB0038 as tb1_JB0038"
                    SQL &= ",tb1.JB0041 as tb1_JB0041"
                    SQL &= ",tb1.JB0051 as tb1_JB0051"
                    SQL &= ",tb1.JB0061 as tb1_JB0061"
                    SQL &= ",tb1.JB0073 as tb1_JB0073"
                    SQL &= ",tb1.JB0074 as tb1_JB0074"
                    SQL &= ",tb1.JB0075 as tb1_JB0075"
                    SQL &= ",tb1.JB0076 as tb1_JB0076"
                    SQL &= ",tb1.JB0077 as tb1_JB0077"
                    SQL &= ",tb1.JB0078 as tb1_JB0078"
                    SQL &= ",tb1.JB0081 as tb1_JB0081"
                    SQL &= ",tb1.JB0083 as tb1_JB0083"
                    SQL &= ",tb1.JB0084 as tb1_JB0084"
                    SQL &= ",tb1.JB0085 as tb1_JB0085"
                    SQL &= ",tb1.JB0086 as tb1_JB0086"
                    SQL &= ",tb1.JB0087 as tb1_JB0087"
                    SQL &= ",tb1.JB0088 as tb1_JB0088"
                    SQL &= ",tb1.JB0091 as tb1_JB0091"
                    SQL &= ",tb1.JB0093 as tb1_JB0093"
                    SQL &= ",tb1.JB0094 as tb1_JB0094"
                    SQL &= ",tb1.JB0095 as tb1_JB0095"
                    SQL &= ",tb1.JB0096 as tb1_JB0096"
                    SQL &= ",tb1.JB0097 as tb1_JB0097"
                    SQL &= ",tb1.JB0098 as tb1_JB0098"
                    SQL &= " from JB06012 as tb1"
                    ' The target row is re-read by PKSEQ instead of taking tb1 columns from the
                    ' join, so a second HCD for the same PKSEQ adds onto the values the previous
                    ' UPDATE wrote.
                    SQL += " where PKSEQ = " & drJB62("tb1_PKSEQ") & ";"

                    '*****2013.01.17 Upd End "--------------" *****
                    ' JB06012から1レコード取得
                    '基本マスタ情報抽出
                    drJB62_2 = db.ExecuteSql2(SQL)
                    ' The result of Read is not checked; a row is expected because its PKSEQ came
                    ' from the outer query on the same table.
                    drJB62_2.Read()
#Region "集75計算処理"

                    ' 職給上比率_Ｂ(単位千円)
                    ' 基本の件数が0なら集のの件数を取得する
                    Dim 件数 As Decimal
                    件数 = drJB62("tb2_J0021") + drJB62("tb3_J0021")

                    ' 俸給額_ 基本(当年)
                    Dim JB0014A1 As Decimal
                    ' 件数, the sum of both J0021 values, picks the branch. When 件数 is 0, JB0014
                    ' gets the tb2 and tb3 J0148 values added; otherwise it is kept as read. For
                    ' example, JB0014 100 with J0148 values 5 and 7 gives 112 when 件数 is 0, and
                    ' 100 when 件数 is 3. IIf evaluates both branches, so every column named in
                    ' either branch is read each time.
                    JB0014A1 = IIf(件数 = 0, drJB62_2("tb1_JB0014") + drJB62("tb2_J0148") + drJB62("tb3_J0148"), drJB62_2("tb1_JB0014"))
                    ' 俸給額_ 基本(単年度)
                    Dim JB0015A1 As Decimal
                    JB0015A1 = IIf(件数 = 0, drJB62_2("tb1_JB0015") + drJB62("tb2_J0149") + drJB62("tb3_J0149"), drJB62_2("tb1_JB0015"))

                    ' 給料月額(基本)
                    Dim JB0016A1 As Decimal
                    JB0016A1 = IIf(件数 = 0, drJB62_2("tb1_JB0016") + drJB62("tb2_J0147") + drJB62("tb3_J0147"), drJB62_2("tb1_JB0016"))

                    ' 基本給支給者数(当年)
                    Dim JB0017A1 As Decimal
                    ' JB0017 and JB0018 are written as copies of the new JB0014 and JB0015.
                    JB0017A1 = JB0014A1
                    ' 基本給支給者数(単年度)
                    Dim JB0018A1 As Decimal
                    JB0018A1 = JB0015A1

                    Dim JB0021A1 As Decimal
                    ' JB0021 itself is not changed; its current value is copied into JB0031.
                    JB0021A1 = drJB62_2("tb1_JB0021")

                    ' 俸給額_超勤手当(当年)
                    Dim JB0024A1 As Decimal
                    ' The condition flips here, so these four add only when 件数 is nonzero. Each
                    ' variable holds the new value of the column one slot back: JB0024A1 is the
                    ' new JB0022, JB0025A1 the new JB0024, JB0026A1 the new JB0025 and JB0027A1
                    ' the new JB0026.
                    JB0024A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0022") + drJB62("tb2_J0138") + drJB62("tb3_J0138"), drJB62_2("tb1_JB0022"))
                    ' 俸給額_超勤手当(単年度)
                    Dim JB0025A1 As Decimal
                    JB0025A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0024") + drJB62("tb2_J0148") + drJB62("tb3_J0148"), drJB62_2("tb1_JB0024"))

                    ' 給料月額(超勤手当)
                    Dim JB0026A1 As Decimal
                    JB0026A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0025") + drJB62("tb2_J0149") + drJB62("tb3_J0149"), drJB62_2("tb1_JB0025"))

                    ' 超勤手当支給者数(当年)
                    Dim JB0027A1 As Decimal
                    JB0027A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0026") + drJB62("tb2_J0147") + drJB62("tb3_J0147"), drJB62_2("tb1_JB0026"))
                    ' 支払人員（当年)
                    Dim JB0032A1 As Decimal
                    ' JB0032A1 is the new JB0022 plus the new JB0024. It only feeds JB0037; the
                    ' JB0032 column itself gets JB0024A1.
                    JB0032A1 = JB0024A1 + JB0025A1
                    ' 支払人員（単年度)
                    Dim JB0034A1 As Decimal
                    JB0034A1 = JB0026A1

                    Dim JB0041A1 As Decimal
                    JB0041A1 = JB0016A1
                    Dim JB0051A1 As Decimal
                    JB0051A1 = JB0027A1

                    Dim JB0073A1 As Decimal
                    ' Same 件数 = 0 rule as JB0014 to JB0016, adding J0178, J0179 and J0177
                    ' respectively.
                    JB0073A1 = IIf(件数 = 0, drJB62_2("tb1_JB0073") + drJB62("tb2_J0178") + drJB62("tb3_J0178"), drJB62_2("tb1_JB0073"))
                    Dim JB0074A1 As Decimal
                    JB0074A1 = IIf(件数 = 0, drJB62_2("tb1_JB0074") + drJB62("tb2_J0179") + drJB62("tb3_J0179"), drJB62_2("tb1_JB0074"))
                    Dim JB0075A1 As Decimal
                    JB0075A1 = IIf(件数 = 0, drJB62_2("tb1_JB0075") + drJB62("tb2_J0177") + drJB62("tb3_J0177"), drJB62_2("tb1_JB0075"))

                    ' 定数(当年)
                    Dim JB0076A1 As Decimal
                    ' JB0076 to JB0078 are written as copies of the new JB0073 to JB0075 and also
                    ' feed the JB0096 to JB0098 totals.
                    JB0076A1 = JB0073A1
                    ' 定数(単年度)
                    Dim JB0077A1 As Decimal
                    JB0077A1 = JB0074A1
                    Dim JB0078A1 As Decimal
                    JB0078A1 = JB0075A1

                    ' 俸給額_繰入(再計分)
                    Dim JB0083A1 As Decimal
                    ' This is the nonzero-件数 group again, with the same one-slot shift: JB0083A1
                    ' is the new JB0081, JB0084A1 the new JB0083, JB0085A1 the new JB0084 and
                    ' JB0087A1 the new JB0085.
                    JB0083A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0081") + drJB62("tb2_J0168") + drJB62("tb3_J0168"), drJB62_2("tb1_JB0081"))
                    ' 俸給額_繰入(除附)
                    Dim JB0084A1 As Decimal
                    JB0084A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0083") + drJB62("tb2_J0178") + drJB62("tb3_J0178"), drJB62_2("tb1_JB0083"))
                    ' 俸給額_繰入(含附)
                    Dim JB0085A1 As Decimal
                    JB0085A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0084") + drJB62("tb2_J0179") + drJB62("tb3_J0179"), drJB62_2("tb1_JB0084"))
                    ' 俸給額_繰入
                    Dim JB0087A1 As Decimal
                    JB0087A1 = IIf(件数 <> 0, drJB62_2("tb1_JB0085") + drJB62("tb2_J0177") + drJB62("tb3_J0177"), drJB62_2("tb1_JB0085"))
                    ' 支払人員（当年)
                    Dim JB0093A1 As Decimal
                    ' JB0093A1 is the new JB0081 plus the new JB0083. It feeds JB0096, not the
                    ' JB0093 column.
                    JB0093A1 = JB0083A1 + JB0084A1
                    ' 支払人員（単年度)
                    Dim JB0095A1 As Decimal
                    JB0095A1 = JB0085A1
                    Dim JB0096A1 As Decimal
                    JB0096A1 = JB0087A1


                    ' UPDATE
                    Dim SQL_UPD As String
                    ' The base columns are recomputed inline with the same IIf expressions as the
                    ' A1 variables, so both give equal values. If one side changes the other must
                    ' change with it, or the stored totals will no longer match the stored bases.
                    SQL_UPD = "UPDATE JB06012 SET "
                    ' 俸給額_基本
                    SQL_UPD += " JB0014 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0014") + drJB62("tb2_J0148") + drJB62("tb3_J0148"), drJB62_2("tb1_JB0014"))
                    SQL_UPD += ",JB0015 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0015") + drJB62("tb2_J0149") + drJB62("tb3_J0149"), drJB62_2("tb1_JB0015"))
                    SQL_UPD += ",JB0016 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0016") + drJB62("tb2_J0147") + drJB62("tb3_J0147"), drJB62_2("tb1_JB0016"))
                    SQL_UPD += ",JB0017 =  " & JB0014A1
                    SQL_UPD += ",JB0018 =  " & JB0015A1
                    SQL_UPD += ",JB0022 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0022") + drJB62("tb2_J0138") + drJB62("tb3_J0138"), drJB62_2("tb1_JB0022"))
                    SQL_UPD += ",JB0024 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0024") + drJB62("tb2_J0148") + drJB62("tb3_J0148"), drJB62_2("tb1_JB0024"))
                    SQL_UPD += ",JB0025 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0025") + drJB62("tb2_J0149") + drJB62("tb3_J0149"), drJB62_2("tb1_JB0025"))
                    SQL_UPD += ",JB0026 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0026") + drJB62("tb2_J0147") + drJB62("tb3_J0147"), drJB62_2("tb1_JB0026"))
                    ' Because + binds tighter than &, the sum is worked out before it is appended
                    ' to the SQL text.
                    SQL_UPD += ",JB0027 =  " & JB0024A1 + JB0025A1
                    SQL_UPD += ",JB0028 =  " & JB0026A1
                    SQL_UPD += ",JB0031 =  " & JB0021A1
                    SQL_UPD += ",JB0032 =  " & JB0024A1
                    SQL_UPD += ",JB0034 =  " & JB0014A1 + JB0025A1
                    SQL_UPD += ",JB0035 =  " & JB0015A1 + JB0026A1
                    SQL_UPD += ",JB0036 =  " & JB0016A1 + JB0027A1
                    ' Expanded, JB0037 is the new JB0014 plus the new JB0022 and JB0024, and
                    ' JB0038 is the new JB0015 plus the new JB0025.
                    SQL_UPD += ",JB0037 =  " & JB0017A1 + JB0032A1
                    SQL_UPD += ",JB0038 =  " & JB0018A1 + JB0034A1
                    SQL_UPD += ",JB0041 =  " & JB0016A1
                    SQL_UPD += ",JB0051 =  " & JB0027A1
                    ' JB0061 is the new JB0016 plus the new JB0026.
                    SQL_UPD += ",JB0061 =  " & JB0041A1 + JB0051A1
                    SQL_UPD += ",JB0073 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0073") + drJB62("tb2_J0178") + drJB62("tb3_J0178"), drJB62_2("tb1_JB0073"))
                    SQL_UPD += ",JB0074 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0074") + drJB62("tb2_J0179") + drJB62("tb3_J0179"), drJB62_2("tb1_JB0074"))
                    SQL_UPD += ",JB0075 =  " & IIf(件数 = 0, drJB62_2("tb1_JB0075") + drJB62("tb2_J0177") + drJB62("tb3_J0177"), drJB62_2("tb1_JB0075"))
                    SQL_UPD += ",JB0076 =  " & JB0073A1
                    SQL_UPD += ",JB0077 =  " & JB0074A1
                    SQL_UPD += ",JB0078 =  " & JB0075A1
                    SQL_UPD += ",JB0081 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0081") + drJB62("tb2_J0168") + drJB62("tb3_J0168"), drJB62_2("tb1_JB0081"))
                    SQL_UPD += ",JB0083 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0083") + drJB62("tb2_J0178") + drJB62("tb3_J0178"), drJB62_2("tb1_JB0083"))
                    SQL_UPD += ",JB0084 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0084") + drJB62("tb2_J0179") + drJB62("tb3_J0179"), drJB62_2("tb1_JB0084"))
                    SQL_UPD += ",JB0085 =  " & IIf(件数 <> 0, drJB62_2("tb1_JB0085") + drJB62("tb2_J0177") + drJB62("tb3_J0177"), drJB62_2("tb1_JB0085"))
                    SQL_UPD += ",JB0086 =  " & JB0083A1 + JB0084A1
                    SQL_UPD += ",JB0087 =  " & JB0085A1
                    SQL_UPD += ",JB0088 =  " & JB0087A1
                    SQL_UPD += ",JB0091 =  " & JB0083A1
                    ' JB0093 to JB0095 add the new JB0073 to JB0075 to the new JB0083 to JB0085 in
                    ' turn.
                    SQL_UPD += ",JB0093 =  " & JB0073A1 + JB0084A1
                    SQL_UPD += ",JB0094 =  " & JB0074A1 + JB0085A1
                    SQL_UPD += ",JB0095 =  " & JB0075A1 + JB0087A1
                    ' Expanded, JB0096 is the new JB0073 + JB0081 + JB0083, JB0097 is the new
                    ' JB0074 + JB0084, and JB0098 is the new JB0075 + JB0085.
                    SQL_UPD += ",JB0096 =  " & JB0076A1 + JB0093A1
                    SQL_UPD += ",JB0097 =  " & JB0077A1 + JB0095A1
                    SQL_UPD += ",JB0098 =  " & JB0078A1 + JB0096A1


                    ' The UPDATE targets the PKSEQ from the outer row, which is the same row read
                    ' at the top of this iteration.
                    SQL_UPD += " where PKSEQ = " & drJB62("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL_UPD)
                    ' The reader is disposed before the next outer Read, so only one inner reader
                    ' is open at a time. Finally disposes the last one again, which also covers an
                    ' iteration that fails before this line.
                    drJB62_2.Dispose()
#End Region
                End While
            End If
            JB62集75 = True
        Catch ex As Exception
            ' Any failure from either query or from the UPDATE is wrapped with the method name,
            ' and the original is kept as InnerException. Updates from earlier iterations are not
            ' rolled back here.
            Throw New Exception("JB62集75 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, and the inner reader is disposed before the
            ' outer one.
            If drJB62_2 IsNot Nothing Then drJB62_2.Dispose()
            If drJB62 IsNot Nothing Then drJB62.Dispose()
        End Try
DBClose:
        Exit Function
    End Function

End Class
