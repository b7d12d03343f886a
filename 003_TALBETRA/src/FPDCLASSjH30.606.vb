' Reads the DIV 28 summary rows of JISY08F31 for a range of NENDO values and one TCD value,
' optionally narrowed to one HCD. It keeps only keys that exist in 保険者マスタ and are flagged J_FPD=1
' in 報告マスタ, and it leaves out HCD codes 901 to 914. For each summary row, a second query joins the
' six detail rows DIV 29 to 34 that share its NENDO, TCD and HCD, and it stages their values in a
' 55-slot string array. The summary and detail values are then formatted into fixed-width text
' fields and appended as one new record to the shared two-dimensional JISYFDW array. The record
' count OUTCNT is shared state that this function only ever raises, and the caller gets True on
' completion or an exception tagged with the function name.
Partial Public Class FPDCLASSjH30

    '========================================================
    '機能：鍼報告書作成プログラム ファイル出力処理
    '　　　ダイレクト支給新規・継続審査分請求書／票
    '　　　ダイレクト支給新規・継続審査分請求書のデータファイル
    '戻値：True＝正常終了
    '========================================================
    Public Function DJOY07031F07(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Used only to prefix the message of the exception raised from the Catch block, so a
        ' failure can be traced back to this function.
        Const ThisFunc As String = "DJOY07031F07"

        ' rs walks the summary rows, and rs1 holds the detail result fetched for the current
        ' summary row. Both start as Nothing so the Finally block can tell whether each one was
        ' ever opened.
        Dim rs As Odbc.OdbcDataReader = Nothing
        Dim rs1 As Odbc.OdbcDataReader = Nothing

        ' strSQL holds the summary query and is built once. strSQL1 is rebuilt on every pass of
        ' the loop for the key of the current summary row.
        Dim strSQL As String = ""
        Dim strSQL1 As String = ""

        ' The summary query takes the key columns and nine value columns of each row. The WHERE
        ' clause is appended below in one of two forms, depending on whether gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is
        ' empty.
        strSQL = "Select "

        ' Each column is aliased with the tb1_ prefix, and the loop reads values only through
        ' these aliases. Renaming one here means changing the matching rs("tb1_...") lookup below.
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"

        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & " from JISY08F31 As tb1 "

        '県コード指定
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ empty, every HCD under the TCD is taken. Single quotes in the two
            ' year bounds are doubled so they stay inside their literals, and BETWEEN includes
            ' both bounds. Val keeps the leading digits of gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gives 0 for
            ' non-numeric text, so TCD is compared as an unquoted number. A row passes only if its
            ' HCD and TCD exist together in 保険者マスタ and the 報告マスタ row for that pair has J_FPD equal
            ' to 1. When no such 報告マスタ row exists, the subquery yields NULL and the row is
            ' dropped.
            strSQL = strSQL & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "  and " & _
                "  tb1.DIV=28 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " & _
                "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " & _
                "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                "and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' With gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ given, the same filters apply, plus HCD must equal its Val value,
            ' so non-numeric text becomes HCD=0. The 901 to 914 exclusion still holds here. Asking
            ' for 905, for example, puts HCD=905 and HCD<>'905' together and returns no rows.
            strSQL = strSQL & " where " & _
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                "  and " & _
                "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                "   and " & _
                "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                "   and " & _
                "  tb1.DIV=28 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                " and " & _
                "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' " & _
                "and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' " & _
                "and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' " & _
                "and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The function result starts as False, but any failure inside the Try is rethrown. A
        ' caller therefore sees either True from the end of the function or an exception, never
        ' this False.
        DJOY07031F07 = False

        Try

            ' The summary result is read forward through rs, while a separate detail query runs
            ' for each of its rows.
            rs = dbj.ExecuteSql2(strSQL)

            ' With no matching summary rows, nothing is appended, OUTCNT is unchanged and the
            ' function still returns True.
            If rs.HasRows = True Then
                ' Read advances before each pass, so every summary row is handled once, in the
                ' order the database returns them. The query has no ORDER BY, so that order is not
                ' fixed by this code.
                Do Until rs.Read = False

                    ' The NENDO value is converted to a date so it can be written into the detail
                    ' query with a four-digit year and slashes, to match t1.NENDO.
                    Dim NENDO As Date = CDate(rs("tb1_NENDO"))
                    strSQL1 = ""
                    ' The detail query reads the same nine columns as the summary, once per alias
                    ' t1 to t6, so it returns 54 values in a single row. The alias prefix of each
                    ' name is the detail row number used below.
                    strSQL1 = strSQL1 & "SELECT " & _
                        "t1.J0001 As t1_J0001," & _
                        "t1.J0011 As t1_J0011," & _
                        "t1.J0012 As t1_J0012," & _
                        "t1.J0013 As t1_J0013," & _
                        "t1.J0014 As t1_J0014," & _
                        "t1.J0015 As t1_J0015," & _
                        "t1.J0017 As t1_J0017," & _
                        "t1.J0018 As t1_J0018," & _
                        "t1.J0019 As t1_J0019," & _
                        "t2.J0001 As t2_J0001," & _
                        "t2.J0011 As t2_J0011," & _
                        "t2.J0012 As t2_J0012," & _
                        "t2.J0013 As t2_J0013," & _
                        "t2.J0014 As t2_J0014," & _
                        "t2.J0015 As t2_J0015," & _
                        "t2.J0017 As t2_J0017," & _
                        "t2.J0018 As t2_J0018," & _
                        "t2.J0019 As t2_J0019," & _
                        "t3.J0001 As t3_J0001," & _
                        "t3.J0011 As t3_J0011," & _
                        "t3.J0012 As t3_J0012," & _
                        "t3.J0013 As t3_J0013," & _
                        "t3.J0014 As t3_J0014," & _
                        "t3.J0015 As t3_J0015," & _
                        "t3.J0017 As t3_J0017," & _
                        "t3.J0018 As t3_J0018," & _
                        "t3.J0019 As t3_J0019," & _
                        "t4.J0001 As t4_J0001," & _
                        "t4.J0011 As t4_J0011," & _
                        "t4.J0012 As t4_J0012," & _
                        "t4.J0013 As t4_J0013," & _
                        "t4.J0014 As t4_J0014," & _
                        "t4.J0015 As t4_J0015," & _
                        "t4.J0017 As t4_J0017," & _
                        "t4.J0018 As t4_J0018," & _
                        "t4.J0019 As t4_J0019," & _
                        "t5.J0001 As t5_J0001," & _
                        "t5.J0011 As t5_J0011," & _
                        "t5.J0012 As t5_J0012," & _
                        "t5.J0013 As t5_J0013," & _
                        "t5.J0014 As t5_J0014," & _
                        "t5.J0015 As t5_J0015," & _
                        "t5.J0017 As t5_J0017," & _
                        "t5.J0018 As t5_J0018," & _
                        "t5.J0019 As t5_J0019," & _
                        "t6.J0001 As t6_J0001," & _
                        "t6.J0011 As t6_J0011," & _
                        "t6.J0012 As t6_J0012," & _
                        "t6.J0013 As t6_J0013," & _
                        "t6.J0014 As t6_J0014," & _
                        "t6.J0015 As t6_J0015," & _
                        "t6.J0017 As t6_J0017," & _
                        "t6.J0018 As t6_J0018," & _
                        "t6.J0019 As t6_J0019"
                    ' Six copies of JISY08F31 are listed with commas. The WHERE conditions that
                    ' follow turn this cross product into the join.
                    strSQL1 = strSQL1 & " FROM " & _
                        "JISY08F31 As t1," & _
                        "JISY08F31 As t2," & _
                        "JISY08F31 As t3," & _
                        "JISY08F31 As t4," & _
                        "JISY08F31 As t5," & _
                        "JISY08F31 As t6"
                    ' Each alias t2 to t6 is tied to t1 on NENDO, TCD and HCD, and t1 is pinned to
                    ' the key of the current summary row. TCD and HCD are pasted into the text
                    ' unquoted, straight from the values the summary reader returns.
                    strSQL1 = strSQL1 & " WHERE " & _
                        "t1.NENDO = t2.NENDO AND " & _
                        "t1.TCD   = t2.TCD AND " & _
                        "t1.HCD   = t2.HCD AND " & _
                        "t1.NENDO = t3.NENDO AND " & _
                        "t1.TCD   = t3.TCD AND " & _
                        "t1.HCD   = t3.HCD AND " & _
                        "t1.NENDO = t4.NENDO AND " & _
                        "t1.TCD   = t4.TCD AND " & _
                        "t1.HCD   = t4.HCD AND " & _
                        "t1.NENDO = t5.NENDO AND " & _
                        "t1.TCD   = t5.TCD AND " & _
                        "t1.HCD   = t5.HCD AND " & _
                        "t1.NENDO = t6.NENDO AND " & _
                        "t1.TCD   = t6.TCD AND " & _
                        "t1.HCD   = t6.HCD AND " & _
                        " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND " & _
                        "t1.TCD=" & rs("tb1_TCD") & _
                        " AND t1.HCD=" & rs("tb1_HCD")
                    ' The database evaluates these sums, so the detail rows are DIV 29 to 34, just
                    ' above the DIV 28 summary row. These are inner joins, so all six rows must
                    ' exist for the key. If any one is missing, the query returns no row and every
                    ' slot of sg_JOY07 keeps its start value.
                    strSQL1 = strSQL1 & " AND " & _
                        "t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    ' The reader from the previous pass is closed before the variable is
                    ' overwritten, so only one detail reader is open at a time. The last one is
                    ' closed in the Finally block.
                    If rs1 IsNot Nothing Then rs1.Dispose()
                    rs1 = dbj.ExecuteSql2(strSQL1)

                    ' Six detail rows of nine columns fill slots 0 to 53, in the order the query
                    ' lists them. The slot is (row − 1) × 9 + column position, so t3_J0014 lands
                    ' in (3 − 1) × 9 + 4 = 22. Slot 54 is never filled. The array is created anew
                    ' on each pass, so every summary row starts with the amount slots at "0" and
                    ' the others Nothing.
                    Dim sg_JOY07(54) As String
                    ' The listed slots are positions 1 to 5, 7 and 8 of each block of nine, that
                    ' is J0011 to J0015, J0018 and J0019 of every detail row. Positions 0 and 6
                    ' are left out. These are the J0001 and J0017 slots, such as 0, 6, 9 and 15,
                    ' and they stay Nothing unless the detail row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        sg_JOY07(k) = "0"
                    Next
                    ' Only the first row of the detail result is read, and any further rows are
                    ' ignored. Each column that is not DBNull overwrites its slot with the value
                    ' converted to a string. A DBNull column leaves the start value in place.
                    If rs1.Read = True Then
                        If IsDBNull(rs1("t1_J0001")) = False Then
                            sg_JOY07(0) = rs1("t1_J0001")
                        End If
                        If IsDBNull(rs1("t1_J0011")) = False Then
                            sg_JOY07(1) = rs1("t1_J0011")
                        End If
                        If IsDBNull(rs1("t1_J0012")) = False Then
                            sg_JOY07(2) = rs1("t1_J0012")
                        End If
                        If IsDBNull(rs1("t1_J0013")) = False Then
                            sg_JOY07(3) = rs1("t1_J0013")
                        End If
                        If IsDBNull(rs1("t1_J0014")) = False Then
                            sg_JOY07(4) = rs1("t1_J0014")
                        End If
                        If IsDBNull(rs1("t1_J0015")) = False Then
                            sg_JOY07(5) = rs1("t1_J0015")
                        End If
                        If IsDBNull(rs1("t1_J0017")) = False Then
                            sg_JOY07(6) = rs1("t1_J0017")
                        End If
                        If IsDBNull(rs1("t1_J0018")) = False Then
                            sg_JOY07(7) = rs1("t1_J0018")
                        End If
                        If IsDBNull(rs1("t1_J0019")) = False Then
                            sg_JOY07(8) = rs1("t1_J0019")
                        End If
                        ' The t2 columns fill slots 9 to 17, one block of nine after t1.
                        If IsDBNull(rs1("t2_J0001")) = False Then
                            sg_JOY07(9) = rs1("t2_J0001")
                        End If
                        If IsDBNull(rs1("t2_J0011")) = False Then
                            sg_JOY07(10) = rs1("t2_J0011")
                        End If
                        If IsDBNull(rs1("t2_J0012")) = False Then
                            sg_JOY07(11) = rs1("t2_J0012")
                        End If
                        If IsDBNull(rs1("t2_J0013")) = False Then
                            sg_JOY07(12) = rs1("t2_J0013")
                        End If
                        If IsDBNull(rs1("t2_J0014")) = False Then
                            sg_JOY07(13) = rs1("t2_J0014")
                        End If
                        If IsDBNull(rs1("t2_J0015")) = False Then
                            sg_JOY07(14) = rs1("t2_J0015")
                        End If
                        If IsDBNull(rs1("t2_J0017")) = False Then
                            sg_JOY07(15) = rs1("t2_J0017")
                        End If
                        If IsDBNull(rs1("t2_J0018")) = False Then
                            sg_JOY07(16) = rs1("t2_J0018")
                        End If
                        If IsDBNull(rs1("t2_J0019")) = False Then
                            sg_JOY07(17) = rs1("t2_J0019")
                        End If
                        ' The t3 columns fill slots 18 to 26.
                        If IsDBNull(rs1("t3_J0001")) = False Then
                            sg_JOY07(18) = rs1("t3_J0001")
                        End If
                        If IsDBNull(rs1("t3_J0011")) = False Then
                            sg_JOY07(19) = rs1("t3_J0011")
                        End If
                        If IsDBNull(rs1("t3_J0012")) = False Then
                            sg_JOY07(20) = rs1("t3_J0012")
                        End If
                        If IsDBNull(rs1("t3_J0013")) = False Then
                            sg_JOY07(21) = rs1("t3_J0013")
                        End If
                        If IsDBNull(rs1("t3_J0014")) = False Then
                            sg_JOY07(22) = rs1("t3_J0014")
                        End If
                        If IsDBNull(rs1("t3_J0015")) = False Then
                            sg_JOY07(23) = rs1("t3_J0015")
                        End If
                        If IsDBNull(rs1("t3_J0017")) = False Then
                            sg_JOY07(24) = rs1("t3_J0017")
                        End If
                        If IsDBNull(rs1("t3_J0018")) = False Then
                            sg_JOY07(25) = rs1("t3_J0018")
                        End If
                        If IsDBNull(rs1("t3_J0019")) = False Then
                            sg_JOY07(26) = rs1("t3_J0019")
                        End If
                        ' The t4 columns fill slots 27 to 35.
                        If IsDBNull(rs1("t4_J0001")) = False Then
                            sg_JOY07(27) = rs1("t4_J0001")
                        End If
                        If IsDBNull(rs1("t4_J0011")) = False Then
                            sg_JOY07(28) = rs1("t4_J0011")
                        End If
                        If IsDBNull(rs1("t4_J0012")) = False Then
                            sg_JOY07(29) = rs1("t4_J0012")
                        End If
                        If IsDBNull(rs1("t4_J0013")) = False Then
                            sg_JOY07(30) = rs1("t4_J0013")
                        End If
                        If IsDBNull(rs1("t4_J0014")) = False Then
                            sg_JOY07(31) = rs1("t4_J0014")
                        End If
                        If IsDBNull(rs1("t4_J0015")) = False Then
                            sg_JOY07(32) = rs1("t4_J0015")
                        End If
                        If IsDBNull(rs1("t4_J0017")) = False Then
                            sg_JOY07(33) = rs1("t4_J0017")
                        End If
                        If IsDBNull(rs1("t4_J0018")) = False Then
                            sg_JOY07(34) = rs1("t4_J0018")
                        End If
                        If IsDBNull(rs1("t4_J0019")) = False Then
                            sg_JOY07(35) = rs1("t4_J0019")
                        End If
                        ' The t5 columns fill slots 36 to 44.
                        If IsDBNull(rs1("t5_J0001")) = False Then
                            sg_JOY07(36) = rs1("t5_J0001")
                        End If
                        If IsDBNull(rs1("t5_J0011")) = False Then
                            sg_JOY07(37) = rs1("t5_J0011")
                        End If
                        If IsDBNull(rs1("t5_J0012")) = False Then
                            sg_JOY07(38) = rs1("t5_J0012")
                        End If
                        If IsDBNull(rs1("t5_J0013")) = False Then
                            sg_JOY07(39) = rs1("t5_J0013")
                        End If
                        If IsDBNull(rs1("t5_J0014")) = False Then
                            sg_JOY07(40) = rs1("t5_J0014")
                        End If
                        If IsDBNull(rs1("t5_J0015")) = False Then
                            sg_JOY07(41) = rs1("t5_J0015")
                        End If
                        If IsDBNull(rs1("t5_J0017")) = False Then
                            sg_JOY07(42) = rs1("t5_J0017")
                        End If
                        If IsDBNull(rs1("t5_J0018")) = False Then
                            sg_JOY07(43) = rs1("t5_J0018")
                        End If
                        If IsDBNull(rs1("t5_J0019")) = False Then
                            sg_JOY07(44) = rs1("t5_J0019")
                        End If
                        ' The t6 columns fill slots 45 to 53, the last block that is filled.
                        If IsDBNull(rs1("t6_J0001")) = False Then
                            sg_JOY07(45) = rs1("t6_J0001")
                        End If
                        If IsDBNull(rs1("t6_J0011")) = False Then
                            sg_JOY07(46) = rs1("t6_J0011")
                        End If
                        If IsDBNull(rs1("t6_J0012")) = False Then
                            sg_JOY07(47) = rs1("t6_J0012")
                        End If
                        If IsDBNull(rs1("t6_J0013")) = False Then
                            sg_JOY07(48) = rs1("t6_J0013")
                        End If
                        If IsDBNull(rs1("t6_J0014")) = False Then
                            sg_JOY07(49) = rs1("t6_J0014")
                        End If
                        If IsDBNull(rs1("t6_J0015")) = False Then
                            sg_JOY07(50) = rs1("t6_J0015")
                        End If
                        If IsDBNull(rs1("t6_J0017")) = False Then
                            sg_JOY07(51) = rs1("t6_J0017")
                        End If
                        If IsDBNull(rs1("t6_J0018")) = False Then
                            sg_JOY07(52) = rs1("t6_J0018")
                        End If
                        If IsDBNull(rs1("t6_J0019")) = False Then
                            sg_JOY07(53) = rs1("t6_J0019")
                        End If

                    End If

                    ' The slots are copied back into named locals, where sgN matches alias tN,
                    ' using the same row-then-column layout. For example, sg4_J0001 is slot (4 −
                    ' 1) × 9 + 0 = 27, and sg6_J0019 is slot 53.
                    Dim sg1_J0001 As String = sg_JOY07(0)
                    Dim sg2_J0001 As String = sg_JOY07(9)
                    Dim sg3_J0001 As String = sg_JOY07(18)
                    Dim sg4_J0001 As String = sg_JOY07(27)
                    Dim sg5_J0001 As String = sg_JOY07(36)
                    Dim sg6_J0001 As String = sg_JOY07(45)

                    ' The J0011 locals take position 1 of each block: 1, 10, 19, 28, 37 and 46.
                    Dim sg1_J0011 As String = sg_JOY07(1)
                    Dim sg2_J0011 As String = sg_JOY07(10)
                    Dim sg3_J0011 As String = sg_JOY07(19)
                    Dim sg4_J0011 As String = sg_JOY07(28)
                    Dim sg5_J0011 As String = sg_JOY07(37)
                    Dim sg6_J0011 As String = sg_JOY07(46)

                    Dim sg1_J0012 As String = sg_JOY07(2)
                    Dim sg2_J0012 As String = sg_JOY07(11)
                    Dim sg3_J0012 As String = sg_JOY07(20)
                    Dim sg4_J0012 As String = sg_JOY07(29)
                    Dim sg5_J0012 As String = sg_JOY07(38)
                    Dim sg6_J0012 As String = sg_JOY07(47)

                    Dim sg1_J0013 As String = sg_JOY07(3)
                    Dim sg2_J0013 As String = sg_JOY07(12)
                    Dim sg3_J0013 As String = sg_JOY07(21)
                    Dim sg4_J0013 As String = sg_JOY07(30)
                    Dim sg5_J0013 As String = sg_JOY07(39)
                    Dim sg6_J0013 As String = sg_JOY07(48)

                    Dim sg1_J0014 As String = sg_JOY07(4)
                    Dim sg2_J0014 As String = sg_JOY07(13)
                    Dim sg3_J0014 As String = sg_JOY07(22)
                    Dim sg4_J0014 As String = sg_JOY07(31)
                    Dim sg5_J0014 As String = sg_JOY07(40)
                    Dim sg6_J0014 As String = sg_JOY07(49)

                    Dim sg1_J0015 As String = sg_JOY07(5)
                    Dim sg2_J0015 As String = sg_JOY07(14)
                    Dim sg3_J0015 As String = sg_JOY07(23)
                    Dim sg4_J0015 As String = sg_JOY07(32)
                    Dim sg5_J0015 As String = sg_JOY07(41)
                    Dim sg6_J0015 As String = sg_JOY07(50)

                    ' The J0017 locals come from slots 6, 15, 24, 33, 42 and 51, which are not
                    ' preset. They hold Nothing whenever the detail row is missing or the column
                    ' is DBNull.
                    Dim sg1_J0017 As String = sg_JOY07(6)
                    Dim sg2_J0017 As String = sg_JOY07(15)
                    Dim sg3_J0017 As String = sg_JOY07(24)
                    Dim sg4_J0017 As String = sg_JOY07(33)
                    Dim sg5_J0017 As String = sg_JOY07(42)
                    Dim sg6_J0017 As String = sg_JOY07(51)

                    Dim sg1_J0018 As String = sg_JOY07(7)
                    Dim sg2_J0018 As String = sg_JOY07(16)
                    Dim sg3_J0018 As String = sg_JOY07(25)
                    Dim sg4_J0018 As String = sg_JOY07(34)
                    Dim sg5_J0018 As String = sg_JOY07(43)
                    Dim sg6_J0018 As String = sg_JOY07(52)

                    ' The J0019 locals take position 8, the last of each block: 8, 17, 26, 35, 44
                    ' and 53.
                    Dim sg1_J0019 As String = sg_JOY07(8)
                    Dim sg2_J0019 As String = sg_JOY07(17)
                    Dim sg3_J0019 As String = sg_JOY07(26)
                    Dim sg4_J0019 As String = sg_JOY07(35)
                    Dim sg5_J0019 As String = sg_JOY07(44)
                    Dim sg6_J0019 As String = sg_JOY07(53)

                    ' OUTCNT is shared with code outside this function and is raised before
                    ' anything is written. Each record of this call therefore uses the next record
                    ' index, one more than the value OUTCNT held before it.
                    OUTCNT = OUTCNT + 1
                    ' In VB.NET, ReDim Preserve may change only the last dimension, so the first
                    ' bound must stay 200, giving fields 0 to 200 per record, while the record
                    ' dimension grows by one. Existing records are kept, and the whole array is
                    ' copied on each pass.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 is the last two digits of the NENDO year. It is parsed again from
                    ' the reader value rather than taken from the NENDO variable above.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Both codes are zero-padded to a fixed width: TCD 5 becomes "05" and HCD 7
                    ' becomes "007". The format never truncates, so a TCD of 100 would still give
                    ' three digits.
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Field 3 is the same fixed "07" for every record written by this function.
                    JISYFDW(3, OUTCNT) = "07"
                    ' Field 4 is the current system date as yyMMdd, taken anew for each record, so
                    ' records written across midnight can carry different dates.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' Refer2 is given HCD and TCD, as the main query matches insurers on both HCD
                    ' and TCD. Val turns a non-numeric result into 0, and the "0" format always
                    ' yields at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")
                    ' Field 6 is a run of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' This function assigns only fields 0 to 6, 47 to 53 and 77 to 132, so fields
                    ' 7 to 46, 54 to 76 and 133 to 200 keep their defaults. The J0001 text is
                    ' padded with spaces up to 10, as counted by LenB. A value for which LenB
                    ' gives 6 gets 4 spaces, and one of 10 or more is written unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & New String(" "c, 10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))
                    ' Each amount becomes a signed field of 13 characters. It starts with "0" for
                    ' zero or positive values, or "-" for negative ones, followed by the absolute
                    ' value in 12 zero-padded digits. So 1234 gives "0000000001234", and -56 gives
                    ' "-000000000056". The format has no decimal places, so a fraction is rounded
                    ' off, and a value of more than 12 digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' survive as integer digits. For example, 1.5 becomes 150000 and is written as
                    ' "0000000150000".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000"))

                    ' The detail rows follow the summary in the same pattern. For detail row n,
                    ' J0001 goes to field 47 + n and its eight amounts go to fields 77 + 8n
                    ' through 84 + 8n. Row 1 therefore uses field 48 and fields 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(sg1_J0001) < 10, sg1_J0001 & New String(" "c, 10 - LenB(sg1_J0001)), sg1_J0001)
                    ' A missing detail value is still "0" here and is written as zero.
                    JISYFDW(85, OUTCNT) = If(sg1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(sg1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(sg1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(sg1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(sg1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0015)).ToString("000000000000"))
                    ' As in the summary, the J0017 value of each detail row is scaled by 100000
                    ' before it is written.
                    JISYFDW(90, OUTCNT) = If(sg1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(sg1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(sg1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg1_J0019)).ToString("000000000000"))

                    ' Row 2 puts J0001 in field 49 and its amounts in fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(sg2_J0001) < 10, sg2_J0001 & New String(" "c, 10 - LenB(sg2_J0001)), sg2_J0001)
                    JISYFDW(93, OUTCNT) = If(sg2_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0011)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(sg2_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0012)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(sg2_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0013)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(sg2_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0014)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(sg2_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0015)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(sg2_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(sg2_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0018)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(sg2_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg2_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg2_J0019)).ToString("000000000000"))

                    ' Row 3 uses field 50 and fields 101 to 108, from 77 + 8 × 3 = 101.
                    JISYFDW(50, OUTCNT) = If(LenB(sg3_J0001) < 10, sg3_J0001 & New String(" "c, 10 - LenB(sg3_J0001)), sg3_J0001)
                    JISYFDW(101, OUTCNT) = If(sg3_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0011)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(sg3_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0012)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(sg3_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0013)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(sg3_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0014)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(sg3_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0015)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(sg3_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(sg3_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0018)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(sg3_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg3_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg3_J0019)).ToString("000000000000"))

                    ' Row 4 uses field 51 and fields 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(sg4_J0001) < 10, sg4_J0001 & New String(" "c, 10 - LenB(sg4_J0001)), sg4_J0001)
                    JISYFDW(109, OUTCNT) = If(sg4_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0011)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(sg4_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0012)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(sg4_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0013)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(sg4_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0014)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(sg4_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0015)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(sg4_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(sg4_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0018)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(sg4_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg4_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg4_J0019)).ToString("000000000000"))

                    ' Row 5 uses field 52 and fields 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(sg5_J0001) < 10, sg5_J0001 & New String(" "c, 10 - LenB(sg5_J0001)), sg5_J0001)
                    JISYFDW(117, OUTCNT) = If(sg5_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0011)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(sg5_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0012)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(sg5_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0013)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(sg5_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0014)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(sg5_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0015)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(sg5_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(sg5_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0018)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(sg5_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg5_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg5_J0019)).ToString("000000000000"))

                    ' Row 6 uses field 53 and fields 125 to 132, the highest field this function
                    ' sets.
                    JISYFDW(53, OUTCNT) = If(LenB(sg6_J0001) < 10, sg6_J0001 & New String(" "c, 10 - LenB(sg6_J0001)), sg6_J0001)
                    JISYFDW(125, OUTCNT) = If(sg6_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0011)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(sg6_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0012)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(sg6_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0013)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(sg6_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0014)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(sg6_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0015)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(sg6_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(sg6_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0018)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(sg6_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(sg6_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sg6_J0019)).ToString("000000000000"))

                Loop

            End If


        Catch ex As Exception
            ' Any exception is rethrown with the function name in front of its message and the
            ' original kept as the inner exception. Records already appended to JISYFDW and the
            ' raised OUTCNT stay as they are. That includes a partly filled record if the failure
            ' came while formatting it.
            Throw New Exception(ThisFunc & " " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, closing the last detail reader and the summary
            ' reader when each was opened.
            If rs1 IsNot Nothing Then rs1.Dispose()
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only when the Try block completes, including when the summary query returned no
        ' rows.
        DJOY07031F07 = True

    End Function


End Class
