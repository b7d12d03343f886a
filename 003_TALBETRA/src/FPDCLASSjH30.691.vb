' Reads rows of JISY08F41C with DIV 19 for a NENDO range, one TCD and optionally one HCD, and
' turns each into a fixed-width text record in the shared two-dimensional buffer JISYFDW. For
' every base row, a second query self-joins the same table six times on NENDO, TCD and HCD to
' fetch the DIV 20 to 25 rows. It copies that result into a 55-slot string array and formats the
' base and six stage values into fields 47 to 53 and 77 to 132 of a new record column. OUTCNT
' counts records across calls and sets where each new one goes. NumericCode6 checks the codes
' before they enter the first query, and both readers are disposed in the Finally block whether
' the work succeeds or fails.
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Linq

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' JI+F^426ﾕｰｻﾞ-ｽﾃｯﾌﾟ別被保険者状況表(No.41)の「当該ﾃﾞｰﾀ抽出作成」
    ''' </summary>
    Function DJOY07043F05(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Returns True once every base row has been appended to JISYFDW; the only other way out is
        ' an exception, so it never returns False. The first query is built, and its codes are
        ' checked, before the Try, so a bad code raises ArgumentException directly, while a
        ' failure inside the Try is rewrapped with the method name. A run that matches no rows
        ' still returns True and leaves OUTCNT and JISYFDW unchanged.
        Dim rtn As Boolean
        ' Reader over the base rows. It stays open for the whole While loop and is disposed only
        ' in Finally.
        Dim OdrData1 As OdbcDataReader = Nothing          'ﾃﾞｰﾀﾘｰﾀﾞｰ
        ' Reader for the per-row six-way query. It is replaced on each pass, so the previous one
        ' is disposed before each new query, and the last one is disposed in Finally.
        Dim OdrData2 As OdbcDataReader = Nothing          'ﾃﾞｰﾀﾘｰﾀﾞｰ
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""
        ' NENDO of the current base row, held as a Date so it can be rewritten as the second
        ' query's date literal.
        Dim NENDO As Date
        ' Per-row staging array, sized afresh for each base row so no value carries over from the
        ' previous row.
        Dim stSet_1() As String


        ' Base query: the row keys plus the J0001 text and the eight amount columns (J0011 to
        ' J0015, J0017 to J0019) that feed fields 47 and 77 to 84 of the record.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J0001 As tb1_J0001"
        strSQL += ", tb1.J0011 As tb1_J0011"
        strSQL += ", tb1.J0012 As tb1_J0012"
        strSQL += ", tb1.J0013 As tb1_J0013"
        strSQL += ", tb1.J0014 As tb1_J0014"
        strSQL += ", tb1.J0015 As tb1_J0015"
        strSQL += ", tb1.J0017 As tb1_J0017"
        strSQL += ", tb1.J0018 As tb1_J0018"
        strSQL += ", tb1.J0019 As tb1_J0019"
        strSQL += ", tb1.NENDO  As tb1_NENDO "
        strSQL += ", tb1.TCD  As tb1_TCD "
        strSQL += ", tb1.HCD  As tb1_HCD "
        strSQL += " from JISY08F41C As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD under the given TCD, and so does Nothing, since
        ' Visual Basic's = treats Nothing as an empty string. Otherwise the HCD is fixed too. Both
        ' branches keep DIV=19, require a matching 保険者マスタ row and J_FPD=1 in 報告マスタ, and exclude
        ' HCD '901' through '914'.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The NENDO bounds are quoted with each ' doubled, so 2020'x becomes the literal
            ' '2020''x'. The codes go in unquoted, which is why they pass through NumericCode6
            ' first. A gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ of Nothing fails at Trim inside NumericCode6 with a
            ' NullReferenceException.
            strSQL += " where " & _
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & NumericCode6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                        "  and   tb1.DIV=19" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ" & _
                        " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ" & _
                        " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the branch above, with tb1.HCD added. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ containing a
            ' non-digit, such as "12a", throws in NumericCode6 here, before any query runs.
            strSQL += " where " & _
                        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                        "  and   tb1.TCD=" & NumericCode6(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & _
                        "   and   tb1.HCD=" & NumericCode6(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & _
                        "   and   tb1.DIV=19" & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ" & _
                        " WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ" & _
                        " where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" & _
                        " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        rtn = False

        Try
            ' The reader returned here drives the loop below; each row it yields becomes exactly
            ' one record.
            OdrData1 = dbj.ExecuteSql2(strSQL)

            ' With no matching rows, the loop is skipped and nothing is appended.
            If OdrData1.HasRows Then
                While OdrData1.Read
                    ' Converted to Date so it can be re-rendered with the yyyy/MM/dd pattern
                    ' below. In .NET custom date formats, the / in that pattern is the current
                    ' culture's date separator.
                    NENDO = OdrData1("tb1_NENDO")

                    strSQL2 = ""
                    ' Six aliases, t1 to t6, of the same table, each contributing the same nine
                    ' columns under its own prefix, so one result row carries all six stages side
                    ' by side.
                    strSQL2 += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 += " FROM JISY08F41C As t1,JISY08F41C As t2,JISY08F41C As t3,JISY08F41C As t4,JISY08F41C As t5,JISY08F41C As t6"

                    ' All six copies are pinned to the same NENDO, TCD and HCD, with t1 keyed to
                    ' the current base row. The TCD and HCD values are spliced in unquoted,
                    ' exactly as read from the first reader.
                    strSQL2 &= " WHERE t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD" & "" & _
                    " AND t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD" & "" & _
                    " AND t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD" & "" & _
                    " AND t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD" & "" & _
                    " AND t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD" & "" & _
                    " AND  t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "'" & _
                    " AND t1.TCD=" & OdrData1("tb1_TCD") & _
                    " AND t1.HCD=" & OdrData1("tb1_HCD")
                    ' Each alias gets its own DIV, and the database evaluates the sum, so 01+19
                    ' compares against 20 and 06+19 against 25. t1 to t6 therefore read DIV 20 to
                    ' 25, next to the base row's DIV 19. Because this is an inner join, if any one
                    ' of the six DIV rows is missing, no row comes back.
                    strSQL2 += " AND t1.DIV=" & "01+19" & " AND t2.DIV=" & "02+19" & " AND t3.DIV=" & "03+19" & " AND t4.DIV=" & "04+19" & " AND t5.DIV=" & "05+19" & " AND t6.DIV=" & "06+19"

                    ' Closing the previous pass's reader before opening a new one keeps only one
                    ' inner reader open alongside the base reader. Finally disposes only whichever
                    ' reader is current at that point.
                    If OdrData2 IsNot Nothing Then OdrData2.Dispose()
                    OdrData2 = dbj.ExecuteSql2(strSQL2)

                    ' Gives 55 entries, indexes 0 to 54; index 54 is never filled.
                    ' Stage k column j lands at 9*(k-1)+j, with columns in the order J0001, J0011
                    ' to J0015, J0017 to J0019. So t3_J0013 goes to 9*2+3 = 21. A null column
                    ' leaves its entry at the start value ("0" for an amount).
                    ReDim stSet_1(54)
                    ' Only amount slots are seeded with "0". In each nine-slot stage block, the
                    ' J0001 slot (0, 9, 18, 27, 36, 45) and the J0017 slot (6, 15, 24, 33, 42, 51)
                    ' are left out and stay Nothing unless the result row sets them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        stSet_1(k) = "0"
                    Next
                    ' Only the first row of the six-way result is used. When the query returns
                    ' nothing, every slot keeps its seed value and the record is still written.
                    ' AndAlso stops Read from being called on an empty result.
                    If OdrData2.HasRows AndAlso OdrData2.Read() Then
                        If Not IsDBNull(OdrData2("t1_J0001")) Then
                            stSet_1(0) = CType(OdrData2("t1_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0011")) Then
                            stSet_1(1) = CType(OdrData2("t1_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0012")) Then
                            stSet_1(2) = CType(OdrData2("t1_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0013")) Then
                            stSet_1(3) = CType(OdrData2("t1_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0014")) Then
                            stSet_1(4) = CType(OdrData2("t1_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0015")) Then
                            stSet_1(5) = CType(OdrData2("t1_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0017")) Then
                            stSet_1(6) = CType(OdrData2("t1_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0018")) Then
                            stSet_1(7) = CType(OdrData2("t1_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t1_J0019")) Then
                            stSet_1(8) = CType(OdrData2("t1_J0019"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0001")) Then
                            stSet_1(9) = CType(OdrData2("t2_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0011")) Then
                            stSet_1(10) = CType(OdrData2("t2_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0012")) Then
                            stSet_1(11) = CType(OdrData2("t2_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0013")) Then
                            stSet_1(12) = CType(OdrData2("t2_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0014")) Then
                            stSet_1(13) = CType(OdrData2("t2_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0015")) Then
                            stSet_1(14) = CType(OdrData2("t2_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0017")) Then
                            stSet_1(15) = CType(OdrData2("t2_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0018")) Then
                            stSet_1(16) = CType(OdrData2("t2_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t2_J0019")) Then
                            stSet_1(17) = CType(OdrData2("t2_J0019"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0001")) Then
                            stSet_1(18) = CType(OdrData2("t3_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0011")) Then
                            stSet_1(19) = CType(OdrData2("t3_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0012")) Then
                            stSet_1(20) = CType(OdrData2("t3_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0013")) Then
                            stSet_1(21) = CType(OdrData2("t3_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0014")) Then
                            stSet_1(22) = CType(OdrData2("t3_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0015")) Then
                            stSet_1(23) = CType(OdrData2("t3_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0017")) Then
                            stSet_1(24) = CType(OdrData2("t3_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0018")) Then
                            stSet_1(25) = CType(OdrData2("t3_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t3_J0019")) Then
                            stSet_1(26) = CType(OdrData2("t3_J0019"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0001")) Then
                            stSet_1(27) = CType(OdrData2("t4_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0011")) Then
                            stSet_1(28) = CType(OdrData2("t4_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0012")) Then
                            stSet_1(29) = CType(OdrData2("t4_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0013")) Then
                            stSet_1(30) = CType(OdrData2("t4_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0014")) Then
                            stSet_1(31) = CType(OdrData2("t4_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0015")) Then
                            stSet_1(32) = CType(OdrData2("t4_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0017")) Then
                            stSet_1(33) = CType(OdrData2("t4_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0018")) Then
                            stSet_1(34) = CType(OdrData2("t4_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t4_J0019")) Then
                            stSet_1(35) = CType(OdrData2("t4_J0019"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0001")) Then
                            stSet_1(36) = CType(OdrData2("t5_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0011")) Then
                            stSet_1(37) = CType(OdrData2("t5_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0012")) Then
                            stSet_1(38) = CType(OdrData2("t5_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0013")) Then
                            stSet_1(39) = CType(OdrData2("t5_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0014")) Then
                            stSet_1(40) = CType(OdrData2("t5_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0015")) Then
                            stSet_1(41) = CType(OdrData2("t5_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0017")) Then
                            stSet_1(42) = CType(OdrData2("t5_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0018")) Then
                            stSet_1(43) = CType(OdrData2("t5_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t5_J0019")) Then
                            stSet_1(44) = CType(OdrData2("t5_J0019"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0001")) Then
                            stSet_1(45) = CType(OdrData2("t6_J0001"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0011")) Then
                            stSet_1(46) = CType(OdrData2("t6_J0011"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0012")) Then
                            stSet_1(47) = CType(OdrData2("t6_J0012"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0013")) Then
                            stSet_1(48) = CType(OdrData2("t6_J0013"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0014")) Then
                            stSet_1(49) = CType(OdrData2("t6_J0014"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0015")) Then
                            stSet_1(50) = CType(OdrData2("t6_J0015"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0017")) Then
                            stSet_1(51) = CType(OdrData2("t6_J0017"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0018")) Then
                            stSet_1(52) = CType(OdrData2("t6_J0018"), String)
                        End If
                        If Not IsDBNull(OdrData2("t6_J0019")) Then
                            stSet_1(53) = CType(OdrData2("t6_J0019"), String)
                        End If
                    End If

                    ' These locals regroup the array by column across the six stages; each group
                    ' of six steps by nine. For example, s3, s12, s21, s30, s39 and s48 are J0013
                    ' for t1 to t6. The output code below then uses them stage by stage.
                    Dim s0 As String = stSet_1(0)
                    Dim s9 As String = stSet_1(9)
                    Dim s18 As String = stSet_1(18)
                    Dim s27 As String = stSet_1(27)
                    Dim s36 As String = stSet_1(36)
                    Dim s45 As String = stSet_1(45)

                    Dim s1 As String = stSet_1(1)
                    Dim s10 As String = stSet_1(10)
                    Dim s19 As String = stSet_1(19)
                    Dim s28 As String = stSet_1(28)
                    Dim s37 As String = stSet_1(37)
                    Dim s46 As String = stSet_1(46)

                    Dim s2 As String = stSet_1(2)
                    Dim s11 As String = stSet_1(11)
                    Dim s20 As String = stSet_1(20)
                    Dim s29 As String = stSet_1(29)
                    Dim s38 As String = stSet_1(38)
                    Dim s47 As String = stSet_1(47)

                    Dim s3 As String = stSet_1(3)
                    Dim s12 As String = stSet_1(12)
                    Dim s21 As String = stSet_1(21)
                    Dim s30 As String = stSet_1(30)
                    Dim s39 As String = stSet_1(39)
                    Dim s48 As String = stSet_1(48)

                    Dim s4 As String = stSet_1(4)
                    Dim s13 As String = stSet_1(13)
                    Dim s22 As String = stSet_1(22)
                    Dim s31 As String = stSet_1(31)
                    Dim s40 As String = stSet_1(40)
                    Dim s49 As String = stSet_1(49)

                    Dim s5 As String = stSet_1(5)
                    Dim s14 As String = stSet_1(14)
                    Dim s23 As String = stSet_1(23)
                    Dim s32 As String = stSet_1(32)
                    Dim s41 As String = stSet_1(41)
                    Dim s50 As String = stSet_1(50)

                    Dim s6 As String = stSet_1(6)
                    Dim s15 As String = stSet_1(15)
                    Dim s24 As String = stSet_1(24)
                    Dim s33 As String = stSet_1(33)
                    Dim s42 As String = stSet_1(42)
                    Dim s51 As String = stSet_1(51)

                    Dim s7 As String = stSet_1(7)
                    Dim s16 As String = stSet_1(16)
                    Dim s25 As String = stSet_1(25)
                    Dim s34 As String = stSet_1(34)
                    Dim s43 As String = stSet_1(43)
                    Dim s52 As String = stSet_1(52)

                    Dim s8 As String = stSet_1(8)
                    Dim s17 As String = stSet_1(17)
                    Dim s26 As String = stSet_1(26)
                    Dim s35 As String = stSet_1(35)
                    Dim s44 As String = stSet_1(44)
                    Dim s53 As String = stSet_1(53)

                    ' OUTCNT is shared outside this method and is not reset here, so records from
                    ' repeated calls keep accumulating. The new record lives at column OUTCNT.
                    OUTCNT = OUTCNT + 1
                    ' Preserve can only grow the last dimension, which is why the record index is
                    ' the second subscript. The first dimension stays at 201 fields (0 to 200),
                    ' and each base row adds one column while earlier records are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)


                    ' Two-digit NENDO: 2021/04/01 gives "21". The reader value is turned into a
                    ' string and parsed again here.
                    JISYFDW(0, OUTCNT) = Date.Parse(OdrData1("tb1_NENDO")).ToString("yy")
                    ' Val turns the code into a number and the pattern pads it, so a TCD of 7
                    ' becomes "07". A value wider than the pattern prints in full.
                    JISYFDW(1, OUTCNT) = Val(OdrData1("tb1_TCD")).ToString("00")
                    ' Same padding to three digits, so an HCD of 45 becomes "045".
                    JISYFDW(2, OUTCNT) = Val(OdrData1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "05"
                    ' The run date as six digits, read from the clock as each row is written, so
                    ' rows written across midnight can carry different dates.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV of the matching 保険者マスタ row as returned by Refer2, printed without
                    ' padding. Val yields 0 for text with no leading number, which prints as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdrData1("tb1_HCD") & " and TCD=" & OdrData1("tb1_TCD"))).ToString("0")
                    ' A fixed blank field of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    ' Base-row J0001, right-padded with spaces until LenB reaches 10; a LenB of 7
                    ' gets three spaces. A value with LenB of 10 or more is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(OdrData1("tb1_J0001")) < 10, OdrData1("tb1_J0001") & New String(" ", 10 - LenB(OdrData1("tb1_J0001"))), OdrData1("tb1_J0001"))
                    ' Fields 77 to 84 carry the base row's eight amounts in the same signed
                    ' 13-character form described further down; for example, a J0011 of -56 gives
                    ' "-000000000056".
                    JISYFDW(77, OUTCNT) = If(OdrData1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0011")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdrData1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0012")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(OdrData1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0013")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(OdrData1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0014")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(OdrData1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0015")))).ToString("000000000000"))
                    ' J0017 is scaled by 100000 before formatting, so 1.5 becomes 150000 and is
                    ' written "0000000150000". Any fraction left after scaling is rounded to a
                    ' whole number by the pattern. The same scaling applies to the J0017 of every
                    ' stage below.
                    JISYFDW(82, OUTCNT) = If(OdrData1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(OdrData1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0018")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(OdrData1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(OdrData1("tb1_J0019")))).ToString("000000000000"))


                    ' Stage 1 (DIV 20) J0001 goes to field 48 with the same 10-wide padding.
                    ' Fields 48 to 53 hold stages 1 to 6, following the base row's field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(s0) < 10, s0 & New String(" ", 10 - LenB(s0)), s0)
                    ' A value of zero or more gets "0" and a negative one gets "-", followed by
                    ' twelve zero-padded digits of its magnitude, 13 characters in all. 1234
                    ' becomes "0000000001234" and -56 becomes "-000000000056". A magnitude over
                    ' twelve digits prints in full and widens the field. An amount left unset
                    ' above is "0" and is written as zero.
                    JISYFDW(85, OUTCNT) = If(s1 >= 0, "0" & Math.Abs(Decimal.Parse(s1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s1)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(s2 >= 0, "0" & Math.Abs(Decimal.Parse(s2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s2)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(s3 >= 0, "0" & Math.Abs(Decimal.Parse(s3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s3)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(s4 >= 0, "0" & Math.Abs(Decimal.Parse(s4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s4)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(s5 >= 0, "0" & Math.Abs(Decimal.Parse(s5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s5)).ToString("000000000000"))
                    ' s6 is the stage-1 J0017. The string is multiplied as a number, and the
                    ' product is converted back to text for Decimal.Parse, matching the base J0017
                    ' scaling.
                    JISYFDW(90, OUTCNT) = If(s6 >= 0, "0" & Math.Abs(Decimal.Parse(s6 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s6 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(s7 >= 0, "0" & Math.Abs(Decimal.Parse(s7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s7)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(s8 >= 0, "0" & Math.Abs(Decimal.Parse(s8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s8)).ToString("000000000000"))

                    ' Every stage block follows one layout: amount field = 77 + 8 × stage + column
                    ' position, with J0011 at position 0 and J0019 at position 7. Stage 2
                    ' therefore spans fields 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(s9) < 10, s9 & New String(" ", 10 - LenB(s9)), s9)
                    JISYFDW(93, OUTCNT) = If(s10 >= 0, "0" & Math.Abs(Decimal.Parse(s10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s10)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(s11 >= 0, "0" & Math.Abs(Decimal.Parse(s11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s11)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(s12 >= 0, "0" & Math.Abs(Decimal.Parse(s12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s12)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(s13 >= 0, "0" & Math.Abs(Decimal.Parse(s13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s13)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(s14 >= 0, "0" & Math.Abs(Decimal.Parse(s14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s14)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(s15 >= 0, "0" & Math.Abs(Decimal.Parse(s15 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s15 * 100000)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(s16 >= 0, "0" & Math.Abs(Decimal.Parse(s16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s16)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(s17 >= 0, "0" & Math.Abs(Decimal.Parse(s17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s17)).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(s18) < 10, s18 & New String(" ", 10 - LenB(s18)), s18)
                    JISYFDW(101, OUTCNT) = If(s19 >= 0, "0" & Math.Abs(Decimal.Parse(s19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s19)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(s20 >= 0, "0" & Math.Abs(Decimal.Parse(s20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s20)).ToString("000000000000"))
                    ' Worked example: t3 J0013 is held in s21 (9 × 2 + 3) and lands in field 77 +
                    ' 8 × 3 + 2 = 103.
                    JISYFDW(103, OUTCNT) = If(s21 >= 0, "0" & Math.Abs(Decimal.Parse(s21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s21)).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(s22 >= 0, "0" & Math.Abs(Decimal.Parse(s22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s22)).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = If(s23 >= 0, "0" & Math.Abs(Decimal.Parse(s23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s23)).ToString("000000000000"))
                    JISYFDW(106, OUTCNT) = If(s24 >= 0, "0" & Math.Abs(Decimal.Parse(s24 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s24 * 100000)).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(s25 >= 0, "0" & Math.Abs(Decimal.Parse(s25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s25)).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(s26 >= 0, "0" & Math.Abs(Decimal.Parse(s26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s26)).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(s27) < 10, s27 & New String(" ", 10 - LenB(s27)), s27)
                    JISYFDW(109, OUTCNT) = If(s28 >= 0, "0" & Math.Abs(Decimal.Parse(s28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s28)).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(s29 >= 0, "0" & Math.Abs(Decimal.Parse(s29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s29)).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(s30 >= 0, "0" & Math.Abs(Decimal.Parse(s30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s30)).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(s31 >= 0, "0" & Math.Abs(Decimal.Parse(s31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s31)).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(s32 >= 0, "0" & Math.Abs(Decimal.Parse(s32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s32)).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(s33 >= 0, "0" & Math.Abs(Decimal.Parse(s33 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s33 * 100000)).ToString("000000000000"))
                    JISYFDW(115, OUTCNT) = If(s34 >= 0, "0" & Math.Abs(Decimal.Parse(s34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s34)).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(s35 >= 0, "0" & Math.Abs(Decimal.Parse(s35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s35)).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(s36) < 10, s36 & New String(" ", 10 - LenB(s36)), s36)
                    JISYFDW(117, OUTCNT) = If(s37 >= 0, "0" & Math.Abs(Decimal.Parse(s37)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s37)).ToString("000000000000"))
                    JISYFDW(118, OUTCNT) = If(s38 >= 0, "0" & Math.Abs(Decimal.Parse(s38)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s38)).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(s39 >= 0, "0" & Math.Abs(Decimal.Parse(s39)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s39)).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(s40 >= 0, "0" & Math.Abs(Decimal.Parse(s40)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s40)).ToString("000000000000"))
                    JISYFDW(121, OUTCNT) = If(s41 >= 0, "0" & Math.Abs(Decimal.Parse(s41)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s41)).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(s42 >= 0, "0" & Math.Abs(Decimal.Parse(s42 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s42 * 100000)).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = If(s43 >= 0, "0" & Math.Abs(Decimal.Parse(s43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s43)).ToString("000000000000"))
                    JISYFDW(124, OUTCNT) = If(s44 >= 0, "0" & Math.Abs(Decimal.Parse(s44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s44)).ToString("000000000000"))

                    ' Stage 6 ends the record at field 132. Fields 7 to 46, 54 to 76 and 133 to
                    ' 200 are not set by this method.
                    JISYFDW(53, OUTCNT) = If(LenB(s45) < 10, s45 & New String(" ", 10 - LenB(s45)), s45)
                    JISYFDW(125, OUTCNT) = If(s46 >= 0, "0" & Math.Abs(Decimal.Parse(s46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s46)).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(s47 >= 0, "0" & Math.Abs(Decimal.Parse(s47)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s47)).ToString("000000000000"))
                    JISYFDW(127, OUTCNT) = If(s48 >= 0, "0" & Math.Abs(Decimal.Parse(s48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s48)).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(s49 >= 0, "0" & Math.Abs(Decimal.Parse(s49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s49)).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = If(s50 >= 0, "0" & Math.Abs(Decimal.Parse(s50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s50)).ToString("000000000000"))
                    JISYFDW(130, OUTCNT) = If(s51 >= 0, "0" & Math.Abs(Decimal.Parse(s51 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s51 * 100000)).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(s52 >= 0, "0" & Math.Abs(Decimal.Parse(s52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s52)).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(s53 >= 0, "0" & Math.Abs(Decimal.Parse(s53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(s53)).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' Any failure in the queries or the formatting is rethrown with the method name
            ' prefixed and the original kept as InnerException. Records already appended to
            ' JISYFDW before the failure remain, along with the raised OUTCNT.
            Throw New Exception("DJOY07043F05" & " " & ex.Message, ex)

        Finally
            ' Runs on success and failure alike, releasing the current inner reader first and then
            ' the base reader.
            If OdrData2 IsNot Nothing Then OdrData2.Dispose()
            If Not OdrData1 Is Nothing Then
                OdrData1.Dispose()
            End If
        End Try
        ' Reached only when the Try block finished without an exception.
        rtn = True
        Return rtn
    End Function

    ''' <summary>
    ''' Checks a code before it is spliced unquoted into SQL. It returns the trimmed text when that
    ''' text is non-empty and made only of ASCII digits 0 to 9. There is no length check, so
    ''' "1234567" passes.
    ''' </summary>
    Private Shared Function NumericCode6(ByVal value As String) As String
        ' Surrounding spaces are dropped, so " 13 " yields "13". A Nothing argument throws
        ' NullReferenceException at this line.
        Dim s As String = value.Trim()
        ' Full-width digits, signs, decimal points and inner spaces all fail the test; "1 3", "-1"
        ' and "1.0" are each rejected.
        If s.Length = 0 OrElse Not s.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
            ' The message carries the argument as passed, before trimming.
            Throw New ArgumentException("DJOY07043F05 invalid code: " & value)
        End If
        ' Leading zeros are kept, so "013" comes back as "013".
        Return s
    End Function

End Class
