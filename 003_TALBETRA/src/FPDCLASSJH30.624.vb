' Builds one fixed-width export record per matching insurer and year in the shared JISYFDW array,
' with data kind "06". An outer query picks DIV 26 rows of JISY08F111 for a range of years and one
' prefecture, and optionally one insurer. For each row found, two follow-up queries read the DIV
' 27 row of the same table and the JISY08F112 row for the same year, prefecture and insurer.
' Values from all three are formatted into fixed slots of a new JISYFDW column, counted by the
' shared OUTCNT. Two helpers escape or check the caller's values before they go into the SQL text.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every outer row has been written. Any failure inside the Try is rethrown
    ''' with the method name at the start of its message, so a call ends either with True or with an
    ''' exception, never with False. A bad prefecture or insurer code throws from SqlNumericCode
    ''' while the SQL is built, before the Try, so that exception is not wrapped.
    ''' </summary>
    Function DJOY07032F06(ByVal g開始年度 As String, ByVal g終了年度 As String,
                          ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQLSTR As String
        Dim MEISAISTR_MEN As String
        Dim dw0 As OdbcDataReader = Nothing
        Dim dw1 As OdbcDataReader = Nothing
        SQLSTR = ""
        MEISAISTR_MEN = ""

        ' NENDO, TCD and HCD appear twice under the same aliases; both copies hold the same value,
        ' and reads by name take one of them.
        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0001 As tb1_J0001"
        SQLSTR = SQLSTR & ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ", tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ", tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ", tb1.J0014 As tb1_J0014"
        SQLSTR = SQLSTR & ", tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ", tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ", tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ", tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR & ", tb1.NENDO  As tb1_NENDO "
        SQLSTR = SQLSTR & ", tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR & ", tb1.HCD  As tb1_HCD "
        SQLSTR = SQLSTR & " from JISY08F111 As tb1 "
        ' An empty insurer code selects every insurer of the prefecture, and otherwise HCD is
        ' filtered too. Both branches share the rest of the filter: DIV 26, the insurer exists in
        ' 保険者マスタ for this prefecture, its 報告マスタ J_FPD is 1, and HCD is none of the fourteen text
        ' codes 901 to 914. When no 報告マスタ row exists, the subquery yields NULL and the row drops
        ' out. The year bounds are quoted text, and between includes both ends.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & SqlTextLiteral2(g開始年度) & "' and '" & SqlTextLiteral2(g終了年度) & "' " &
                              "  and   tb1.TCD=" & SqlNumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                              " and   tb1.DIV=26 " &
                              "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                              "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                              " and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and " &
                              "tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                              "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                              "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            SQLSTR = SQLSTR & " where  tb1.NENDO between '" & SqlTextLiteral2(g開始年度) & "' and '" & SqlTextLiteral2(g終了年度) & "' " &
                              "  and   tb1.TCD=" & SqlNumericCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  " &
                              " and   tb1.HCD=" & SqlNumericCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  " &
                              " and   tb1.DIV=26 " &
                              "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " &
                              "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                              " and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and " &
                              "tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                              "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and " &
                              "tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        DJOY07032F06 = False
        Try
            ' The outer reader stays open while each row runs its two follow-up queries on the
            ' same dbj object.
            dw0 = dbj.ExecuteSql2(SQLSTR)
            If dw0.HasRows = True Then
                Do While dw0.Read
                    ' The year becomes a Date and is written back as yyyy/MM/dd, so the follow-up
                    ' queries match the stored day value rather than the caller's text.
                    Dim NENDOX As Date = dw0("tb1_NENDO")

                    '④年間の償還払い決定分
                    MEISAISTR_MEN = ""
                    MEISAISTR_MEN = MEISAISTR_MEN & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    MEISAISTR_MEN = MEISAISTR_MEN & " FROM JISY08F111 As t1"
                    ' TCD and HCD are taken from the outer row and added unquoted, so they are
                    ' compared as numbers here.
                    MEISAISTR_MEN = MEISAISTR_MEN & " WHERE  t1.NENDO='" & NENDOX.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dw0("tb1_TCD") & " AND t1.HCD=" & dw0("tb1_HCD")
                    ' 1+26 evaluates to 27, which selects the DIV 27 row for the same year,
                    ' prefecture and insurer. Only its first row is read.
                    MEISAISTR_MEN = MEISAISTR_MEN & " AND t1.DIV=1+26"
                    ' The previous inner reader is disposed before each new query, so at most one
                    ' inner reader is open next to the outer one.
                    If dw1 IsNot Nothing Then dw1.Dispose()
                    dw1 = dbj.ExecuteSql2(MEISAISTR_MEN)
                    ' Index 9 is never filled. When its column is DBNull or the query returns no
                    ' row, an amount entry keeps "0" and is written as zero; the J0001 entry stays
                    ' Nothing.
                    Dim s3(9) As String
                    For k As Integer = 1 To 8
                        s3(k) = "0"
                    Next
                    ' intIDIX walks the slots in column order: 0 holds J0001 and 1 to 8 hold J0011
                    ' to J0019. J0016 is not selected.
                    Dim intIDIX As Integer = 0
                    If dw1.HasRows = True AndAlso dw1.Read() Then
                        If IsDBNull(dw1("t1_J0001")) = False Then
                            s3(intIDIX) = dw1("t1_J0001")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0011")) = False Then
                            s3(intIDIX) = dw1("t1_J0011")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0012")) = False Then
                            s3(intIDIX) = dw1("t1_J0012")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0013")) = False Then
                            s3(intIDIX) = dw1("t1_J0013")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0014")) = False Then
                            s3(intIDIX) = dw1("t1_J0014")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0015")) = False Then
                            s3(intIDIX) = dw1("t1_J0015")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0017")) = False Then
                            s3(intIDIX) = dw1("t1_J0017")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0018")) = False Then
                            s3(intIDIX) = dw1("t1_J0018")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J0019")) = False Then
                            s3(intIDIX) = dw1("t1_J0019")
                        End If
                    End If
                    MEISAISTR_MEN = ""
                    ' JISY08F112 has no DIV filter, and only its first row is read. Its seven
                    ' columns fill slots 0 to 6 in order, and J3506 and J3507 are not selected.
                    MEISAISTR_MEN = MEISAISTR_MEN & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    MEISAISTR_MEN = MEISAISTR_MEN & " FROM JISY08F112 As t1"
                    MEISAISTR_MEN = MEISAISTR_MEN & " WHERE  t1.NENDO='" & NENDOX.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dw0("tb1_TCD") & " AND t1.HCD=" & dw0("tb1_HCD")
                    If dw1 IsNot Nothing Then dw1.Dispose()
                    dw1 = dbj.ExecuteSql2(MEISAISTR_MEN)
                    ' Index 7 is never filled. Entries keep "0" under the same conditions as s3.
                    Dim s7(7) As String
                    For k As Integer = 0 To 6
                        s7(k) = "0"
                    Next
                    intIDIX = 0
                    If dw1.HasRows = True AndAlso dw1.Read() Then
                        If IsDBNull(dw1("t1_J3501")) = False Then
                            s7(intIDIX) = dw1("t1_J3501")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3502")) = False Then
                            s7(intIDIX) = dw1("t1_J3502")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3503")) = False Then
                            s7(intIDIX) = dw1("t1_J3503")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3504")) = False Then
                            s7(intIDIX) = dw1("t1_J3504")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3505")) = False Then
                            s7(intIDIX) = dw1("t1_J3505")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3508")) = False Then
                            s7(intIDIX) = dw1("t1_J3508")
                        End If
                        intIDIX += 1
                        If IsDBNull(dw1("t1_J3509")) = False Then
                            s7(intIDIX) = dw1("t1_J3509")
                        End If
                    End If

                    ' Plain copies, so each output line below names its source slot.
                    Dim a1 As String = s3(0)
                    Dim a2 As String = s3(1)
                    Dim a3 As String = s3(2)
                    Dim a4 As String = s3(3)
                    Dim a5 As String = s3(4)
                    Dim a6 As String = s3(5)
                    Dim a7 As String = s3(6)
                    Dim a8 As String = s3(7)
                    Dim a9 As String = s3(8)

                    Dim b1 As String = s7(0)
                    Dim b2 As String = s7(1)
                    Dim b3 As String = s7(2)
                    Dim b4 As String = s7(3)
                    Dim b5 As String = s7(4)
                    Dim b6 As String = s7(5)
                    Dim b7 As String = s7(6)

                    ' OUTCNT is advanced before writing, so this record goes into the column after
                    ' the last one. ReDim Preserve can grow only the last dimension, so the first
                    ' bound has to stay 200 wherever JISYFDW is resized.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the last two digits of the year.
                    JISYFDW(0, OUTCNT) = Date.Parse(dw0("tb1_NENDO")).ToString("yy")                                      '2.年度
                    ' Val reads the leading number and the format pads with zeros, so TCD 1 gives
                    ' "01" and HCD 23 gives "023". Longer values are not cut.
                    JISYFDW(1, OUTCNT) = Val(dw0("tb1_TCD")).ToString("00")                                               '3.都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dw0("tb1_HCD")).ToString("000")                                              '4.保険者番号
                    JISYFDW(3, OUTCNT) = "06"                                                                     '5.データ種別
                    ' The creation date is the day the export runs, so the output changes from day
                    ' to day.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                    '6.作成年月日
                    ' Refer2 looks up DIV in 保険者マスタ for this insurer and prefecture. Val turns the
                    ' result into a number, and the "0" format prints it as a whole number without
                    ' padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dw0("tb1_HCD") & " and TCD=" & dw0("tb1_TCD"))).ToString("0")           '38.国民健康保険、後期高齢者医療制度の別

                    ' Slot 6 is a blank filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(ChrW(32), 84)
                    ' J0001 is padded with spaces on the right up to 10 units, as measured by
                    ' modString.LenB. A value already 10 or longer is kept whole, not cut.
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dw0("tb1_J0001")) < 10, dw0("tb1_J0001") & New String(ChrW(32), 10 - modString.LenB(dw0("tb1_J0001"))), dw0("tb1_J0001"))
                    ' Each amount becomes a sign character, "0" for zero or more and "-" for
                    ' negative, followed by the absolute value in 12 zero-padded digits. For
                    ' example, -1234 gives "-000000001234" and 56 gives "0000000000056". The
                    ' format has no decimal places, so a fraction is rounded away, and a value
                    ' over 12 digits makes the field wider.
                    JISYFDW(77, OUTCNT) = If(dw0("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dw0("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dw0("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dw0("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dw0("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0015"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which moves five decimal
                    ' places into the digits. For example, 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(dw0("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dw0("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dw0("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dw0("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dw0("tb1_J0019"))).ToString("000000000000"))
                    ' The DIV 27 values fill slot 48 and slots 85 to 92 in the same column order
                    ' as the DIV 26 values. Comparing the string with 0 converts it to a number,
                    ' so an amount left at "0" prints as "0000000000000".
                    JISYFDW(48, OUTCNT) = If(modString.LenB(a1) < 10, a1 & New String(ChrW(32), 10 - modString.LenB(a1)), a1)
                    JISYFDW(85, OUTCNT) = If(a2 >= 0, "0" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a2)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(a3 >= 0, "0" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a3)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(a4 >= 0, "0" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a4)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(a5 >= 0, "0" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a5)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(a6 >= 0, "0" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a6)).ToString("000000000000"))
                    ' a7 is the DIV 27 J0017 value and is scaled by 100000, just like slot 82.
                    JISYFDW(90, OUTCNT) = If(a7 >= 0, "0" & Math.Abs(Decimal.Parse(a7 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a7 * 100000)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(a8 >= 0, "0" & Math.Abs(Decimal.Parse(a8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a8)).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(a9 >= 0, "0" & Math.Abs(Decimal.Parse(a9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(a9)).ToString("000000000000"))
                    ' The JISY08F112 values fill slots 93 to 99 unscaled, in the same signed
                    ' 13-character form.
                    JISYFDW(93, OUTCNT) = If(b1 >= 0, "0" & Math.Abs(Decimal.Parse(b1)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b1)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(b2 >= 0, "0" & Math.Abs(Decimal.Parse(b2)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b2)).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(b3 >= 0, "0" & Math.Abs(Decimal.Parse(b3)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b3)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(b4 >= 0, "0" & Math.Abs(Decimal.Parse(b4)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b4)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(b5 >= 0, "0" & Math.Abs(Decimal.Parse(b5)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b5)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(b6 >= 0, "0" & Math.Abs(Decimal.Parse(b6)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b6)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(b7 >= 0, "0" & Math.Abs(Decimal.Parse(b7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(b7)).ToString("000000000000"))
                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its details stay
            ' available.
            Throw New Exception("DJOY07032F06 " & ex.Message, ex)
        Finally
            ' The outer reader and the last inner reader are disposed here.
            If dw1 IsNot Nothing Then dw1.Dispose()
            If dw0 IsNot Nothing Then dw0.Dispose()
        End Try
        DJOY07032F06 = True
    End Function

    ''' <summary>
    ''' Makes caller text fit inside a single-quoted SQL literal by doubling each backslash and each
    ''' single quote, so O'B becomes O''B. Nothing is returned as an empty string.
    ''' </summary>
    Private Shared Function SqlTextLiteral2(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' A code goes into the SQL text unquoted only if it is non-empty and made only of the ASCII
    ''' digits 0 to 9. It is returned unchanged with any leading zeros, so "13" and "013" pass,
    ''' while "1a", "-1" or " 13" throw an ArgumentException whose message names the method.
    ''' </summary>
    Private Shared Function SqlNumericCode(ByVal value As String) As String
        If String.IsNullOrEmpty(value) Then
            Throw New ArgumentException("DJOY07032F06 " & "invalid code")
        End If
        For Each c As Char In value
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("DJOY07032F06 " & "invalid code: " & value)
            End If
        Next
        Return value
    End Function
End Class
