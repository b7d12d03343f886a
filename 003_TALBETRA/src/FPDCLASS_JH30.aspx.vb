' Builds fixed-width export records from JISY08KF711 and appends them to the shared
' two-dimensional array JISYFDW, counting them in OUTCNT. DJOY070111F08 first selects headline
' rows with DIV 38 for a NENDO range, one prefecture TCD, optionally one insurer HCD, and one KBN.
' For each headline row it runs a second query that fetches the six breakdown rows (DIV 39 to 44)
' sharing the same NENDO, TCD, HCD and KBN. Each headline row and its six breakdowns become one
' record column in JISYFDW, with every amount written as a sign character plus twelve digits.
' NumericCode070111F08 checks the TCD and HCD values that are spliced unquoted into the first
' query. This method never resets OUTCNT or JISYFDW, so repeated calls append after the records
' already there.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every headline row has been written; any failure inside the Try is
    ''' rethrown, so a caller never sees the False assigned earlier. The start and end years are
    ''' compared with NENDO as quoted strings, and KBN is quoted with apostrophes doubled. The
    ''' prefecture and insurer numbers must be plain digit strings; NumericCode070111F08 runs before
    ''' the Try, so its ArgumentException reaches the caller unwrapped and before any query runs.
    ''' </summary>
    Public Function DJOY070111F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Reader over the headline rows; it stays open across the whole loop while a second reader
        ' is opened for each row, and it is disposed only in the Finally block.
        Dim objReader As OdbcDataReader = Nothing
        ' Reader for the current row's breakdown query; it is reset to Nothing after each row, so
        ' Finally finds it set only when an exception interrupts a row.
        Dim objReader2 As OdbcDataReader = Nothing

        Dim strSelect As String = ""
        Dim strSelect2 As String = ""


        ' The aliases tb1_NENDO, tb1_TCD, tb1_HCD, tb1_KBN and tb1_Jxxxx are the names the loop
        ' reads back by string, so renaming one here means renaming its objReader lookup too.
        strSelect = "Select "
        strSelect = strSelect & " tb1.NENDO As tb1_NENDO"
        strSelect = strSelect & ", tb1.TCD As tb1_TCD"
        strSelect = strSelect & ", tb1.HCD As tb1_HCD"
        strSelect = strSelect & ", tb1.J0001 As tb1_J0001"
        strSelect = strSelect & ", tb1.J0011 As tb1_J0011"
        strSelect = strSelect & ", tb1.J0012 As tb1_J0012"
        strSelect = strSelect & ", tb1.J0013 As tb1_J0013"
        strSelect = strSelect & ", tb1.J0014 As tb1_J0014"
        strSelect = strSelect & ", tb1.J0015 As tb1_J0015"
        strSelect = strSelect & ", tb1.J0017 As tb1_J0017"
        strSelect = strSelect & ", tb1.J0018 As tb1_J0018"
        strSelect = strSelect & ", tb1.J0019 As tb1_J0019"
        strSelect = strSelect & ", tb1.NENDO  As tb1_NENDO "
        strSelect = strSelect & ", tb1.TCD  As tb1_TCD "
        strSelect = strSelect & ", tb1.HCD  As tb1_HCD "
        strSelect = strSelect & ", tb1.KBN  As tb1_KBN "
        strSelect = strSelect & " from JISY08KF711 As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture, and so does
        ' Nothing, because VB treats Nothing = "" as True. Any other value narrows the query to
        ' that one HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' Besides the year range, prefecture and KBN, a row qualifies only if DIV is 38, its
            ' HCD and TCD pair exists in 保険者マスタ, the matching 報告マスタ row has J_FPD = 1, and HCD is
            ' none of the quoted codes 901 to 914. TCD is spliced without quotes, which is why it
            ' passes through NumericCode070111F08 first: " 13 " becomes 13, while "1a" throws.
            strSelect = strSelect & " where " & _
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                                " and  " & _
                                " tb1.TCD=" & NumericCode070111F08(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & " " & _
                                " and  " & _
                                " tb1.DIV=38" & _
                                " and  " & _
                                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                " and  " & _
                                " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                " and  " & _
                                " HCD=tb1.HCD)=1" & _
                                " and " & _
                                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
                                " and  " & _
                                " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Same filter as the branch above with one extra condition: HCD must equal the checked
            ' insurer number, which is spliced unquoted just like TCD.
            strSelect = strSelect & " where " & _
                                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " & _
                                " and  " & _
                                " tb1.TCD=" & NumericCode070111F08(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString) & "  " & _
                                " and  " & _
                                " tb1.HCD=" & NumericCode070111F08(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString) & "  " & _
                                " and  " & _
                                " tb1.DIV=38" & _
                                " and  " & _
                                " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                                " and  " & _
                                " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & _
                                " and  " & _
                                " HCD=tb1.HCD)=1" & _
                                " and " & _
                                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & _
                                " and  " & _
                                " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If


        ' This value would only reach a caller if control left the method before the final
        ' assignment; because the Catch always rethrows, a normal return always yields True.
        DJOY070111F08 = False

        ' Everything from running the headline query to writing the last field is inside this Try,
        ' so conversion failures in the formatting below are wrapped the same way as database
        ' failures.
        Try

            ' With no matching rows, HasRows is False and the loop is skipped; nothing is
            ' appended, OUTCNT is unchanged and the method still returns True.
            objReader = dbj.ExecuteSql2(strSelect)


            '取得レコードの展開
            If objReader.HasRows = True Then

                ' Each pass turns one headline row into one new record. The breakdown query, the
                ' tmp buffer and the 54 locals are rebuilt on every pass, so only OUTCNT and
                ' JISYFDW carry over between records.
                Do While objReader.Read()

                    '事業年度
                    Dim w事業年度 As Date = objReader("tb1_NENDO")
                    ' The headline NENDO is read as a Date and rendered with the pattern
                    ' yyyy/MM/dd for the breakdown query; in .NET custom date formats the slash is
                    ' replaced by the current culture's date separator.
                    strSelect2 = ""
                    ' Selects the same nine J columns from six aliases of one table, 54 columns in
                    ' all, each aliased tN_Jxxxx so the reads below can address them by name.
                    strSelect2 = strSelect2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The six aliases are inner-joined on NENDO, TCD, HCD and KBN, so the query
                    ' yields a row only when all six breakdown rows exist. If any one of them is
                    ' missing, the whole breakdown set falls back to the defaults in tmp.
                    strSelect2 = strSelect2 & " FROM JISY08KF711 As t1,JISY08KF711 As t2,JISY08KF711 As t3,JISY08KF711 As t4,JISY08KF711 As t5,JISY08KF711 As t6"
                    ' The breakdown key is copied from the current headline row: TCD and HCD are
                    ' spliced unquoted exactly as read, and KBN is quoted with apostrophes
                    ' doubled.
                    strSelect2 = strSelect2 & " WHERE" _
                                            & " t1.NENDO = t2.NENDO" _
                                            & " AND" _
                                            & " t1.TCD   = t2.TCD" _
                                            & " AND" _
                                            & " t1.HCD   = t2.HCD" _
                                            & " AND" _
                                            & " t1.KBN = t2.KBN" _
                                            & " AND" _
                                            & " t1.NENDO = t3.NENDO" _
                                            & " AND" _
                                            & " t1.TCD   = t3.TCD" _
                                            & " AND" _
                                            & " t1.HCD   = t3.HCD" _
                                            & " AND" _
                                            & " t1.KBN = t3.KBN" _
                                            & " AND" _
                                            & " t1.NENDO = t4.NENDO" _
                                            & " AND" _
                                            & " t1.TCD   = t4.TCD" _
                                            & " AND" _
                                            & " t1.HCD   = t4.HCD" _
                                            & " AND" _
                                            & " t1.KBN = t4.KBN" _
                                            & " AND" _
                                            & " t1.NENDO = t5.NENDO" _
                                            & " AND" _
                                            & " t1.TCD   = t5.TCD" _
                                            & " AND" _
                                            & " t1.HCD   = t5.HCD" _
                                            & " AND" _
                                            & " t1.KBN = t5.KBN" _
                                            & " AND" _
                                            & " t1.NENDO = t6.NENDO" _
                                            & " AND" _
                                            & " t1.TCD   = t6.TCD" _
                                            & " AND" _
                                            & " t1.HCD   = t6.HCD" _
                                            & " AND" _
                                            & " t1.KBN = t6.KBN" _
                                            & " AND" _
                                            & " " _
                                            & " t1.NENDO='" & w事業年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" _
                                            & objReader("tb1_TCD") _
                                            & " AND t1.HCD=" _
                                            & objReader("tb1_HCD") _
                                            & " AND t1.KBN   = '" _
                                            & Replace(objReader("tb1_KBN").ToString(), "'", "''") _
                                            & "'"
                    ' The SQL evaluates 01+38 through 06+38, so t1 to t6 pick the rows with DIV
                    ' 39, 40, 41, 42, 43 and 44 in that order, the six values after the headline's
                    ' 38.
                    strSelect2 = strSelect2 & " AND t1.DIV=01+38" _
                                            & " AND t2.DIV=02+38" _
                                            & " AND t3.DIV=03+38" _
                                            & " AND t4.DIV=04+38" _
                                            & " AND t5.DIV=05+38" _
                                            & " AND t6.DIV=06+38"

                    ' Opened while objReader is still positioned on the current headline row; it
                    ' is closed again before the next headline row is read.
                    objReader2 = dbj.ExecuteSql2(strSelect2)
                    ' Holds 9 columns per breakdown row, with tN starting at slot (N-1)*9; for
                    ' example, t4_J0011 lands in slot 27+1 = 28. The array has 55 slots and
                    ' slot 54 is never filled. When its column is NULL, or the second query returns
                    ' no row, an amount slot keeps "0" and is written as zero; a J0001 slot stays
                    ' Nothing.
                    Dim tmp(54) As String
                    ' k Mod 9 = 0 picks exactly the six kind slots 0, 9, 18, 27, 36 and 45, so the
                    ' other 48 slots from 0 to 53 are set to "0".
                    For k As Integer = 0 To 53
                        If k Mod 9 <> 0 Then tmp(k) = "0"
                    Next
                    '件数確認
                    If objReader2.HasRows = True AndAlso objReader2.Read() Then
                        ' Only the first joined row is read. If duplicate rows for one DIV
                        ' multiply the join result, the extra rows are ignored. Each non-NULL
                        ' value is converted from the reader's object to its string form when it
                        ' is stored in tmp.
                        If Not IsDBNull(objReader2("t1_J0001")) Then tmp(0) = objReader2("t1_J0001")
                        If Not IsDBNull(objReader2("t1_J0011")) Then tmp(1) = objReader2("t1_J0011")
                        If Not IsDBNull(objReader2("t1_J0012")) Then tmp(2) = objReader2("t1_J0012")
                        If Not IsDBNull(objReader2("t1_J0013")) Then tmp(3) = objReader2("t1_J0013")
                        If Not IsDBNull(objReader2("t1_J0014")) Then tmp(4) = objReader2("t1_J0014")
                        If Not IsDBNull(objReader2("t1_J0015")) Then tmp(5) = objReader2("t1_J0015")
                        If Not IsDBNull(objReader2("t1_J0017")) Then tmp(6) = objReader2("t1_J0017")
                        If Not IsDBNull(objReader2("t1_J0018")) Then tmp(7) = objReader2("t1_J0018")
                        If Not IsDBNull(objReader2("t1_J0019")) Then tmp(8) = objReader2("t1_J0019")

                        ' The t2 block, with DIV 40, fills slots 9 to 17; each later block shifts
                        ' by another nine.
                        If Not IsDBNull(objReader2("t2_J0001")) Then tmp(9) = objReader2("t2_J0001")
                        If Not IsDBNull(objReader2("t2_J0011")) Then tmp(10) = objReader2("t2_J0011")
                        If Not IsDBNull(objReader2("t2_J0012")) Then tmp(11) = objReader2("t2_J0012")
                        If Not IsDBNull(objReader2("t2_J0013")) Then tmp(12) = objReader2("t2_J0013")
                        If Not IsDBNull(objReader2("t2_J0014")) Then tmp(13) = objReader2("t2_J0014")
                        If Not IsDBNull(objReader2("t2_J0015")) Then tmp(14) = objReader2("t2_J0015")
                        If Not IsDBNull(objReader2("t2_J0017")) Then tmp(15) = objReader2("t2_J0017")
                        If Not IsDBNull(objReader2("t2_J0018")) Then tmp(16) = objReader2("t2_J0018")
                        If Not IsDBNull(objReader2("t2_J0019")) Then tmp(17) = objReader2("t2_J0019")

                        If Not IsDBNull(objReader2("t3_J0001")) Then tmp(18) = objReader2("t3_J0001")
                        If Not IsDBNull(objReader2("t3_J0011")) Then tmp(19) = objReader2("t3_J0011")
                        If Not IsDBNull(objReader2("t3_J0012")) Then tmp(20) = objReader2("t3_J0012")
                        If Not IsDBNull(objReader2("t3_J0013")) Then tmp(21) = objReader2("t3_J0013")
                        If Not IsDBNull(objReader2("t3_J0014")) Then tmp(22) = objReader2("t3_J0014")
                        If Not IsDBNull(objReader2("t3_J0015")) Then tmp(23) = objReader2("t3_J0015")
                        If Not IsDBNull(objReader2("t3_J0017")) Then tmp(24) = objReader2("t3_J0017")
                        If Not IsDBNull(objReader2("t3_J0018")) Then tmp(25) = objReader2("t3_J0018")
                        If Not IsDBNull(objReader2("t3_J0019")) Then tmp(26) = objReader2("t3_J0019")

                        If Not IsDBNull(objReader2("t4_J0001")) Then tmp(27) = objReader2("t4_J0001")
                        If Not IsDBNull(objReader2("t4_J0011")) Then tmp(28) = objReader2("t4_J0011")
                        If Not IsDBNull(objReader2("t4_J0012")) Then tmp(29) = objReader2("t4_J0012")
                        If Not IsDBNull(objReader2("t4_J0013")) Then tmp(30) = objReader2("t4_J0013")
                        If Not IsDBNull(objReader2("t4_J0014")) Then tmp(31) = objReader2("t4_J0014")
                        If Not IsDBNull(objReader2("t4_J0015")) Then tmp(32) = objReader2("t4_J0015")
                        If Not IsDBNull(objReader2("t4_J0017")) Then tmp(33) = objReader2("t4_J0017")
                        If Not IsDBNull(objReader2("t4_J0018")) Then tmp(34) = objReader2("t4_J0018")
                        If Not IsDBNull(objReader2("t4_J0019")) Then tmp(35) = objReader2("t4_J0019")

                        If Not IsDBNull(objReader2("t5_J0001")) Then tmp(36) = objReader2("t5_J0001")
                        If Not IsDBNull(objReader2("t5_J0011")) Then tmp(37) = objReader2("t5_J0011")
                        If Not IsDBNull(objReader2("t5_J0012")) Then tmp(38) = objReader2("t5_J0012")
                        If Not IsDBNull(objReader2("t5_J0013")) Then tmp(39) = objReader2("t5_J0013")
                        If Not IsDBNull(objReader2("t5_J0014")) Then tmp(40) = objReader2("t5_J0014")
                        If Not IsDBNull(objReader2("t5_J0015")) Then tmp(41) = objReader2("t5_J0015")
                        If Not IsDBNull(objReader2("t5_J0017")) Then tmp(42) = objReader2("t5_J0017")
                        If Not IsDBNull(objReader2("t5_J0018")) Then tmp(43) = objReader2("t5_J0018")
                        If Not IsDBNull(objReader2("t5_J0019")) Then tmp(44) = objReader2("t5_J0019")

                        If Not IsDBNull(objReader2("t6_J0001")) Then tmp(45) = objReader2("t6_J0001")
                        If Not IsDBNull(objReader2("t6_J0011")) Then tmp(46) = objReader2("t6_J0011")
                        If Not IsDBNull(objReader2("t6_J0012")) Then tmp(47) = objReader2("t6_J0012")
                        If Not IsDBNull(objReader2("t6_J0013")) Then tmp(48) = objReader2("t6_J0013")
                        If Not IsDBNull(objReader2("t6_J0014")) Then tmp(49) = objReader2("t6_J0014")
                        If Not IsDBNull(objReader2("t6_J0015")) Then tmp(50) = objReader2("t6_J0015")
                        If Not IsDBNull(objReader2("t6_J0017")) Then tmp(51) = objReader2("t6_J0017")
                        If Not IsDBNull(objReader2("t6_J0018")) Then tmp(52) = objReader2("t6_J0018")
                        If Not IsDBNull(objReader2("t6_J0019")) Then tmp(53) = objReader2("t6_J0019")
                    End If
                    ' Closed here rather than in Finally, so each row's reader is gone before the
                    ' next breakdown query opens. Setting it to Nothing keeps Finally from
                    ' disposing it a second time.
                    objReader2.Dispose()
                    objReader2 = Nothing

                    ' The kind values of the six breakdowns: pj takes the t1 block, and t2 to t6
                    ' take the rest.
                    Dim pj0001 As String = tmp(0)
                    Dim t2j0001 As String = tmp(9)
                    Dim t3j0001 As String = tmp(18)
                    Dim t4j0001 As String = tmp(27)
                    Dim t5j0001 As String = tmp(36)
                    Dim t6j0001 As String = tmp(45)

                    ' Each group of six locals takes one column from t1 to t6, so the index steps
                    ' by nine; for J0011 that is 1, 10, 19, 28, 37 and 46.
                    Dim pj0011 As String = tmp(1)
                    Dim t2j0011 As String = tmp(10)
                    Dim t3j0011 As String = tmp(19)
                    Dim t4j0011 As String = tmp(28)
                    Dim t5j0011 As String = tmp(37)
                    Dim t6j0011 As String = tmp(46)

                    Dim pj0012 As String = tmp(2)
                    Dim t2j0012 As String = tmp(11)
                    Dim t3j0012 As String = tmp(20)
                    Dim t4j0012 As String = tmp(29)
                    Dim t5j0012 As String = tmp(38)
                    Dim t6j0012 As String = tmp(47)

                    Dim pj0013 As String = tmp(3)
                    Dim t2j0013 As String = tmp(12)
                    Dim t3j0013 As String = tmp(21)
                    Dim t4j0013 As String = tmp(30)
                    Dim t5j0013 As String = tmp(39)
                    Dim t6j0013 As String = tmp(48)

                    Dim pj0014 As String = tmp(4)
                    Dim t2j0014 As String = tmp(13)
                    Dim t3j0014 As String = tmp(22)
                    Dim t4j0014 As String = tmp(31)
                    Dim t5j0014 As String = tmp(40)
                    Dim t6j0014 As String = tmp(49)

                    Dim pj0015 As String = tmp(5)
                    Dim t2j0015 As String = tmp(14)
                    Dim t3j0015 As String = tmp(23)
                    Dim t4j0015 As String = tmp(32)
                    Dim t5j0015 As String = tmp(41)
                    Dim t6j0015 As String = tmp(50)

                    Dim pj0017 As String = tmp(6)
                    Dim t2j0017 As String = tmp(15)
                    Dim t3j0017 As String = tmp(24)
                    Dim t4j0017 As String = tmp(33)
                    Dim t5j0017 As String = tmp(42)
                    Dim t6j0017 As String = tmp(51)

                    Dim pj0018 As String = tmp(7)
                    Dim t2j0018 As String = tmp(16)
                    Dim t3j0018 As String = tmp(25)
                    Dim t4j0018 As String = tmp(34)
                    Dim t5j0018 As String = tmp(43)
                    Dim t6j0018 As String = tmp(52)

                    Dim pj0019 As String = tmp(8)
                    Dim t2j0019 As String = tmp(17)
                    Dim t3j0019 As String = tmp(26)
                    Dim t4j0019 As String = tmp(35)
                    Dim t5j0019 As String = tmp(44)
                    Dim t6j0019 As String = tmp(53)


                    ' OUTCNT is incremented before the resize, so the new record goes in the
                    ' column at the incremented value; if OUTCNT starts at 0, this method never
                    ' fills column 0.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension, which is why records run
                    ' along the second index while the first dimension stays at field slots 0 to
                    ' 200. The array is copied on each resize, once per record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '提供データ作成処理

                    JISYFDW(0, OUTCNT) = (Date.Parse(objReader("tb1_NENDO"))).ToString("yy")    '事業年度(年度)
                    ' Val converts the code to a number and the format left-pads it: TCD 7 becomes
                    ' "07" and HCD 45 becomes "045". A non-numeric value becomes 0, giving "00" or
                    ' "000". Field 0 just above keeps only the last two digits of the NENDO year.
                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")               '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")              '保険者番号
                    ' Field 3 holds the same constant in every record this method writes.
                    JISYFDW(3, OUTCNT) = "08"                                                   '調査種別

                    ' Field 4 comes from the server's current date, not from the data, as a
                    ' two-digit year, month and day, so running the same data on another day
                    ' changes it.
                    JISYFDW(4, OUTCNT) = (Date.Today()).ToString("yyMMdd")                      '交換情報識別番号(日付)

                    ' The insurer type is looked up in 保険者マスタ by HCD and TCD, and
                    ' written with format "0". A non-numeric result becomes 0 through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & objReader("tb1_HCD") & " and TCD=" & objReader("tb1_TCD"))).ToString("0")
                    ' Field 6 is an 84-space filler. This method never assigns fields 7 to 46, 54
                    ' to 76 or 133 to 200.
                    JISYFDW(6, OUTCNT) = Space(84)                                              'ダミー

                    '医療給付費
                    JISYFDW(47, OUTCNT) = If(LenB(objReader("tb1_J0001")) < 10, objReader("tb1_J0001") & Space(10 - LenB(objReader("tb1_J0001"))), objReader("tb1_J0001"))        '給付の種類

                    ' The kind field just above is padded with spaces until LenB reaches 10; a
                    ' value already at 10 or more is kept whole, not cut. Every amount field
                    ' follows the same pattern: a non-negative value gets a leading "0", a
                    ' negative one a leading "-", and then the absolute value padded to twelve
                    ' digits. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". Any fractional part is rounded away by the digit-only
                    ' format, and a value with more than twelve digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(objReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(78, OUTCNT) = If(objReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(79, OUTCNT) = If(objReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(80, OUTCNT) = If(objReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(81, OUTCNT) = If(objReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"))        '費用額(食事・生活療養費)
                    ' The J0017 value is multiplied by 100000 before formatting, so five decimal
                    ' places move into the integer digits; for example, 1.25 becomes 125000 and is
                    ' written "0000000125000".
                    JISYFDW(82, OUTCNT) = If(objReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(83, OUTCNT) = If(objReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(84, OUTCNT) = If(objReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"))        '年度末在籍被保険者数

                    '療養給付費
                    JISYFDW(48, OUTCNT) = If(LenB(pj0001) < 10, pj0001 & Space(10 - LenB(pj0001)), pj0001)        '給付の種類
                    ' Group n, counting the headline as 0 and t1 to t6 as 1 to 6, puts its kind in
                    ' field 47+n and its eight amounts in fields 77+8n to 84+8n. For t1 that is
                    ' kind 48 and amounts 85 to 92. The buffered values are strings, so the >= 0
                    ' test and the later multiplication rely on VB converting them to numbers at
                    ' run time; a default "0" is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(pj0011 >= 0, "0" & Math.Abs(Decimal.Parse(pj0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(86, OUTCNT) = If(pj0012 >= 0, "0" & Math.Abs(Decimal.Parse(pj0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(87, OUTCNT) = If(pj0013 >= 0, "0" & Math.Abs(Decimal.Parse(pj0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(88, OUTCNT) = If(pj0014 >= 0, "0" & Math.Abs(Decimal.Parse(pj0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(89, OUTCNT) = If(pj0015 >= 0, "0" & Math.Abs(Decimal.Parse(pj0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    ' Same 100000 scaling as the headline's J0017, applied to the string value
                    ' from tmp after run-time conversion.
                    JISYFDW(90, OUTCNT) = If(pj0017 >= 0, "0" & Math.Abs(Decimal.Parse(pj0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(91, OUTCNT) = If(pj0018 >= 0, "0" & Math.Abs(Decimal.Parse(pj0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(92, OUTCNT) = If(pj0019 >= 0, "0" & Math.Abs(Decimal.Parse(pj0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(pj0019)).ToString("000000000000"))        '年度末在籍被保険者数

                    '出産育児一時金
                    JISYFDW(49, OUTCNT) = If(LenB(t2j0001) < 10, t2j0001 & Space(10 - LenB(t2j0001)), t2j0001)        '給付の種類
                    ' t2, the DIV 40 row, is group 2: kind in field 49 and amounts in fields 93 to
                    ' 100.
                    JISYFDW(93, OUTCNT) = If(t2j0011 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(94, OUTCNT) = If(t2j0012 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(95, OUTCNT) = If(t2j0013 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(96, OUTCNT) = If(t2j0014 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(97, OUTCNT) = If(t2j0015 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    JISYFDW(98, OUTCNT) = If(t2j0017 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(99, OUTCNT) = If(t2j0018 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(100, OUTCNT) = If(t2j0019 >= 0, "0" & Math.Abs(Decimal.Parse(t2j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t2j0019)).ToString("000000000000"))        '年度末在籍被保険者数

                    '葬祭費
                    JISYFDW(50, OUTCNT) = If(LenB(t3j0001) < 10, t3j0001 & Space(10 - LenB(t3j0001)), t3j0001)        '給付の種類
                    ' t3, the DIV 41 row, is group 3: kind in field 50 and amounts in fields 101
                    ' to 108.
                    JISYFDW(101, OUTCNT) = If(t3j0011 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(102, OUTCNT) = If(t3j0012 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(103, OUTCNT) = If(t3j0013 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(104, OUTCNT) = If(t3j0014 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(105, OUTCNT) = If(t3j0015 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    JISYFDW(106, OUTCNT) = If(t3j0017 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(107, OUTCNT) = If(t3j0018 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(108, OUTCNT) = If(t3j0019 >= 0, "0" & Math.Abs(Decimal.Parse(t3j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t3j0019)).ToString("000000000000"))        '年度末在籍被保険者数

                    '家族療養給付費
                    JISYFDW(51, OUTCNT) = If(LenB(t4j0001) < 10, t4j0001 & Space(10 - LenB(t4j0001)), t4j0001)        '給付の種類
                    ' t4, the DIV 42 row, is group 4: kind in field 51 and amounts in fields 109
                    ' to 116.
                    JISYFDW(109, OUTCNT) = If(t4j0011 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(110, OUTCNT) = If(t4j0012 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(111, OUTCNT) = If(t4j0013 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(112, OUTCNT) = If(t4j0014 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(113, OUTCNT) = If(t4j0015 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    JISYFDW(114, OUTCNT) = If(t4j0017 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(115, OUTCNT) = If(t4j0018 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(116, OUTCNT) = If(t4j0019 >= 0, "0" & Math.Abs(Decimal.Parse(t4j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t4j0019)).ToString("000000000000"))        '年度末在籍被保険者数

                    '家族療養費付加金
                    JISYFDW(52, OUTCNT) = If(LenB(t5j0001) < 10, t5j0001 & Space(10 - LenB(t5j0001)), t5j0001)        '給付の種類
                    ' t5, the DIV 43 row, is group 5: kind in field 52 and amounts in fields 117
                    ' to 124.
                    JISYFDW(117, OUTCNT) = If(t5j0011 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(118, OUTCNT) = If(t5j0012 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(119, OUTCNT) = If(t5j0013 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(120, OUTCNT) = If(t5j0014 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(121, OUTCNT) = If(t5j0015 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    JISYFDW(122, OUTCNT) = If(t5j0017 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(123, OUTCNT) = If(t5j0018 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(124, OUTCNT) = If(t5j0019 >= 0, "0" & Math.Abs(Decimal.Parse(t5j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t5j0019)).ToString("000000000000"))        '年度末在籍被保険者数

                    '家族出産育児一時金
                    JISYFDW(53, OUTCNT) = If(LenB(t6j0001) < 10, t6j0001 & Space(10 - LenB(t6j0001)), t6j0001)        '給付の種類
                    ' t6, the DIV 44 row, is group 6: kind in field 53 and amounts in fields 125
                    ' to 132, the highest field this method writes.
                    JISYFDW(125, OUTCNT) = If(t6j0011 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0011)).ToString("000000000000"))        '費用額(医科入院費用)
                    JISYFDW(126, OUTCNT) = If(t6j0012 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0012)).ToString("000000000000"))        '費用額(医科入院外費用)
                    JISYFDW(127, OUTCNT) = If(t6j0013 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0013)).ToString("000000000000"))        '費用額(歯科)
                    JISYFDW(128, OUTCNT) = If(t6j0014 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0014)).ToString("000000000000"))        '費用額(調剤)
                    JISYFDW(129, OUTCNT) = If(t6j0015 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0015)).ToString("000000000000"))        '費用額(食事・生活療養費)
                    JISYFDW(130, OUTCNT) = If(t6j0017 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0017 * 100000)).ToString("000000000000"))        '保険者数
                    JISYFDW(131, OUTCNT) = If(t6j0018 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0018)).ToString("000000000000"))        '1ヶ月平均被保険者数
                    JISYFDW(132, OUTCNT) = If(t6j0019 >= 0, "0" & Math.Abs(Decimal.Parse(t6j0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(t6j0019)).ToString("000000000000"))        '年度末在籍被保険者数

                Loop

            End If


        Catch ex As Exception
            ' A failure after OUTCNT was incremented leaves that partly written record in JISYFDW,
            ' and OUTCNT still counts it.
            Dim strErr As String
            strErr = "DJOY070111F08 " & ex.Message
            ' The new exception's message starts with the method name, and the original exception
            ' is kept as its InnerException, so the underlying database or conversion error stays
            ' available.
            Throw New Exception(strErr, ex)

        Finally
            ' Runs on success and on failure alike; this is the only place the headline reader is
            ' disposed.
            If Not objReader Is Nothing Then
                objReader.Dispose()
            End If
            ' This is non-Nothing only when an exception left a breakdown reader open, because
            ' every completed row has already disposed and cleared it.
            If Not objReader2 Is Nothing Then
                objReader2.Dispose()
            End If

        End Try


        ' Reached only when the loop finished without an exception, including the case with no
        ' matching rows.
        DJOY070111F08 = True

    End Function

    ''' <summary>
    ''' Accepts a code only if, after trimming, it is a non-empty run of the digits 0 to 9, and
    ''' returns the trimmed text so it can be spliced into SQL unquoted. Signs, decimal points,
    ''' inner spaces and full-width digits all throw ArgumentException.
    ''' </summary>
    Private Shared Function NumericCode070111F08(ByVal value As String) As String
        ' If(value, "") maps Nothing to an empty string, so a Nothing code fails the length check
        ' below instead of raising NullReferenceException on Trim.
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New ArgumentException("Numeric code expected.", "value")
        For Each c As Char In s
            ' Char comparison works on code points, so only U+0030 to U+0039 pass: "13" is
            ' accepted, while "-1" or full-width "１３" throws.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("Numeric code expected.", "value")
        Next
        ' Leading zeros are kept, so "07" comes back as "07" and appears that way in the SQL text.
        Return s
    End Function

End Class
