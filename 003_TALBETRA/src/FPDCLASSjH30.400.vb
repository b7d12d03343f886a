' Builds the field values of fixed-width records from JISY08KF711 and JISY08KF712 rows, one record
' per DIV 1 row that passes the filters. DJOY070111F01 first selects those DIV 1 rows for a year
' range, a prefecture number, a KBN and, optionally, one insurer number. For each row it runs two
' more queries: a six-way self join that fetches the DIV 2 to DIV 7 rows sharing the same NENDO,
' TCD, HCD and KBN, and a lookup of J0151 in JISY08KF712. Results go into the class-level array
' JISYFDW, indexed (field row, record), and OUTCNT holds the index of the last record written.
' Amounts become 13-character strings made of a sign character ("0" or "-") and 12 zero-padded
' digits, while J0001 values are space-padded by LenB. Callers read JISYFDW and OUTCNT after a
' True return; any failure is rethrown with the method name in front.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end years go into quotes in a BETWEEN on NENDO, with single quotes doubled.
    ''' The prefecture and insurer numbers pass through Val, so only their leading number counts:
    ''' "01" becomes 1, "12ab" becomes 12 and "abc" becomes 0. An empty insurer number selects every
    ''' insurer of the prefecture. The method returns True whenever it finishes, including when no
    ''' row matches.
    ''' </summary>
    Public Function DJOY070111F01(ByVal g開始年度 As String _
                                , ByVal g終了年度 As String _
                                , ByVal gKBN As String _
                                , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                                , ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                                ) As Boolean

        ' dr holds the DIV 1 rows for the whole loop and is read forward once. Each row's
        ' follow-up queries are run and consumed while dr stays open on that row.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' drj is reused for both follow-up queries of every record. Each new reader replaces the
        ' previous one only after the previous one is disposed.
        Dim drj As System.Data.Odbc.OdbcDataReader = Nothing
        ' strSQL holds the one main query. w_SQL is cleared and rebuilt twice per record, once for
        ' the six-way join and once for the J0151 lookup.
        Dim strSQL As String = ""
        Dim w_SQL As String = ""

        '出力件数
        OUTCNT = -1

        ' Resets the shared output to 201 field rows (0 to 200) by one record column. Together
        ' with OUTCNT = -1 above, an empty result leaves OUTCNT at -1 while the array still has
        ' one column of Nothing, so the count, not the upper bound, tells how many records exist.
        ReDim JISYFDW(200, 0)

        ' Every column gets a tb1_ alias, and the loop reads the columns by those alias names.
        ' Renaming an alias here breaks the matching dr.Item lookups below.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.NENDO  As tb1_NENDO "
        strSQL = strSQL & ", tb1.TCD  As tb1_TCD "
        strSQL = strSQL & ", tb1.HCD  As tb1_HCD "
        strSQL = strSQL & ", tb1.KBN As tb1_KBN"
        strSQL = strSQL & ", tb1.J0001 As tb1_J0001"
        strSQL = strSQL & ", tb1.J0011 As tb1_J0011"
        strSQL = strSQL & ", tb1.J0012 As tb1_J0012"
        strSQL = strSQL & ", tb1.J0013 As tb1_J0013"
        strSQL = strSQL & ", tb1.J0014 As tb1_J0014"
        strSQL = strSQL & ", tb1.J0015 As tb1_J0015"
        strSQL = strSQL & ", tb1.J0016 As tb1_J0016"
        strSQL = strSQL & ", tb1.J0017 As tb1_J0017"
        strSQL = strSQL & ", tb1.J0018 As tb1_J0018"
        strSQL = strSQL & ", tb1.J0019 As tb1_J0019"
        strSQL = strSQL & ", tb1.KBN  As tb1_KBN "
        strSQL = strSQL & " from JISY08KF711 As tb1 "

        ' Both branches apply the same filters, and the second one adds a single HCD test, so a
        ' filter change must be made in both. The filters keep only DIV 1 rows whose HCD and TCD
        ' pair exists in 保険者マスタ and whose 報告マスタ J_FPD equals 1. A missing 報告マスタ row yields NULL,
        ' which is not equal to 1, so that pair is dropped. HCD codes 901 to 914 are excluded by
        ' text comparison. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ "13", the text reads tb1.TCD=13.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "  and " _
                            & "  tb1.DIV=1" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and " _
                            & "  HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                            & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                            & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                            & "  and " _
                            & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' The single-insurer case: the insurer number is written unquoted after Val. For
            ' example, "005" becomes tb1.HCD=5, and an entry with no leading digits becomes
            ' tb1.HCD=0.
            strSQL = strSQL & " where " _
                            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                            & "  and " _
                            & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                            & "   and " _
                            & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                            & "   and " _
                            & "  tb1.DIV=1" _
                            & " and " _
                            & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                            & " and " _
                            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                            & " and " _
                            & "  HCD=tb1.HCD)=1" _
                            & " and " _
                            & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905'" _
                            & " and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910'" _
                            & " and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                            & "  and " _
                            & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The Catch below always rethrows, so this False is never what a caller sees. The function
        ' either reaches the True at its end or ends in an exception.
        DJOY070111F01 = False

        Try

            ' ExecuteSql2 hands back an OdbcDataReader over the main query. The rows are turned
            ' into records in the order the reader returns them.
            dr = dbj.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped, OUTCNT stays -1 and the function still
            ' returns True.
            If dr.HasRows Then
                ' Each pass handles one DIV 1 row and appends exactly one record column to
                ' JISYFDW.
                Do Until Not dr.Read

                    ' NENDO is read as a DateTime so that both follow-up queries can format it as
                    ' yyyy/MM/dd. In .NET custom date formats "/" is the current culture's date
                    ' separator, so the text sent to the database depends on the culture the
                    ' program runs under.
                    Dim NENDO As DateTime = dr.Item("tb1_NENDO")

                    ' w_SQL is cleared first because it is built by appending.
                    w_SQL = ""
                    ' Selects 60 columns, ten from each alias t1 to t6: J0001 and J0011 to J0019.
                    ' The tN_ prefixes are the names the slot copies below read.
                    w_SQL = w_SQL & "SELECT " _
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
                    ' Six aliases of the same table, one per DIV from 2 to 7. They are tied
                    ' together only by the WHERE clause that follows.
                    w_SQL = w_SQL & " FROM JISY08KF711 As t1" _
                        & ",JISY08KF711 As t2" _
                        & ",JISY08KF711 As t3" _
                        & ",JISY08KF711 As t4" _
                        & ",JISY08KF711 As t5" _
                        & ",JISY08KF711 As t6"

                    ' Joins t2 to t6 to t1 on NENDO, TCD, HCD and KBN, then pins t1 to the current
                    ' main row. TCD and HCD are appended as bare values and KBN inside quotes,
                    ' matching how the main query compares them.
                    w_SQL = w_SQL & " WHERE " _
                        & "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND t1.KBN = t2.KBN" _
                        & " AND " _
                        & "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND t1.KBN = t3.KBN" _
                        & " AND " _
                        & "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND t1.KBN = t4.KBN" _
                        & " AND " _
                        & "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND t1.KBN = t5.KBN" _
                        & " AND " _
                        & "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND t1.KBN = t6.KBN" _
                        & " AND " _
                        & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND " _
                        & "t1.TCD=" & dr.Item("tb1_TCD") _
                        & " AND " _
                        & "t1.HCD=" & dr.Item("tb1_HCD") _
                        & " AND " _
                        & "t1.KBN   = '" & dr.Item("tb1_KBN") & "'"

                    ' The database evaluates 01+1 through 06+1 to 2 through 7. So t1 to t6 are the
                    ' DIV 2 to DIV 7 rows that share the main row's NENDO, TCD, HCD and KBN. These
                    ' are inner joins: if any one of the six rows is missing, no row comes back
                    ' and every D1610_JB slot keeps its start value.
                    w_SQL = w_SQL & " AND " _
                        & "t1.DIV=01+1" _
                        & " AND " _
                        & "t2.DIV=02+1" _
                        & " AND " _
                        & "t3.DIV=03+1" _
                        & " AND " _
                        & "t4.DIV=04+1" _
                        & " AND " _
                        & "t5.DIV=05+1" _
                        & " AND " _
                        & "t6.DIV=06+1"

                    ' Disposes the reader of the previous record's J0151 lookup before drj points
                    ' to a new reader. Only the last reader assigned is left for the Finally
                    ' block.
                    If drj IsNot Nothing Then drj.Dispose()
                    drj = dbj.ExecuteSql2(w_SQL)

                    ' Slot layout is (DIV − 2) × 10 + column position, with J0001 at position 0
                    ' and J0011 to J0019 at positions 1 to 9. For example, t3 is the DIV 4 row, so
                    ' t3_J0014 lands in slot 24. A null column leaves its slot at the start value
                    ' ("0" for an amount read by Decimal.Parse). Slots 0 to 59 are the only ones
                    ' filled.
                    Dim D1610_JB(60) As String
                    ' Only 48 of the 61 slots get "0" here. k runs from 1 to 59 and skips
                    ' multiples of 10 and values ending in 7. So slots 0, 10, 20, 30, 40 and 50
                    ' (the J0001 values), slots 7, 17, 27, 37, 47 and 57 (the J0017 values) and
                    ' slot 60 start as Nothing. A null J0001 or J0017 therefore stays Nothing
                    ' rather than "0".
                    For k As Integer = 1 To 59
                        If k Mod 10 <> 0 AndAlso k Mod 10 <> 7 Then D1610_JB(k) = "0"
                    Next

                    ' When none of the six linked rows comes back, this block is skipped and all
                    ' 60 values keep their start value for this record.
                    If drj.HasRows AndAlso drj.Read() Then


                        ' Only the first joined row is read. The t1 columns, which hold the DIV 2
                        ' row, fill slots 0 to 9. A non-null value is converted implicitly to
                        ' String when stored, so later code compares and parses these values as
                        ' text.
                        If Not IsDBNull(drj.Item("t1_J0001")) Then
                            D1610_JB(0) = drj.Item("t1_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0011")) Then
                            D1610_JB(1) = drj.Item("t1_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0012")) Then
                            D1610_JB(2) = drj.Item("t1_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0013")) Then
                            D1610_JB(3) = drj.Item("t1_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0014")) Then
                            D1610_JB(4) = drj.Item("t1_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0015")) Then
                            D1610_JB(5) = drj.Item("t1_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0016")) Then
                            D1610_JB(6) = drj.Item("t1_J0016")
                        End If
                        ' Slot 7 got no "0" start value, so when t1_J0017 is null it stays
                        ' Nothing.
                        If Not IsDBNull(drj.Item("t1_J0017")) Then
                            D1610_JB(7) = drj.Item("t1_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0018")) Then
                            D1610_JB(8) = drj.Item("t1_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t1_J0019")) Then
                            D1610_JB(9) = drj.Item("t1_J0019")
                        End If

                        ' t2 is the DIV 3 row; its ten columns fill slots 10 to 19 in the same
                        ' J0001, J0011 to J0019 order.
                        If Not IsDBNull(drj.Item("t2_J0001")) Then
                            D1610_JB(10) = drj.Item("t2_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0011")) Then
                            D1610_JB(11) = drj.Item("t2_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0012")) Then
                            D1610_JB(12) = drj.Item("t2_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0013")) Then
                            D1610_JB(13) = drj.Item("t2_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0014")) Then
                            D1610_JB(14) = drj.Item("t2_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0015")) Then
                            D1610_JB(15) = drj.Item("t2_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0016")) Then
                            D1610_JB(16) = drj.Item("t2_J0016")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0017")) Then
                            D1610_JB(17) = drj.Item("t2_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0018")) Then
                            D1610_JB(18) = drj.Item("t2_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t2_J0019")) Then
                            D1610_JB(19) = drj.Item("t2_J0019")
                        End If

                        ' t3 is the DIV 4 row; its ten columns fill slots 20 to 29.
                        If Not IsDBNull(drj.Item("t3_J0001")) Then
                            D1610_JB(20) = drj.Item("t3_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0011")) Then
                            D1610_JB(21) = drj.Item("t3_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0012")) Then
                            D1610_JB(22) = drj.Item("t3_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0013")) Then
                            D1610_JB(23) = drj.Item("t3_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0014")) Then
                            D1610_JB(24) = drj.Item("t3_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0015")) Then
                            D1610_JB(25) = drj.Item("t3_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0016")) Then
                            D1610_JB(26) = drj.Item("t3_J0016")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0017")) Then
                            D1610_JB(27) = drj.Item("t3_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0018")) Then
                            D1610_JB(28) = drj.Item("t3_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t3_J0019")) Then
                            D1610_JB(29) = drj.Item("t3_J0019")
                        End If

                        ' t4 is the DIV 5 row; its ten columns fill slots 30 to 39.
                        If Not IsDBNull(drj.Item("t4_J0001")) Then
                            D1610_JB(30) = drj.Item("t4_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0011")) Then
                            D1610_JB(31) = drj.Item("t4_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0012")) Then
                            D1610_JB(32) = drj.Item("t4_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0013")) Then
                            D1610_JB(33) = drj.Item("t4_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0014")) Then
                            D1610_JB(34) = drj.Item("t4_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0015")) Then
                            D1610_JB(35) = drj.Item("t4_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0016")) Then
                            D1610_JB(36) = drj.Item("t4_J0016")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0017")) Then
                            D1610_JB(37) = drj.Item("t4_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0018")) Then
                            D1610_JB(38) = drj.Item("t4_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t4_J0019")) Then
                            D1610_JB(39) = drj.Item("t4_J0019")
                        End If

                        ' t5 is the DIV 6 row; its ten columns fill slots 40 to 49.
                        If Not IsDBNull(drj.Item("t5_J0001")) Then
                            D1610_JB(40) = drj.Item("t5_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0011")) Then
                            D1610_JB(41) = drj.Item("t5_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0012")) Then
                            D1610_JB(42) = drj.Item("t5_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0013")) Then
                            D1610_JB(43) = drj.Item("t5_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0014")) Then
                            D1610_JB(44) = drj.Item("t5_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0015")) Then
                            D1610_JB(45) = drj.Item("t5_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0016")) Then
                            D1610_JB(46) = drj.Item("t5_J0016")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0017")) Then
                            D1610_JB(47) = drj.Item("t5_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0018")) Then
                            D1610_JB(48) = drj.Item("t5_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t5_J0019")) Then
                            D1610_JB(49) = drj.Item("t5_J0019")
                        End If

                        ' t6 is the DIV 7 row; its ten columns fill slots 50 to 59, which
                        ' completes the 60 values.
                        If Not IsDBNull(drj.Item("t6_J0001")) Then
                            D1610_JB(50) = drj.Item("t6_J0001")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0011")) Then
                            D1610_JB(51) = drj.Item("t6_J0011")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0012")) Then
                            D1610_JB(52) = drj.Item("t6_J0012")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0013")) Then
                            D1610_JB(53) = drj.Item("t6_J0013")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0014")) Then
                            D1610_JB(54) = drj.Item("t6_J0014")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0015")) Then
                            D1610_JB(55) = drj.Item("t6_J0015")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0016")) Then
                            D1610_JB(56) = drj.Item("t6_J0016")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0017")) Then
                            D1610_JB(57) = drj.Item("t6_J0017")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0018")) Then
                            D1610_JB(58) = drj.Item("t6_J0018")
                        End If
                        If Not IsDBNull(drj.Item("t6_J0019")) Then
                            D1610_JB(59) = drj.Item("t6_J0019")
                        End If

                    End If

                    ' The second lookup reads J0151 from JISY08KF712 for the same NENDO, TCD, HCD
                    ' and KBN as the main row. It uses the same culture-dependent NENDO text as
                    ' the join above.
                    w_SQL = ""
                    w_SQL = w_SQL & "SELECT " _
                        & "t1.J0151 As t1_J0151"
                    w_SQL = w_SQL & " FROM JISY08KF712 As t1"

                    ' These key conditions are built the same way as in the six-way join, so the
                    ' two lookups always target the same key.
                    w_SQL = w_SQL & " WHERE " _
                        & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND " _
                        & "t1.TCD=" & dr.Item("tb1_TCD") _
                        & " AND " _
                        & "t1.HCD=" & dr.Item("tb1_HCD") _
                        & " AND " _
                        & "t1.KBN   = '" & dr.Item("tb1_KBN") & "'"

                    ' Disposes the join's reader before the J0151 lookup replaces it.
                    If drj IsNot Nothing Then drj.Dispose()
                    drj = dbj.ExecuteSql2(w_SQL)

                    ' JB712 has two slots, but only slot 0 is ever written. Unlike D1610_JB it
                    ' gets no "0" start value, so it stays Nothing when no row matches or J0151 is
                    ' null.
                    Dim JB712(1) As String

                    ' If several JISY08KF712 rows match, only the first one returned is used.
                    If drj.HasRows AndAlso drj.Read() Then
                        ' レコードあり
                        '事業費本体
                        If Not IsDBNull(drj.Item("t1_J0151")) Then
                            JB712(0) = drj.Item("t1_J0151")
                        End If

                    End If

                    ' This value is later scaled by 100000000 into field row 140.
                    Dim w_JIGYO_02 As String = JB712(0)                                          '実感画面事業費
                    ' Copies the slots into named locals. w_JIGYO_111 to w_JIGYO_116 are the J0001
                    ' values of DIV 2 to 7 (slots 0, 10, 20, 30, 40 and 50). In the other names
                    ' the first two digits pick the DIV (13, 18, 23, 27, 33 and 38 for DIV 2 to 7)
                    ' and the last digit n picks J001n. For example, w_JIGYO_274 is slot 34, which
                    ' holds J0014 of DIV 5.
                    Dim w_JIGYO_111 As String = D1610_JB(0)                                          '先進的な（１）
                    Dim w_JIGYO_112 As String = D1610_JB(10)                                         '先進的な（２）
                    Dim w_JIGYO_113 As String = D1610_JB(20)                                         '先進的な（３）
                    Dim w_JIGYO_114 As String = D1610_JB(30)                                         '先進的な（４）
                    Dim w_JIGYO_115 As String = D1610_JB(40)                                         '先進的な（５）
                    Dim w_JIGYO_116 As String = D1610_JB(50)                                         '先進的な（６）
                    ' From here on the locals run through J0011 to J0019, one line per DIV in
                    ' turn. Each slot equals (DIV − 2) × 10 + n, so w_JIGYO_385 is slot 55.
                    Dim w_JIGYO_131 As String = D1610_JB(1)                                          '包括的基金（１）
                    Dim w_JIGYO_181 As String = D1610_JB(11)                                         '関連的基金（１）
                    Dim w_JIGYO_231 As String = D1610_JB(21)                                         '基金連携（１）
                    Dim w_JIGYO_271 As String = D1610_JB(31)                                         '重度対応（１）
                    Dim w_JIGYO_331 As String = D1610_JB(41)                                         '介護予防（１）
                    Dim w_JIGYO_381 As String = D1610_JB(51)                                         '従来型（１）
                    Dim w_JIGYO_132 As String = D1610_JB(2)                                          '包括的基金（２）
                    Dim w_JIGYO_182 As String = D1610_JB(12)                                         '関連的基金（２）
                    Dim w_JIGYO_232 As String = D1610_JB(22)                                         '基金連携（２）
                    Dim w_JIGYO_272 As String = D1610_JB(32)                                         '重度対応（２）
                    Dim w_JIGYO_332 As String = D1610_JB(42)                                         '介護予防（２）
                    Dim w_JIGYO_382 As String = D1610_JB(52)                                         '従来型（２）
                    Dim w_JIGYO_133 As String = D1610_JB(3)                                          '包括的基金（３）
                    Dim w_JIGYO_183 As String = D1610_JB(13)                                         '関連的基金（３）
                    Dim w_JIGYO_233 As String = D1610_JB(23)                                         '基金連携（３）
                    Dim w_JIGYO_273 As String = D1610_JB(33)                                         '重度対応（３）
                    Dim w_JIGYO_333 As String = D1610_JB(43)                                         '介護予防（３）
                    Dim w_JIGYO_383 As String = D1610_JB(53)                                         '従来型（３）
                    Dim w_JIGYO_134 As String = D1610_JB(4)                                          '包括的基金（４）
                    Dim w_JIGYO_184 As String = D1610_JB(14)                                         '関連的基金（４）
                    Dim w_JIGYO_234 As String = D1610_JB(24)                                         '基金連携（４）
                    Dim w_JIGYO_274 As String = D1610_JB(34)                                         '重度対応（４）
                    Dim w_JIGYO_334 As String = D1610_JB(44)                                         '介護予防（４）
                    Dim w_JIGYO_384 As String = D1610_JB(54)                                         '従来型（４）
                    Dim w_JIGYO_135 As String = D1610_JB(5)                                          '包括的基金（５）
                    Dim w_JIGYO_185 As String = D1610_JB(15)                                         '関連的基金（５）
                    Dim w_JIGYO_235 As String = D1610_JB(25)                                         '基金連携（５）
                    Dim w_JIGYO_275 As String = D1610_JB(35)                                         '重度対応（５）
                    Dim w_JIGYO_335 As String = D1610_JB(45)                                         '介護予防（５）
                    Dim w_JIGYO_385 As String = D1610_JB(55)                                         '従来型（５）
                    Dim w_JIGYO_136 As String = D1610_JB(6)                                          '包括的基金（６）
                    Dim w_JIGYO_186 As String = D1610_JB(16)                                         '関連的基金（６）
                    Dim w_JIGYO_236 As String = D1610_JB(26)                                         '基金連携（６）
                    Dim w_JIGYO_276 As String = D1610_JB(36)                                         '重度対応（６）
                    Dim w_JIGYO_336 As String = D1610_JB(46)                                         '介護予防（６）
                    Dim w_JIGYO_386 As String = D1610_JB(56)                                         '従来型（６）
                    Dim w_JIGYO_137 As String = D1610_JB(7)                                          '包括的基金（７）
                    Dim w_JIGYO_187 As String = D1610_JB(17)                                         '関連的基金（７）
                    Dim w_JIGYO_237 As String = D1610_JB(27)                                         '基金連携（７）
                    Dim w_JIGYO_277 As String = D1610_JB(37)                                         '重度対応（７）
                    Dim w_JIGYO_337 As String = D1610_JB(47)                                         '介護予防（７）
                    Dim w_JIGYO_387 As String = D1610_JB(57)                                         '従来型（７）
                    Dim w_JIGYO_138 As String = D1610_JB(8)                                          '包括的基金（８）
                    Dim w_JIGYO_188 As String = D1610_JB(18)                                         '関連的基金（８）
                    Dim w_JIGYO_238 As String = D1610_JB(28)                                         '基金連携（８）
                    Dim w_JIGYO_278 As String = D1610_JB(38)                                         '重度対応（８）
                    Dim w_JIGYO_338 As String = D1610_JB(48)                                         '介護予防（８）
                    Dim w_JIGYO_388 As String = D1610_JB(58)                                         '従来型（８）
                    Dim w_JIGYO_139 As String = D1610_JB(9)                                          '包括的基金（９）
                    Dim w_JIGYO_189 As String = D1610_JB(19)                                         '関連的基金（９）
                    Dim w_JIGYO_239 As String = D1610_JB(29)                                         '基金連携（９）
                    Dim w_JIGYO_279 As String = D1610_JB(39)                                         '重度対応（９）
                    Dim w_JIGYO_339 As String = D1610_JB(49)                                         '介護予防（９）
                    Dim w_JIGYO_389 As String = D1610_JB(59)                                         '従来型（９）

                    ' OUTCNT is raised before the resize because every write below indexes column
                    ' OUTCNT. ReDim Preserve can only grow the last dimension, so records are the
                    ' second index. The first record moves OUTCNT from -1 to 0 and keeps the (200,
                    ' 0) shape. Row 0 above holds the two-digit year of NENDO, read back through
                    ' Date.Parse.
                    OUTCNT = OUTCNT + 1
                    ' Each new record column starts as Nothing in every row. This method writes
                    ' only rows 0 to 6, 47 to 53 and 77 to 140, so the other rows stay Nothing for
                    ' every record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    'KIND1-1 -----------------------------------------------------------------------------------------------
                    JISYFDW(0, OUTCNT) = Date.Parse(dr.Item("tb1_NENDO")).ToString("yy")    '　　　　データ年度  9(2)
                    ' The "00" format pads but never truncates. TCD 1 becomes "01", while a
                    ' three-digit value would print all three digits.
                    JISYFDW(1, OUTCNT) = Val(dr.Item("tb1_TCD")).ToString("00")             '　　　　都道府県番号  9(2)
                    ' Pads HCD to three digits, so 5 becomes "005" and 123 stays "123".
                    JISYFDW(2, OUTCNT) = Val(dr.Item("tb1_HCD")).ToString("000")            '　　　　保険者番号  9(3)
                    JISYFDW(3, OUTCNT) = "01"                                               '　　　　データ区分  ９(2)
                    ' Takes the run date, not NENDO, so the same data written on different days
                    ' gives different row 4 values.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                      '　　　　データ作成年月日  9(6)
                    ' The insurer master is keyed on HCD and TCD here. Val turns a non-numeric lookup
                    ' result into 0, which formats as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr.Item("tb1_HCD") & " and TCD=" & dr.Item("tb1_TCD"))).ToString("0")          '　　　　サービス提供地域区分(DIV)  9(1)
                    ' Row 6 is a fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Row 140 scales J0151 by 100000000, then writes "0" for a value at or above
                    ' zero or "-" otherwise, followed by 12 digits of the absolute value. The sign
                    ' test compares the string as a number, so "0.25" gives 25000000 and
                    ' "0000025000000", and "-0.5" gives "-000050000000".
                    JISYFDW(140, OUTCNT) = If(w_JIGYO_02 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_02 * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_02 * 100000000)).ToString("000000000000"))                '事業費本体  9(12)
                    ' J0001 of the DIV 1 row goes to row 47. When LenB reports less than 10, the
                    ' value is followed by 10 minus that many spaces; otherwise it is kept as it
                    ' is, so a longer value is never cut.
                    JISYFDW(47, OUTCNT) = If(LenB(dr.Item("tb1_J0001")) < 10, dr.Item("tb1_J0001") & New String(" ", 10 - LenB(dr.Item("tb1_J0001"))), dr.Item("tb1_J0001"))                                 '事業所番号  X(10)
                    ' Rows 77 to 85 take J0011 to J0019 straight from the main DIV 1 row. For
                    ' example, "1234" becomes "0000000001234" and "-56" becomes "-000000000056".
                    ' The format has no decimal places, so any fraction is rounded away, and a
                    ' value with more than 12 digits simply makes a longer string.
                    JISYFDW(77, OUTCNT) = If(dr.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0011"))).ToString("000000000000"))   '介護給付費（訪問・通所系）
                    JISYFDW(78, OUTCNT) = If(dr.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0012"))).ToString("000000000000"))   '介護給付費（福祉用具・住宅改修）
                    JISYFDW(79, OUTCNT) = If(dr.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0013"))).ToString("000000000000"))   '介護給付費（居宅支援）
                    JISYFDW(80, OUTCNT) = If(dr.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0014"))).ToString("000000000000"))   '介護給付費（小規模多機能型居宅介護）
                    JISYFDW(81, OUTCNT) = If(dr.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0015"))).ToString("000000000000"))   '介護給付費（夜間対応型訪問介護）
                    JISYFDW(82, OUTCNT) = If(dr.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0016"))).ToString("000000000000"))   '介護給付費（認知症対応型通所介護）
                    ' J0017 is the one amount scaled by 100000 before formatting: "1.5" gives
                    ' 150000 and "0000000150000". The same scaling applies to every J0017 row (83,
                    ' 92, 101, 110, 119, 128 and 137).
                    JISYFDW(83, OUTCNT) = If(dr.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0017") * 100000)).ToString("000000000000"))            '介護給付費（認知症対応型共同生活）
                    JISYFDW(84, OUTCNT) = If(dr.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0018"))).ToString("000000000000"))   '介護予防給付費（居宅支援）
                    JISYFDW(85, OUTCNT) = If(dr.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr.Item("tb1_J0019"))).ToString("000000000000"))   '介護予防給付費（認知症対応型共同サービス）
                    'KIND1-2 -----------------------------------------------------------------------------------------------
                    JISYFDW(48, OUTCNT) = If(LenB(w_JIGYO_111) < 10, w_JIGYO_111 & New String(" ", 10 - LenB(w_JIGYO_111)), w_JIGYO_111)                '先進的（１）
                    ' Across all seven DIVs, J001n lands in row 77 + 9 × (DIV − 1) + (n − 1), and
                    ' J0001 lands in row 46 + DIV. Rows 86 to 94 are the DIV 2 values; for
                    ' example, J0014 of DIV 4 is row 86 + 18 + 3 = 107.
                    JISYFDW(86, OUTCNT) = If(w_JIGYO_131 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_131)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_131)).ToString("000000000000"))                        '包括１
                    JISYFDW(87, OUTCNT) = If(w_JIGYO_132 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_132)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_132)).ToString("000000000000"))                        '包括２
                    JISYFDW(88, OUTCNT) = If(w_JIGYO_133 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_133)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_133)).ToString("000000000000"))                        '包括３
                    JISYFDW(89, OUTCNT) = If(w_JIGYO_134 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_134)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_134)).ToString("000000000000"))                        '包括４
                    JISYFDW(90, OUTCNT) = If(w_JIGYO_135 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_135)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_135)).ToString("000000000000"))                        '包括５
                    JISYFDW(91, OUTCNT) = If(w_JIGYO_136 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_136)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_136)).ToString("000000000000"))                        '包括６
                    ' DIV 2's J0017 gets the 100000 scaling, like row 83.
                    JISYFDW(92, OUTCNT) = If(w_JIGYO_137 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_137 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_137 * 100000)).ToString("000000000000"))                  '包括７
                    JISYFDW(93, OUTCNT) = If(w_JIGYO_138 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_138)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_138)).ToString("000000000000"))                        '包括８
                    JISYFDW(94, OUTCNT) = If(w_JIGYO_139 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_139)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_139)).ToString("000000000000"))                        '包括９
                    ' Row 49 is J0001 of DIV 3, padded with the same LenB rule as row 47.
                    JISYFDW(49, OUTCNT) = If(LenB(w_JIGYO_112) < 10, w_JIGYO_112 & New String(" ", 10 - LenB(w_JIGYO_112)), w_JIGYO_112)                '先進的（２）
                    ' Rows 95 to 103 are J0011 to J0019 of DIV 3.
                    JISYFDW(95, OUTCNT) = If(w_JIGYO_181 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_181)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_181)).ToString("000000000000"))                        '関連１
                    JISYFDW(96, OUTCNT) = If(w_JIGYO_182 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_182)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_182)).ToString("000000000000"))                        '関連２
                    JISYFDW(97, OUTCNT) = If(w_JIGYO_183 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_183)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_183)).ToString("000000000000"))                        '関連３
                    JISYFDW(98, OUTCNT) = If(w_JIGYO_184 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_184)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_184)).ToString("000000000000"))                        '関連４
                    JISYFDW(99, OUTCNT) = If(w_JIGYO_185 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_185)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_185)).ToString("000000000000"))                        '関連５
                    JISYFDW(100, OUTCNT) = If(w_JIGYO_186 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_186)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_186)).ToString("000000000000"))                       '関連６
                    ' Row 101 is DIV 3's J0017, scaled by 100000.
                    JISYFDW(101, OUTCNT) = If(w_JIGYO_187 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_187 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_187 * 100000)).ToString("000000000000"))                 '関連７
                    JISYFDW(102, OUTCNT) = If(w_JIGYO_188 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_188)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_188)).ToString("000000000000"))                       '関連８
                    JISYFDW(103, OUTCNT) = If(w_JIGYO_189 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_189)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_189)).ToString("000000000000"))                       '関連９
                    'KIND1-3 -----------------------------------------------------------------------------------------------
                    JISYFDW(50, OUTCNT) = If(LenB(w_JIGYO_113) < 10, w_JIGYO_113 & New String(" ", 10 - LenB(w_JIGYO_113)), w_JIGYO_113)                '先進的（３）
                    ' Rows 104 to 112 are J0011 to J0019 of DIV 4. Row 50 above holds DIV 4's
                    ' padded J0001.
                    JISYFDW(104, OUTCNT) = If(w_JIGYO_231 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_231)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_231)).ToString("000000000000"))                       '連携１
                    JISYFDW(105, OUTCNT) = If(w_JIGYO_232 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_232)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_232)).ToString("000000000000"))                       '連携２
                    JISYFDW(106, OUTCNT) = If(w_JIGYO_233 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_233)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_233)).ToString("000000000000"))                       '連携３
                    JISYFDW(107, OUTCNT) = If(w_JIGYO_234 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_234)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_234)).ToString("000000000000"))                       '連携４
                    JISYFDW(108, OUTCNT) = If(w_JIGYO_235 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_235)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_235)).ToString("000000000000"))                       '連携５
                    JISYFDW(109, OUTCNT) = If(w_JIGYO_236 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_236)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_236)).ToString("000000000000"))                       '連携６
                    ' Row 110 is DIV 4's J0017, scaled by 100000.
                    JISYFDW(110, OUTCNT) = If(w_JIGYO_237 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_237 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_237 * 100000)).ToString("000000000000"))                 '連携７
                    JISYFDW(111, OUTCNT) = If(w_JIGYO_238 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_238)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_238)).ToString("000000000000"))                       '連携８
                    JISYFDW(112, OUTCNT) = If(w_JIGYO_239 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_239)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_239)).ToString("000000000000"))                       '連携９
                    ' Row 51 is J0001 of DIV 5.
                    JISYFDW(51, OUTCNT) = If(LenB(w_JIGYO_114) < 10, w_JIGYO_114 & New String(" ", 10 - LenB(w_JIGYO_114)), w_JIGYO_114)                '先進的（４）
                    ' Rows 113 to 121 are J0011 to J0019 of DIV 5.
                    JISYFDW(113, OUTCNT) = If(w_JIGYO_271 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_271)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_271)).ToString("000000000000"))                       '重度１
                    JISYFDW(114, OUTCNT) = If(w_JIGYO_272 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_272)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_272)).ToString("000000000000"))                       '重度２
                    JISYFDW(115, OUTCNT) = If(w_JIGYO_273 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_273)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_273)).ToString("000000000000"))                       '重度３
                    JISYFDW(116, OUTCNT) = If(w_JIGYO_274 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_274)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_274)).ToString("000000000000"))                       '重度４
                    JISYFDW(117, OUTCNT) = If(w_JIGYO_275 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_275)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_275)).ToString("000000000000"))                       '重度５
                    JISYFDW(118, OUTCNT) = If(w_JIGYO_276 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_276)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_276)).ToString("000000000000"))                       '重度６
                    ' Row 119 is DIV 5's J0017, scaled by 100000.
                    JISYFDW(119, OUTCNT) = If(w_JIGYO_277 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_277 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_277 * 100000)).ToString("000000000000"))                 '重度７
                    JISYFDW(120, OUTCNT) = If(w_JIGYO_278 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_278)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_278)).ToString("000000000000"))                       '重度８
                    JISYFDW(121, OUTCNT) = If(w_JIGYO_279 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_279)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_279)).ToString("000000000000"))                       '重度９
                    'KIND1-4 -----------------------------------------------------------------------------------------------
                    JISYFDW(52, OUTCNT) = If(LenB(w_JIGYO_115) < 10, w_JIGYO_115 & New String(" ", 10 - LenB(w_JIGYO_115)), w_JIGYO_115)                '先進的（５）
                    ' Rows 122 to 130 are J0011 to J0019 of DIV 6. Row 52 above holds DIV 6's
                    ' padded J0001.
                    JISYFDW(122, OUTCNT) = If(w_JIGYO_331 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_331)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_331)).ToString("000000000000"))                       '予防１
                    JISYFDW(123, OUTCNT) = If(w_JIGYO_332 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_332)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_332)).ToString("000000000000"))                       '予防２
                    JISYFDW(124, OUTCNT) = If(w_JIGYO_333 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_333)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_333)).ToString("000000000000"))                       '予防３
                    JISYFDW(125, OUTCNT) = If(w_JIGYO_334 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_334)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_334)).ToString("000000000000"))                       '予防４
                    JISYFDW(126, OUTCNT) = If(w_JIGYO_335 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_335)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_335)).ToString("000000000000"))                       '予防５
                    JISYFDW(127, OUTCNT) = If(w_JIGYO_336 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_336)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_336)).ToString("000000000000"))                       '予防６
                    ' Row 128 is DIV 6's J0017, scaled by 100000.
                    JISYFDW(128, OUTCNT) = If(w_JIGYO_337 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_337 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_337 * 100000)).ToString("000000000000"))                 '予防７
                    JISYFDW(129, OUTCNT) = If(w_JIGYO_338 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_338)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_338)).ToString("000000000000"))                       '予防８
                    JISYFDW(130, OUTCNT) = If(w_JIGYO_339 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_339)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_339)).ToString("000000000000"))                       '予防９
                    ' Row 53 is J0001 of DIV 7, the last padded field.
                    JISYFDW(53, OUTCNT) = If(LenB(w_JIGYO_116) < 10, w_JIGYO_116 & New String(" ", 10 - LenB(w_JIGYO_116)), w_JIGYO_116)                '先進的（６）
                    ' Rows 131 to 139 are J0011 to J0019 of DIV 7. They finish the record, and row
                    ' 140 was already written above.
                    JISYFDW(131, OUTCNT) = If(w_JIGYO_381 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_381)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_381)).ToString("000000000000"))                       '従来１
                    JISYFDW(132, OUTCNT) = If(w_JIGYO_382 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_382)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_382)).ToString("000000000000"))                       '従来２
                    JISYFDW(133, OUTCNT) = If(w_JIGYO_383 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_383)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_383)).ToString("000000000000"))                       '従来３
                    JISYFDW(134, OUTCNT) = If(w_JIGYO_384 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_384)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_384)).ToString("000000000000"))                       '従来４
                    JISYFDW(135, OUTCNT) = If(w_JIGYO_385 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_385)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_385)).ToString("000000000000"))                       '従来５
                    JISYFDW(136, OUTCNT) = If(w_JIGYO_386 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_386)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_386)).ToString("000000000000"))                       '従来６
                    ' Row 137 is DIV 7's J0017, scaled by 100000.
                    JISYFDW(137, OUTCNT) = If(w_JIGYO_387 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_387 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_387 * 100000)).ToString("000000000000"))                 '従来７
                    JISYFDW(138, OUTCNT) = If(w_JIGYO_388 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_388)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_388)).ToString("000000000000"))                       '従来８
                    JISYFDW(139, OUTCNT) = If(w_JIGYO_389 >= 0, "0" & Math.Abs(Decimal.Parse(w_JIGYO_389)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(w_JIGYO_389)).ToString("000000000000"))                       '従来９

                Loop
            End If

        Catch ex As Exception
            ' Adds the method name to the message and keeps the original exception as the inner
            ' one. Nothing rolls back JISYFDW or OUTCNT, so after a failure they still hold the
            ' records written before it.
            Throw New Exception("DJOY070111F01 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, disposing the last follow-up reader and then the
            ' main reader.
            If drj IsNot Nothing Then drj.Dispose()
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        ' Reached only when no exception was raised, whether or not any record was written.
        DJOY070111F01 = True

    End Function
End Class
