' Reads rows of JISY08KF721 for one TCD, a range of NENDO values and one KBN, and turns each row
' into a fixed-width record. Each record is appended as a new column of the shared JISYFDW array,
' and OUTCNT counts the columns. DJOY070211F11 first selects the DIV 53 rows that pass the
' master-table filters. For each such row it runs a second query that joins the six rows with DIV
' 54 to 59 sharing that row's NENDO, TCD, HCD and KBN, then pads or signs and zero-fills the
' values of both queries into numbered slots. ToNumericLiteral8 checks that the TCD and HCD
' arguments are plain digit strings, because they are pasted unquoted into the SQL.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The method either returns True after every matching row has been appended or throws; the
    ''' caller never receives False. OUTCNT and JISYFDW must keep their contents between calls,
    ''' because each row adds one column after the last one used. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every
    ''' qualifying HCD, and a value limits the run to that one HCD. g開始年度 and g終了年度 are compared as
    ''' quoted text against NENDO, and BETWEEN includes both ends.
    ''' </summary>
    Function DJOY070211F11(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim reader1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim sqlstr1 As String = ""

        ' The outer query returns the keys and the base columns J0001, J0011 to J0015, J0017,
        ' J0018 and J0019 (J0016 is not among them). Later code reads these by their tb1_ aliases,
        ' so renaming an alias means changing every reader.Item call that uses it.
        sqlstr = "Select " & _
                 " tb1.NENDO As tb1_NENDO" & _
                 ", tb1.TCD As tb1_TCD" & _
                 ", tb1.HCD As tb1_HCD" & _
                 ", tb1.J0001 As tb1_J0001" & _
                 ", tb1.J0011 As tb1_J0011" & _
                 ", tb1.J0012 As tb1_J0012" & _
                 ", tb1.J0013 As tb1_J0013" & _
                 ", tb1.J0014 As tb1_J0014" & _
                 ", tb1.J0015 As tb1_J0015" & _
                 ", tb1.J0017 As tb1_J0017" & _
                 ", tb1.J0018 As tb1_J0018" & _
                 ", tb1.J0019 As tb1_J0019" & _
                 ", tb1.NENDO  As tb1_NENDO " & _
                 ", tb1.TCD  As tb1_TCD " & _
                 ", tb1.HCD  As tb1_HCD " & _
                 ", tb1.KBN  As tb1_KBN " & _
                 " from JISY08KF721 As tb1 "
        ' In VB a Nothing string compares equal to "", so Nothing also takes this branch. Both
        ' branches keep rows where NENDO is in range, TCD matches, DIV is 53, and the HCD/TCD pair
        ' exists in 保険者マスタ. The pair's J_FPD in 報告マスタ must also equal 1. If the pair has no 報告マスタ
        ' row, the subquery yields NULL, the comparison is not true, and the row is dropped. The
        ' HCD exclusions compare against the text values '901' to '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            sqlstr = sqlstr & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & ToNumericLiteral8(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                "  and " & _
                "  tb1.DIV=53 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and " & _
                "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filters as the branch above, plus HCD equal to the second checked digit string.
            ' Replace doubles quotes in the year bounds and in KBN, so a'b becomes a''b and each
            ' value stays a single SQL literal.
            sqlstr = sqlstr & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & ToNumericLiteral8(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and " & _
                "  tb1.HCD=" & ToNumericLiteral8(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                "  and " & _
                "  tb1.DIV=53 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                "  and " & _
                "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"

        End If
        ' ToNumericLiteral8 is called above, outside the Try, so its ArgumentException reaches the
        ' caller without the method-name prefix added by the Catch below.
        DJOY070211F11 = False
        Try
            ' The outer reader stays open for the whole loop, while each inner query runs and is
            ' read through reader1.
            reader = dbj.ExecuteSql2(sqlstr)

            ' When no row matches, nothing is appended, OUTCNT stays as it was, and the method
            ' still returns True.
            If reader.HasRows Then
                ' Each outer row yields exactly one appended record, whether or not its inner
                ' query finds anything.
                While reader.Read()
                    Dim vNENDO As Date
                    ' Assigning the column value to a Date relies on implicit late-bound
                    ' conversion. The value is then turned back into yyyy/MM/dd text for the inner
                    ' query, and the "/" there is the current culture's date separator.
                    vNENDO = reader.Item("tb1_NENDO")
                    sqlstr1 = ""
                    ' Six aliases of the same table each give nine columns under a t1_ to t6_
                    ' prefix, so one result row carries the six DIV rows side by side: 54 columns
                    ' in all.
                    sqlstr1 = sqlstr1 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' This is a plain comma join, so its conditions sit entirely in the WHERE
                    ' clause below.
                    sqlstr1 = sqlstr1 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"
                    ' Every alias is tied to t1's NENDO, TCD, HCD and KBN, and t1 is pinned to the
                    ' current outer row. TCD and HCD are pasted unquoted from the outer row's
                    ' values, while KBN is quoted with its quotes doubled.
                    sqlstr1 = sqlstr1 & " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" & _
                                        " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" & _
                                        " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" & _
                                        " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" & _
                                        " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" & _
                                        " AND  t1.NENDO='" & vNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & reader.Item("tb1_TCD") & " AND t1.HCD=" & reader.Item("tb1_HCD") & " AND t1.KBN   = '" & Replace(reader.Item("tb1_KBN").ToString(), "'", "''") & "'"

                    ' The sums work out to t1=54, t2=55, t3=56, t4=57, t5=58 and t6=59; for
                    ' example 01+53 = 54. Because this is an inner join, a key missing any one of
                    ' the six DIV rows returns no row at all.
                    sqlstr1 = sqlstr1 & " AND t1.DIV=01+53 AND t2.DIV=02+53 AND t3.DIV=03+53 AND t4.DIV=04+53 AND t5.DIV=05+53 AND t6.DIV=06+53"
                    ' The previous iteration's inner reader is disposed before it is replaced, so
                    ' at most one inner reader is open at a time. The Finally disposes the last
                    ' one.
                    If reader1 IsNot Nothing Then reader1.Dispose()
                    reader1 = dbj.ExecuteSql2(sqlstr1)
                    ' vFDW has 55 slots, 0 to 54, in six blocks of nine. Block b (0 to 5, from t1
                    ' to t6) starts at 9*b, and within a block the order is J0001, J0011, J0012,
                    ' J0013, J0014, J0015, J0017, J0018, J0019. For example, t4_J0013 lands in
                    ' 9*3+3 = 30. Slot 54 is never written.
                    Dim vFDW(54) As String
                    ' The listed indices skip 0, 6, 9, 15, 18, 24, 27, 33, 36, 42, 45, 51 and 54.
                    ' Those are the J0001 and J0017 positions of each block, plus slot 54, and
                    ' they stay Nothing unless a non-NULL value is read into them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        vFDW(k) = "0"
                    Next
                    ' Only the first joined row is read. If no row comes back, every slot keeps
                    ' its start value ("0" for the amounts).
                    If reader1.HasRows AndAlso reader1.Read() Then
                        ' A NULL column leaves its slot at its start value, written as zero.
                        If Not IsDBNull(reader1.Item("t1_J0001")) Then
                            ' The column value is stored as text through implicit conversion to
                            ' String, which is why later steps compare and parse these slots as
                            ' strings.
                            vFDW(0) = reader1.Item("t1_J0001")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0011")) Then
                            vFDW(1) = reader1.Item("t1_J0011")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0012")) Then
                            vFDW(2) = reader1.Item("t1_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0013")) Then
                            vFDW(3) = reader1.Item("t1_J0013")
                        End If

                        If Not IsDBNull(reader1.Item("t1_J0014")) Then
                            vFDW(4) = reader1.Item("t1_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0015")) Then
                            vFDW(5) = reader1.Item("t1_J0015")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0017")) Then
                            vFDW(6) = reader1.Item("t1_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0018")) Then
                            vFDW(7) = reader1.Item("t1_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t1_J0019")) Then
                            vFDW(8) = reader1.Item("t1_J0019")
                        End If
                        ' The t2 columns (DIV 55) fill slots 9 to 17, one block of nine past the
                        ' t1 slots.
                        If Not IsDBNull(reader1.Item("t2_J0001")) Then
                            vFDW(9) = reader1.Item("t2_J0001")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0011")) Then
                            vFDW(10) = reader1.Item("t2_J0011")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0012")) Then
                            vFDW(11) = reader1.Item("t2_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0013")) Then
                            vFDW(12) = reader1.Item("t2_J0013")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0014")) Then
                            vFDW(13) = reader1.Item("t2_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0015")) Then
                            vFDW(14) = reader1.Item("t2_J0015")
                        End If

                        If Not IsDBNull(reader1.Item("t2_J0017")) Then
                            vFDW(15) = reader1.Item("t2_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0018")) Then
                            vFDW(16) = reader1.Item("t2_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t2_J0019")) Then
                            vFDW(17) = reader1.Item("t2_J0019")
                        End If
                        ' The t3 columns (DIV 56) fill slots 18 to 26.
                        If Not IsDBNull(reader1.Item("t3_J0001")) Then
                            vFDW(18) = reader1.Item("t3_J0001")
                        End If

                        If Not IsDBNull(reader1.Item("t3_J0011")) Then
                            vFDW(19) = reader1.Item("t3_J0011")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0012")) Then
                            vFDW(20) = reader1.Item("t3_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0013")) Then
                            vFDW(21) = reader1.Item("t3_J0013")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0014")) Then
                            vFDW(22) = reader1.Item("t3_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0015")) Then
                            vFDW(23) = reader1.Item("t3_J0015")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0017")) Then
                            vFDW(24) = reader1.Item("t3_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0018")) Then
                            vFDW(25) = reader1.Item("t3_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t3_J0019")) Then
                            vFDW(26) = reader1.Item("t3_J0019")
                        End If
                        ' The t4 columns (DIV 57) fill slots 27 to 35.
                        If Not IsDBNull(reader1.Item("t4_J0001")) Then
                            vFDW(27) = reader1.Item("t4_J0001")
                        End If

                        If Not IsDBNull(reader1.Item("t4_J0011")) Then
                            vFDW(28) = reader1.Item("t4_J0011")
                        End If


                        If Not IsDBNull(reader1.Item("t4_J0012")) Then
                            vFDW(29) = reader1.Item("t4_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0013")) Then
                            vFDW(30) = reader1.Item("t4_J0013")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0014")) Then
                            vFDW(31) = reader1.Item("t4_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0015")) Then
                            vFDW(32) = reader1.Item("t4_J0015")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0017")) Then
                            vFDW(33) = reader1.Item("t4_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0018")) Then
                            vFDW(34) = reader1.Item("t4_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t4_J0019")) Then
                            vFDW(35) = reader1.Item("t4_J0019")
                        End If
                        ' The t5 columns (DIV 58) fill slots 36 to 44.
                        If Not IsDBNull(reader1.Item("t5_J0001")) Then
                            vFDW(36) = reader1.Item("t5_J0001")
                        End If

                        If Not IsDBNull(reader1.Item("t5_J0011")) Then
                            vFDW(37) = reader1.Item("t5_J0011")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0012")) Then
                            vFDW(38) = reader1.Item("t5_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0013")) Then
                            vFDW(39) = reader1.Item("t5_J0013")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0014")) Then
                            vFDW(40) = reader1.Item("t5_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0015")) Then
                            vFDW(41) = reader1.Item("t5_J0015")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0017")) Then
                            vFDW(42) = reader1.Item("t5_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0018")) Then
                            vFDW(43) = reader1.Item("t5_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t5_J0019")) Then
                            vFDW(44) = reader1.Item("t5_J0019")
                        End If
                        ' The t6 columns (DIV 59) fill slots 45 to 53, the last block.
                        If Not IsDBNull(reader1.Item("t6_J0001")) Then
                            vFDW(45) = reader1.Item("t6_J0001")
                        End If

                        If Not IsDBNull(reader1.Item("t6_J0011")) Then
                            vFDW(46) = reader1.Item("t6_J0011")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0012")) Then
                            vFDW(47) = reader1.Item("t6_J0012")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0013")) Then
                            vFDW(48) = reader1.Item("t6_J0013")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0014")) Then
                            vFDW(49) = reader1.Item("t6_J0014")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0015")) Then
                            vFDW(50) = reader1.Item("t6_J0015")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0017")) Then
                            vFDW(51) = reader1.Item("t6_J0017")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0018")) Then
                            vFDW(52) = reader1.Item("t6_J0018")
                        End If
                        If Not IsDBNull(reader1.Item("t6_J0019")) Then
                            vFDW(53) = reader1.Item("t6_J0019")
                        End If
                    End If
                    ' These are named copies of the slots. The _01 to _06 suffix is the block, t1
                    ' to t6 (DIV 54 to 59), and the prefix is the column, so vJ0013_S_04 is slot
                    ' 30.
                    Dim vJ0001_01 As String = vFDW(0)
                    Dim vJ0001_02 As String = vFDW(9)
                    Dim vJ0001_03 As String = vFDW(18)
                    Dim vJ0001_04 As String = vFDW(27)
                    Dim vJ0001_05 As String = vFDW(36)
                    Dim vJ0001_06 As String = vFDW(45)
                    Dim vJ0011_S_01 As String = vFDW(1)
                    Dim vJ0011_S_02 As String = vFDW(10)
                    Dim vJ0011_S_03 As String = vFDW(19)
                    Dim vJ0011_S_04 As String = vFDW(28)
                    Dim vJ0011_S_05 As String = vFDW(37)
                    Dim vJ0011_S_06 As String = vFDW(46)
                    Dim vJ0012_S_01 As String = vFDW(2)
                    Dim vJ0012_S_02 As String = vFDW(11)
                    Dim vJ0012_S_03 As String = vFDW(20)
                    Dim vJ0012_S_04 As String = vFDW(29)
                    Dim vJ0012_S_05 As String = vFDW(38)
                    Dim vJ0012_S_06 As String = vFDW(47)
                    Dim vJ0013_S_01 As String = vFDW(3)
                    Dim vJ0013_S_02 As String = vFDW(12)
                    Dim vJ0013_S_03 As String = vFDW(21)
                    Dim vJ0013_S_04 As String = vFDW(30)
                    Dim vJ0013_S_05 As String = vFDW(39)
                    Dim vJ0013_S_06 As String = vFDW(48)
                    Dim vJ0014_S_01 As String = vFDW(4)
                    Dim vJ0014_S_02 As String = vFDW(13)
                    Dim vJ0014_S_03 As String = vFDW(22)
                    Dim vJ0014_S_04 As String = vFDW(31)
                    Dim vJ0014_S_05 As String = vFDW(40)
                    Dim vJ0014_S_06 As String = vFDW(49)
                    Dim vJ0015_S_01 As String = vFDW(5)
                    Dim vJ0015_S_02 As String = vFDW(14)
                    Dim vJ0015_S_03 As String = vFDW(23)
                    Dim vJ0015_S_04 As String = vFDW(32)
                    Dim vJ0015_S_05 As String = vFDW(41)
                    Dim vJ0015_S_06 As String = vFDW(50)
                    Dim vJ0017_S_01 As String = vFDW(6)
                    Dim vJ0017_S_02 As String = vFDW(15)
                    Dim vJ0017_S_03 As String = vFDW(24)
                    Dim vJ0017_S_04 As String = vFDW(33)
                    Dim vJ0017_S_05 As String = vFDW(42)
                    Dim vJ0017_S_06 As String = vFDW(51)
                    Dim vJ0018_S_01 As String = vFDW(7)
                    Dim vJ0018_S_02 As String = vFDW(16)
                    Dim vJ0018_S_03 As String = vFDW(25)
                    Dim vJ0018_S_04 As String = vFDW(34)
                    Dim vJ0018_S_05 As String = vFDW(43)
                    Dim vJ0018_S_06 As String = vFDW(52)
                    Dim vJ0019_S_01 As String = vFDW(8)
                    Dim vJ0019_S_02 As String = vFDW(17)
                    Dim vJ0019_S_03 As String = vFDW(26)
                    Dim vJ0019_S_04 As String = vFDW(35)
                    Dim vJ0019_S_05 As String = vFDW(44)
                    Dim vJ0019_S_06 As String = vFDW(53)
                    'ワーク変数へ移送
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension, so the slot rows stay fixed
                    ' at 0 to 200 and each row adds column OUTCNT. Earlier columns keep their
                    ' values. OUTCNT is raised first, so the new record always goes at the new
                    ' highest index, and every slot this method does not set stays Nothing in that
                    ' column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Slot 0 reduces NENDO to a two-digit year, so 2019/04/01 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(reader.Item("tb1_NENDO")).ToString("yy")
                    ' Slot 1 pads TCD to two digits, so 7 becomes "07". Val reads the leading
                    ' digits of the value's text.
                    JISYFDW(1, OUTCNT) = Val(reader.Item("tb1_TCD")).ToString("00")
                    ' Slot 2 pads HCD to three digits, so 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(reader.Item("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "11"
                    ' Today's date in yyMMdd form, so running the same data on two different days
                    ' gives different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The lookup is by HCD and TCD. Val of an empty or non-numeric result is 0,
                    ' which writes "0". The "0" format pads only to one digit, so a value of 12
                    ' writes "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader.Item("tb1_HCD") & " and TCD=" & reader.Item("tb1_TCD"))).ToString("0")
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' The text is padded with spaces until LenB reaches 10, so a value with LenB 6
                    ' gets four spaces. A value with LenB 10 or more is kept as it is, not cut.
                    ' The pad length comes from LenB, not from the character count.
                    JISYFDW(47, OUTCNT) = If(LenB(reader.Item("tb1_J0001")) < 10, reader.Item("tb1_J0001") & New String(" "c, 10 - LenB(reader.Item("tb1_J0001"))), reader.Item("tb1_J0001"))
                    ' Slots 77 to 84 hold the outer row's amounts as a sign character plus twelve
                    ' digits, 13 characters in all. The sign is "0" for zero or positive and "-"
                    ' for negative, followed by the absolute value zero-filled. For example, 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". The format rounds a
                    ' fraction to a whole number, and a value with more than twelve digits yields
                    ' a longer string.
                    JISYFDW(77, OUTCNT) = If(reader.Item("tb1_J0011") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0011"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(reader.Item("tb1_J0012") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0012"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(reader.Item("tb1_J0013") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0013"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(reader.Item("tb1_J0014") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0014"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(reader.Item("tb1_J0015") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0015"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as digits: 1.5 becomes 150000, written "0000000150000". The
                    ' late-bound product reaches Decimal.Parse as text.
                    JISYFDW(82, OUTCNT) = If(reader.Item("tb1_J0017") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(reader.Item("tb1_J0018") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0018"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(reader.Item("tb1_J0019") >= 0, "0" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0019"))).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(reader.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Slots 48 to 53 hold the J0001 text of t1 to t6 (DIV 54 to 59), padded the
                    ' same way as slot 47.
                    JISYFDW(48, OUTCNT) = If(LenB(vJ0001_01) < 10, vJ0001_01 & New String(" "c, 10 - LenB(vJ0001_01)), vJ0001_01)
                    ' Slots 85 to 92 hold the eight t1 amounts in the same sign-and-twelve-digit
                    ' form. Each following block moves eight slots on, so t2 uses 93 to 100 and t6
                    ' ends at 132. A slot still holding its start value "0" writes
                    ' "0000000000000".
                    JISYFDW(85, OUTCNT) = If(vJ0011_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_01)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(vJ0012_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_01)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(vJ0013_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_01)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(vJ0014_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_01)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(vJ0015_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_01)).ToString("000000000000"))
                    ' The same ×100000 scaling as slot 82, applied to t1's J0017.
                    JISYFDW(90, OUTCNT) = If(vJ0017_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_01 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_01 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(vJ0018_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_01)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(vJ0019_S_01 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_01)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_01)).ToString("000000000000"))

                    ' t2 block: J0001 text in slot 49, amounts in 93 to 100, with J0017 scaled at
                    ' 98.
                    JISYFDW(49, OUTCNT) = If(LenB(vJ0001_02) < 10, vJ0001_02 & New String(" "c, 10 - LenB(vJ0001_02)), vJ0001_02)
                    JISYFDW(93, OUTCNT) = If(vJ0011_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_02)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(vJ0012_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_02)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(vJ0013_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_02)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(vJ0014_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_02)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(vJ0015_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_02)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(vJ0017_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_02 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_02 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(vJ0018_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_02)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(vJ0019_S_02 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_02)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_02)).ToString("000000000000"))

                    ' t3 block: J0001 text in slot 50, amounts in 101 to 108, with J0017 scaled at
                    ' 106.
                    JISYFDW(50, OUTCNT) = If(LenB(vJ0001_03) < 10, vJ0001_03 & New String(" "c, 10 - LenB(vJ0001_03)), vJ0001_03)
                    JISYFDW(101, OUTCNT) = If(vJ0011_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_03)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(vJ0012_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_03)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(vJ0013_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_03)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(vJ0014_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_03)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(vJ0015_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_03)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(vJ0017_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_03 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_03 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(vJ0018_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_03)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(vJ0019_S_03 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_03)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_03)).ToString("000000000000"))

                    ' t4 block: J0001 text in slot 51, amounts in 109 to 116, with J0017 scaled at
                    ' 114.
                    JISYFDW(51, OUTCNT) = If(LenB(vJ0001_04) < 10, vJ0001_04 & New String(" "c, 10 - LenB(vJ0001_04)), vJ0001_04)
                    JISYFDW(109, OUTCNT) = If(vJ0011_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_04)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(vJ0012_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_04)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(vJ0013_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_04)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(vJ0014_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_04)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(vJ0015_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_04)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(vJ0017_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_04 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_04 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(vJ0018_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_04)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(vJ0019_S_04 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_04)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_04)).ToString("000000000000"))

                    ' t5 block: J0001 text in slot 52, amounts in 117 to 124, with J0017 scaled at
                    ' 122.
                    JISYFDW(52, OUTCNT) = If(LenB(vJ0001_05) < 10, vJ0001_05 & New String(" "c, 10 - LenB(vJ0001_05)), vJ0001_05)
                    JISYFDW(117, OUTCNT) = If(vJ0011_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_05)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(vJ0012_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_05)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(vJ0013_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_05)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(vJ0014_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_05)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(vJ0015_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_05)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(vJ0017_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_05 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_05 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(vJ0018_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_05)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(vJ0019_S_05 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_05)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_05)).ToString("000000000000"))

                    ' t6 block: J0001 text in slot 53, amounts in 125 to 132, with J0017 scaled at
                    ' 130.
                    JISYFDW(53, OUTCNT) = If(LenB(vJ0001_06) < 10, vJ0001_06 & New String(" "c, 10 - LenB(vJ0001_06)), vJ0001_06)
                    JISYFDW(125, OUTCNT) = If(vJ0011_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0011_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0011_S_06)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(vJ0012_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0012_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0012_S_06)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(vJ0013_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0013_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0013_S_06)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(vJ0014_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0014_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0014_S_06)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(vJ0015_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0015_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0015_S_06)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(vJ0017_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0017_S_06 * 100000)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0017_S_06 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(vJ0018_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0018_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0018_S_06)).ToString("000000000000"))
                    ' This is the last slot this method writes. Slots 7 to 46, 54 to 76 and 133 to
                    ' 200 of the record are not set here.
                    JISYFDW(132, OUTCNT) = If(vJ0019_S_06 >= 0, "0" & System.Math.Abs(Decimal.Parse(vJ0019_S_06)).ToString("000000000000"), "-" & System.Math.Abs(Decimal.Parse(vJ0019_S_06)).ToString("000000000000"))
                End While
            End If
            ' The jump leaves the Try for METAEND. The Finally still runs first and disposes both
            ' readers.
            GoTo METAEND
        Catch ex As Exception
            ' Any failure in the queries or conversions is rethrown with the method name before
            ' the message and the original exception as InnerException. Records appended before
            ' the failure stay in JISYFDW, and OUTCNT stays raised.
            Throw New Exception("DJOY070211F11 " & ex.Message, ex)
        Finally
            ' Runs on both the normal and the failing path, disposing reader1 before reader.
            If reader1 IsNot Nothing Then reader1.Dispose()
            If Not reader Is Nothing Then
                reader.Dispose()
            End If
        End Try
METAEND:
        ' Reached only by the jump above, after the Finally has run.
        DJOY070211F11 = True
    End Function

    ''' <summary>
    ''' Checks a TCD or HCD argument before it is placed unquoted into SQL text. It returns the
    ''' trimmed value only if that value is one or more digits.
    ''' </summary>
    Private Shared Function ToNumericLiteral8(ByVal value As String) As String
        ' Nothing becomes "" here, so Nothing, "" and all-space input all fail the check below.
        Dim s As String = If(value, "").Trim()
        ' \A and \z anchor the whole string, and [0-9] matches only ASCII digits. Signs, decimal
        ' points, inner spaces, a trailing newline and full-width digits such as "１２" all throw
        ' ArgumentException with the original value in the message.
        If Not System.Text.RegularExpressions.Regex.IsMatch(s, "\A[0-9]+\z") Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        ' Leading zeros are kept, so " 013 " returns "013".
        Return s
    End Function

End Class
