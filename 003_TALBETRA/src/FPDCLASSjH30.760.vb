' Selects JISY09F32 rows for a year range and one TCD, and optionally one HCD, and formats each
' row into fixed-width text fields in the shared grid JISYFDW. It then writes those rows to gPATH
' as a sorted Shift_JIS text file. DJOY08031F08 must run first: it appends rows to JISYFDW and
' advances OUTCNT. DJOY08031F09 then reads row indexes 0 to OUTCNT back, builds one line per
' index, sorts the lines by TCD, HCD and record type, and writes them out. Each method either
' returns True or rethrows with its name prefixed, so callers never see False.
Option Strict Off
Option Explicit On


Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Filters JISY09F32 in SQL, then appends one grid row per result with record type "08". The
    ''' row holds a header (columns 0–6) and seven signed amounts in columns 77–83.
    ''' </summary>
    Public Function DJOY08031F08(ByVal g開始年度 As String,
                                 ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                                 ) As Boolean
        Dim Jdr As Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""

        ' The aliases (tb1_NENDO and so on) are the names the read loop below looks up, so an
        ' alias and its Jdr(...) lookup must change together.
        sSQL = "Select "
        sSQL = sSQL & " tb1.NENDO As tb1_NENDO"
        sSQL = sSQL & ", tb1.TCD As tb1_TCD"
        sSQL = sSQL & ", tb1.HCD As tb1_HCD"

        sSQL = sSQL & ", tb1.J4501 As tb1_J4501"
        sSQL = sSQL & ", tb1.J4502 As tb1_J4502"
        sSQL = sSQL & ", tb1.J4503 As tb1_J4503"
        sSQL = sSQL & ", tb1.J4504 As tb1_J4504"
        sSQL = sSQL & ", tb1.J4505 As tb1_J4505"
        sSQL = sSQL & ", tb1.J4508 As tb1_J4508"
        sSQL = sSQL & ", tb1.J4509 As tb1_J4509"
        sSQL = sSQL & " from JISY09F32 As tb1 "
        ' With an empty HCD argument every HCD for the TCD is taken. The years are quoted with
        ' single quotes doubled, while TCD is sent as a number through Val. For example "013"
        ' becomes TCD=13, and non-numeric text becomes TCD=0, since Val stops at the first
        ' character that is not part of a number.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A row passes only if its HCD/TCD pair exists in 保険者マスタ, the scalar subquery on 報告マスタ
            ' yields J_FPD=1, and HCD is none of the string codes '901' to '914'. The subquery
            ' must find at most one 報告マスタ row per pair, or most databases reject the query.
            sSQL = sSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                       "' " &
                       "  and " &
                       "  tb1.TCD=" & (Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString) &
                       "" &
                       " and " &
                       "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" &
                       " and TCD=tb1.TCD" &
                       ")" &
                       "  and " &
                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
                       "   and " &
                       "  HCD=tb1.HCD)=1" &
                       " and " &
                       " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This is the same filter as above with an extra numeric HCD match, so "045" is sent
            ' as HCD=45.
            sSQL = sSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") &
                       "' " &
                       "  and " &
                       "  tb1.TCD=" & (Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString) &
                       " " &
                       "  and " &
                       "  tb1.HCD=" & (Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString) &
                       " and " &
                       "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD" &
                       " and TCD=tb1.TCD" &
                       ")" &
                       "  and " &
                       "  (select J_FPD from 報告マスタ where TCD=tb1.TCD" &
                       "   and " &
                       "  HCD=tb1.HCD)=1" &
                       " and " &
                       " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and " &
                       "tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                       "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' This False is never returned: the method either reaches step1 and returns True, or
        ' throws.
        DJOY08031F08 = False


        Try
            Jdr = dbj.ExecuteSql2(sSQL)
            If Jdr.HasRows = True Then
                Do Until Jdr.Read <> True

                    Dim date1 As Date = CType(Jdr("tb1_NENDO"), Date)

                    ' OUTCNT is raised before it is used, so it holds the highest filled index;
                    ' starting from -1, the first result lands at index 0. With Preserve only the
                    ' last dimension may change, so the first bound must stay 200 wherever JISYFDW
                    ' is sized.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is reduced to a two-digit year, so a NENDO of 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(Jdr("tb1_NENDO")).ToString("yy")
                    ' TCD is zero-padded to 2 digits and HCD to 3, so 7 gives "07" and 45 gives
                    ' "045".
                    JISYFDW(1, OUTCNT) = Val(Jdr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(Jdr("tb1_HCD")).ToString("000")
                    ' Record type "08" makes DJOY08031F09 pick JISYFDW8, which holds only columns
                    ' 77–83, for this row's body.
                    JISYFDW(3, OUTCNT) = "08"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This runs one extra lookup per result row to read DIV for the row's HCD/TCD
                    ' pair. The value is formatted with "0", so it is one character only while DIV
                    ' stays within 0–9.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & Jdr("tb1_HCD") & " and TCD=" & Jdr("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = (New String(" ", 84))


                    ' Each amount becomes 13 characters: a sign character ("0" if the value is not
                    ' negative, "-" if it is), then the absolute value in 12 digits. For example
                    ' 1234 gives "0000000001234" and -56 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(Jdr("tb1_J4501") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4501"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(Jdr("tb1_J4502") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4502"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(Jdr("tb1_J4503") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4503"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(Jdr("tb1_J4504") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4504"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(Jdr("tb1_J4505") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4505"))).ToString("000000000000"))

                    JISYFDW(82, OUTCNT) = If(Jdr("tb1_J4508") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4508"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(Jdr("tb1_J4509") >= 0, "0" & Math.Abs(Decimal.Parse(Jdr("tb1_J4509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(Jdr("tb1_J4509"))).ToString("000000000000"))


                Loop
            End If

            ' Leaving the Try through GoTo still runs Finally, so the reader is disposed before
            ' True is returned.
            GoTo step1
        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' method name.
            Throw New Exception("DJOY08031F08 " & ex.Message, ex)
        Finally

            If Jdr Is Nothing Then
            Else
                Jdr.Dispose()
            End If

        End Try
