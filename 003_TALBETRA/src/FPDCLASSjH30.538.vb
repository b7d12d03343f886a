' Builds fixed-layout output records, one per matching row of JISY08KF721, into the shared JISYFDW
' array. A first query picks the DIV 28 rows for a year range, a prefecture, a KBN and an optional
' insurer. For each of those rows, a second query joins six copies of the same table to fetch the
' DIV 29 to 34 rows that share its NENDO, TCD, HCD and KBN. The nine J columns of all seven rows
' are formatted into fields 47 to 53 and 77 to 132 of a new JISYFDW record, after header fields 0
' to 6. OUTCNT, which the rest of the class also sees, counts records and sets the array's second
' dimension, so repeated calls append rather than overwrite.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Data.Odbc
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been written, including when none match; a failure
    ''' inside the query loop reaches the caller as an exception whose message starts with the
    ''' method name. The year bounds and gKBN go into the SQL as quoted text with single quotes
    ''' doubled. The prefecture number, and the insurer number when given, must parse as Long; a
    ''' FormatException or OverflowException from that parse happens before the Try, so it is not
    ''' wrapped.
    ''' </summary>
    Function DJOY070221F07(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Both readers are declared outside the Try so that the Finally block can dispose
        ' whichever of them was opened.
        Dim dbReader1 As OdbcDataReader = Nothing
        Dim dbReader2 As OdbcDataReader = Nothing
        Dim strSQL1 As String = ""
        Dim strSQL2 As String = ""

        'SQL1文作成
        strSQL1 = "Select "
        ' The loop reads these aliases by name: tb1_KBN, tb1_TCD, tb1_HCD and tb1_NENDO key the
        ' second query, and the J columns feed the first block of output fields. NENDO, TCD and
        ' HCD appear twice under the same alias, but both copies come from the same column and so
        ' carry the same value.
        strSQL1 = strSQL1 & " tb1.NENDO As tb1_NENDO"

        strSQL1 = strSQL1 & ", tb1.TCD As tb1_TCD"
        strSQL1 = strSQL1 & ", tb1.HCD As tb1_HCD"
        strSQL1 = strSQL1 & ", tb1.J0001 As tb1_J0001"
        strSQL1 = strSQL1 & ", tb1.J0011 As tb1_J0011"
        strSQL1 = strSQL1 & ", tb1.J0012 As tb1_J0012"
        strSQL1 = strSQL1 & ", tb1.J0013 As tb1_J0013"
        strSQL1 = strSQL1 & ", tb1.J0014 As tb1_J0014"
        strSQL1 = strSQL1 & ", tb1.J0015 As tb1_J0015"
        strSQL1 = strSQL1 & ", tb1.J0017 As tb1_J0017"
        strSQL1 = strSQL1 & ", tb1.J0018 As tb1_J0018"
        strSQL1 = strSQL1 & ", tb1.J0019 As tb1_J0019"
        strSQL1 = strSQL1 & ", tb1.NENDO  As tb1_NENDO "
        strSQL1 = strSQL1 & ", tb1.TCD  As tb1_TCD "
        strSQL1 = strSQL1 & ", tb1.HCD  As tb1_HCD "
        strSQL1 = strSQL1 & ", tb1.KBN  As tb1_KBN "

        ' Only the DIV 28 rows come from this query; the matching DIV 29 to 34 rows are fetched
        ' per row by the second query.
        strSQL1 = strSQL1 & " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the query is
        ' narrowed to that one HCD. Both branches repeat the remaining conditions word for word,
        ' so a change to one has to be made in the other as well.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Rows must have a year between the two bounds inclusive, the parsed prefecture number
            ' (for example "07" becomes TCD=7), DIV 28, an HCD and TCD pair present in 保険者マスタ,
            ' J_FPD equal to 1 in 報告マスタ for that pair, an HCD outside '901' to '914', and the
            ' given KBN. A pair with no 報告マスタ row gives NULL from the subquery, so the comparison
            ' is not true and the row is left out.
            strSQL1 = strSQL1 & " where " & _
                                " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
                                "   and " & _
                    "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                "  and " & _
                                "  tb1.DIV=" & "28" & _
                                " and  " & _
                               " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                                   " tb1.HCD" & " and TCD=tb1.TCD) " & _
                                " and  " & _
                                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                    " and  " & _
                                    " HCD=tb1.HCD)=1 and " & _
                                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                                    "  and " & _
                                "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else

            ' Same conditions plus HCD equal to the parsed insurer number, so "001" becomes HCD=1;
            ' text that does not parse as Long throws here, outside the Try.
            strSQL1 = strSQL1 & " where " & _
                                " tb1.NENDO between " & "'" & Replace(g開始年度, "'", "''") & "'" & " and " & "'" & Replace(g終了年度, "'", "''") & "'" & _
                                "   and " & _
                    "  tb1.TCD=" & Long.Parse(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                                "   and " & _
                    "  tb1.HCD=" & Long.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                                "   and " & _
                                "  tb1.DIV=" & "28" & _
                                " and  " & _
                               " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & _
                                   " tb1.HCD" & " and TCD=tb1.TCD) " & _
                                " and  " & _
                                    " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                    " and  " & _
                                    " HCD=tb1.HCD)=1 and " & _
                                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & _
                                    "  and " & _
                                "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"


        End If

        ' This value would only be seen if control left without reaching Return True; because the
        ' Catch rethrows, a caller gets either True or an exception.
        DJOY070221F07 = False

        ' Everything from the first query to the last field write sits inside the Try, so both
        ' readers are disposed on success and on failure alike.
        Try

            '読込み
            dbReader1 = dbj.ExecuteSql2(strSQL1)

            ' With no matching rows nothing is appended and OUTCNT stays as it was; control still
            ' ends at Return True.
            If dbReader1.HasRows = False Then

            Else

                ' Each row of the first query yields exactly one output record, in the order the
                ' reader returns rows; the query has no ORDER BY. NENDO is read into a Date so it
                ' can be rewritten in a fixed format for the second query.
                Do While dbReader1.Read = True

                    '年度
                    Dim wk_dt As Date = dbReader1("tb1_NENDO")

                    'SQL2文作成
                    strSQL2 = ""
                    ' Each of the six table copies is exposed under a prefixed alias, so the
                    ' single joined row can be read by name; t1 to t6 feed six groups of output
                    ' fields.
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six copies of JISY08KF721 are listed comma-separated, so they form an
                    ' inner join constrained only by the WHERE clause that follows.
                    strSQL2 = strSQL2 & " FROM JISY08KF721 As t1,JISY08KF721 As t2,JISY08KF721 As t3,JISY08KF721 As t4,JISY08KF721 As t5,JISY08KF721 As t6"

                    ' Every copy is tied to t1 on NENDO, TCD, HCD and KBN, and t1 is pinned to the
                    ' current first-query row. The date is written as yyyy/MM/dd, and in .NET
                    ' custom formats the slash becomes the current culture's date separator. TCD
                    ' and HCD go in unquoted, as the reader returns them, while KBN is quoted with
                    ' single quotes doubled.
                    strSQL2 = strSQL2 & " WHERE " & _
                        "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN AND" & _
                        " t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN AND" & _
                        " t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN AND" & _
                        " t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN AND" & _
                        " t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN AND" & _
                        " " & _
                        " t1.NENDO='" & wk_dt.ToString("yyyy/MM/dd") & "'" & " AND t1.TCD=" & dbReader1("tb1_TCD") & " AND t1.HCD=" & dbReader1("tb1_HCD") & " AND t1.KBN   = '" & Replace(dbReader1("tb1_KBN"), "'", "''") & "'"

                    ' The database evaluates 01+28 and the like, so t1 to t6 take DIV 29 to 34,
                    ' one step above the DIV 28 row of the first query. Because this is an inner
                    ' join, if any one of those six DIV rows is missing no row comes back at all,
                    ' and every second-query slot falls back to its start value.
                    strSQL2 = strSQL2 & " AND " & _
                        "t1.DIV=01+28 AND t2.DIV=02+28 AND t3.DIV=03+28 AND t4.DIV=04+28 AND t5.DIV=05+28 AND t6.DIV=06+28"

                    '読込み
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    ' The reader from the previous row is disposed just above before being
                    ' replaced, so at most one second-query reader is open at a time, while the
                    ' first reader stays open for the whole loop.
                    dbReader2 = dbj.ExecuteSql2(strSQL2)

                    ' Slots 0 to 53 hold group g field k at g*9+k. For example, t3_J0013 goes
                    ' to 2*9+3 = 21. Slot 54 is never filled. A slot keeps its start value
                    ' ("0" for the amounts) when its column is null or when the join returned
                    ' no row.
                    Dim wk(55 - 1) As String
                    ' The list holds offsets 1 to 5, 7 and 8 within each group of nine, which are
                    ' the J0011 to J0015, J0018 and J0019 slots. The J0001 slots (0, 9, 18 and on)
                    ' and the J0017 slots (6, 15, 24 and on) are not in it, so they start as
                    ' Nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        wk(k) = "0"
                    Next

                    ' When no row comes back, every slot keeps its start value, so the amounts
                    ' are written as zero.
                    If dbReader2.HasRows = False Then
                    Else
                        ' Only the first joined row is read; if the join returns more than one,
                        ' the rest are ignored.
                        dbReader2.Read()

                        ' t1 fills slots 0 to 8 in the column order J0001, J0011 to J0015, J0017,
                        ' J0018, J0019, and each later copy repeats that order nine slots further
                        ' on. A NULL column skips its assignment, so that slot keeps its start
                        ' value.
                        If IsDBNull(dbReader2("t1_J0001")) = False Then
                            wk(0) = dbReader2("t1_J0001")
                        End If
                        If IsDBNull(dbReader2("t1_J0011")) = False Then
                            wk(1) = dbReader2("t1_J0011")
                        End If
                        If IsDBNull(dbReader2("t1_J0012")) = False Then
                            wk(2) = dbReader2("t1_J0012")
                        End If
                        If IsDBNull(dbReader2("t1_J0013")) = False Then
                            wk(3) = dbReader2("t1_J0013")
                        End If

                        If IsDBNull(dbReader2("t1_J0014")) = False Then
                            wk(4) = dbReader2("t1_J0014")
                        End If
                        If IsDBNull(dbReader2("t1_J0015")) = False Then
                            wk(5) = dbReader2("t1_J0015")
                        End If
                        If IsDBNull(dbReader2("t1_J0017")) = False Then
                            wk(6) = dbReader2("t1_J0017")
                        End If
                        If IsDBNull(dbReader2("t1_J0018")) = False Then
                            wk(7) = dbReader2("t1_J0018")
                        End If
                        If IsDBNull(dbReader2("t1_J0019")) = False Then
                            wk(8) = dbReader2("t1_J0019")
                        End If

                        ' t2 (DIV 30) fills slots 9 to 17 in the same column order.
                        If IsDBNull(dbReader2("t2_J0001")) = False Then
                            wk(9) = dbReader2("t2_J0001")
                        End If
                        If IsDBNull(dbReader2("t2_J0011")) = False Then
                            wk(10) = dbReader2("t2_J0011")
                        End If
                        If IsDBNull(dbReader2("t2_J0012")) = False Then
                            wk(11) = dbReader2("t2_J0012")
                        End If
                        If IsDBNull(dbReader2("t2_J0013")) = False Then
                            wk(12) = dbReader2("t2_J0013")
                        End If

                        If IsDBNull(dbReader2("t2_J0014")) = False Then
                            wk(13) = dbReader2("t2_J0014")
                        End If
                        If IsDBNull(dbReader2("t2_J0015")) = False Then
                            wk(14) = dbReader2("t2_J0015")
                        End If
                        If IsDBNull(dbReader2("t2_J0017")) = False Then
                            wk(15) = dbReader2("t2_J0017")
                        End If
                        If IsDBNull(dbReader2("t2_J0018")) = False Then
                            wk(16) = dbReader2("t2_J0018")
                        End If
                        If IsDBNull(dbReader2("t2_J0019")) = False Then
                            wk(17) = dbReader2("t2_J0019")
                        End If

                        ' t3 (DIV 31) fills slots 18 to 26.
                        If IsDBNull(dbReader2("t3_J0001")) = False Then
                            wk(18) = dbReader2("t3_J0001")
                        End If
                        If IsDBNull(dbReader2("t3_J0011")) = False Then
                            wk(19) = dbReader2("t3_J0011")
                        End If
                        If IsDBNull(dbReader2("t3_J0012")) = False Then
                            wk(20) = dbReader2("t3_J0012")
                        End If
                        If IsDBNull(dbReader2("t3_J0013")) = False Then
                            wk(21) = dbReader2("t3_J0013")
                        End If

                        If IsDBNull(dbReader2("t3_J0014")) = False Then
                            wk(22) = dbReader2("t3_J0014")
                        End If
                        If IsDBNull(dbReader2("t3_J0015")) = False Then
                            wk(23) = dbReader2("t3_J0015")
                        End If
                        If IsDBNull(dbReader2("t3_J0017")) = False Then
                            wk(24) = dbReader2("t3_J0017")
                        End If
                        If IsDBNull(dbReader2("t3_J0018")) = False Then
                            wk(25) = dbReader2("t3_J0018")
                        End If
                        If IsDBNull(dbReader2("t3_J0019")) = False Then
                            wk(26) = dbReader2("t3_J0019")
                        End If

                        ' t4 (DIV 32) fills slots 27 to 35.
                        If IsDBNull(dbReader2("t4_J0001")) = False Then
                            wk(27) = dbReader2("t4_J0001")
                        End If
                        If IsDBNull(dbReader2("t4_J0011")) = False Then
                            wk(28) = dbReader2("t4_J0011")
                        End If
                        If IsDBNull(dbReader2("t4_J0012")) = False Then
                            wk(29) = dbReader2("t4_J0012")
                        End If
                        If IsDBNull(dbReader2("t4_J0013")) = False Then
                            wk(30) = dbReader2("t4_J0013")
                        End If

                        If IsDBNull(dbReader2("t4_J0014")) = False Then
                            wk(31) = dbReader2("t4_J0014")
                        End If
                        If IsDBNull(dbReader2("t4_J0015")) = False Then
                            wk(32) = dbReader2("t4_J0015")
                        End If
                        If IsDBNull(dbReader2("t4_J0017")) = False Then
                            wk(33) = dbReader2("t4_J0017")
                        End If
                        If IsDBNull(dbReader2("t4_J0018")) = False Then
                            wk(34) = dbReader2("t4_J0018")
                        End If
                        If IsDBNull(dbReader2("t4_J0019")) = False Then
                            wk(35) = dbReader2("t4_J0019")
                        End If

                        ' t5 (DIV 33) fills slots 36 to 44.
                        If IsDBNull(dbReader2("t5_J0001")) = False Then
                            wk(36) = dbReader2("t5_J0001")
                        End If
                        If IsDBNull(dbReader2("t5_J0011")) = False Then
                            wk(37) = dbReader2("t5_J0011")
                        End If
                        If IsDBNull(dbReader2("t5_J0012")) = False Then
                            wk(38) = dbReader2("t5_J0012")
                        End If
                        If IsDBNull(dbReader2("t5_J0013")) = False Then
                            wk(39) = dbReader2("t5_J0013")
                        End If

                        If IsDBNull(dbReader2("t5_J0014")) = False Then
                            wk(40) = dbReader2("t5_J0014")
                        End If
                        If IsDBNull(dbReader2("t5_J0015")) = False Then
                            wk(41) = dbReader2("t5_J0015")
                        End If
                        If IsDBNull(dbReader2("t5_J0017")) = False Then
                            wk(42) = dbReader2("t5_J0017")
                        End If
                        If IsDBNull(dbReader2("t5_J0018")) = False Then
                            wk(43) = dbReader2("t5_J0018")
                        End If
                        If IsDBNull(dbReader2("t5_J0019")) = False Then
                            wk(44) = dbReader2("t5_J0019")
                        End If

                        ' t6 (DIV 34) fills slots 45 to 53, the last slot that is filled.
                        If IsDBNull(dbReader2("t6_J0001")) = False Then
                            wk(45) = dbReader2("t6_J0001")
                        End If
                        If IsDBNull(dbReader2("t6_J0011")) = False Then
                            wk(46) = dbReader2("t6_J0011")
                        End If
                        If IsDBNull(dbReader2("t6_J0012")) = False Then
                            wk(47) = dbReader2("t6_J0012")
                        End If
                        If IsDBNull(dbReader2("t6_J0013")) = False Then
                            wk(48) = dbReader2("t6_J0013")
                        End If

                        If IsDBNull(dbReader2("t6_J0014")) = False Then
                            wk(49) = dbReader2("t6_J0014")
                        End If
                        If IsDBNull(dbReader2("t6_J0015")) = False Then
                            wk(50) = dbReader2("t6_J0015")
                        End If
                        If IsDBNull(dbReader2("t6_J0017")) = False Then
                            wk(51) = dbReader2("t6_J0017")
                        End If
                        If IsDBNull(dbReader2("t6_J0018")) = False Then
                            wk(52) = dbReader2("t6_J0018")
                        End If
                        If IsDBNull(dbReader2("t6_J0019")) = False Then
                            wk(53) = dbReader2("t6_J0019")
                        End If

                    End If

                    ' These locals name each slot. Names without a suffix come from t1, and the
                    ' suffixes _1 to _5 come from t2 to t6, so wk_J0013_2 is slot 21, which holds
                    ' t3's J0013.
                    Dim wk_J0001 As String = wk(0)
                    Dim wk_J0001_1 As String = wk(9)
                    Dim wk_J0001_2 As String = wk(18)
                    Dim wk_J0001_3 As String = wk(27)
                    Dim wk_J0001_4 As String = wk(36)
                    Dim wk_J0001_5 As String = wk(45)

                    Dim wk_J0011 As String = wk(1)
                    Dim wk_J0011_1 As String = wk(10)
                    Dim wk_J0011_2 As String = wk(19)
                    Dim wk_J0011_3 As String = wk(28)
                    Dim wk_J0011_4 As String = wk(37)
                    Dim wk_J0011_5 As String = wk(46)

                    Dim wk_J0012 As String = wk(2)
                    Dim wk_J0012_1 As String = wk(11)
                    Dim wk_J0012_2 As String = wk(20)
                    Dim wk_J0012_3 As String = wk(29)
                    Dim wk_J0012_4 As String = wk(38)
                    Dim wk_J0012_5 As String = wk(47)

                    Dim wk_J0013 As String = wk(3)
                    Dim wk_J0013_1 As String = wk(12)
                    Dim wk_J0013_2 As String = wk(21)
                    Dim wk_J0013_3 As String = wk(30)
                    Dim wk_J0013_4 As String = wk(39)
                    Dim wk_J0013_5 As String = wk(48)

                    Dim wk_J0014 As String = wk(4)
                    Dim wk_J0014_1 As String = wk(13)
                    Dim wk_J0014_2 As String = wk(22)
                    Dim wk_J0014_3 As String = wk(31)
                    Dim wk_J0014_4 As String = wk(40)
                    Dim wk_J0014_5 As String = wk(49)

                    Dim wk_J0015 As String = wk(5)
                    Dim wk_J0015_1 As String = wk(14)
                    Dim wk_J0015_2 As String = wk(23)
                    Dim wk_J0015_3 As String = wk(32)
                    Dim wk_J0015_4 As String = wk(41)
                    Dim wk_J0015_5 As String = wk(50)

                    Dim wk_J0017 As String = wk(6)
                    Dim wk_J0017_1 As String = wk(15)
                    Dim wk_J0017_2 As String = wk(24)
                    Dim wk_J0017_3 As String = wk(33)
                    Dim wk_J0017_4 As String = wk(42)
                    Dim wk_J0017_5 As String = wk(51)

                    Dim wk_J0018 As String = wk(7)
                    Dim wk_J0018_1 As String = wk(16)
                    Dim wk_J0018_2 As String = wk(25)
                    Dim wk_J0018_3 As String = wk(34)
                    Dim wk_J0018_4 As String = wk(43)
                    Dim wk_J0018_5 As String = wk(52)

                    Dim wk_J0019 As String = wk(8)
                    Dim wk_J0019_1 As String = wk(17)
                    Dim wk_J0019_2 As String = wk(26)
                    Dim wk_J0019_3 As String = wk(35)
                    Dim wk_J0019_4 As String = wk(44)
                    Dim wk_J0019_5 As String = wk(53)

                    '件数
                    OUTCNT = OUTCNT + 1
                    ' OUTCNT is raised before the writes, so the new record lives at the increased
                    ' index. ReDim Preserve may only grow the last dimension, which is why records
                    ' are the second index and the fields (0 to 200) the first; each call
                    ' allocates a new array and copies the old contents. The header that follows
                    ' holds the year as two digits (2019 gives 19), TCD as two digits (5 gives
                    ' 05), HCD as three (7 gives 007), the fixed record number 07, today's date as
                    ' yyMMdd, the DIV that Refer2 returns passed through Val, and 84 spaces.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dbReader1("tb1_NENDO")).ToString("yy")

                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dbReader1("tb1_TCD")).ToString("00")

                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(dbReader1("tb1_HCD")).ToString("000")

                    'レコード番号
                    JISYFDW(3, OUTCNT) = "07"

                    '入力年月日取得
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    '健保・国保保険者区分
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader1("tb1_HCD") & " and TCD=" & dbReader1("tb1_TCD"))).ToString("0")

                    '備考(04/03/29削除)
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' The first-query row fills field 47 with J0001 and fields 77 to 84 with its
                    ' amounts. The rows from tN follow the same pattern, with J0001 at 47+N and
                    ' amounts at 77+8N, so t3's J0011 lands in field 101. When LenB reports less
                    ' than 10, J0001 gets that many spaces fewer than 10 appended; a value at 10
                    ' or more is kept as it is.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader1("tb1_J0001")) < 10, dbReader1("tb1_J0001") & New String(" "c, 10 - LenB(dbReader1("tb1_J0001"))), dbReader1("tb1_J0001"))
                    ' Each amount is written as 13 characters: "0" for zero or above, "-" below
                    ' zero, then the absolute value as 12 zero-padded digits. For example, 1234
                    ' gives 0000000001234 and -56 gives -000000000056. With Option Strict Off, the
                    ' >= test and the Decimal.Parse argument are converted at run time from
                    ' whatever the reader returns.
                    JISYFDW(77, OUTCNT) = If(dbReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so up to five decimal
                    ' places survive as whole digits: 0.5 becomes 50000 and is written
                    ' 0000000050000. The sign test uses the unscaled value, which has the same
                    ' sign.
                    JISYFDW(82, OUTCNT) = If(dbReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"))

                    ' From here the values come from the wk slots as text rather than from the
                    ' first reader; t1 supplies J0001 for field 48 and the amounts for fields 85
                    ' to 92, padded and signed the same way as above.
                    JISYFDW(48, OUTCNT) = If(LenB(wk_J0001) < 10, wk_J0001 & New String(" "c, 10 - LenB(wk_J0001)), wk_J0001)
                    ' With Option Strict Off, the text is compared as a number. Decimal.Parse
                    ' then needs numeric text; a null or missing figure from the second query
                    ' arrives as its start value "0".
                    JISYFDW(85, OUTCNT) = If(wk_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(wk_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(wk_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wk_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wk_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015)).ToString("000000000000"))
                    ' As for the first-query row, J0017 is multiplied by 100000 first, and the
                    ' product is converted back to text for Decimal.Parse.
                    JISYFDW(90, OUTCNT) = If(wk_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(wk_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(wk_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019)).ToString("000000000000"))

                    ' t2 (DIV 30) goes to field 49 for J0001 and fields 93 to 100 for the amounts.
                    JISYFDW(49, OUTCNT) = If(LenB(wk_J0001_1) < 10, wk_J0001_1 & New String(" "c, 10 - LenB(wk_J0001_1)), wk_J0001_1)
                    JISYFDW(93, OUTCNT) = If(wk_J0011_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011_1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wk_J0012_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012_1)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(wk_J0013_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013_1)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wk_J0014_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014_1)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wk_J0015_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015_1)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wk_J0017_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017_1 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017_1 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wk_J0018_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018_1)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wk_J0019_1 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019_1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019_1)).ToString("000000000000"))

                    ' t3 (DIV 31) goes to field 50 for J0001 and fields 101 to 108 for the
                    ' amounts.
                    JISYFDW(50, OUTCNT) = If(LenB(wk_J0001_2) < 10, wk_J0001_2 & New String(" "c, 10 - LenB(wk_J0001_2)), wk_J0001_2)
                    JISYFDW(101, OUTCNT) = If(wk_J0011_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011_2)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wk_J0012_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012_2)).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(wk_J0013_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013_2)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(wk_J0014_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014_2)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(wk_J0015_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015_2)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(wk_J0017_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017_2 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017_2 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(wk_J0018_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018_2)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(wk_J0019_2 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019_2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019_2)).ToString("000000000000"))

                    ' t4 (DIV 32) goes to field 51 for J0001 and fields 109 to 116 for the
                    ' amounts.
                    JISYFDW(51, OUTCNT) = If(LenB(wk_J0001_3) < 10, wk_J0001_3 & New String(" "c, 10 - LenB(wk_J0001_3)), wk_J0001_3)
                    JISYFDW(109, OUTCNT) = If(wk_J0011_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011_3)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(wk_J0012_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012_3)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(wk_J0013_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013_3)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(wk_J0014_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014_3)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(wk_J0015_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015_3)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(wk_J0017_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017_3 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017_3 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(wk_J0018_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018_3)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(wk_J0019_3 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019_3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019_3)).ToString("000000000000"))

                    ' t5 (DIV 33) goes to field 52 for J0001 and fields 117 to 124 for the
                    ' amounts.
                    JISYFDW(52, OUTCNT) = If(LenB(wk_J0001_4) < 10, wk_J0001_4 & New String(" "c, 10 - LenB(wk_J0001_4)), wk_J0001_4)
                    JISYFDW(117, OUTCNT) = If(wk_J0011_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011_4)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(wk_J0012_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012_4)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(wk_J0013_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013_4)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(wk_J0014_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014_4)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(wk_J0015_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015_4)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(wk_J0017_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017_4 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017_4 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(wk_J0018_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018_4)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(wk_J0019_4 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019_4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019_4)).ToString("000000000000"))

                    ' t6 (DIV 34) goes to field 53 for J0001 and fields 125 to 132 for the
                    ' amounts, the last fields this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(wk_J0001_5) < 10, wk_J0001_5 & New String(" "c, 10 - LenB(wk_J0001_5)), wk_J0001_5)
                    JISYFDW(125, OUTCNT) = If(wk_J0011_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0011_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0011_5)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(wk_J0012_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0012_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0012_5)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(wk_J0013_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0013_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0013_5)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(wk_J0014_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0014_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0014_5)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(wk_J0015_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0015_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0015_5)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(wk_J0017_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0017_5 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0017_5 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(wk_J0018_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0018_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0018_5)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(wk_J0019_5 >= 0, "0" & Math.Abs(Decimal.Parse(wk_J0019_5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wk_J0019_5)).ToString("000000000000"))

                Loop

            End If

            ' Jumping to the label leaves the Try, so the Finally block disposes the readers first
            ' and then control reaches Return True.
            GoTo DJOY070221F07_READ_END

            '例外発生時の処理
        Catch ex As Exception
            ' Any error in the query loop, whether from the database, a date or number conversion,
            ' or a missing column name, is rethrown with the method name in front of the message
            ' and the original as InnerException. Records already appended before the error stay
            ' in JISYFDW, and OUTCNT keeps its raised value.
            Throw New Exception("DJOY070221F07 " & ex.Message, ex)
        Finally
            ' The second reader is disposed before the first; either may still be Nothing, for
            ' example when the first query found no rows or failed before opening.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            If dbReader1 IsNot Nothing Then
                dbReader1.Dispose()
            End If
        End Try

' Reached only through the GoTo inside the Try; the exception path never gets here.
DJOY070221F07_READ_END:

        '正常処理
        Return True


    End Function


End Class
