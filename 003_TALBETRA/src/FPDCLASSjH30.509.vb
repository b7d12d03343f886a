' Builds FPD table records from JISY08F221. One query reads the aggregate rows (DIV 16) for a
' range of years and a prefecture, optionally narrowed to one insurer, and each row becomes one
' new column of the shared array JISYFDW. For each aggregate row, a second query self-joins its
' six detail rows (DIV 17 to 22) with the same NENDO, TCD and HCD, and their values are staged in
' a local array. Header fields go to slots 0 to 6, codes to 47 to 53 and signed amounts to 77 to
' 139. JISYFDW and OUTCNT live outside the function and are only extended, so each call appends
' after the columns already there.
Option Explicit On
Option Strict Off
Imports System.Data.Odbc
Imports TALBETRA.modString

Partial Public Class FPDCLASSjH30

    '==============================================================================
    '   機能:      計算式情報テーブル FPD表作成 実行
    '   引数:      <In> g開始年度 : 処理年度（自）
    '              <In> g終了年度 : 処理年度（至）
    '              <In> gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ : 都道府県ｺｰﾄﾞ
    '              <In> gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ : 保険者ｺｰﾄﾞ
    '   戻値:      True: 正常終了,False: 異常終了
    '==============================================================================
    Public Function DJOY07021F04(ByVal g開始年度 As String, ByVal g終了年度 As String _
        , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the aggregate rows and stays open for the whole loop, while the detail queries run
        ' through the same dbj object.
        Dim myReader As OdbcDataReader = Nothing
        ' Receives one detail result per aggregate row. It is disposed before each new query and
        ' again in the Finally, so at most one detail reader is live at a time.
        Dim myReader2 As OdbcDataReader = Nothing

        ' Outer query text, built once before the loop and not changed afterwards.
        Dim strSQL As String = ""
        ' Detail query text, cleared and rebuilt for every aggregate row because the join is
        ' pinned to that row's NENDO, TCD and HCD.
        Dim w_Sql As String = ""

        ' The aggregate row supplies the keys and the J0001 to J0019 values. Those values are
        ' written to slots 47 and 77..85.
        strSQL = "Select "

        ' The key columns are read back later to pin the detail join and to fill header slots 0,
        ' 1, 2 and 5.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        ' TCD feeds the two-digit code in slot 1, the DIV lookup for slot 5 and the detail query's
        ' t1.TCD condition.
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        ' J0001 is written as padded text into slot 47, not formatted as an amount like the
        ' columns that follow.
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        ' J0011 to J0016 map in order to slots 77 to 82.
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"

        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        ' J0018 and J0019 map to slots 84 and 85, after the scaled J0017 in slot 83.
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        ' NENDO, TCD and HCD are selected a second time under the same aliases. Both copies come
        ' from the same columns, so a lookup by alias gets the same value whichever copy it
        ' matches.
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        ' The aggregate row and its detail rows come from this one table and are told apart only
        ' by DIV.
        strSQL = strSQL & " from JISY08F221 As tb1 "

        ' An empty insurer code selects every insurer of the prefecture; otherwise only that
        ' insurer is read. TCD and HCD go through Val, so only their leading digits reach the SQL;
        ' for example, "13" gives 13. Only the years are quoted, with each apostrophe doubled.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' DIV=16 restricts this to the aggregate row. The insurer must exist in 保険者マスタ under
            ' the same TCD, and its 報告マスタ row must carry J_FPD=1. If that subquery finds no row,
            ' the comparison is unknown and the insurer is skipped. HCD 901 to 914 are always
            ' excluded.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "" & _
            "  and   tb1.DIV=16" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" & _
            " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" & _
            " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" & _
            " tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This is the same filter as the branch above with an added HCD condition. Any change
            ' to the filter has to be made in both branches.
            strSQL = strSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & "" & _
                        "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & "" & _
            "   and   tb1.DIV=16" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
            " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and" & _
            " tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and" & _
            " tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and" & _
            " tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Any error is rethrown from the Catch, so a normal return always yields True. Callers
        ' learn of a failure only through the exception.
        DJOY07021F04 = False

        ' OUTCNT is raised and the array resized before a record's slots are filled. If a
        ' conversion fails midway, the columns appended so far stay in JISYFDW, and the current
        ' one is left only partly written when the exception leaves through the Catch.
        Try

            ' The returned reader is used directly, and HasRows is read from it at once, so
            ' ExecuteSql2 has to return a reader object here.
            myReader = dbj.ExecuteSql2(strSQL)

            ' With no matching aggregate rows, nothing is appended, OUTCNT is unchanged and the
            ' function still returns True.
            If myReader.HasRows Then

                ' Each pass turns one aggregate row into one JISYFDW column. The outer query has
                ' no ORDER BY, so the columns follow whatever order the database returns.
                Do While myReader.Read()
                    ' NENDO must convert to a Date. Its yyyy/MM/dd form is then used to match the
                    ' detail rows of the same year.
                    Dim wNendoS As Date = myReader("tb1_NENDO")

                    w_Sql = ""
                    ' The aliases follow the pattern tN_Jnnnn, and the reads below address columns
                    ' by exactly these names. Renaming an alias here means renaming it in its
                    ' IsDBNull check and its assignment as well, since the reader raises an
                    ' exception for an unknown column name.
                    w_Sql = w_Sql & "SELECT " & _
                                       "t1.J0001 As t1_J0001," & _
                                       "t1.J0011 As t1_J0011," & _
                                       "t1.J0012 As t1_J0012," & _
                                       "t1.J0013 As t1_J0013," & _
                                       "t1.J0014 As t1_J0014," & _
                                       "t1.J0015 As t1_J0015," & _
                                       "t1.J0016 As t1_J0016," & _
                                       "t1.J0017 As t1_J0017," & _
                                       "t1.J0018 As t1_J0018," & _
                                       "t1.J0019 As t1_J0019," & _
                                       "t2.J0001 As t2_J0001," & _
                                       "t2.J0011 As t2_J0011," & _
                                       "t2.J0012 As t2_J0012," & _
                                       "t2.J0013 As t2_J0013," & _
                                       "t2.J0014 As t2_J0014," & _
                                       "t2.J0015 As t2_J0015," & _
                                       "t2.J0016 As t2_J0016," & _
                                       "t2.J0017 As t2_J0017," & _
                                       "t2.J0018 As t2_J0018," & _
                                       "t2.J0019 As t2_J0019," & _
                                       "t3.J0001 As t3_J0001," & _
                                       "t3.J0011 As t3_J0011," & _
                                       "t3.J0012 As t3_J0012," & _
                                       "t3.J0013 As t3_J0013," & _
                                       "t3.J0014 As t3_J0014," & _
                                       "t3.J0015 As t3_J0015," & _
                                       "t3.J0016 As t3_J0016," & _
                                       "t3.J0017 As t3_J0017," & _
                                       "t3.J0018 As t3_J0018," & _
                                       "t3.J0019 As t3_J0019," & _
                                       "t4.J0001 As t4_J0001," & _
                                       "t4.J0011 As t4_J0011," & _
                                       "t4.J0012 As t4_J0012," & _
                                       "t4.J0013 As t4_J0013," & _
                                       "t4.J0014 As t4_J0014," & _
                                       "t4.J0015 As t4_J0015," & _
                                       "t4.J0016 As t4_J0016," & _
                                       "t4.J0017 As t4_J0017," & _
                                       "t4.J0018 As t4_J0018," & _
                                       "t4.J0019 As t4_J0019," & _
                                       "t5.J0001 As t5_J0001," & _
                                       "t5.J0011 As t5_J0011," & _
                                       "t5.J0012 As t5_J0012," & _
                                       "t5.J0013 As t5_J0013," & _
                                       "t5.J0014 As t5_J0014," & _
                                       "t5.J0015 As t5_J0015," & _
                                       "t5.J0016 As t5_J0016," & _
                                       "t5.J0017 As t5_J0017," & _
                                       "t5.J0018 As t5_J0018," & _
                                       "t5.J0019 As t5_J0019," & _
                                       "t6.J0001 As t6_J0001," & _
                                       "t6.J0011 As t6_J0011," & _
                                       "t6.J0012 As t6_J0012," & _
                                       "t6.J0013 As t6_J0013," & _
                                       "t6.J0014 As t6_J0014," & _
                                       "t6.J0015 As t6_J0015," & _
                                       "t6.J0016 As t6_J0016," & _
                                       "t6.J0017 As t6_J0017," & _
                                       "t6.J0018 As t6_J0018," & _
                                       "t6.J0019 As t6_J0019"

                    ' Six copies of the same table under aliases t1 to t6. They are joined only
                    ' through the WHERE clause below, which makes this an inner join.
                    w_Sql = w_Sql & " FROM JISY08F221 As t1,JISY08F221 As t2,JISY08F221 As t3,JISY08F221 As t4,JISY08F221 As t5,JISY08F221 As t6"

                    ' t2 to t6 are tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current aggregate row. The date literal is built from wNendoS, so 1 April
                    ' 2019 becomes '2019/04/01'; the slash in a .NET custom format is the current
                    ' culture's date separator. TCD and HCD are pasted unquoted, in the text form
                    ' of the value the reader returns.
                    w_Sql = w_Sql & " WHERE " & _
                            "t1.NENDO = t2.NENDO " & _
                            "AND t1.TCD   = t2.TCD " & _
                            "AND t1.HCD   = t2.HCD " & _
                            "AND t1.NENDO = t3.NENDO " & _
                            "AND t1.TCD   = t3.TCD " & _
                            "AND t1.HCD   = t3.HCD " & _
                            "AND t1.NENDO = t4.NENDO " & _
                            "AND t1.TCD   = t4.TCD " & _
                            "AND t1.HCD   = t4.HCD " & _
                           "AND t1.NENDO = t5.NENDO " & _
                            "AND t1.TCD   = t5.TCD " & _
                            "AND t1.HCD   = t5.HCD " & _
                           "AND t1.NENDO = t6.NENDO " & _
                           "AND t1.TCD   = t6.TCD " & _
                           "AND t1.HCD   = t6.HCD " & _
                            "AND  " & _
                             "t1.NENDO='" & wNendoS.ToString("yyyy/MM/dd") & "'" & _
                             " AND t1.TCD=" & myReader("tb1_TCD") & "" & _
                             " AND t1.HCD=" & myReader("tb1_HCD") & ""

                    ' The six detail groups are the rows with DIV 17 to 22 (01+16 up to 06+16),
                    ' one step above the aggregate DIV 16. They are inner-joined on the same
                    ' NENDO, TCD and HCD, so the query returns a row only when all six exist. If
                    ' even one is absent, no row comes back and every wD slot keeps its start value.
                    w_Sql = w_Sql & " AND t1.DIV=01+16" & _
                                    " AND t2.DIV=02+16" & _
                                    " AND t3.DIV=03+16" & _
                                    " AND t4.DIV=04+16" & _
                                    " AND t5.DIV=05+16" & _
                                    " AND t6.DIV=06+16"
                    ' A new detail reader is taken for every aggregate row, and the variable is
                    ' reassigned on each pass.
                    If myReader2 IsNot Nothing Then myReader2.Dispose()
                    ' Runs while myReader is still positioned on the aggregate row, so that row's
                    ' values stay readable afterwards for the header and amount slots.
                    myReader2 = dbj.ExecuteSql2(w_Sql)


                    ' wD holds ten values per group in join order: slot 10*g + k, where g 0..5 is
                    ' t1..t6, k 0 is J0001 and k 1..9 are J0011..J0019. For example, t3.J0014
                    ' lands in wD(24). The letter variables below only regroup these slots by
                    ' column.
                    Dim wD(60) As String
                    ' The listed indexes are the J0011 to J0016, J0018 and J0019 slots of every
                    ' group. Indexes ending in 0 (J0001) or 7 (J0017), and slot 60, are not in the
                    ' list and stay Nothing until a detail value arrives.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9, 11, 12, 13, 14, 15, 16, 18, 19, 21, 22, 23, 24, 25, 26, 28, 29, 31, 32, 33, 34, 35, 36, 38, 39, 41, 42, 43, 44, 45, 46, 48, 49, 51, 52, 53, 54, 55, 56, 58, 59}
                        ' The start value is the string "0", which the later numeric comparisons
                        ' and Decimal.Parse read as zero.
                        wD(k) = "0"
                    Next
                    ' Only the first joined row is used. If there are no details, the slots keep
                    ' their start values rather than causing the outer record to be skipped.
                    If myReader2.HasRows AndAlso myReader2.Read() Then
                        ' Each column is copied only when it is not NULL, so a NULL column keeps
                        ' the slot's start value. The assignment turns the reader value into a
                        ' String by implicit conversion, which Option Strict Off allows; the text
                        ' is parsed back to a number when it is formatted.
                        If Not (IsDBNull(myReader2("t1_J0001"))) Then
                            ' Group 0 (alias t1, DIV 17) fills slots 0 to 9.
                            wD(0) = myReader2("t1_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0011"))) Then
                            wD(1) = myReader2("t1_J0011")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0012"))) Then
                            wD(2) = myReader2("t1_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0013"))) Then
                            wD(3) = myReader2("t1_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0014"))) Then
                            wD(4) = myReader2("t1_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0015"))) Then
                            wD(5) = myReader2("t1_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0016"))) Then
                            wD(6) = myReader2("t1_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0017"))) Then
                            ' J0017 lands at index 7 of each group (7, 17, 27 and so on); these
                            ' are the values later scaled by 100000.
                            wD(7) = myReader2("t1_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0018"))) Then
                            wD(8) = myReader2("t1_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t1_J0019"))) Then
                            wD(9) = myReader2("t1_J0019")
                        End If

                        ' Group 1 (alias t2, DIV 18) fills slots 10 to 19.
                        If Not (IsDBNull(myReader2("t2_J0001"))) Then
                            wD(10) = myReader2("t2_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0011"))) Then
                            wD(11) = myReader2("t2_J0011")
                        End If

                        If Not (IsDBNull(myReader2("t2_J0012"))) Then
                            wD(12) = myReader2("t2_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0013"))) Then
                            wD(13) = myReader2("t2_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0014"))) Then
                            wD(14) = myReader2("t2_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0015"))) Then
                            wD(15) = myReader2("t2_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0016"))) Then
                            wD(16) = myReader2("t2_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0017"))) Then
                            wD(17) = myReader2("t2_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0018"))) Then
                            wD(18) = myReader2("t2_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t2_J0019"))) Then
                            wD(19) = myReader2("t2_J0019")
                        End If

                        ' Group 2 (alias t3, DIV 19) fills slots 20 to 29.
                        If Not (IsDBNull(myReader2("t3_J0001"))) Then
                            wD(20) = myReader2("t3_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0011"))) Then
                            wD(21) = myReader2("t3_J0011")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0012"))) Then
                            wD(22) = myReader2("t3_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0013"))) Then
                            wD(23) = myReader2("t3_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0014"))) Then
                            wD(24) = myReader2("t3_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0015"))) Then
                            wD(25) = myReader2("t3_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0016"))) Then
                            wD(26) = myReader2("t3_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0017"))) Then
                            wD(27) = myReader2("t3_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0018"))) Then
                            wD(28) = myReader2("t3_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t3_J0019"))) Then
                            wD(29) = myReader2("t3_J0019")
                        End If

                        ' Group 3 (alias t4, DIV 20) fills slots 30 to 39.
                        If Not (IsDBNull(myReader2("t4_J0001"))) Then
                            wD(30) = myReader2("t4_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0011"))) Then
                            wD(31) = myReader2("t4_J0011")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0012"))) Then
                            wD(32) = myReader2("t4_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0013"))) Then
                            wD(33) = myReader2("t4_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0014"))) Then
                            wD(34) = myReader2("t4_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0015"))) Then
                            wD(35) = myReader2("t4_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0016"))) Then
                            wD(36) = myReader2("t4_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0017"))) Then
                            wD(37) = myReader2("t4_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0018"))) Then
                            wD(38) = myReader2("t4_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t4_J0019"))) Then
                            wD(39) = myReader2("t4_J0019")
                        End If


                        ' Group 4 (alias t5, DIV 21) fills slots 40 to 49.
                        If Not (IsDBNull(myReader2("t5_J0001"))) Then
                            wD(40) = myReader2("t5_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0011"))) Then
                            wD(41) = myReader2("t5_J0011")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0012"))) Then
                            wD(42) = myReader2("t5_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0013"))) Then
                            wD(43) = myReader2("t5_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0014"))) Then
                            wD(44) = myReader2("t5_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0015"))) Then
                            wD(45) = myReader2("t5_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0016"))) Then
                            wD(46) = myReader2("t5_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0017"))) Then
                            wD(47) = myReader2("t5_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0018"))) Then
                            wD(48) = myReader2("t5_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t5_J0019"))) Then
                            wD(49) = myReader2("t5_J0019")
                        End If


                        ' Group 5 (alias t6, DIV 22) fills slots 50 to 59.
                        If Not (IsDBNull(myReader2("t6_J0001"))) Then
                            wD(50) = myReader2("t6_J0001")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0011"))) Then
                            wD(51) = myReader2("t6_J0011")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0012"))) Then
                            wD(52) = myReader2("t6_J0012")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0013"))) Then
                            wD(53) = myReader2("t6_J0013")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0014"))) Then
                            wD(54) = myReader2("t6_J0014")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0015"))) Then
                            wD(55) = myReader2("t6_J0015")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0016"))) Then
                            wD(56) = myReader2("t6_J0016")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0017"))) Then
                            wD(57) = myReader2("t6_J0017")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0018"))) Then
                            wD(58) = myReader2("t6_J0018")
                        End If
                        If Not (IsDBNull(myReader2("t6_J0019"))) Then
                            wD(59) = myReader2("t6_J0019")
                        End If
                    End If

                    ' w0 to w5 are the J0001 codes of groups 0 to 5, later written to slots 48 to
                    ' 53.
                    Dim w0 As String = wD(0)
                    Dim w1 As String = wD(10)
                    Dim w2 As String = wD(20)
                    Dim w3 As String = wD(30)
                    Dim w4 As String = wD(40)
                    Dim w5 As String = wD(50)

                    ' t0 to t5 are J0011 of groups 0 to 5. These locals share names with the SQL
                    ' aliases but not their numbering: t1 here is group 1, which the query calls
                    ' t2.
                    Dim t0 As String = wD(1)
                    Dim t1 As String = wD(11)
                    Dim t2 As String = wD(21)
                    Dim t3 As String = wD(31)
                    Dim t4 As String = wD(41)
                    Dim t5 As String = wD(51)

                    ' u0 to u5 are J0012 of groups 0 to 5.
                    Dim u0 As String = wD(2)
                    Dim u1 As String = wD(12)
                    Dim u2 As String = wD(22)
                    Dim u3 As String = wD(32)
                    Dim u4 As String = wD(42)
                    Dim u5 As String = wD(52)

                    ' v0 to v5 are J0013 of groups 0 to 5.
                    Dim v0 As String = wD(3)
                    Dim v1 As String = wD(13)
                    Dim v2 As String = wD(23)
                    Dim v3 As String = wD(33)
                    Dim v4 As String = wD(43)
                    Dim v5 As String = wD(53)

                    ' x0 to x5 are J0014 of groups 0 to 5.
                    Dim x0 As String = wD(4)
                    Dim x1 As String = wD(14)
                    Dim x2 As String = wD(24)
                    Dim x3 As String = wD(34)
                    Dim x4 As String = wD(44)
                    Dim x5 As String = wD(54)

                    ' y0 to y5 are J0015 of groups 0 to 5.
                    Dim y0 As String = wD(5)
                    Dim y1 As String = wD(15)
                    Dim y2 As String = wD(25)
                    Dim y3 As String = wD(35)
                    Dim y4 As String = wD(45)
                    Dim y5 As String = wD(55)

                    ' z0 to z5 are J0016 of groups 0 to 5.
                    Dim z0 As String = wD(6)
                    Dim z1 As String = wD(16)
                    Dim z2 As String = wD(26)
                    Dim z3 As String = wD(36)
                    Dim z4 As String = wD(46)
                    Dim z5 As String = wD(56)

                    ' aa0 to aa5 are J0017 of groups 0 to 5, the column that is scaled by 100000
                    ' when written.
                    Dim aa0 As String = wD(7)
                    Dim aa1 As String = wD(17)
                    Dim aa2 As String = wD(27)
                    Dim aa3 As String = wD(37)
                    Dim aa4 As String = wD(47)
                    Dim aa5 As String = wD(57)

                    ' ab0 to ab5 are J0018 of groups 0 to 5.
                    Dim ab0 As String = wD(8)
                    Dim ab1 As String = wD(18)
                    Dim ab2 As String = wD(28)
                    Dim ab3 As String = wD(38)
                    Dim ab4 As String = wD(48)
                    Dim ab5 As String = wD(58)

                    ' ac0 to ac5 are J0019 of groups 0 to 5.
                    Dim ac0 As String = wD(9)
                    Dim ac1 As String = wD(19)
                    Dim ac2 As String = wD(29)
                    Dim ac3 As String = wD(39)
                    Dim ac4 As String = wD(49)
                    Dim ac5 As String = wD(59)


                    ' OUTCNT is shared across calls and is raised before the resize, so each
                    ' record takes the next free column. For example, OUTCNT 3 becomes 4 and the
                    ' array is resized to columns 0..4. ReDim Preserve may change only the last
                    ' dimension, which is why the first dimension stays at 200 (slots 0..200).
                    OUTCNT += 1
                    'FPDWORK処理用の配列サイズを再設定し、既存データをコピーする
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the two-digit year is kept; for example, a NENDO of 2019/04/01 gives
                    ' "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(myReader("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is padded to two digits (for example, 7 gives "07") and
                    ' the insurer code to three (for example, 45 gives "045").
                    JISYFDW(1, OUTCNT) = Val(myReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(myReader("tb1_HCD")).ToString("000")
                    ' Slot 3 gets the fixed code "04" in each record this function writes.
                    JISYFDW(3, OUTCNT) = "04"
                    ' This field holds the run date, so the same input produces a different record
                    ' on another day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up by HCD and TCD. A result with no
                    ' leading digits becomes "0" through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & myReader("tb1_HCD") & " and TCD=" & myReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' The code field is padded with spaces on the right until its LenB reaches 10.
                    ' A value already 10 or longer is kept whole, not shortened.
                    JISYFDW(47, OUTCNT) = If(LenB(myReader("tb1_J0001")) < 10, _
                                         myReader("tb1_J0001") & Space(10 - LenB(myReader("tb1_J0001"))), _
                                         myReader("tb1_J0001"))

                    ' An amount field is one sign character followed by twelve zero-padded digits.
                    ' For example, 1234 gives "0000000001234", -1234 gives "-000000001234" and 0
                    ' gives "0000000000000". A fractional part is rounded away by the format. A
                    ' value with more than twelve digits is not cut, so the field grows wider.
                    JISYFDW(77, OUTCNT) = If(myReader("tb1_J0011") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0011"))).ToString("000000000000"))

                    ' Slots 78 to 82 repeat the slot 77 pattern for J0012 to J0016. The sign test
                    ' compares the raw reader value with 0 through late binding, so the value must
                    ' convert to a number. The digits come from Decimal.Parse of the value's text
                    ' form.
                    JISYFDW(78, OUTCNT) = If(myReader("tb1_J0012") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0012"))).ToString("000000000000"))

                    ' A small negative is kept with its sign even when the digits round to zero.
                    ' For example, -0.4 fails the >= 0 test, and Abs gives 0.4, which the format
                    ' rounds to "000000000000", so the field is "-000000000000".
                    JISYFDW(79, OUTCNT) = If(myReader("tb1_J0013") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0013"))).ToString("000000000000"))

                    JISYFDW(80, OUTCNT) = If(myReader("tb1_J0014") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0014"))).ToString("000000000000"))

                    JISYFDW(81, OUTCNT) = If(myReader("tb1_J0015") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0015"))).ToString("000000000000"))

                    ' J0016 goes to slot 82, the last unscaled slot before the J0017 slot.
                    JISYFDW(82, OUTCNT) = If(myReader("tb1_J0016") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0016"))).ToString("000000000000"))

                    ' J0017 is scaled by 100000 before formatting, so five decimal places survive
                    ' as digits. For example, 0.12345 becomes 12345, written as "0000000012345",
                    ' and decimals beyond the fifth are rounded off. The scaled slots are 83 here
                    ' and 92, 101, 110, 119, 128 and 137 below.
                    JISYFDW(83, OUTCNT) = If(myReader("tb1_J0017") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0017") * 100000)).ToString("000000000000"))

                    ' J0018 goes to slot 84 and returns to the unscaled pattern.
                    JISYFDW(84, OUTCNT) = If(myReader("tb1_J0018") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0018"))).ToString("000000000000"))

                    ' J0019 in slot 85 closes the aggregate's block of nine amounts, 77 to 85.
                    JISYFDW(85, OUTCNT) = If(myReader("tb1_J0019") >= 0, _
                                         "0" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"), _
                                         "-" & Math.Abs(Decimal.Parse(myReader("tb1_J0019"))).ToString("000000000000"))

                    ' Each group's J0001 code is written to slots 48 to 53, one slot per group.
                    ' The code is padded to 10 in the same way as the aggregate code in slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(w0) < 10, w0 & Space(10 - LenB(w0)), w0)
                    ' Detail amounts go to slot 86 + 9*g + (k-1). For example, t3.J0014 (g 2, k 4)
                    ' is wD(24), read as x2, written to slot 107. Together with the aggregate at
                    ' 77..85, this gives seven blocks of nine amount slots.
                    JISYFDW(86, OUTCNT) = If(t0 >= 0, "0" & Math.Abs(Decimal.Parse(t0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t0)).ToString("000000000000"))
                    ' u0 >= 0 compares a String with an Integer. Under Option Strict Off the
                    ' string is converted to a number first, so the start value "0" counts as
                    ' non-negative and gives "0000000000000".
                    JISYFDW(87, OUTCNT) = If(u0 >= 0, "0" & Math.Abs(Decimal.Parse(u0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u0)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(v0 >= 0, "0" & Math.Abs(Decimal.Parse(v0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v0)).ToString("000000000000"))
                    ' x0 is group 0's J0014, so it goes to slot 89, which is 86 + 9*0 + 3.
                    JISYFDW(89, OUTCNT) = If(x0 >= 0, "0" & Math.Abs(Decimal.Parse(x0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x0)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(y0 >= 0, "0" & Math.Abs(Decimal.Parse(y0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y0)).ToString("000000000000"))
                    ' z0 (J0016) fills slot 91. The next slot, 92, is group 0's J0017, scaled like
                    ' slot 83.
                    JISYFDW(91, OUTCNT) = If(z0 >= 0, "0" & Math.Abs(Decimal.Parse(z0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z0)).ToString("000000000000"))
                    ' Decimal.Parse is applied to every detail amount. A NULL column or a missing
                    ' detail row leaves the slot at "0", so the amount is written as zero.
                    JISYFDW(92, OUTCNT) = If(aa0 >= 0, "0" & Math.Abs(Decimal.Parse(aa0 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa0 * 100000)).ToString("000000000000"))
                    ' Slots 93 and 94 close group 0's block of nine with J0018 and J0019.
                    JISYFDW(93, OUTCNT) = If(ab0 >= 0, "0" & Math.Abs(Decimal.Parse(ab0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab0)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(ac0 >= 0, "0" & Math.Abs(Decimal.Parse(ac0)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac0)).ToString("000000000000"))

                    ' Group 1 (alias t2) has its code in slot 49 and its amounts in 95 to 103,
                    ' each 9 above the matching slot of group 0.
                    JISYFDW(49, OUTCNT) = If(LenB(w1) < 10, w1 & Space(10 - LenB(w1)), w1)
                    JISYFDW(95, OUTCNT) = If(t1 >= 0, "0" & Math.Abs(Decimal.Parse(t1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(u1 >= 0, "0" & Math.Abs(Decimal.Parse(u1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u1)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(v1 >= 0, "0" & Math.Abs(Decimal.Parse(v1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v1)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(x1 >= 0, "0" & Math.Abs(Decimal.Parse(x1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x1)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(y1 >= 0, "0" & Math.Abs(Decimal.Parse(y1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y1)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(z1 >= 0, "0" & Math.Abs(Decimal.Parse(z1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z1)).ToString("000000000000"))
                    ' aa1 * 100000 multiplies a String by an Integer. The late-bound
                    ' multiplication converts the string to a number, and the product is then
                    ' parsed and formatted; for example, "0.5" gives 50000 and the field
                    ' "0000000050000".
                    JISYFDW(101, OUTCNT) = If(aa1 >= 0, "0" & Math.Abs(Decimal.Parse(aa1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa1 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(ab1 >= 0, "0" & Math.Abs(Decimal.Parse(ab1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab1)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(ac1 >= 0, "0" & Math.Abs(Decimal.Parse(ac1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac1)).ToString("000000000000"))

                    ' Group 2 (alias t3) has its code in slot 50 and its amounts in 104 to 112.
                    JISYFDW(50, OUTCNT) = If(LenB(w2) < 10, w2 & Space(10 - LenB(w2)), w2)
                    JISYFDW(104, OUTCNT) = If(t2 >= 0, "0" & Math.Abs(Decimal.Parse(t2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(u2 >= 0, "0" & Math.Abs(Decimal.Parse(u2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u2)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(v2 >= 0, "0" & Math.Abs(Decimal.Parse(v2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v2)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(x2 >= 0, "0" & Math.Abs(Decimal.Parse(x2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x2)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(y2 >= 0, "0" & Math.Abs(Decimal.Parse(y2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y2)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(z2 >= 0, "0" & Math.Abs(Decimal.Parse(z2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z2)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(aa2 >= 0, "0" & Math.Abs(Decimal.Parse(aa2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa2 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(ab2 >= 0, "0" & Math.Abs(Decimal.Parse(ab2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab2)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(ac2 >= 0, "0" & Math.Abs(Decimal.Parse(ac2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac2)).ToString("000000000000"))

                    ' Group 3 (alias t4) has its code in slot 51 and its amounts in 113 to 121.
                    JISYFDW(51, OUTCNT) = If(LenB(w3) < 10, w3 & Space(10 - LenB(w3)), w3)
                    JISYFDW(113, OUTCNT) = If(t3 >= 0, "0" & Math.Abs(Decimal.Parse(t3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(u3 >= 0, "0" & Math.Abs(Decimal.Parse(u3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u3)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(v3 >= 0, "0" & Math.Abs(Decimal.Parse(v3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v3)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(x3 >= 0, "0" & Math.Abs(Decimal.Parse(x3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x3)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(y3 >= 0, "0" & Math.Abs(Decimal.Parse(y3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y3)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(z3 >= 0, "0" & Math.Abs(Decimal.Parse(z3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z3)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(aa3 >= 0, "0" & Math.Abs(Decimal.Parse(aa3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa3 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(ab3 >= 0, "0" & Math.Abs(Decimal.Parse(ab3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab3)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(ac3 >= 0, "0" & Math.Abs(Decimal.Parse(ac3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac3)).ToString("000000000000"))

                    ' Group 4 (alias t5) has its code in slot 52 and its amounts in 122 to 130.
                    JISYFDW(52, OUTCNT) = If(LenB(w4) < 10, w4 & Space(10 - LenB(w4)), w4)
                    JISYFDW(122, OUTCNT) = If(t4 >= 0, "0" & Math.Abs(Decimal.Parse(t4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(u4 >= 0, "0" & Math.Abs(Decimal.Parse(u4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u4)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(v4 >= 0, "0" & Math.Abs(Decimal.Parse(v4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v4)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(x4 >= 0, "0" & Math.Abs(Decimal.Parse(x4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x4)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(y4 >= 0, "0" & Math.Abs(Decimal.Parse(y4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y4)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(z4 >= 0, "0" & Math.Abs(Decimal.Parse(z4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z4)).ToString("000000000000"))
                    ' The scaled slots follow 83 + 9*b, where b is 0 for the aggregate and g + 1
                    ' for group g. For example, group 4 gives 83 + 45 = 128.
                    JISYFDW(128, OUTCNT) = If(aa4 >= 0, "0" & Math.Abs(Decimal.Parse(aa4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa4 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(ab4 >= 0, "0" & Math.Abs(Decimal.Parse(ab4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab4)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(ac4 >= 0, "0" & Math.Abs(Decimal.Parse(ac4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac4)).ToString("000000000000"))

                    ' Group 5 (alias t6) has its code in slot 53 and its amounts in 131 to 139.
                    ' Slot 139 is the highest slot this function writes.
                    JISYFDW(53, OUTCNT) = If(LenB(w5) < 10, w5 & Space(10 - LenB(w5)), w5)
                    JISYFDW(131, OUTCNT) = If(t5 >= 0, "0" & Math.Abs(Decimal.Parse(t5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(u5 >= 0, "0" & Math.Abs(Decimal.Parse(u5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(u5)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(v5 >= 0, "0" & Math.Abs(Decimal.Parse(v5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(v5)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(x5 >= 0, "0" & Math.Abs(Decimal.Parse(x5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(x5)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(y5 >= 0, "0" & Math.Abs(Decimal.Parse(y5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(y5)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(z5 >= 0, "0" & Math.Abs(Decimal.Parse(z5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(z5)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(aa5 >= 0, "0" & Math.Abs(Decimal.Parse(aa5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(aa5 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(ab5 >= 0, "0" & Math.Abs(Decimal.Parse(ab5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ab5)).ToString("000000000000"))
                    ' Slots 7 to 46, 54 to 76 and 140 to 200 of the new column are not written
                    ' here. After ReDim Preserve they keep the element type's default value.
                    JISYFDW(139, OUTCNT) = If(ac5 >= 0, "0" & Math.Abs(Decimal.Parse(ac5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(ac5)).ToString("000000000000"))

                Loop

            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception. This lets the caller tell which builder failed.
            Throw New Exception("DJOY07021F04 " & ex.Message, ex)
        Finally
            ' The detail reader is disposed before the outer one. Because this happens in the
            ' Finally, both are released whether the loop ends normally or through the rethrown
            ' exception.
            If myReader2 IsNot Nothing Then myReader2.Dispose()
            ' The readers are disposed here.
            If IsNothing(myReader) = False Then
                ' Disposal runs after the Catch has built its exception and before that exception
                ' leaves the function.
                myReader.Dispose()
            End If
        End Try

        ' Placed after End Try, so it runs only once both readers have been disposed and no
        ' exception is pending.
        DJOY07021F04 = True

    End Function
End Class
