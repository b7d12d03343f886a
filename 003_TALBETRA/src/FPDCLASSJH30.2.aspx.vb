' Builds fixed-layout print work rows from the JISY09F31 table, adding one row to the class-level
' JISYFDW array for each qualifying DIV 10 record. DJOY08031F03 first selects the DIV 10 records
' for a NENDO range and one TCD, optionally narrowed to one HCD. For each of those records it runs
' a second query that joins the same table to itself six times, fetching the DIV 11 to 16 records
' that share NENDO, TCD and HCD. The 60 values from that join are staged in an array and
' defaulted, then formatted alongside the DIV 10 values into one JISYFDW column. The shared OUTCNT
' counter picks that column, and the function never resets it, so rows pile up across calls.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 bound NENDO inclusively through SQL BETWEEN, and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ fixes TCD.
    ''' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every qualifying HCD, and any other value restricts the query to
    ''' that HCD. The function returns True whenever it finishes, including when nothing matches.
    ''' Any failure reaches the caller as an exception, not as a False result.
    ''' </summary>
    Function DJOY08031F03(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Outer reader over the DIV 10 records. It stays open for the whole loop, because each
        ' iteration reads its NENDO, TCD, HCD and J columns again while building the inner query
        ' and the work row.
        Dim objCmdR As OdbcDataReader = Nothing  '読込
        ' Inner reader for the per-record six-way join. A new reader is assigned on every
        ' iteration, and the previous one is closed before that happens.
        Dim objCmdR2 As OdbcDataReader = Nothing  '読込
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' NENDO, TCD and HCD identify the record and also key the inner query. J0001 and J0011 to
        ' J0019 are the DIV 10 values written to the work row.
        strSQL = "Select "
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        ' The two branches below differ only in the HCD equality test. Any change to the other
        ' filters normally has to be made in both branches.
        strSQL &= " from JISY09F31 As tb1 "
        '------------------------2013/09/12　次世代対応　↓------------------------
        '中央はＨＣＤ指定なし、個別はＨＣＤ指定
        '2013/10/25 tb1.DIV=10を訂正データを出力対象とする 数値以外は更新対象外箇所の為
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year strings are quoted with their single quotes doubled, while the TCD value is
            ' pasted in unquoted, so it has to be a numeric literal for the statement to parse.
            ' The scalar subquery on 報告マスタ has to yield at most one row per TCD and HCD, or the
            ' database raises an error. If it yields no row, the comparison is not true and the
            ' record is dropped. HCD values 901 to 914 are excluded by comparing them as text.
            strSQL &= " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and  " &
                        " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " " &
            "and  " &
                        " tb1.DIV=" & "10" & " " &
            "and  " &
                        " EXISTS(SELECT HCD FROM 保険者マスタ WHERE " _
                        & "HCD =  tb1.HCD" _
                        & " and TCD=tb1.TCD)  " &
            "and  " &
                        " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                        "  and  " &
                        " HCD=tb1.HCD)=1 " &
                        "and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " &
                        "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The conditions are the same as in the central branch, plus tb1.HCD equal to the
            ' given value, which is also pasted in unquoted. If the given HCD is one of 901 to
            ' 914, the exclusion list empties the result, and the function writes nothing and
            ' returns True.
            strSQL &= " where " &
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
            "  and  " &
                        " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
            "  and  " &
                        " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
            "  and  " &
                        " tb1.DIV=" & "10" & " " &
            "and  " &
                        " EXISTS(SELECT HCD FROM 保険者マスタ WHERE " _
                        & "HCD =  tb1.HCD" _
                        & " and TCD=tb1.TCD)  " &
            "and  " &
                        " (select J_FPD from 報告マスタ where TCD=tb1.TCD " &
                        "  and  " &
                        " HCD=tb1.HCD)=1 " &
                        "and " &
                        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' " &
                        "and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If
        '------------------------2013/09/12　次世代対応　↑------------------------
        DJOY08031F03 = False
        ' The return value is preset to False and becomes True only at STEP_EXIT, which is reached
        ' only after the Try completes without an exception.
        Try
            ' dbj.ExecuteSql2 returns an OdbcDataReader. If it throws, the Catch below adds the
            ' function name and rethrows.
            objCmdR = dbj.ExecuteSql2(strSQL)
            ' With no rows the loop is skipped, JISYFDW and OUTCNT stay unchanged, and the
            ' function still reports True.
            If objCmdR.HasRows = True Then
                ' Declared once outside the loop and overwritten for every record.
                Dim datework2 As DateTime
                While objCmdR.Read = True
                    ' NENDO is converted to DateTime so it can be re-rendered as yyyy/MM/dd in the
                    ' inner query. A NULL or non-date value fails this conversion, and the Catch
                    ' rethrows the error.
                    datework2 = objCmdR("tb1_NENDO")

                    ' The inner SQL is rebuilt from scratch for every outer record, so nothing
                    ' carries over from the previous record's key.
                    strSQL2 = ""
                    ' Six aliases, t1 to t6, over the same table each contribute the same ten
                    ' columns, so the single result row carries 60 values. They are read back
                    ' below by their tN_Jxxxx aliases, which must match these names exactly.
                    strSQL2 &= "SELECT " _
& "t1.J0001 As t1_J0001," _
& "t1.J0011 As t1_J0011," _
& "t1.J0012 As t1_J0012," _
& "t1.J0013 As t1_J0013," _
& "t1.J0014 As t1_J0014," _
& "t1.J0015 As t1_J0015," _
& "t1.J0016 As t1_J0016," _
& "t1.J0017 As t1_J0017," _
& "t1.J0018 As t1_J0018," _
& "t1.J0019 As t1_J0019," _
& "t2.J0001 As t2_J0001," _
& "t2.J0011 As t2_J0011," _
& "t2.J0012 As t2_J0012," _
& "t2.J0013 As t2_J0013," _
& "t2.J0014 As t2_J0014," _
& "t2.J0015 As t2_J0015," _
& "t2.J0016 As t2_J0016," _
& "t2.J0017 As t2_J0017," _
& "t2.J0018 As t2_J0018," _
& "t2.J0019 As t2_J0019," _
& "t3.J0001 As t3_J0001," _
& "t3.J0011 As t3_J0011," _
& "t3.J0012 As t3_J0012," _
& "t3.J0013 As t3_J0013," _
& "t3.J0014 As t3_J0014," _
& "t3.J0015 As t3_J0015," _
& "t3.J0016 As t3_J0016," _
& "t3.J0017 As t3_J0017," _
& "t3.J0018 As t3_J0018," _
& "t3.J0019 As t3_J0019," _
& "t4.J0001 As t4_J0001," _
& "t4.J0011 As t4_J0011," _
& "t4.J0012 As t4_J0012," _
& "t4.J0013 As t4_J0013," _
& "t4.J0014 As t4_J0014," _
& "t4.J0015 As t4_J0015," _
& "t4.J0016 As t4_J0016," _
& "t4.J0017 As t4_J0017," _
& "t4.J0018 As t4_J0018," _
& "t4.J0019 As t4_J0019," _
& "t5.J0001 As t5_J0001," _
& "t5.J0011 As t5_J0011," _
& "t5.J0012 As t5_J0012," _
& "t5.J0013 As t5_J0013," _
& "t5.J0014 As t5_J0014," _
& "t5.J0015 As t5_J0015," _
& "t5.J0016 As t5_J0016," _
& "t5.J0017 As t5_J0017," _
& "t5.J0018 As t5_J0018," _
& "t5.J0019 As t5_J0019," _
& "t6.J0001 As t6_J0001," _
& "t6.J0011 As t6_J0011," _
& "t6.J0012 As t6_J0012," _
& "t6.J0013 As t6_J0013," _
& "t6.J0014 As t6_J0014," _
& "t6.J0015 As t6_J0015," _
& "t6.J0016 As t6_J0016," _
& "t6.J0017 As t6_J0017," _
& "t6.J0018 As t6_J0018," _
& "t6.J0019 As t6_J0019"
                    ' Listing the table six times with the join tests in WHERE makes this an inner
                    ' join. If any one of the six DIV records is absent for the key, the query
                    ' returns no row at all rather than a partial row.
                    strSQL2 &= " FROM JISY09F31 As t1,JISY09F31 As t2,JISY09F31 As t3,JISY09F31 As t4,JISY09F31 As t5,JISY09F31 As t6"
                    ' t2 to t6 are each tied to t1 on NENDO, TCD and HCD, and t1 is pinned to the
                    ' current outer record. The NENDO literal uses yyyy/MM/dd, so a date of
                    ' 2013-04-01 becomes '2013/04/01', and the database has to accept that text
                    ' for its NENDO type. TCD and HCD come from the outer reader without quotes.
                    strSQL2 &= " WHERE " _
                                          & "t1.NENDO" & " = " & "t2.NENDO AND " _
                                          & "t1.TCD" & "   = " & "t2.TCD AND " _
                                          & "t1.HCD" & "   = " & "t2.HCD AND " _
                                          & "t1.NENDO" & " = " & "t3.NENDO AND " _
                                          & "t1.TCD" & "   = " & "t3.TCD AND " _
                                          & "t1.HCD" & "   = " & "t3.HCD AND " _
                                          & "t1.NENDO" & " = " & "t4.NENDO AND " _
                                          & "t1.TCD" & "   = " & "t4.TCD AND " _
                                          & "t1.HCD" & "   = " & "t4.HCD AND " _
                                          & "t1.NENDO" & " = " & "t5.NENDO AND " _
                                          & "t1.TCD" & "   = " & "t5.TCD AND " _
                                          & "t1.HCD" & "   = " & "t5.HCD AND " _
                                          & "t1.NENDO" & " = " & "t6.NENDO AND " _
                                          & "t1.TCD" & "   = " & "t6.TCD AND " _
                                          & "t1.HCD" & "   = " & "t6.HCD AND " _
                                          & " t1.NENDO='" & datework2.ToString("yyyy/MM/dd") & "' AND " _
                                          & "t1.TCD" & "=" & objCmdR("tb1_TCD") & " AND " _
                                          & "t1.HCD" & "=" & objCmdR("tb1_HCD")
                    ' The right-hand sides are SQL arithmetic, so t1 to t6 are limited to DIV 11,
                    ' 12, 13, 14, 15 and 16 respectively. Block n of the staged array (0-based)
                    ' therefore comes from DIV 11+n.
                    strSQL2 &= " AND t1.DIV=" & "01+10" _
                                            & " AND t2.DIV=" & "02+10" _
                                            & " AND t3.DIV=" & "03+10" _
                                            & " AND t4.DIV=" & "04+10" _
                                            & " AND t5.DIV=" & "05+10" _
                                            & " AND t6.DIV=" & "06+10"
                    ' Runs the join for the current key. The reader it returns replaces the one
                    ' closed in the previous iteration.
                    objCmdR2 = dbj.ExecuteSql2(strSQL2)
                    ' Declares 61 slots, 0 to 60, of which 0 to 59 are used. Slot 10n holds J0001
                    ' of table n+1, and slots 10n+1 to 10n+9 hold J0011 to J0019 in order, so slot
                    ' 27 is t3 J0017. Because the declaration sits inside the loop, every record
                    ' starts with all slots Nothing.
                    Dim jugyoin(60) As String
                    ' Only the first joined row is read, and any further rows are ignored. When
                    ' there is no row, every slot stays Nothing until the defaulting loop below.
                    If objCmdR2.HasRows = True AndAlso objCmdR2.Read() = True Then        ''1以上
                        ' NULL columns are skipped, so their slot stays Nothing. Non-NULL values
                        ' are converted to String on assignment. Slots 0 to 9 come from t1, the
                        ' DIV 11 record.
                        If IsDBNull(objCmdR2("t1_J0001")) = False Then
                            jugyoin(0) = objCmdR2("t1_J0001")
                        End If
                        If IsDBNull(objCmdR2("t1_J0011")) = False Then
                            jugyoin(1) = objCmdR2("t1_J0011")
                        End If
                        If IsDBNull(objCmdR2("t1_J0012")) = False Then
                            jugyoin(2) = objCmdR2("t1_J0012")
                        End If
                        If IsDBNull(objCmdR2("t1_J0013")) = False Then
                            jugyoin(3) = objCmdR2("t1_J0013")
                        End If
                        If IsDBNull(objCmdR2("t1_J0014")) = False Then
                            jugyoin(4) = objCmdR2("t1_J0014")
                        End If
                        If IsDBNull(objCmdR2("t1_J0015")) = False Then
                            jugyoin(5) = objCmdR2("t1_J0015")
                        End If
                        If IsDBNull(objCmdR2("t1_J0016")) = False Then
                            jugyoin(6) = objCmdR2("t1_J0016")
                        End If
                        If IsDBNull(objCmdR2("t1_J0017")) = False Then
                            jugyoin(7) = objCmdR2("t1_J0017")
                        End If
                        If IsDBNull(objCmdR2("t1_J0018")) = False Then
                            jugyoin(8) = objCmdR2("t1_J0018")
                        End If
                        If IsDBNull(objCmdR2("t1_J0019")) = False Then
                            jugyoin(9) = objCmdR2("t1_J0019")
                        End If

                        ' Block for t2, the DIV 12 record, in slots 10 to 19.
                        If IsDBNull(objCmdR2("t2_J0001")) = False Then
                            jugyoin(10) = objCmdR2("t2_J0001")
                        End If
                        If IsDBNull(objCmdR2("t2_J0011")) = False Then
                            jugyoin(11) = objCmdR2("t2_J0011")
                        End If
                        If IsDBNull(objCmdR2("t2_J0012")) = False Then
                            jugyoin(12) = objCmdR2("t2_J0012")
                        End If
                        If IsDBNull(objCmdR2("t2_J0013")) = False Then
                            jugyoin(13) = objCmdR2("t2_J0013")
                        End If
                        If IsDBNull(objCmdR2("t2_J0014")) = False Then
                            jugyoin(14) = objCmdR2("t2_J0014")
                        End If
                        If IsDBNull(objCmdR2("t2_J0015")) = False Then
                            jugyoin(15) = objCmdR2("t2_J0015")
                        End If
                        If IsDBNull(objCmdR2("t2_J0016")) = False Then
                            jugyoin(16) = objCmdR2("t2_J0016")
                        End If
                        If IsDBNull(objCmdR2("t2_J0017")) = False Then
                            jugyoin(17) = objCmdR2("t2_J0017")
                        End If
                        If IsDBNull(objCmdR2("t2_J0018")) = False Then
                            jugyoin(18) = objCmdR2("t2_J0018")
                        End If
                        If IsDBNull(objCmdR2("t2_J0019")) = False Then
                            jugyoin(19) = objCmdR2("t2_J0019")
                        End If

                        ' Block for t3, the DIV 13 record, in slots 20 to 29.
                        If IsDBNull(objCmdR2("t3_J0001")) = False Then
                            jugyoin(20) = objCmdR2("t3_J0001")
                        End If
                        If IsDBNull(objCmdR2("t3_J0011")) = False Then
                            jugyoin(21) = objCmdR2("t3_J0011")
                        End If
                        If IsDBNull(objCmdR2("t3_J0012")) = False Then
                            jugyoin(22) = objCmdR2("t3_J0012")
                        End If
                        If IsDBNull(objCmdR2("t3_J0013")) = False Then
                            jugyoin(23) = objCmdR2("t3_J0013")
                        End If
                        If IsDBNull(objCmdR2("t3_J0014")) = False Then
                            jugyoin(24) = objCmdR2("t3_J0014")
                        End If
                        If IsDBNull(objCmdR2("t3_J0015")) = False Then
                            jugyoin(25) = objCmdR2("t3_J0015")
                        End If
                        If IsDBNull(objCmdR2("t3_J0016")) = False Then
                            jugyoin(26) = objCmdR2("t3_J0016")
                        End If
                        If IsDBNull(objCmdR2("t3_J0017")) = False Then
                            jugyoin(27) = objCmdR2("t3_J0017")
                        End If
                        If IsDBNull(objCmdR2("t3_J0018")) = False Then
                            jugyoin(28) = objCmdR2("t3_J0018")
                        End If
                        If IsDBNull(objCmdR2("t3_J0019")) = False Then
                            jugyoin(29) = objCmdR2("t3_J0019")
                        End If

                        ' Block for t4, the DIV 14 record, in slots 30 to 39.
                        If IsDBNull(objCmdR2("t4_J0001")) = False Then
                            jugyoin(30) = objCmdR2("t4_J0001")
                        End If
                        If IsDBNull(objCmdR2("t4_J0011")) = False Then
                            jugyoin(31) = objCmdR2("t4_J0011")
                        End If
                        If IsDBNull(objCmdR2("t4_J0012")) = False Then
                            jugyoin(32) = objCmdR2("t4_J0012")
                        End If
                        If IsDBNull(objCmdR2("t4_J0013")) = False Then
                            jugyoin(33) = objCmdR2("t4_J0013")
                        End If
                        If IsDBNull(objCmdR2("t4_J0014")) = False Then
                            jugyoin(34) = objCmdR2("t4_J0014")
                        End If
                        If IsDBNull(objCmdR2("t4_J0015")) = False Then
                            jugyoin(35) = objCmdR2("t4_J0015")
                        End If
                        If IsDBNull(objCmdR2("t4_J0016")) = False Then
                            jugyoin(36) = objCmdR2("t4_J0016")
                        End If
                        If IsDBNull(objCmdR2("t4_J0017")) = False Then
                            jugyoin(37) = objCmdR2("t4_J0017")
                        End If
                        If IsDBNull(objCmdR2("t4_J0018")) = False Then
                            jugyoin(38) = objCmdR2("t4_J0018")
                        End If
                        If IsDBNull(objCmdR2("t4_J0019")) = False Then
                            jugyoin(39) = objCmdR2("t4_J0019")
                        End If

                        ' Block for t5, the DIV 15 record, in slots 40 to 49.
                        If IsDBNull(objCmdR2("t5_J0001")) = False Then
                            jugyoin(40) = objCmdR2("t5_J0001")
                        End If
                        If IsDBNull(objCmdR2("t5_J0011")) = False Then
                            jugyoin(41) = objCmdR2("t5_J0011")
                        End If
                        If IsDBNull(objCmdR2("t5_J0012")) = False Then
                            jugyoin(42) = objCmdR2("t5_J0012")
                        End If
                        If IsDBNull(objCmdR2("t5_J0013")) = False Then
                            jugyoin(43) = objCmdR2("t5_J0013")
                        End If
                        If IsDBNull(objCmdR2("t5_J0014")) = False Then
                            jugyoin(44) = objCmdR2("t5_J0014")
                        End If
                        If IsDBNull(objCmdR2("t5_J0015")) = False Then
                            jugyoin(45) = objCmdR2("t5_J0015")
                        End If
                        If IsDBNull(objCmdR2("t5_J0016")) = False Then
                            jugyoin(46) = objCmdR2("t5_J0016")
                        End If
                        If IsDBNull(objCmdR2("t5_J0017")) = False Then
                            jugyoin(47) = objCmdR2("t5_J0017")
                        End If
                        If IsDBNull(objCmdR2("t5_J0018")) = False Then
                            jugyoin(48) = objCmdR2("t5_J0018")
                        End If
                        If IsDBNull(objCmdR2("t5_J0019")) = False Then
                            jugyoin(49) = objCmdR2("t5_J0019")
                        End If

                        ' Block for t6, the DIV 16 record, in slots 50 to 59.
                        If IsDBNull(objCmdR2("t6_J0001")) = False Then
                            jugyoin(50) = objCmdR2("t6_J0001")
                        End If
                        If IsDBNull(objCmdR2("t6_J0011")) = False Then
                            jugyoin(51) = objCmdR2("t6_J0011")
                        End If
                        If IsDBNull(objCmdR2("t6_J0012")) = False Then
                            jugyoin(52) = objCmdR2("t6_J0012")
                        End If
                        If IsDBNull(objCmdR2("t6_J0013")) = False Then
                            jugyoin(53) = objCmdR2("t6_J0013")
                        End If
                        If IsDBNull(objCmdR2("t6_J0014")) = False Then
                            jugyoin(54) = objCmdR2("t6_J0014")
                        End If
                        If IsDBNull(objCmdR2("t6_J0015")) = False Then
                            jugyoin(55) = objCmdR2("t6_J0015")
                        End If
                        If IsDBNull(objCmdR2("t6_J0016")) = False Then
                            jugyoin(56) = objCmdR2("t6_J0016")
                        End If
                        If IsDBNull(objCmdR2("t6_J0017")) = False Then
                            jugyoin(57) = objCmdR2("t6_J0017")
                        End If
                        If IsDBNull(objCmdR2("t6_J0018")) = False Then
                            jugyoin(58) = objCmdR2("t6_J0018")
                        End If
                        If IsDBNull(objCmdR2("t6_J0019")) = False Then
                            jugyoin(59) = objCmdR2("t6_J0019")
                        End If
                    End If   '1以上
                    ' Closes the inner reader before the next iteration assigns a new one. The
                    ' Finally block disposes only whichever inner reader is held when the function
                    ' leaves.
                    objCmdR2.Close()
                    ' Slot 60 is outside this loop and is not read afterwards.
                    For i As Integer = 0 To 59
                        ' Numeric slots, meaning every index that is not a multiple of 10, become
                        ' "0" when still Nothing. NULL columns and an absent join row are
                        ' therefore formatted as zero below. Slots 0, 10, 20, 30, 40 and 50 hold
                        ' J0001 text and keep Nothing.
                        If i Mod 10 <> 0 AndAlso jugyoin(i) Is Nothing Then jugyoin(i) = "0"
                    Next

                    ' Named copies of the slots. In tXY, X is the block (0 for t1 through 5 for
                    ' t6), and Y is the position in the block, 1 to 9 and then A for the tenth.
                    ' Each name maps to slot 10X+Y-1, so t638 = jugyoin(37) = t4 J0017.
                    Dim t601 As String = jugyoin(00)
                    Dim t611 As String = jugyoin(10)
                    Dim t621 As String = jugyoin(20)
                    Dim t631 As String = jugyoin(30)
                    Dim t641 As String = jugyoin(40)
                    Dim t651 As String = jugyoin(50)

                    ' Position 2 of each block, holding J0011.
                    Dim t602 As String = jugyoin(01)
                    Dim t612 As String = jugyoin(11)
                    Dim t622 As String = jugyoin(21)
                    Dim t632 As String = jugyoin(31)
                    Dim t642 As String = jugyoin(41)
                    Dim t652 As String = jugyoin(51)


                    Dim t603 As String = jugyoin(02)
                    Dim t613 As String = jugyoin(12)
                    Dim t623 As String = jugyoin(22)
                    Dim t633 As String = jugyoin(32)
                    Dim t643 As String = jugyoin(42)
                    Dim t653 As String = jugyoin(52)


                    Dim t604 As String = jugyoin(03)
                    Dim t614 As String = jugyoin(13)
                    Dim t624 As String = jugyoin(23)
                    Dim t634 As String = jugyoin(33)
                    Dim t644 As String = jugyoin(43)
                    Dim t654 As String = jugyoin(53)

                    Dim t605 As String = jugyoin(04)
                    Dim t615 As String = jugyoin(14)
                    Dim t625 As String = jugyoin(24)
                    Dim t635 As String = jugyoin(34)
                    Dim t645 As String = jugyoin(44)
                    Dim t655 As String = jugyoin(54)

                    Dim t606 As String = jugyoin(05)
                    Dim t616 As String = jugyoin(15)
                    Dim t626 As String = jugyoin(25)
                    Dim t636 As String = jugyoin(35)
                    Dim t646 As String = jugyoin(45)
                    Dim t656 As String = jugyoin(55)

                    Dim t607 As String = jugyoin(06)
                    Dim t617 As String = jugyoin(16)
                    Dim t627 As String = jugyoin(26)
                    Dim t637 As String = jugyoin(36)
                    Dim t647 As String = jugyoin(46)
                    Dim t657 As String = jugyoin(56)

                    Dim t608 As String = jugyoin(07)
                    Dim t618 As String = jugyoin(17)
                    Dim t628 As String = jugyoin(27)
                    Dim t638 As String = jugyoin(37)
                    Dim t648 As String = jugyoin(47)
                    Dim t658 As String = jugyoin(57)

                    Dim t609 As String = jugyoin(08)
                    Dim t619 As String = jugyoin(18)
                    Dim t629 As String = jugyoin(28)
                    Dim t639 As String = jugyoin(38)
                    Dim t649 As String = jugyoin(48)
                    Dim t659 As String = jugyoin(58)

                    ' Position A of each block, holding J0019 from slot 10X+9.
                    Dim t60A As String = jugyoin(09)
                    Dim t61A As String = jugyoin(19)
                    Dim t62A As String = jugyoin(29)
                    Dim t63A As String = jugyoin(39)
                    Dim t64A As String = jugyoin(49)
                    Dim t65A As String = jugyoin(59)

                    ' OUTCNT is shared class state. Each record takes the next column, so the
                    ' first column written by this call is the previous OUTCNT plus 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can change only the last dimension. Any earlier allocation of
                    ' JISYFDW therefore needs 200 as its first bound, or this statement fails.
                    ' Indices 7 to 46, 54 to 76 and 140 to 200 are not written here, so they are
                    ' Nothing in a newly added column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    '以下で単票印字用ワークの作成
                    JISYFDW(00, OUTCNT) = DateTime.Parse(objCmdR("tb1_NENDO")).ToString("yy")                  '請求年度
                    ' Val and then "00" pad TCD to two digits, so "1" becomes "01". Val stops at
                    ' the first non-numeric character and gives 0 when there is no leading number.
                    JISYFDW(01, OUTCNT) = Val(objCmdR("tb1_TCD")).ToString("00")                  '都道府県番号
                    ' HCD padded to three digits, so 23 becomes "023".
                    JISYFDW(02, OUTCNT) = Val(objCmdR("tb1_HCD")).ToString("000")                  '保険者番号
                    ' A fixed two-character value written into every row this function produces.
                    JISYFDW(03, OUTCNT) = "03"                                           'レコードID
                    ' Taken from the server clock on every row, not from the record, as six digits
                    ' in yyMMdd.
                    JISYFDW(04, OUTCNT) = DateTime.Today.ToString("yyMMdd")        '作成日時
                    ' Refer2 receives the table 保険者マスタ, the column DIV and a condition on the
                    ' current HCD and TCD, both pasted in unquoted. Its result passes through Val
                    ' and the "0" format, so a non-numeric result becomes "0" and a fraction is
                    ' rounded to a whole number.
                    JISYFDW(05, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objCmdR("tb1_HCD") & " and TCD=" & objCmdR("tb1_TCD"))).ToString("0")       '保険者区分
                    ' Field 6 is 84 spaces of blank filler.
                    JISYFDW(06, OUTCNT) = Space(84)
                    'ここからデータ項目ワークの作成
                    JISYFDW(47, OUTCNT) = If(LenB(objCmdR("tb1_J0001")) < 10, objCmdR("tb1_J0001") & Space(10 - LenB(objCmdR("tb1_J0001"))), objCmdR("tb1_J0001"))
                    ' Each numeric field is 13 characters: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value as 12 zero-padded
                    ' digits. So 1234 gives "0000000001234" and -56 gives "-000000000056". The
                    ' format has no decimals, so fractions are rounded away, and an absolute value
                    ' longer than 12 digits produces a longer field. Fields 77 to 85 carry tb1
                    ' J0011 to J0019.
                    JISYFDW(77, OUTCNT) = If(objCmdR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(objCmdR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(objCmdR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(objCmdR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(objCmdR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(objCmdR("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, keeping five decimal places
                    ' as integer digits. So 1.23456 becomes 123456, written "0000000123456". A
                    ' magnitude below 0.000005 formats as zero.
                    JISYFDW(83, OUTCNT) = If(objCmdR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(objCmdR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(objCmdR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objCmdR("tb1_J0019"))).ToString("000000000000"))

                    ' The t1 block (DIV 11) writes its text field to index 48 and its numerics to
                    ' 86 to 94. Each later block n follows the same pattern, with text at 48+n and
                    ' numerics at 86+9n to 94+9n, ending at 139 for t6.
                    JISYFDW(48, OUTCNT) = If(LenB(t601) < 10, t601 & Space(10 - LenB(t601)), t601)
                    ' The staged string is compared with 0 through late-bound conversion, so it
                    ' has to hold a numeric string. A defaulted "0" produces "0000000000000".
                    JISYFDW(86, OUTCNT) = If(t602 >= 0, "0" & Math.Abs(Decimal.Parse(t602)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t602)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t603 >= 0, "0" & Math.Abs(Decimal.Parse(t603)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t603)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t604 >= 0, "0" & Math.Abs(Decimal.Parse(t604)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t604)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t605 >= 0, "0" & Math.Abs(Decimal.Parse(t605)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t605)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t606 >= 0, "0" & Math.Abs(Decimal.Parse(t606)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t606)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t607 >= 0, "0" & Math.Abs(Decimal.Parse(t607)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t607)).ToString("000000000000"))
                    ' Position 8 of every block holds J0017 and is scaled by 100000, the same way
                    ' as the tb1 value above.
                    JISYFDW(92, OUTCNT) = If(t608 >= 0, "0" & Math.Abs(Decimal.Parse(t608 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t608 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(t609 >= 0, "0" & Math.Abs(Decimal.Parse(t609)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t609)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(t60A >= 0, "0" & Math.Abs(Decimal.Parse(t60A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t60A)).ToString("000000000000"))

                    ' t2 block (DIV 12): text at 49 and numerics at 95 to 103, with the scaled
                    ' field at 101.
                    JISYFDW(49, OUTCNT) = If(LenB(t611) < 10, t611 & Space(10 - LenB(t611)), t611)
                    JISYFDW(95, OUTCNT) = If(t612 >= 0, "0" & Math.Abs(Decimal.Parse(t612)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t612)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(t613 >= 0, "0" & Math.Abs(Decimal.Parse(t613)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t613)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(t614 >= 0, "0" & Math.Abs(Decimal.Parse(t614)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t614)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(t615 >= 0, "0" & Math.Abs(Decimal.Parse(t615)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t615)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(t616 >= 0, "0" & Math.Abs(Decimal.Parse(t616)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t616)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(t617 >= 0, "0" & Math.Abs(Decimal.Parse(t617)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t617)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(t618 >= 0, "0" & Math.Abs(Decimal.Parse(t618 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t618 * 100000)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(t619 >= 0, "0" & Math.Abs(Decimal.Parse(t619)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t619)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(t61A >= 0, "0" & Math.Abs(Decimal.Parse(t61A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t61A)).ToString("000000000000"))

                    ' t3 block (DIV 13): text at 50 and numerics at 104 to 112, with the scaled
                    ' field at 110.
                    JISYFDW(50, OUTCNT) = If(LenB(t621) < 10, t621 & Space(10 - LenB(t621)), t621)
                    JISYFDW(104, OUTCNT) = If(t622 >= 0, "0" & Math.Abs(Decimal.Parse(t622)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t622)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(t623 >= 0, "0" & Math.Abs(Decimal.Parse(t623)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t623)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(t624 >= 0, "0" & Math.Abs(Decimal.Parse(t624)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t624)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(t625 >= 0, "0" & Math.Abs(Decimal.Parse(t625)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t625)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(t626 >= 0, "0" & Math.Abs(Decimal.Parse(t626)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t626)).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(t627 >= 0, "0" & Math.Abs(Decimal.Parse(t627)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t627)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(t628 >= 0, "0" & Math.Abs(Decimal.Parse(t628 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t628 * 100000)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(t629 >= 0, "0" & Math.Abs(Decimal.Parse(t629)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t629)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(t62A >= 0, "0" & Math.Abs(Decimal.Parse(t62A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t62A)).ToString("000000000000"))

                    ' t4 block (DIV 14): text at 51 and numerics at 113 to 121, with the scaled
                    ' field at 119.
                    JISYFDW(51, OUTCNT) = If(LenB(t631) < 10, t631 & Space(10 - LenB(t631)), t631)
                    JISYFDW(113, OUTCNT) = If(t632 >= 0, "0" & Math.Abs(Decimal.Parse(t632)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t632)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(t633 >= 0, "0" & Math.Abs(Decimal.Parse(t633)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t633)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(t634 >= 0, "0" & Math.Abs(Decimal.Parse(t634)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t634)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(t635 >= 0, "0" & Math.Abs(Decimal.Parse(t635)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t635)).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = If(t636 >= 0, "0" & Math.Abs(Decimal.Parse(t636)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t636)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(t637 >= 0, "0" & Math.Abs(Decimal.Parse(t637)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t637)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(t638 >= 0, "0" & Math.Abs(Decimal.Parse(t638 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t638 * 100000)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(t639 >= 0, "0" & Math.Abs(Decimal.Parse(t639)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t639)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(t63A >= 0, "0" & Math.Abs(Decimal.Parse(t63A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t63A)).ToString("000000000000"))

                    ' t5 block (DIV 15): text at 52 and numerics at 122 to 130, with the scaled
                    ' field at 128.
                    JISYFDW(52, OUTCNT) = If(LenB(t641) < 10, t641 & Space(10 - LenB(t641)), t641)
                    JISYFDW(122, OUTCNT) = If(t642 >= 0, "0" & Math.Abs(Decimal.Parse(t642)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t642)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(t643 >= 0, "0" & Math.Abs(Decimal.Parse(t643)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t643)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(t644 >= 0, "0" & Math.Abs(Decimal.Parse(t644)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t644)).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(t645 >= 0, "0" & Math.Abs(Decimal.Parse(t645)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t645)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(t646 >= 0, "0" & Math.Abs(Decimal.Parse(t646)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t646)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(t647 >= 0, "0" & Math.Abs(Decimal.Parse(t647)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t647)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(t648 >= 0, "0" & Math.Abs(Decimal.Parse(t648 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t648 * 100000)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(t649 >= 0, "0" & Math.Abs(Decimal.Parse(t649)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t649)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(t64A >= 0, "0" & Math.Abs(Decimal.Parse(t64A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t64A)).ToString("000000000000"))

                    ' t6 block (DIV 16): text at 53 and numerics at 131 to 139, with the scaled
                    ' field at 137. This is the highest index written.
                    JISYFDW(53, OUTCNT) = If(LenB(t651) < 10, t651 & Space(10 - LenB(t651)), t651)
                    JISYFDW(131, OUTCNT) = If(t652 >= 0, "0" & Math.Abs(Decimal.Parse(t652)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t652)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(t653 >= 0, "0" & Math.Abs(Decimal.Parse(t653)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t653)).ToString("000000000000"))
                    JISYFDW(133, OUTCNT) = If(t654 >= 0, "0" & Math.Abs(Decimal.Parse(t654)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t654)).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(t655 >= 0, "0" & Math.Abs(Decimal.Parse(t655)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t655)).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = If(t656 >= 0, "0" & Math.Abs(Decimal.Parse(t656)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t656)).ToString("000000000000"))
                    JISYFDW(136, OUTCNT) = If(t657 >= 0, "0" & Math.Abs(Decimal.Parse(t657)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t657)).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(t658 >= 0, "0" & Math.Abs(Decimal.Parse(t658 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t658 * 100000)).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(t659 >= 0, "0" & Math.Abs(Decimal.Parse(t659)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t659)).ToString("000000000000"))
                    JISYFDW(139, OUTCNT) = If(t65A >= 0, "0" & Math.Abs(Decimal.Parse(t65A)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t65A)).ToString("000000000000"))
                End While
            End If
            ' GoTo leaves the Try block, and the Finally block runs before control reaches
            ' STEP_EXIT.
            GoTo STEP_EXIT
        Catch ex As Exception
            ' Prefixes the function name to the message and keeps the original exception as
            ' InnerException. Columns already added to JISYFDW, and the matching OUTCNT
            ' increments, stay in place after a failure.
            Throw New Exception("DJOY08031F03 " & ex.Message, ex)
        Finally
            ' Disposes the outer reader on every exit path, whether the function succeeded or
            ' failed.
            If objCmdR IsNot Nothing Then
                objCmdR.Dispose()
            End If
            ' Disposes the inner reader held at exit. That covers one still open when an exception
            ' strikes mid-record, and the last reader, which is already closed, on success.
            If objCmdR2 IsNot Nothing Then
                objCmdR2.Dispose()
            End If
        End Try
' Reached only after the Try finished without an exception.
STEP_EXIT:
        ' True means every outer record was processed, even when none matched.
        DJOY08031F03 = True
    End Function

End Class