step1:

        DJOY08031F08 = True

    End Function


    ''' <summary>
    ''' Turns grid rows 0 to OUTCNT into text lines. Each line is a header, 84 spaces and a body
    ''' chosen by record type. The lines are sorted by TCD, HCD and type and written to gPATH in
    ''' code page 932.
    ''' </summary>
    Public Function DJOY08031F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String,
    ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim Jdr As Odbc.OdbcDataReader = Nothing
        Dim sSQL As String = ""

        ' The key arrays and ary start as one empty element each and are then grown to one entry
        ' per grid row.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""

        DJOY08031F09 = False

        Dim fs As IO.StreamWriter = Nothing
        Try
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False to StreamWriter overwrites any existing file at gPATH instead of
            ' appending to it.
            fs = New IO.StreamWriter(gPATH, False, enc)

            For row As Integer = 0 To OUTCNT
                '保険者番号前
                Dim 保険者番号前 As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, row) & " and TCD=" & JISYFDW(1, row))
                ' An OLDHCD of "0" counts as none, so HOKENSYA_ falls back to the current 3-digit
                ' HCD from column 2.
                If 保険者番号前 = "0" Then
                    保険者番号前 = ""
                End If
                Dim HOKENSYA_ As String = If((保険者番号前 <> ""), 保険者番号前, JISYFDW(2, row))

                ' The eight variants list different columns in different orders. Columns that were
                ' never filled are Nothing, and & treats them as empty strings.
                Dim JISYFDW1 As String = JISYFDW(140, row) & JISYFDW(47, row) & JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row) & JISYFDW(85, row) & JISYFDW(48, row) & JISYFDW(86, row) & JISYFDW(87, row) & JISYFDW(88, row) & JISYFDW(89, row) & JISYFDW(90, row) & JISYFDW(91, row) & JISYFDW(92, row) & JISYFDW(93, row) & JISYFDW(94, row) & JISYFDW(49, row) & JISYFDW(95, row) & JISYFDW(96, row) & JISYFDW(97, row) & JISYFDW(98, row) & JISYFDW(99, row) & JISYFDW(100, row) & JISYFDW(101, row) & JISYFDW(102, row) & JISYFDW(103, row) & JISYFDW(50, row) & JISYFDW(104, row) & JISYFDW(105, row) & JISYFDW(106, row) & JISYFDW(107, row) & JISYFDW(108, row) & JISYFDW(109, row) & JISYFDW(110, row) & JISYFDW(111, row) & JISYFDW(112, row) & JISYFDW(51, row) & JISYFDW(113, row) & JISYFDW(114, row) & JISYFDW(115, row) & JISYFDW(116, row) & JISYFDW(117, row) & JISYFDW(118, row) & JISYFDW(119, row) & JISYFDW(120, row) & JISYFDW(121, row) & JISYFDW(52, row) & JISYFDW(122, row) & JISYFDW(123, row) & JISYFDW(124, row) & JISYFDW(125, row) & JISYFDW(126, row) & JISYFDW(127, row) & JISYFDW(128, row) & JISYFDW(129, row) & JISYFDW(130, row) & JISYFDW(53, row) & JISYFDW(131, row) & JISYFDW(132, row) & JISYFDW(133, row) & JISYFDW(134, row) & JISYFDW(135, row) & JISYFDW(136, row) & JISYFDW(137, row) & JISYFDW(138, row) & JISYFDW(139, row)
                Dim JISYFDW2 As String = JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row)

                Dim JISYFDW3 As String = JISYFDW(47, row) & JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row) & JISYFDW(85, row) & JISYFDW(48, row) & JISYFDW(86, row) & JISYFDW(87, row) & JISYFDW(88, row) & JISYFDW(89, row) & JISYFDW(90, row) & JISYFDW(91, row) & JISYFDW(92, row) & JISYFDW(93, row) & JISYFDW(94, row) & JISYFDW(49, row) & JISYFDW(95, row) & JISYFDW(96, row) & JISYFDW(97, row) & JISYFDW(98, row) & JISYFDW(99, row) & JISYFDW(100, row) & JISYFDW(101, row) & JISYFDW(102, row) & JISYFDW(103, row) & JISYFDW(50, row) & JISYFDW(104, row) & JISYFDW(105, row) & JISYFDW(106, row) & JISYFDW(107, row) & JISYFDW(108, row) & JISYFDW(109, row) & JISYFDW(110, row) & JISYFDW(111, row) & JISYFDW(112, row) & JISYFDW(51, row) & JISYFDW(113, row) & JISYFDW(114, row) & JISYFDW(115, row) & JISYFDW(116, row) & JISYFDW(117, row) & JISYFDW(118, row) & JISYFDW(119, row) & JISYFDW(120, row) & JISYFDW(121, row) & JISYFDW(52, row) & JISYFDW(122, row) & JISYFDW(123, row) & JISYFDW(124, row) & JISYFDW(125, row) & JISYFDW(126, row) & JISYFDW(127, row) & JISYFDW(128, row) & JISYFDW(129, row) & JISYFDW(130, row) & JISYFDW(53, row) & JISYFDW(131, row) & JISYFDW(132, row) & JISYFDW(133, row) & JISYFDW(134, row) & JISYFDW(135, row) & JISYFDW(136, row) & JISYFDW(137, row) & JISYFDW(138, row) & JISYFDW(139, row)
                Dim JISYFDW4 As String = JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row)

                Dim JISYFDW5 As String = JISYFDW(47, row) & JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row) & JISYFDW(48, row) & JISYFDW(85, row) & JISYFDW(86, row) & JISYFDW(87, row) & JISYFDW(88, row) & JISYFDW(89, row) & JISYFDW(90, row) & JISYFDW(91, row) & JISYFDW(92, row) & JISYFDW(49, row) & JISYFDW(93, row) & JISYFDW(94, row) & JISYFDW(95, row) & JISYFDW(96, row) & JISYFDW(97, row) & JISYFDW(98, row) & JISYFDW(99, row) & JISYFDW(100, row) & JISYFDW(50, row) & JISYFDW(101, row) & JISYFDW(102, row) & JISYFDW(103, row) & JISYFDW(104, row) & JISYFDW(105, row) & JISYFDW(106, row) & JISYFDW(107, row) & JISYFDW(108, row) & JISYFDW(51, row) & JISYFDW(109, row) & JISYFDW(110, row) & JISYFDW(111, row) & JISYFDW(112, row) & JISYFDW(113, row) & JISYFDW(114, row) & JISYFDW(115, row) & JISYFDW(116, row) & JISYFDW(52, row) & JISYFDW(117, row) & JISYFDW(118, row) & JISYFDW(119, row) & JISYFDW(120, row) & JISYFDW(121, row) & JISYFDW(122, row) & JISYFDW(123, row) & JISYFDW(124, row) & JISYFDW(53, row) & JISYFDW(125, row) & JISYFDW(126, row) & JISYFDW(127, row) & JISYFDW(128, row) & JISYFDW(129, row) & JISYFDW(130, row) & JISYFDW(131, row) & JISYFDW(132, row)
                Dim JISYFDW6 As String = JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row)

                Dim JISYFDW7 As String = JISYFDW(47, row) & JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row) & JISYFDW(84, row) & JISYFDW(48, row) & JISYFDW(85, row) & JISYFDW(86, row) & JISYFDW(87, row) & JISYFDW(88, row) & JISYFDW(89, row) & JISYFDW(90, row) & JISYFDW(91, row) & JISYFDW(92, row) & JISYFDW(49, row) & JISYFDW(93, row) & JISYFDW(94, row) & JISYFDW(95, row) & JISYFDW(96, row) & JISYFDW(97, row) & JISYFDW(98, row) & JISYFDW(99, row) & JISYFDW(100, row) & JISYFDW(50, row) & JISYFDW(101, row) & JISYFDW(102, row) & JISYFDW(103, row) & JISYFDW(104, row) & JISYFDW(105, row) & JISYFDW(106, row) & JISYFDW(107, row) & JISYFDW(108, row) & JISYFDW(51, row) & JISYFDW(109, row) & JISYFDW(110, row) & JISYFDW(111, row) & JISYFDW(112, row) & JISYFDW(113, row) & JISYFDW(114, row) & JISYFDW(115, row) & JISYFDW(116, row) & JISYFDW(52, row) & JISYFDW(117, row) & JISYFDW(118, row) & JISYFDW(119, row) & JISYFDW(120, row) & JISYFDW(121, row) & JISYFDW(122, row) & JISYFDW(123, row) & JISYFDW(124, row) & JISYFDW(53, row) & JISYFDW(125, row) & JISYFDW(126, row) & JISYFDW(127, row) & JISYFDW(128, row) & JISYFDW(129, row) & JISYFDW(130, row) & JISYFDW(131, row) & JISYFDW(132, row)
                Dim JISYFDW8 As String = JISYFDW(77, row) & JISYFDW(78, row) & JISYFDW(79, row) & JISYFDW(80, row) & JISYFDW(81, row) & JISYFDW(82, row) & JISYFDW(83, row)

                ' Each body is padded with spaces to at least 924 characters and is never cut.
                ' Length counts characters rather than Shift_JIS bytes, so 924 is a character
                ' width.
                If JISYFDW1.Length < 924 Then
                    JISYFDW1 = JISYFDW1 & (New String(" ", 924 - JISYFDW1.Length))
                End If

                If JISYFDW2.Length < 924 Then
                    JISYFDW2 = JISYFDW2 & (New String(" ", 924 - JISYFDW2.Length))
                End If

                If JISYFDW3.Length < 924 Then
                    JISYFDW3 = JISYFDW3 & (New String(" ", 924 - JISYFDW3.Length))
                End If

                If JISYFDW4.Length < 924 Then
                    JISYFDW4 = JISYFDW4 & (New String(" ", 924 - JISYFDW4.Length))
                End If

                If JISYFDW5.Length < 924 Then
                    JISYFDW5 = JISYFDW5 & (New String(" ", 924 - JISYFDW5.Length))
                End If

                If JISYFDW6.Length < 924 Then
                    JISYFDW6 = JISYFDW6 & (New String(" ", 924 - JISYFDW6.Length))
                End If

                If JISYFDW7.Length < 924 Then
                    JISYFDW7 = JISYFDW7 & (New String(" ", 924 - JISYFDW7.Length))
                End If

                If JISYFDW8.Length < 924 Then
                    JISYFDW8 = JISYFDW8 & (New String(" ", 924 - JISYFDW8.Length))
                End If

                ' sSQL is reused here as the line buffer. With a one-digit DIV the header is
                ' 2+2+3+2+6+1 characters plus 84 spaces, which makes 100.
                sSQL = ""
                sSQL = sSQL & JISYFDW(0, row)
                sSQL = sSQL & JISYFDW(1, row)
                ' The header and the sort key carry the old insurer number when one exists, not
                ' column 2.
                sSQL = sSQL & Val(HOKENSYA_).ToString("000")
                sSQL = sSQL & JISYFDW(3, row)
                sSQL = sSQL & JISYFDW(4, row)
                sSQL = sSQL & JISYFDW(5, row)
                ' The header always gets 84 fresh spaces; column 6 of the grid is not read.
                sSQL = sSQL & (New String(" ", 84))

                ' Record type "01" to "08" picks JISYFDW1 to JISYFDW8, and any other type gets an
                ' empty body. An "08" row therefore has 100 + 924 characters followed by a
                ' newline.
                sSQL = sSQL & If(JISYFDW(3, row) = "01", JISYFDW1, If(JISYFDW(3, row) = "02", JISYFDW2, If(JISYFDW(3, row) = "03", JISYFDW3, If(JISYFDW(3, row) = "04", JISYFDW4, If(JISYFDW(3, row) = "05", JISYFDW5, If(JISYFDW(3, row) = "06", JISYFDW6, If(JISYFDW(3, row) = "07", JISYFDW7, If(JISYFDW(3, row) = "08", JISYFDW8, ""))))))))

                sSQL = sSQL & vbNewLine


                ' Growing the arrays to index row keeps every key array the same length as ary,
                ' which Array.Sort(keys, items) requires.
                ReDim Preserve keys0(row)
                ReDim Preserve keys1(row)
                ReDim Preserve keys2(row)
                ReDim Preserve keys3(row)
                ReDim Preserve keys4(row)
                ReDim Preserve keys5(row)

                ReDim Preserve ary(row)

                keys1(row) = JISYFDW(1, row)

                ' keys4 and keys5 are never assigned, so they add nothing to the composite key.
                keys2(row) = Val(HOKENSYA_).ToString("000")
                keys3(row) = JISYFDW(3, row)
                ary(row) = sSQL

            Next

            ' Each composite key is TCD, then the 3-digit insurer number, then the type, for
            ' example "13" & "045" & "08" giving "1304508".
            For row As Integer = 0 To OUTCNT
                keys0(row) = keys0(row) & keys1(row)
                keys0(row) = keys0(row) & keys2(row)
                keys0(row) = keys0(row) & keys3(row)
                keys0(row) = keys0(row) & keys4(row)
                keys0(row) = keys0(row) & keys5(row)
            Next

            ' This sorts ary by keys0. Array.Sort is not stable, so lines with equal keys, such as
            ' different years of the same TCD, HCD and type, may come out in any relative order.
            Array.Sort(keys0, ary)

            For row As Integer = 0 To OUTCNT
                ' Entries that are empty or Nothing are skipped, because Nothing compares equal to
                ' "" in Visual Basic.
                If ary(row) = "" Then
                Else
                    fs.Write(ary(row))
                End If
            Next

            ' Close flushes the text before step1. Finally disposes the writer again, which does
            ' no harm after Close.
            fs.Close()

            GoTo step1

        Catch ex As Exception
            Throw New Exception("DJOY08031F09 " & ex.Message, ex)
        Finally
            If fs IsNot Nothing Then fs.Dispose()

            ' This runs after success and after an error. With OUTCNT at -1 the write loop does
            ' not run and the file just created is deleted. Otherwise OUTCNT + 1 is added to JISCNT,
            ' which totals across calls.
            If OUTCNT = -1 And File.Exists(gPATH) = True Then
                File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Jdr Is Nothing Then
            Else
                Jdr.Dispose()
            End If
        End Try

step1:

        DJOY08031F09 = True

    End Function

End Class
