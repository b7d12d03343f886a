' Pulls yearly per-insurer figures from JISY07002 and writes them as fixed-width lines to a
' Shift-JIS text file. DJOY060026 must run first. It appends each matching row as one column of
' the shared array JISYFDW, indexed by the shared counter OUTCNT, and fills in the header fields
' and signed, zero-padded amount fields. DJOY060027 then reads columns 0 to OUTCNT and puts an old
' insurer code in place of the current one where the insurer master gives one. It builds each
' line, sorts the lines by prefecture, insurer and record type, writes them, and adds the line
' count to JISCNT.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Text
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Appends one JISYFDW column per matching row, tagged as record type "06". It returns True
    ''' when the query and the copying finish; any failure is rethrown with the method name
    ''' prefixed, so False is never returned.
    ''' </summary>
    Public Function DJOY060026(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dA As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' Each column gets a tb1_ alias, and the reader loop below reads the values back under
        ' those aliases.
        SQLSTR = "Select "
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J4212 As tb1_J4212"
        SQLSTR = SQLSTR & ", tb1.J4217 As tb1_J4217"
        SQLSTR = SQLSTR & ", tb1.J4218 As tb1_J4218"
        SQLSTR = SQLSTR & ", tb1.J5191 As tb1_J5191"
        SQLSTR = SQLSTR & ", tb1.J5211 As tb1_J5211"
        SQLSTR = SQLSTR & ", tb1.J5212 As tb1_J5212"
        SQLSTR = SQLSTR & ", tb1.J5213 As tb1_J5213"
        SQLSTR = SQLSTR & ", tb1.J5215 As tb1_J5215"
        SQLSTR = SQLSTR & ", tb1.J5217 As tb1_J5217"
        SQLSTR = SQLSTR & ", tb1.J5218 As tb1_J5218"
        SQLSTR = SQLSTR & ", tb1.J5219 As tb1_J5219"
        SQLSTR = SQLSTR & ", tb1.J5220 As tb1_J5220"
        SQLSTR = SQLSTR & " from JISY07002 As tb1 "
        ' An empty insurer number selects every insurer in the prefecture. Otherwise the query
        ' also filters on HCD. The year bounds are quoted strings with any apostrophes doubled,
        ' while TCD and HCD are appended as they are.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR = SQLSTR & " where " &
                          " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  " &
                          " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                          " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                          " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                          " and " & "  tb1.DIV=01"
        Else
            ' The conditions match the branch above except for the extra HCD filter: the insurer
            ' must exist in 保険者マスタ, 報告マスタ.J_FPD must be 1, codes 901 to 914 are excluded and DIV
            ' must be 01.
            SQLSTR = SQLSTR & " where " &
                          " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "  " &
                          " and " & "  tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  " &
                          " and " & "  tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString &
                          " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                          " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
                          " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " &
                          " and " & "  tb1.DIV=01 "
        End If

        DJOY060026 = False

        Try

            dA = dbj.ExecuteSql2(SQLSTR)

            If dA.HasRows Then
                While dA.Read

                    Dim YM As Date = dA.Item("tb1_NENDO")

                    ' DJOY060027 reads from index 0 and treats OUTCNT = -1 as no rows, so the
                    ' counter is expected to be -1 before the first row and gets incremented
                    ' before each write.
                    OUTCNT += 1

                    ' Only the last dimension can grow under ReDim Preserve, so each row is a
                    ' column and rows from earlier calls are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO must parse as a date, and only its two-digit year is kept; a date in
                    ' 2021 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(dA.Item("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dA.Item("tb1_TCD")).ToString("00")

                    JISYFDW(2, OUTCNT) = Val(dA.Item("tb1_HCD")).ToString("000")

                    ' Record type "06" makes DJOY060027 choose the DATA6 layout.
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' DIV is looked up for this row's insurer in the insurer master and reduced to
                    ' one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dA.Item("tb1_HCD") & " and TCD=" & dA.Item("tb1_TCD"))).ToString("0")
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Each amount becomes 13 characters: a sign character ("0" for zero or more,
                    ' "-" for negative) followed by the absolute value in 12 zero-padded digits.
                    ' For example, -1234 becomes "-000000001234" and 5678 becomes "0000000005678".
                    JISYFDW(77, OUTCNT) = If(dA.Item("tb1_J4212") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4212")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4212")))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dA.Item("tb1_J4217") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4217")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4217")))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dA.Item("tb1_J4218") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4218")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J4218")))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dA.Item("tb1_J5191") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5191")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5191")))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dA.Item("tb1_J5211") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5211")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5211")))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dA.Item("tb1_J5212") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5212")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5212")))).ToString("000000000000"))

                    ' This field is scaled by 1000 and padded to 10 digits, so it is 11 characters
                    ' long; 12.345 becomes "00000012345".
                    JISYFDW(67, OUTCNT) = If(dA.Item("tb1_J5213") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5213") * 1000))).ToString("0000000000").ToString, "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5213") * 1000))).ToString("0000000000").ToString)

                    JISYFDW(83, OUTCNT) = If(dA.Item("tb1_J5215") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5215")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5215")))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dA.Item("tb1_J5217") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5217")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5217")))).ToString("000000000000"))

                    JISYFDW(68, OUTCNT) = If(dA.Item("tb1_J5218") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5218") * 1000))).ToString("0000000000").ToString, "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5218") * 1000))).ToString("0000000000").ToString)

                    JISYFDW(85, OUTCNT) = If(dA.Item("tb1_J5219") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5219")))).ToString("000000000000"), "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5219")))).ToString("000000000000"))
                    JISYFDW(69, OUTCNT) = If(dA.Item("tb1_J5220") >= 0, "0" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5220") * 1000))).ToString("0000000000").ToString, "-" & (Math.Abs(Decimal.Parse(dA.Item("tb1_J5220") * 1000))).ToString("0000000000").ToString)

                End While
            End If

        Catch ex As Exception

            ' The message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY060026 " & ex.Message, ex)

        Finally

            If dA IsNot Nothing Then dA.Dispose()

        End Try

        DJOY060026 = True

    End Function
    ''' <summary>
    ''' Writes the rows collected in JISYFDW to gPATH, overwriting the file. When no rows were
    ''' collected it deletes the file; otherwise it adds the row count to JISCNT.
    ''' </summary>
    Public Function DJOY060027(ByVal g開始年度 As String,
                               ByVal g終了年度 As String,
                               ByVal gPATH As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                               ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dA As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' The sort keys and the output lines are reset to one empty element, so nothing left over
        ' from an earlier call gets sorted or written.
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

        Dim sw As System.IO.StreamWriter = Nothing

        DJOY060027 = False

        Try

            ' Code page 932 is Shift-JIS, so the widths counted below are in characters, not in
            ' bytes on disk.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            For I As Integer = 0 To OUTCNT

                ' An OLDHCD of "0" means no old code, and the current HCD is used instead. The
                ' chosen code goes into both the line and its sort key.
                Dim OLDHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, I) & " and TCD=" & JISYFDW(1, I))
                If OLDHCD = "0" Then OLDHCD = ""
                Dim NEWHCD As String = If(OLDHCD <> "", OLDHCD, JISYFDW(2, I))

                ' Each DATA variant is the payload layout for one record type. DATA6 joins nine
                ' 13-character and three 11-character fields, which makes 150 characters.
                Dim DATA1 As String = JISYFDW(77, I) & JISYFDW(27, I) & JISYFDW(78, I) & JISYFDW(28, I) & JISYFDW(29, I) & JISYFDW(79, I) & JISYFDW(30, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I)
                Dim DATA2 As String = JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(47, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(49, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(50, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(51, I)
                Dim DATA3 As String = JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(47, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(48, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I)
                Dim DATA4 As String = JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(47, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(48, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(49, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(50, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(51, I)
                Dim DATA5 As String = JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(47, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(85, I) & JISYFDW(86, I) & JISYFDW(87, I) & JISYFDW(88, I) & JISYFDW(48, I) & JISYFDW(89, I) & JISYFDW(90, I) & JISYFDW(91, I) & JISYFDW(92, I) & JISYFDW(93, I) & JISYFDW(94, I) & JISYFDW(49, I) & JISYFDW(95, I) & JISYFDW(96, I) & JISYFDW(97, I) & JISYFDW(98, I) & JISYFDW(99, I) & JISYFDW(100, I) & JISYFDW(50, I) & JISYFDW(101, I) & JISYFDW(102, I) & JISYFDW(103, I) & JISYFDW(104, I) & JISYFDW(105, I) & JISYFDW(106, I) & JISYFDW(107, I) & JISYFDW(108, I) & JISYFDW(109, I) & JISYFDW(110, I) & JISYFDW(111, I) & JISYFDW(112, I) & JISYFDW(113, I) & JISYFDW(114, I) & JISYFDW(115, I) & JISYFDW(116, I) & JISYFDW(117, I) & JISYFDW(118, I)
                Dim DATA6 As String = JISYFDW(77, I) & JISYFDW(78, I) & JISYFDW(79, I) & JISYFDW(80, I) & JISYFDW(81, I) & JISYFDW(82, I) & JISYFDW(67, I) & JISYFDW(83, I) & JISYFDW(84, I) & JISYFDW(68, I) & JISYFDW(85, I) & JISYFDW(69, I)

                ' Each payload is right-padded with spaces to 924 characters; a longer payload is
                ' left as it is.
                If DATA1.Length < 924 Then DATA1 &= New String(" ", 924 - DATA1.Length)

                If DATA2.Length < 924 Then DATA2 &= New String(" ", 924 - DATA2.Length)

                If DATA3.Length < 924 Then DATA3 &= New String(" ", 924 - DATA3.Length)

                If DATA4.Length < 924 Then DATA4 &= New String(" ", 924 - DATA4.Length)

                If DATA5.Length < 924 Then DATA5 &= New String(" ", 924 - DATA5.Length)

                If DATA6.Length < 924 Then DATA6 &= New String(" ", 924 - DATA6.Length)

                SQLSTR = ""

                ' The header is year (2), prefecture (2), insurer (3), type (2), today's date (6),
                ' DIV (1) and 84 spaces, which makes 100 characters. With a padded payload each
                ' line is 1024 characters plus CRLF.
                SQLSTR &= JISYFDW(0, I)
                SQLSTR &= JISYFDW(1, I)
                SQLSTR &= Val(NEWHCD).ToString("000")
                SQLSTR &= JISYFDW(3, I)
                SQLSTR &= JISYFDW(4, I)
                SQLSTR &= JISYFDW(5, I)
                SQLSTR &= New String(" ", 84)
                ' The payload is chosen by the record type in column 3; a type outside 01 to 06
                ' gives an empty payload.
                SQLSTR &= If(JISYFDW(3, I) = "01", DATA1, If(JISYFDW(3, I) = "02", DATA2, If(JISYFDW(3, I) = "03", DATA3, If(JISYFDW(3, I) = "04", DATA4, If(JISYFDW(3, I) = "05", DATA5, If(JISYFDW(3, I) = "06", DATA6, ""))))))
                SQLSTR &= vbCrLf

                ReDim Preserve keys0(I)
                ReDim Preserve keys1(I)
                ReDim Preserve keys2(I)
                ReDim Preserve keys3(I)
                ReDim Preserve keys4(I)
                ReDim Preserve keys5(I)
                ReDim Preserve ary(I)
                keys1(I) = JISYFDW(1, I)
                keys2(I) = Val(NEWHCD).ToString("000")
                keys3(I) = JISYFDW(3, I)
                ary(I) = SQLSTR
            Next

            ' The sort key is prefecture, insurer code and record type joined together. Only keys1
            ' to keys3 are filled in this method.
            For counter As Integer = 0 To OUTCNT
                keys0(counter) = keys0(counter) & keys1(counter)
                keys0(counter) = keys0(counter) & keys2(counter)
                keys0(counter) = keys0(counter) & keys3(counter)
                keys0(counter) = keys0(counter) & keys4(counter)
                keys0(counter) = keys0(counter) & keys5(counter)
            Next

            ' Array.Sort reorders ary to match the sorted keys0. The sort is not stable, so lines
            ' that share a key, such as different years, come out in no fixed order.
            System.Array.Sort(keys0, ary)


            For I As Integer = 0 To OUTCNT
                ' Empty entries, including the placeholder left when there are no rows, are not
                ' written.
                If ary(I) <> "" Then Call sw.Write(ary(I))
            Next

            sw.Close()

        Catch ex As Exception

            Throw New Exception("DJOY060027 " & ex.Message, ex)

        Finally

            If sw IsNot Nothing Then sw.Dispose()

            ' This runs in Finally, so it also runs after a failure. With no rows the empty file
            ' just created is removed; otherwise the number of lines is added to JISCNT.
            If OUTCNT = -1 And IO.File.Exists(gPATH) Then IO.File.Delete(gPATH) Else JISCNT += OUTCNT + 1

            If dA IsNot Nothing Then dA.Dispose()

        End Try

        DJOY060027 = True

    End Function

End Class
