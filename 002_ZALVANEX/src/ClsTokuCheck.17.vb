' Runs one SQL query that reads monthly rows from GETUC0, each left-joined by NENDO, TUKI, TCD and
' HCD to GETUC02, GETUC03 and GETUC04 (each joined twice under different aliases). For every
' returned row it adds one new column to the shared array GETUERRW and advances the shared counter
' OUTCNT, so both must be usable before the call and keep growing across calls. Each column holds
' twelve checks: four truncated averages tested against fixed limits, two sums of joined values
' that the main figure must exceed, and four pairwise comparisons. Each check writes a code, a
' display value, a reference value and a mark, "○" for pass or "△" otherwise. The selection comes
' from the globals gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ together with the argument.
Partial Public Class ClsTokuCheck
    ''' <summary>
    ''' g選択 = 0 keeps only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. g選択 = 1 keeps every HCD whose
    ''' 保険者マスタ row has SEL = 1. Any other value makes both OR branches false, so no row matches.
    ''' </summary>
    Public Function CHKGC31_3(ByVal g選択 As Integer) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        Dim w_SqlSTRING As String = ""

        w_SqlSTRING = "SELECT "
        w_SqlSTRING = w_SqlSTRING & " tb1.NENDO As tb1_NENDO"
        w_SqlSTRING = w_SqlSTRING & ", tb1.TUKI As tb1_TUKI"
        w_SqlSTRING = w_SqlSTRING & ", tb1.TCD As tb1_TCD"
        w_SqlSTRING = w_SqlSTRING & ", tb1.HCD As tb1_HCD"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C075 As tb1_G0C075"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C076 As tb1_G0C076"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C078 As tb1_G0C078"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C079 As tb1_G0C079"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C081 As tb1_G0C081"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C082 As tb1_G0C082"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C110 As tb1_G0C110"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C111 As tb1_G0C111"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C092 As tb1_G0C092"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C090 As tb1_G0C090"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C091 As tb1_G0C091"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C107 As tb1_G0C107"
        w_SqlSTRING = w_SqlSTRING & ", tb1.G0C087 As tb1_G0C087"
        w_SqlSTRING = w_SqlSTRING & ", tb2.G0C461 As tb2_G0C461"
        w_SqlSTRING = w_SqlSTRING & ", tb3.G0C485 As tb3_G0C485"
        w_SqlSTRING = w_SqlSTRING & ", tb4.G0C509 As tb4_G0C509"
        w_SqlSTRING = w_SqlSTRING & ", tb5.G0C459 As tb5_G0C459"
        w_SqlSTRING = w_SqlSTRING & ", tb5.G0C460 As tb5_G0C460"
        w_SqlSTRING = w_SqlSTRING & ", tb6.G0C483 As tb6_G0C483"
        w_SqlSTRING = w_SqlSTRING & ", tb6.G0C484 As tb6_G0C484"
        w_SqlSTRING = w_SqlSTRING & ", tb7.G0C507 As tb7_G0C507"
        w_SqlSTRING = w_SqlSTRING & ", tb7.G0C508 As tb7_G0C508"
        w_SqlSTRING = w_SqlSTRING & " FROM GETUC0 As tb1 "
        ' LEFT JOIN keeps GETUC0 rows that have no partner row, and their joined columns come back
        ' NULL. If a joined table has several rows for one key, the tb1 row repeats and each
        ' repeat produces its own output column.
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC02 As tb2"
        w_SqlSTRING = w_SqlSTRING & " ON(tb2.NENDO=tb1.NENDO AND tb2.TUKI=tb1.TUKI AND tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD)"
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC03 As tb3"
        w_SqlSTRING = w_SqlSTRING & " ON(tb3.NENDO=tb1.NENDO AND tb3.TUKI=tb1.TUKI AND tb3.TCD=tb1.TCD AND tb3.HCD=tb1.HCD)"
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC04 As tb4"
        w_SqlSTRING = w_SqlSTRING & " ON(tb4.NENDO=tb1.NENDO AND tb4.TUKI=tb1.TUKI AND tb4.TCD=tb1.TCD AND tb4.HCD=tb1.HCD)"
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC02 As tb5"
        w_SqlSTRING = w_SqlSTRING & " ON(tb5.NENDO=tb1.NENDO AND tb5.TUKI=tb1.TUKI AND tb5.TCD=tb1.TCD AND tb5.HCD=tb1.HCD)"
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC03 As tb6"
        w_SqlSTRING = w_SqlSTRING & " ON(tb6.NENDO=tb1.NENDO AND tb6.TUKI=tb1.TUKI AND tb6.TCD=tb1.TCD AND tb6.HCD=tb1.HCD)"
        w_SqlSTRING = w_SqlSTRING & " LEFT JOIN GETUC04 As tb7"
        w_SqlSTRING = w_SqlSTRING & " ON(tb7.NENDO=tb1.NENDO AND tb7.TUKI=tb1.TUKI AND tb7.TCD=tb1.TCD AND tb7.HCD=tb1.HCD)"
        ' TUKI is compared as a quoted string, while TCD and HCD are compared unquoted. g選択 is
        ' written into the text as a literal, so the choice is made by SQL. For example, 1 yields
        ' "(1=0 AND ...) OR (1=1 AND ...)".
        w_SqlSTRING = w_SqlSTRING & " where tb1.TUKI='" & CStr(gﾈﾝｹﾞﾂ) & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & CStr(g選択) & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & CStr(g選択) & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        ' The Catch always rethrows, so any normal return reaches the final assignment and returns
        ' True.
        CHKGC31_3 = False

        Try
            RS = dbj.ExecuteSql2(w_SqlSTRING)
            If RS.HasRows Then
                While RS.Read
                    Dim w_DATE As Date
                    w_DATE = RS("tb1_NENDO")

                    ' The array has thirteen slots, 0 to 12. Starting each at "0" makes Val return
                    ' 0 for a joined value that is absent.
                    Dim w_OTHER(12) As String
                    For ix = 0 To 12
                        w_OTHER(ix) = "0"
                    Next
                    'BLANKの時は"0"を入れて結果を返す
                    If RS.HasRows Then
                        ' Slots 0 to 2 feed the EGC3029 sum. Slots 3, 6 and 9 feed EGC3050, and
                        ' slots 4, 7 and 10 feed EGC3051.
                        If Not IsDBNull(RS("tb2_G0C461")) Then w_OTHER(0) = RS("tb2_G0C461")
                        If Not IsDBNull(RS("tb3_G0C485")) Then w_OTHER(1) = RS("tb3_G0C485")
                        If Not IsDBNull(RS("tb4_G0C509")) Then w_OTHER(2) = RS("tb4_G0C509")
                        If Not IsDBNull(RS("tb5_G0C459")) Then w_OTHER(3) = RS("tb5_G0C459")
                        If Not IsDBNull(RS("tb5_G0C460")) Then w_OTHER(4) = RS("tb5_G0C460")
                        If Not IsDBNull(RS("tb5_G0C460")) Then w_OTHER(5) = RS("tb5_G0C460")
                        If Not IsDBNull(RS("tb6_G0C483")) Then w_OTHER(6) = RS("tb6_G0C483")
                        If Not IsDBNull(RS("tb6_G0C484")) Then w_OTHER(7) = RS("tb6_G0C484")
                        If Not IsDBNull(RS("tb6_G0C484")) Then w_OTHER(8) = RS("tb6_G0C484")
                        If Not IsDBNull(RS("tb7_G0C507")) Then w_OTHER(9) = RS("tb7_G0C507")
                        If Not IsDBNull(RS("tb7_G0C508")) Then w_OTHER(10) = RS("tb7_G0C508")
                        If Not IsDBNull(RS("tb7_G0C508")) Then w_OTHER(11) = RS("tb7_G0C508")
                    End If

                    ' Divides G0C076 by G0C075 and truncates toward zero, with a zero divisor
                    ' giving 0. For example, 95 / 3 prints as 31.666…, parses back to a Decimal
                    ' and truncates to 31.
                    Dim ZG631_ave As Decimal = If(Val(RS("tb1_G0C075")) = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(RS("tb1_G0C076")) / Val(RS("tb1_G0C075"))))))
                    Dim ZG633_ave As Decimal = If(Val(RS("tb1_G0C078")) = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(RS("tb1_G0C079")) / Val(RS("tb1_G0C078"))))))
                    Dim ZG635_ave As Decimal = If(Val(RS("tb1_G0C081")) = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(RS("tb1_G0C082")) / Val(RS("tb1_G0C081"))))))
                    Dim ZG721_ave As Decimal = If(Val(RS("tb1_G0C110")) = 0, 0, Math.Truncate(Decimal.Parse(CStr(Val(RS("tb1_G0C111")) / Val(RS("tb1_G0C110"))))))
                    Dim ZG530_number1 As Decimal = Val(w_OTHER(0))
                    Dim ZG536_number1 As Decimal = Val(w_OTHER(1))
                    Dim ZG540_number1 As Decimal = Val(w_OTHER(2))

                    ' ReDim Preserve can only resize the last dimension, so each result row is a
                    ' new column at the second index and the first bound must stay 400.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    ' NENDO must be parseable as a date, or the exception is wrapped below. A NULL
                    ' TUKI is stored as an empty string.
                    GETUERRW(0, OUTCNT) = Date.Parse((RS("tb1_NENDO"))).ToString("yyyy/MM/dd")
                    If Not IsDBNull(RS("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = Date.Parse(RS("tb1_TUKI")).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = RS("tb1_TCD")
                    GETUERRW(3, OUTCNT) = RS("tb1_HCD")
                    ' These two cells mark every column written here with the same number and form
                    ' title.
                    GETUERRW(4, OUTCNT) = 33
                    GETUERRW(5, OUTCNT) = "事業月報Ｃ表（３）"
                    GETUERRW(6, OUTCNT) = "EGC3001"
                    ' Each check uses four rows spaced 84 apart: the code at row r, the shown
                    ' value at r+84, the reference at r+168 and the mark at r+252. EGC3001
                    ' therefore uses rows 6, 90, 174 and 258.
                    GETUERRW(90, OUTCNT) = ZG631_ave.ToString("#,0")
                    GETUERRW(174, OUTCNT) = "31"
                    ' Passes at or below the limit. An average of 31 gives "○" and 32 gives "△".
                    GETUERRW(258, OUTCNT) = If(ZG631_ave <= 31, "○", "△")

                    GETUERRW(7, OUTCNT) = "EGC3002"
                    GETUERRW(91, OUTCNT) = ZG633_ave.ToString("#,0")
                    GETUERRW(175, OUTCNT) = "10"
                    GETUERRW(259, OUTCNT) = If(ZG633_ave <= 10, "○", "△")

                    GETUERRW(8, OUTCNT) = "EGC3003"
                    GETUERRW(92, OUTCNT) = ZG635_ave.ToString("#,0")
                    GETUERRW(176, OUTCNT) = "10"
                    GETUERRW(260, OUTCNT) = If(ZG635_ave <= 10, "○", "△")

                    GETUERRW(9, OUTCNT) = "EGC3005"
                    GETUERRW(93, OUTCNT) = ZG721_ave.ToString("#,0")
                    GETUERRW(177, OUTCNT) = "31"
                    GETUERRW(261, OUTCNT) = If(ZG721_ave <= 31, "○", "△")

                    GETUERRW(10, OUTCNT) = "EGC3029"
                    GETUERRW(94, OUTCNT) = Val(RS("tb1_G0C092")).ToString("#,0")
                    ' The reference is the sum of the three joined values, each already defaulted
                    ' to 0 when absent.
                    GETUERRW(178, OUTCNT) = (ZG530_number1 + ZG536_number1 + ZG540_number1).ToString("#,0")
                    ' The raw reader value is compared through late binding. Only a strictly
                    ' greater value passes, so G0C092 = 10 against 4 + 3 + 3 gives "△".
                    GETUERRW(262, OUTCNT) = If(RS("tb1_G0C092") > ZG530_number1 + ZG536_number1 + ZG540_number1, "○", "△")

                    GETUERRW(11, OUTCNT) = "EGC3030"
                    GETUERRW(95, OUTCNT) = Val(RS("tb1_G0C075")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = Val(RS("tb1_G0C076")).ToString("#,0")
                    ' This compares the raw column values rather than their Val conversions. A
                    ' count not greater than its total passes.
                    GETUERRW(263, OUTCNT) = If(RS("tb1_G0C075") <= RS("tb1_G0C076"), "○", "△")

                    GETUERRW(12, OUTCNT) = "EGC3031"
                    GETUERRW(96, OUTCNT) = Val(RS("tb1_G0C078")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = Val(RS("tb1_G0C079")).ToString("#,0")
                    GETUERRW(264, OUTCNT) = If(RS("tb1_G0C078") <= RS("tb1_G0C079"), "○", "△")

                    GETUERRW(13, OUTCNT) = "EGC3032"
                    GETUERRW(97, OUTCNT) = Val(RS("tb1_G0C081")).ToString("#,0")
                    GETUERRW(181, OUTCNT) = Val(RS("tb1_G0C082")).ToString("#,0")
                    GETUERRW(265, OUTCNT) = If(RS("tb1_G0C081") <= RS("tb1_G0C082"), "○", "△")

                    GETUERRW(14, OUTCNT) = "EGC3050"
                    GETUERRW(98, OUTCNT) = Val(RS("tb1_G0C090")).ToString("#,0")
                    ' Sums slots 3, 6 and 9 and compares G0C090 against the sum with the same
                    ' strict greater-than rule as EGC3029.
                    GETUERRW(182, OUTCNT) = (Val(w_OTHER(3)) + Val(w_OTHER(6)) + Val(w_OTHER(9))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = If(RS("tb1_G0C090") > Val(w_OTHER(3)) + Val(w_OTHER(6)) + Val(w_OTHER(9)), "○", "△")

                    GETUERRW(15, OUTCNT) = "EGC3051"
                    GETUERRW(99, OUTCNT) = Val(RS("tb1_G0C091")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = (Val(w_OTHER(4)) + Val(w_OTHER(7)) + Val(w_OTHER(10))).ToString("#,0")
                    GETUERRW(267, OUTCNT) = If(RS("tb1_G0C091") > Val(w_OTHER(4)) + Val(w_OTHER(7)) + Val(w_OTHER(10)), "○", "△")

                    GETUERRW(16, OUTCNT) = "EGC3052"
                    GETUERRW(100, OUTCNT) = Val(RS("tb1_G0C075")).ToString("#,0")
                    GETUERRW(184, OUTCNT) = Val(RS("tb1_G0C107")).ToString("#,0")
                    ' The direction reverses here: G0C075 must be at least G0C107 to pass, and
                    ' equal values give "○".
                    GETUERRW(268, OUTCNT) = If(RS("tb1_G0C075") >= RS("tb1_G0C107"), "○", "△")

                    GETUERRW(17, OUTCNT) = "EGC3053"
                    GETUERRW(101, OUTCNT) = Val(RS("tb1_G0C078")).ToString("#,0")
                    GETUERRW(185, OUTCNT) = Val(RS("tb1_G0C087")).ToString("#,0")
                    GETUERRW(269, OUTCNT) = If(RS("tb1_G0C078") >= RS("tb1_G0C087"), "○", "△")

                End While
            End If
            ' Clearing RS after disposal keeps the Finally block from disposing it a second time.
            ' Finally disposes the reader only when an exception left it open.
            RS.Dispose()
            RS = Nothing
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("CHKGC31_3 " & ex.Message, ex)
        Finally
            If Not RS Is Nothing Then
                RS.Dispose()
            End If
        End Try

        CHKGC31_3 = True
    End Function


End Class
