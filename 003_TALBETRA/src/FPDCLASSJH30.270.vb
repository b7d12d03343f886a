' Fills a form-type value into a shared two-dimensional table, and exports insurer figures from
' JISK04 to a fixed-width Shift-JIS text file. DJI様式 and DJOK0404 share no state with each other
' in this code. DJOK0404 builds one filtered SELECT and streams its rows through an
' OdbcDataReader. For each row it makes two more lookups keyed on the row's HCD and TCD to pick
' the insurer code and a DIV digit, then writes one padded line. It resets OUTCNT at the start of
' each call and adds it to JISCNT at the end, so callers read JISCNT for running totals. Both
' methods wrap any error with their own name and rethrow it, so a caller gets either True or an
' exception.
Option Explicit On


Imports System.Drawing.Font
Imports System.IO
Imports System.Math
Imports System.Drawing.Printing
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes g様式 into column 7 of each row where that column is empty. Rows that already have a
    ''' form type are left alone. Returns True once all rows are done. Any error, including an
    ''' unassigned JISYFDW2, is rethrown with the method name prefixed.
    ''' </summary>
    Function DJI様式(g様式 As String) As Boolean

        DJI様式 = False
        Try

            ' The first index is the column and the second is the row. The first dimension must
            ' reach 87, or indexing throws.
            For J = 0 To JISYFDW2.GetLength(1) - 1
                ' Because filled rows are skipped, a second call with a different g様式 does not
                ' overwrite the first value.
                If JISYFDW2(7, J) = "" Then

                    JISYFDW2(0, J) = JISYFDW2(0, J)
                    JISYFDW2(1, J) = JISYFDW2(1, J)
                    JISYFDW2(2, J) = JISYFDW2(2, J)
                    JISYFDW2(3, J) = JISYFDW2(3, J)
                    JISYFDW2(4, J) = JISYFDW2(4, J)
                    JISYFDW2(5, J) = JISYFDW2(5, J)
                    JISYFDW2(6, J) = JISYFDW2(6, J)
                    JISYFDW2(7, J) = g様式
                    JISYFDW2(8, J) = JISYFDW2(8, J)
                    JISYFDW2(9, J) = JISYFDW2(9, J)
                    JISYFDW2(10, J) = JISYFDW2(10, J)
                    JISYFDW2(11, J) = JISYFDW2(11, J)
                    JISYFDW2(12, J) = JISYFDW2(12, J)
                    JISYFDW2(13, J) = JISYFDW2(13, J)
                    JISYFDW2(14, J) = JISYFDW2(14, J)
                    JISYFDW2(15, J) = JISYFDW2(15, J)
                    JISYFDW2(16, J) = JISYFDW2(16, J)
                    JISYFDW2(17, J) = JISYFDW2(17, J)
                    JISYFDW2(18, J) = JISYFDW2(18, J)
                    JISYFDW2(19, J) = JISYFDW2(19, J)
                    JISYFDW2(20, J) = JISYFDW2(20, J)
                    JISYFDW2(21, J) = JISYFDW2(21, J)
                    JISYFDW2(22, J) = JISYFDW2(22, J)
                    JISYFDW2(23, J) = JISYFDW2(23, J)
                    JISYFDW2(24, J) = JISYFDW2(24, J)
                    JISYFDW2(25, J) = JISYFDW2(25, J)
                    JISYFDW2(26, J) = JISYFDW2(26, J)
                    JISYFDW2(27, J) = JISYFDW2(27, J)
                    JISYFDW2(28, J) = JISYFDW2(28, J)
                    JISYFDW2(29, J) = JISYFDW2(29, J)
                    JISYFDW2(30, J) = JISYFDW2(30, J)
                    JISYFDW2(31, J) = JISYFDW2(31, J)
                    JISYFDW2(32, J) = JISYFDW2(32, J)
                    JISYFDW2(33, J) = JISYFDW2(33, J)
                    JISYFDW2(34, J) = JISYFDW2(34, J)
                    JISYFDW2(35, J) = JISYFDW2(35, J)
                    JISYFDW2(36, J) = JISYFDW2(36, J)
                    JISYFDW2(37, J) = JISYFDW2(37, J)
                    JISYFDW2(38, J) = JISYFDW2(38, J)
                    JISYFDW2(39, J) = JISYFDW2(39, J)
                    JISYFDW2(40, J) = JISYFDW2(40, J)
                    JISYFDW2(41, J) = JISYFDW2(41, J)
                    JISYFDW2(42, J) = JISYFDW2(42, J)
                    JISYFDW2(43, J) = JISYFDW2(43, J)
                    JISYFDW2(44, J) = JISYFDW2(44, J)
                    JISYFDW2(45, J) = JISYFDW2(45, J)
                    JISYFDW2(46, J) = JISYFDW2(46, J)
                    JISYFDW2(47, J) = JISYFDW2(47, J)
                    JISYFDW2(48, J) = JISYFDW2(48, J)
                    JISYFDW2(49, J) = JISYFDW2(49, J)
                    JISYFDW2(50, J) = JISYFDW2(50, J)
                    JISYFDW2(51, J) = JISYFDW2(51, J)
                    JISYFDW2(52, J) = JISYFDW2(52, J)
                    JISYFDW2(53, J) = JISYFDW2(53, J)
                    JISYFDW2(54, J) = JISYFDW2(54, J)
                    JISYFDW2(55, J) = JISYFDW2(55, J)
                    JISYFDW2(56, J) = JISYFDW2(56, J)
                    JISYFDW2(57, J) = JISYFDW2(57, J)
                    JISYFDW2(58, J) = JISYFDW2(58, J)
                    JISYFDW2(59, J) = JISYFDW2(59, J)
                    JISYFDW2(60, J) = JISYFDW2(60, J)
                    JISYFDW2(61, J) = JISYFDW2(61, J)
                    JISYFDW2(62, J) = JISYFDW2(62, J)
                    JISYFDW2(63, J) = JISYFDW2(63, J)
                    JISYFDW2(64, J) = JISYFDW2(64, J)
                    JISYFDW2(65, J) = JISYFDW2(65, J)
                    JISYFDW2(66, J) = JISYFDW2(66, J)
                    JISYFDW2(67, J) = JISYFDW2(67, J)
                    JISYFDW2(68, J) = JISYFDW2(68, J)
                    JISYFDW2(69, J) = JISYFDW2(69, J)
                    JISYFDW2(70, J) = JISYFDW2(70, J)
                    JISYFDW2(71, J) = JISYFDW2(71, J)
                    JISYFDW2(72, J) = JISYFDW2(72, J)
                    JISYFDW2(73, J) = JISYFDW2(73, J)
                    JISYFDW2(74, J) = JISYFDW2(74, J)
                    JISYFDW2(75, J) = JISYFDW2(75, J)
                    JISYFDW2(76, J) = JISYFDW2(76, J)
                    JISYFDW2(77, J) = JISYFDW2(77, J)
                    JISYFDW2(78, J) = JISYFDW2(78, J)
                    JISYFDW2(79, J) = JISYFDW2(79, J)
                    JISYFDW2(80, J) = JISYFDW2(80, J)
                    JISYFDW2(81, J) = JISYFDW2(81, J)
                    JISYFDW2(82, J) = JISYFDW2(82, J)
                    JISYFDW2(83, J) = JISYFDW2(83, J)
                    JISYFDW2(84, J) = JISYFDW2(84, J)
                    JISYFDW2(85, J) = JISYFDW2(85, J)
                    JISYFDW2(86, J) = JISYFDW2(86, J)
                    JISYFDW2(87, J) = JISYFDW2(87, J)
                End If
            Next

            ' When the second dimension has length 0 the loop body never runs, and the method
            ' still returns True.
            DJI様式 = True
        Catch ex As Exception
            ' The original exception is passed as InnerException, so its stack trace survives the
            ' wrapping.
            Throw New Exception("DJI様式 " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Writes one fixed-width Shift-JIS record per matching JISK04 row for the given year range and
    ''' prefecture, optionally one insurer, to gPATH. Returns True only when nothing threw. Errors
    ''' are rethrown with the method name prefixed.
    ''' </summary>
    Function DJOK0404(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
                        , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starting at Nothing lets the Finally block tell whether the query ever returned a
        ' reader.
        Dim dr_JISK04 As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the SQL text while it is built; gyy20 holds one output record at a time.
        Dim gYYCD As String = ""
        Dim gyy20 As String = ""


        ' The loop below reads every field by these tb1_ aliases, so renaming an alias means
        ' changing the matching dr_JISK04 lookup too. The 24 J00x1–J013x columns are selected in
        ' the same order they are written.
        gYYCD = "select "
        gYYCD += " tb1.NENDO as " & "tb1_NENDO" & ""
        gYYCD += ",tb1.TCD as " & "tb1_TCD" & ""
        gYYCD += ",tb1.HCD as " & "tb1_HCD" & ""
        gYYCD += ",tb1.J0011 as " & "tb1_J0011" & ""
        gYYCD += ",tb1.J0012 as " & "tb1_J0012" & ""
        gYYCD += ",tb1.J0013 as " & "tb1_J0013" & ""
        gYYCD += ",tb1.J0014 as " & "tb1_J0014" & ""
        gYYCD += ",tb1.J0041 as " & "tb1_J0041" & ""
        gYYCD += ",tb1.J0042 as " & "tb1_J0042" & ""
        gYYCD += ",tb1.J0043 as " & "tb1_J0043" & ""
        gYYCD += ",tb1.J0044 as " & "tb1_J0044" & ""
        gYYCD += ",tb1.J0051 as " & "tb1_J0051" & ""
        gYYCD += ",tb1.J0052 as " & "tb1_J0052" & ""
        gYYCD += ",tb1.J0053 as " & "tb1_J0053" & ""
        gYYCD += ",tb1.J0054 as " & "tb1_J0054" & ""
        gYYCD += ",tb1.J0061 as " & "tb1_J0061" & ""
        gYYCD += ",tb1.J0062 as " & "tb1_J0062" & ""
        gYYCD += ",tb1.J0063 as " & "tb1_J0063" & ""
        gYYCD += ",tb1.J0064 as " & "tb1_J0064" & ""
        gYYCD += ",tb1.J0111 as " & "tb1_J0111" & ""
        gYYCD += ",tb1.J0112 as " & "tb1_J0112" & ""
        gYYCD += ",tb1.J0113 as " & "tb1_J0113" & ""
        gYYCD += ",tb1.J0114 as " & "tb1_J0114" & ""
        gYYCD += ",tb1.J0131 as " & "tb1_J0131" & ""
        gYYCD += ",tb1.J0132 as " & "tb1_J0132" & ""
        gYYCD += ",tb1.J0133 as " & "tb1_J0133" & ""
        gYYCD += ",tb1.J0134 as " & "tb1_J0134" & ""
        gYYCD += ",tb1.J0002 as " & "tb1_J0002" & ""
        gYYCD += ",tb1.J0003 as " & "tb1_J0003" & ""
        gYYCD += ",tb1.J0004 as " & "tb1_J0004" & ""
        gYYCD += ",tb1.J0151 as " & "tb1_J0151" & ""
        gYYCD += ",tb1.J0152 as " & "tb1_J0152" & ""
        gYYCD += ",tb1.J0153 as " & "tb1_J0153" & ""
        gYYCD += ",tb1.J0154 as " & "tb1_J0154" & ""

        gYYCD += " from JISK04 as tb1 "

        ' Val reduces the prefecture and insurer inputs to numbers before they go into the SQL.
        ' For example, "13" and "13abc" both become 13, and an empty string becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' An empty insurer code exports every insurer in the prefecture. Rows must exist in
            ' 保険者マスタ, have J_FPD = 1 in 報告マスタ, and have an HCD outside 901–914.
            gYYCD = gYYCD _
                        & " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                        & " and   EXISTS" _
                        & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                        & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' The insurer filter compares HCD with a number, so "007" becomes tb1.HCD=7. The
            ' 901–914 exclusion still applies when one insurer is asked for.
            gYYCD = gYYCD _
                    & " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                    & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" _
                    & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" _
                        & " and   EXISTS" _
                        & "(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                        & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " _
                        & "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' Output order is prefecture then insurer. Several years of the same insurer come in no
        ' guaranteed order.
        gYYCD = gYYCD _
                & " ORDER BY TCD ASC , HCD ASC "

        ' Since the Catch always rethrows, this False is never what a caller sees; the caller gets
        ' True or an exception.
        DJOK0404 = False
        ' Declared outside the Try so that the Finally block can close a writer that was opened
        ' before a failure.
        Dim writer As StreamWriter = Nothing
        Try
            ' OUTCNT counts only this call. JISCNT keeps the total across calls.
            OUTCNT = 0
            ' Any exception from here on, including one thrown by a later query, reaches the
            ' Finally block with OUTCNT at 0. That deletes whatever file is at gPATH, even one
            ' that existed before this call.
            Dim encode As Encoding = Encoding.GetEncoding("Shift_JIS")
            ' False overwrites any existing file at gPATH rather than appending.
            writer = New StreamWriter(gPATH, False, encode)

            ' The reader stays open for the whole loop and is disposed only at the end of the
            ' Finally block.
            dr_JISK04 = dbj.ExecuteSql2(gYYCD)



            ' With no rows, nothing is written and OUTCNT stays 0, so the Finally block removes
            ' the empty file the writer created.
            If dr_JISK04.HasRows Then
                ' Read advances one row per pass and returns False after the last row, which ends
                ' the loop.
                Do Until dr_JISK04.Read = False
                    Dim w20yy As Date = dr_JISK04("tb1_NENDO")
                    ' The lookup condition is built from the row's raw HCD and TCD values without
                    ' quotes. This call, and Refer2 below, runs once per exported row.
                    Dim IHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & dr_JISK04("tb1_HCD") & " and TCD=" & dr_JISK04("tb1_TCD"))
                    ' A lookup result of "0" counts as no old code, so the record falls back to
                    ' tb1_HCD.
                    If IHCD = "0" Then IHCD = ""


                    ' A non-empty old code takes precedence. For example, OLDHCD "12" with HCD
                    ' "105" puts "012" in the header's insurer field.
                    Dim WHCDmem As String = If(IHCD <> "", IHCD, dr_JISK04("tb1_HCD"))

                    ' The buffer is cleared for each row so that records never carry text over
                    ' from the previous row.
                    gyy20 = ""

                    ' Only the two-digit year of NENDO is written, for example a NENDO in 2019
                    ' gives "19".
                    gyy20 += Date.Parse(dr_JISK04("tb1_NENDO")).ToString("yy")

                    ' Two digits with zero padding, for example 5 becomes "05". Values over 99
                    ' widen the field.
                    gyy20 += Val(dr_JISK04("tb1_TCD")).ToString("00")

                    ' Three digits, for example 7 becomes "007".
                    gyy20 += Val(WHCDmem).ToString("000")
                    ' A fixed literal that fills header positions 8–9, after year(2),
                    ' prefecture(2) and insurer(3), and before the run date at positions 10–15.
                    gyy20 += "01"
                    ' This is the run date, so the same data exported on another day gives
                    ' different bytes here.
                    gyy20 += Date.Today.ToString("yyMMdd")

                    ' Val turns a lookup result it cannot read into 0, so the DIV position still
                    ' gets one character. A DIV of 10 or more would take two characters and shift
                    ' every later field.
                    gyy20 += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_JISK04("tb1_HCD") & " and TCD=" & dr_JISK04("tb1_TCD"))).ToString("0")
                    ' The header is 100 characters: 2 year + 2 prefecture + 3 insurer + "01" + 6
                    ' run date + 1 DIV = 16, plus these 84 spaces.
                    gyy20 += ((New String(" ", 84)))

                    ' Each amount takes 13 characters: a sign character ("0" for zero or positive,
                    ' "-" for negative) then 12 digits of the absolute value. For example, -1234
                    ' gives "-000000001234" and 500 gives "0000000000500".
                    gyy20 += If(dr_JISK04("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0011"))).ToString("000000000000"))
                    ' The sign test reads the raw field, while the digits come from Decimal.Parse
                    ' of the same field. An absolute value of 13 or more digits widens this field
                    ' past 13 characters. Zero takes the "0" sign, giving "0000000000000".
                    gyy20 += If(dr_JISK04("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0012"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0013"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0014"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0041") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0041"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0041"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0042") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0042"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0042"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0043") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0043"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0043"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0044") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0044"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0044"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0051"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0052") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0052"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0052"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0053") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0053"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0053"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0054") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0054"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0054"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0061"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0062") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0062"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0062"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0063") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0063"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0063"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0064") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0064"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0064"))).ToString("000000000000"))
                    ' J0111–J0114 follow the same 13-character rule. They occupy amount slots
                    ' 17–20 of 24, right after the J006x group.
                    gyy20 += If(dr_JISK04("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0111"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0112") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0112"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0112"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0113") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0113"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0113"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0114") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0114"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0114"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0131"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0132"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0132"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0133"))).ToString("000000000000"))
                    gyy20 += If(dr_JISK04("tb1_J0134") >= 0, "0" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0134"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_JISK04("tb1_J0134"))).ToString("000000000000"))

                    ' Pads to 16 by LenB's measure. A value already at or over 16 is appended
                    ' unchanged, with no truncation, so the record grows.
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0002")) < 16, dr_JISK04("tb1_J0002") & New String(" ", 16 - LenB(dr_JISK04("tb1_J0002"))), dr_JISK04("tb1_J0002"))
                    ' J0003 follows the same 16-wide rule as J0002, so together the two take 32
                    ' characters when both fit.
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0003")) < 16, dr_JISK04("tb1_J0003") & New String(" ", 16 - LenB(dr_JISK04("tb1_J0003"))), dr_JISK04("tb1_J0003"))

                    ' A null date is written as six zeros, which keeps the 6-character width.
                    gyy20 += If(Not IsDBNull(dr_JISK04("tb1_J0004")), GetWareki2(dr_JISK04("tb1_J0004"), "JJMMdd"), "000000")

                    ' J0151–J0153 are padded to 30 each and J0154 to 40, giving the 130 characters
                    ' counted in the record length.
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0151")) < 30, dr_JISK04("tb1_J0151") & New String(" ", 30 - LenB(dr_JISK04("tb1_J0151"))), dr_JISK04("tb1_J0151"))
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0152")) < 30, dr_JISK04("tb1_J0152") & New String(" ", 30 - LenB(dr_JISK04("tb1_J0152"))), dr_JISK04("tb1_J0152"))
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0153")) < 30, dr_JISK04("tb1_J0153") & New String(" ", 30 - LenB(dr_JISK04("tb1_J0153"))), dr_JISK04("tb1_J0153"))
                    gyy20 &= If(LenB(dr_JISK04("tb1_J0154")) < 40, dr_JISK04("tb1_J0154") & New String(" ", 40 - LenB(dr_JISK04("tb1_J0154"))), dr_JISK04("tb1_J0154"))

                    ' With every text field inside its width, each record is 100 header + 24
                    ' amounts × 13 = 312 + 32 + 6 date + 130 + these 444 spaces = 1024 characters
                    ' before CRLF.
                    gyy20 += ((New String(" ", 444)))
                    ' Every record, including the last, ends with CRLF.
                    gyy20 += vbCrLf

                    ' The whole record, including its CRLF, is written at once, so a failure while
                    ' building a row writes nothing for that row.
                    writer.Write(gyy20)
                    ' OUTCNT is a shared field and is counted only after Write returns. The
                    ' Finally block's delete-or-count choice depends on it.
                    OUTCNT = OUTCNT + 1

                Loop


            End If

            ' Closing here flushes the buffered text before the Finally block inspects the file.
            ' The second Close in Finally has no further effect on a writer that is already
            ' closed.
            writer.Close()

        Catch ex As System.Exception
            ' Wrapping keeps ex as InnerException. The Finally block still runs before the new
            ' exception leaves the method.
            Throw New Exception("DJOK0404 " & ex.Message, ex)
        Finally
            ' This runs even after an exception. A run that wrote no rows leaves no file behind. A
            ' run that failed after writing some rows keeps the partial file and still adds its
            ' count to JISCNT.
            If writer IsNot Nothing Then writer.Close()
            ' And evaluates both sides, so File.Exists is called even when OUTCNT is not 0; only
            ' the outcome matters here.
            If OUTCNT = 0 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                ' A failed run that wrote some rows still adds them here, so JISCNT can include
                ' rows from a partial file.
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed last, after the file has been closed and checked, whether or
            ' not an exception is propagating.
            If dr_JISK04 IsNot Nothing Then dr_JISK04.Dispose()
        End Try

        ' Reached only when the Try block finished without throwing, because the Catch always
        ' rethrows.
        DJOK0404 = True
    End Function
End Class
