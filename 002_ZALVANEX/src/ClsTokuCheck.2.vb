' Checks each row of GETUA0 for the month in gﾈﾝｹﾞﾂ and writes the results into the shared
' GETUERRW grid, one column per row read, with the shared OUTCNT counter giving the column. The
' query joins each row to the same TCD/HCD row one month earlier, so the checks can compare
' against prior-month figures. Each check fills four grid rows spaced 84 apart: a code in row 6+k,
' the current value in 90+k, the expected value or range in 174+k, and a mark in 258+k. CHKGA11_3
' only delegates to CHKGA11_4, so both run the same checks.
Imports System.Data.Odbc

Partial Public Class ClsTokuCheck

    ' チェック結果データ 件数
    ' チェック結果データ（ゲット君）

    Public Function CHKGA11_4(ByVal g選択 As Integer) As Boolean
        Dim result As Boolean
        Dim s As OdbcDataReader = Nothing
        Dim t As String = ""

        t = "SELECT "
        t &= " tb1.NENDO As tb1_NENDO"
        t &= ", tb1.TUKI As tb1_TUKI"
        t &= ", tb1.TCD As tb1_TCD"
        t &= ", tb1.HCD As tb1_HCD"
        t &= ", tb1.G0A008 As tb1_G0A008"
        t &= ", tb1.G0A016 As tb1_G0A016"
        t &= ", tb1.G0A113 As tb1_G0A113"
        t &= ", tb1.G0A121 As tb1_G0A121"
        t &= ", tb1.G0A122 As tb1_G0A122"
        t &= ", tb1.G0A058 As tb1_G0A058"
        t &= ", tb1.G0A042 As tb1_G0A042"
        t &= ", tb1.G0A048 As tb1_G0A048"
        t &= ", tb1.G0A151 As tb1_G0A151"
        t &= ", tb1.G0A170 As tb1_G0A170"
        t &= ", tb2.G0A016 As tb2_G0A016"
        t &= ", tb2.G0A020 As tb2_G0A020"
        t &= ", tb2.G0A036 As tb2_G0A036"
        t &= ", tb2.G0A123 As tb2_G0A123"
        t &= ", tb2.G0A126 As tb2_G0A126"
        t &= ", tb2.G0A152 As tb2_G0A152"
        t &= ", tb2.G0A127 As tb2_G0A127"
        t &= ", tb2.G0A128 As tb2_G0A128"
        t &= ", tb2.G0A113 As tb2_G0A113"
        t &= ", tb2.G0A008 As tb2_G0A008"
        t &= " FROM GETUA0 As tb1 "
        t &= " LEFT JOIN GETUA0 As tb2"
        ' The self-join is a LEFT JOIN, so a row with no prior-month match is still returned, and
        ' its tb2 columns come back as DBNull.
        t &= " ON(tb2.TCD=tb1.TCD AND tb2.HCD=tb1.HCD AND tb2.TUKI=(tb1.TUKI + interval '-1 month'))"
        ' g選択 is pasted in as a literal so the database picks the branch: 0 keeps only the row for
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every HCD whose 保険者マスタ row has SEL=1.
        t = t & " where tb1.TUKI='" & CStr(gﾈﾝｹﾞﾂ) & "' AND tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " AND ((" & CStr(g選択) & "=0 AND tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & ") OR (" & CStr(g選択) & "=1 AND (select SEL from 保険者マスタ where TCD=tb1.TCD AND HCD=tb1.HCD)=1)) "

        result = False
        Try
            s = dbj.ExecuteSql2(t)
            If s.HasRows Then
                While s.Read()
                    Dim nendo As Date = CDate(s("tb1_NENDO"))
                    Dim zen(11) As String
                    Dim ritu1 As Decimal
                    Dim ritu2 As Decimal
                    Dim ritu3 As Decimal

                    ' Every prior-month slot starts as "0", so missing prior data reads as zero in
                    ' the ratio and sum checks below.
                    For i As Integer = 0 To 11
                        zen(i) = "0"
                    Next

                    If s.HasRows Then
                        If Not IsDBNull(s("tb2_G0A016")) Then
                            zen(0) = CStr(s("tb2_G0A016"))
                        End If
                        If Not IsDBNull(s("tb2_G0A113")) Then
                            zen(8) = CStr(s("tb2_G0A113"))
                        End If
                        If Not IsDBNull(s("tb2_G0A008")) Then
                            zen(10) = CStr(s("tb2_G0A008"))
                        End If
                    End If

                    ' Each ratio is current divided by prior, times 100, truncated toward zero.
                    ' For example, 1,050 against a prior 1,000 gives 105. A prior value of zero
                    ' skips the division and gives 0, which then fails the 90–110 test.
                    ritu1 = If(Val(zen(0)) = 0, 0D, Math.Truncate(Decimal.Parse(CStr(Val(s("tb1_G0A016")) / Val(zen(0)))) * 100D))
                    ritu2 = If(Val(zen(8)) = 0, 0D, Math.Truncate(Decimal.Parse(CStr(Val(s("tb1_G0A113")) / Val(zen(8)))) * 100D))
                    ritu3 = If(Val(zen(10)) = 0, 0D, Math.Truncate(Decimal.Parse(CStr(Val(s("tb1_G0A008")) / Val(zen(10)))) * 100D))

                    ' ReDim Preserve can only grow the last dimension, which is why the row
                    ' counter is the second index. Callers must keep OUTCNT in step with the
                    ' columns already in GETUERRW.
                    OUTCNT += 1
                    ReDim Preserve GETUERRW(400, OUTCNT)

                    GETUERRW(0, OUTCNT) = DateTime.Parse(CStr(s("tb1_NENDO"))).ToString("yyyy/MM/dd")
                    If Not IsDBNull(s("tb1_TUKI")) Then
                        GETUERRW(1, OUTCNT) = DateTime.Parse(CStr(s("tb1_TUKI"))).ToString("yyyy/MM/dd")
                    Else
                        GETUERRW(1, OUTCNT) = ""
                    End If
                    GETUERRW(2, OUTCNT) = CStr(s("tb1_TCD"))
                    GETUERRW(3, OUTCNT) = CStr(s("tb1_HCD"))
                    ' Rows 0–5 hold the record key and the fixed labels; the check blocks start at
                    ' row 6.
                    GETUERRW(4, OUTCNT) = CStr(11)
                    GETUERRW(5, OUTCNT) = "事業月報Ａ表"

                    GETUERRW(6, OUTCNT) = "EGA1019"
                    GETUERRW(90, OUTCNT) = Val(s("tb1_G0A008")).ToString("#,0")
                    GETUERRW(174, OUTCNT) = Val(s("tb1_G0A016")).ToString("#,0")
                    ' A failed check is marked △ when gopt1 is "0" or empty, and ▲ otherwise. A
                    ' passing check is marked ○.
                    GETUERRW(258, OUTCNT) = CStr(If(s("tb1_G0A008") < s("tb1_G0A016"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    ' Unused check slots are set to empty strings, so each block in this column
                    ' still has all four rows written.
                    GETUERRW(7, OUTCNT) = ""
                    GETUERRW(91, OUTCNT) = ""
                    GETUERRW(175, OUTCNT) = ""
                    GETUERRW(259, OUTCNT) = ""

                    GETUERRW(8, OUTCNT) = ""
                    GETUERRW(92, OUTCNT) = ""
                    GETUERRW(176, OUTCNT) = ""
                    GETUERRW(260, OUTCNT) = ""

                    ' The EGA1023 code is shown only for HCD 1–299, but its values and mark are
                    ' filled in for every HCD.
                    GETUERRW(9, OUTCNT) = If(s("tb1_HCD") >= 1 And s("tb1_HCD") <= 299, "EGA1023", "")
                    GETUERRW(93, OUTCNT) = Val(s("tb1_G0A121")).ToString("#,0")
                    GETUERRW(177, OUTCNT) = Val(s("tb1_G0A122")).ToString("#,0")
                    GETUERRW(261, OUTCNT) = CStr(If(s("tb1_G0A121") > s("tb1_G0A122"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(10, OUTCNT) = "EGA1026"
                    GETUERRW(94, OUTCNT) = Val(s("tb1_G0A058")).ToString("#,0")
                    ' Checks that require a value greater than zero show the fixed "0" as their
                    ' comparison value.
                    GETUERRW(178, OUTCNT) = "0"
                    GETUERRW(262, OUTCNT) = CStr(If(s("tb1_G0A058") > 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(11, OUTCNT) = "EGA1027"
                    GETUERRW(95, OUTCNT) = Val(s("tb1_G0A042")).ToString("#,0")
                    GETUERRW(179, OUTCNT) = "0"
                    GETUERRW(263, OUTCNT) = CStr(If(s("tb1_G0A042") > 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(12, OUTCNT) = "EGA1028"
                    GETUERRW(96, OUTCNT) = Val(s("tb1_G0A048")).ToString("#,0")
                    GETUERRW(180, OUTCNT) = "0"
                    GETUERRW(264, OUTCNT) = CStr(If(s("tb1_G0A048") > 0, "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(13, OUTCNT) = ""
                    GETUERRW(97, OUTCNT) = ""
                    GETUERRW(181, OUTCNT) = ""
                    GETUERRW(265, OUTCNT) = ""

                    GETUERRW(14, OUTCNT) = "EGA1031"
                    GETUERRW(98, OUTCNT) = Val(s("tb1_G0A016")).ToString("#,0")
                    ' The expected value is the prior G0A016 plus G0A042 minus G0A048. For
                    ' example, a prior 100, plus 5, minus 3 gives 102, which must equal the
                    ' current G0A016.
                    GETUERRW(182, OUTCNT) = (Val(zen(0)) + (Val(s("tb1_G0A042")) - Val(s("tb1_G0A048")))).ToString("#,0")
                    GETUERRW(266, OUTCNT) = CStr(If(s("tb1_G0A016") = Val(zen(0)) + (s("tb1_G0A042") - s("tb1_G0A048")), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(15, OUTCNT) = "EGA1032"
                    GETUERRW(99, OUTCNT) = Val(s("tb1_G0A151")).ToString("#,0")
                    GETUERRW(183, OUTCNT) = (Val(s("tb1_G0A121")) + Val(s("tb1_G0A122"))).ToString("#,0")
                    ' Passes when G0A151 is at least the sum of G0A121 and G0A122.
                    GETUERRW(267, OUTCNT) = CStr(If(s("tb1_G0A151") >= s("tb1_G0A121") + s("tb1_G0A122"), "○", IIf(gopt1 = "0" Or gopt1 = "", "△", "▲")))

                    GETUERRW(16, OUTCNT) = "EGA1033"
                    GETUERRW(100, OUTCNT) = ritu1.ToString("#,0")
                    GETUERRW(184, OUTCNT) = "90～110"
                    ' The ratio checks mark any failure △, whatever gopt1 holds.
                    GETUERRW(268, OUTCNT) = If(ritu1 >= 90 And ritu1 <= 110, "○", "△")

                    GETUERRW(17, OUTCNT) = ""
                    GETUERRW(101, OUTCNT) = ""
                    GETUERRW(185, OUTCNT) = ""
                    GETUERRW(269, OUTCNT) = ""

                    GETUERRW(18, OUTCNT) = ""
                    GETUERRW(102, OUTCNT) = ""
                    GETUERRW(186, OUTCNT) = ""
                    GETUERRW(270, OUTCNT) = ""

                    GETUERRW(19, OUTCNT) = ""
                    GETUERRW(103, OUTCNT) = ""
                    GETUERRW(187, OUTCNT) = ""
                    GETUERRW(271, OUTCNT) = ""

                    GETUERRW(20, OUTCNT) = ""
                    GETUERRW(104, OUTCNT) = ""
                    GETUERRW(188, OUTCNT) = ""
                    GETUERRW(272, OUTCNT) = ""

                    GETUERRW(21, OUTCNT) = ""
                    GETUERRW(105, OUTCNT) = ""
                    GETUERRW(189, OUTCNT) = ""
                    GETUERRW(273, OUTCNT) = ""

                    GETUERRW(22, OUTCNT) = ""
                    GETUERRW(106, OUTCNT) = ""
                    GETUERRW(190, OUTCNT) = ""
                    GETUERRW(274, OUTCNT) = ""

                    GETUERRW(23, OUTCNT) = ""
                    GETUERRW(107, OUTCNT) = ""
                    GETUERRW(191, OUTCNT) = ""
                    GETUERRW(275, OUTCNT) = ""

                    GETUERRW(24, OUTCNT) = "EGA1041"
                    GETUERRW(108, OUTCNT) = ritu2.ToString("#,0")
                    GETUERRW(192, OUTCNT) = "90～110"
                    GETUERRW(276, OUTCNT) = If(ritu2 >= 90 And ritu2 <= 110, "○", "△")

                    GETUERRW(25, OUTCNT) = ""
                    GETUERRW(109, OUTCNT) = ""
                    GETUERRW(193, OUTCNT) = ""
                    GETUERRW(277, OUTCNT) = ""

                    GETUERRW(26, OUTCNT) = "EGA1043"
                    GETUERRW(110, OUTCNT) = ritu3.ToString("#,0")
                    GETUERRW(194, OUTCNT) = "90～110"
                    GETUERRW(278, OUTCNT) = If(ritu3 >= 90 And ritu3 <= 110, "○", "△")
                End While
            End If
            ' The reader is set to Nothing after disposal, so the Finally block does not dispose
            ' it a second time.
            s.Dispose()
            s = Nothing
        Catch ex As Exception
            ' The method name is prefixed to the message so the caller can tell which check
            ' failed, and the original exception is kept as the inner exception.
            Throw New Exception("CHKGA11_4 " & ex.Message, ex)
        Finally
            If s IsNot Nothing Then
                s.Dispose()
            End If
        End Try

        ' True is returned whenever no exception occurs, including when the query finds no rows
        ' and nothing is added to GETUERRW.
        result = True
        Return result
    End Function

    ''' <summary>
    ''' ２０２６年３月以前のＡ表の特殊チェック。使う項目（G0A008, 016, 020, 036, 042, 048, 058, 113,
    ''' 121～128, 151, 152, 170）は２０２６年４月以降の様式にもあるので、CHKGA11_4 と同じチェックを行う。
    ''' </summary>
    Public Function CHKGA11_3(ByVal g選択 As Integer) As Boolean
        ' Any change to the CHKGA11_4 checks also applies here.
        Return CHKGA11_4(g選択)
    End Function

End Class
