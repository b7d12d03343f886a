' Writes the rows of the class-level grid JISYFDW (row indexes 0 to OUTCNT) to the file gPATH as
' Shift-JIS text, one line per row. Each line holds the row's first six fields, then 84 spaces,
' then a body chosen by the code in field 3. The insurer code in a line is replaced by the one
' found in 保険者マスタ when a mapping exists. Lines are gathered in the shared array ary with sort keys
' in keys0, sorted together and then written. The row count is added to JISCNT, and a run with no
' rows leaves no file behind.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjH30
    '年度
    '都道府県
    '保険者
    'ｼｽﾃﾑ種別
    '組織番号
    '作成年月日

    Public Function DJOY07023F09(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gPATH As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim s As OdbcDataReader = Nothing

        Dim outST As String = ""

        ' Reset the shared key and line arrays to one empty element each, so no rows from an
        ' earlier call remain and the ReDim Preserve in the loop grows them from a fresh start.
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

        ' The result stays False until the last line; any failure leaves through the Catch as an
        ' exception, not as a False result.
        DJOY07023F09 = False

        ' Declared outside Try so that Finally can release the file even when opening or writing
        ' fails.
        Dim sw As System.IO.StreamWriter = Nothing
        Try

            'Shift-JISで書き込む
            Dim myEnc As Encoding = Encoding.GetEncoding(932)
            '書き込むファイルが既に存在している場合は、上書きする
            sw = New System.IO.StreamWriter(gPATH, False, myEnc)

            ' OUTCNT is the last row index, so OUTCNT = -1 means there are no rows and this loop
            ' body never runs.
            For i As Integer = 0 To OUTCNT

                ' The Refer lookup searches 保険者マスタ for OLDHCD where HCD is field 2 and TCD is
                ' field 1, building a condition such as "HCD=12 and TCD=13"; a result replaces
                ' field 2 as the insurer code.
                Dim fCol As String

                '保険者変更を反映
                fCol = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))

                ' A result of "0" is handled the same as no result, so field 2 is kept.
                If fCol = "0" Then
                    fCol = ""
                End If

                Dim f保険者 As String

                If fCol <> "" Then
                    f保険者 = fCol
                Else
                    f保険者 = JISYFDW(2, i)
                End If

                ' Body for code "01": field 140, then each of fields 47 to 53 followed by a run of
                ' nine fields from 77 up to 139. This is IRYO2 with field 140 in front.
                Dim RECEPT1 As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                ' IRYO1 to IRYO7 are the bodies for codes "02" to "08" in that order. IRYO1 and
                ' IRYO3 use the same columns in the same order, as do IRYO4 and IRYO6, and IRYO5
                ' and IRYO7.
                Dim IRYO1 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                Dim IRYO2 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim IRYO3 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' IRYO4 places a run of eight fields after each of fields 47 to 53 (77 to 84, 85
                ' to 92, and so on), ending at field 132.
                Dim IRYO4 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' IRYO5 is field 47, fields 77 to 84, field 48, then fields 85 to 99.
                Dim IRYO5 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim IRYO6 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim IRYO7 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                ' Pad each body with spaces to at least 924 characters; a longer body is not cut.
                ' For example, a 900-character body gains 24 spaces. The width counts characters,
                ' so full-width text takes more than 924 bytes once encoded in Shift-JIS.
                If RECEPT1.Length < 924 Then RECEPT1 = RECEPT1 & New String(" "c, 924 - RECEPT1.Length)
                If IRYO1.Length < 924 Then IRYO1 = IRYO1 & New String(" "c, 924 - IRYO1.Length)
                If IRYO2.Length < 924 Then IRYO2 = IRYO2 & New String(" "c, 924 - IRYO2.Length)
                If IRYO3.Length < 924 Then IRYO3 = IRYO3 & New String(" "c, 924 - IRYO3.Length)
                If IRYO4.Length < 924 Then IRYO4 = IRYO4 & New String(" "c, 924 - IRYO4.Length)
                If IRYO5.Length < 924 Then IRYO5 = IRYO5 & New String(" "c, 924 - IRYO5.Length)
                If IRYO6.Length < 924 Then IRYO6 = IRYO6 & New String(" "c, 924 - IRYO6.Length)
                If IRYO7.Length < 924 Then IRYO7 = IRYO7 & New String(" "c, 924 - IRYO7.Length)
                ' Line layout: fields 0 and 1, the insurer code, fields 3, 4 and 5, 84 spaces, the
                ' body, and a newline.
                outST = ""

                outST = outST & JISYFDW(0, i)
                outST = outST & JISYFDW(1, i)
                ' Val turns the code into a number and ToString("000") pads it to three digits.
                ' "7" gives "007", an empty or non-numeric code gives "000", and 1234 stays four
                ' digits.
                outST = outST & Val(f保険者).ToString("000")
                outST = outST & JISYFDW(3, i)
                outST = outST & JISYFDW(4, i)
                outST = outST & JISYFDW(5, i)
                outST = outST & Space(84)

                ' Field 3 picks the body: "01" takes RECEPT1, and "02" to "08" take IRYO1 to
                ' IRYO7. Any other code gives no body, so the line ends after the 84 spaces.
                outST = outST & (If(JISYFDW(3, i) = "01", RECEPT1,
                                 If(JISYFDW(3, i) = "02", IRYO1,
                                 If(JISYFDW(3, i) = "03", IRYO2,
                                 If(JISYFDW(3, i) = "04", IRYO3,
                                 If(JISYFDW(3, i) = "05", IRYO4,
                                 If(JISYFDW(3, i) = "06", IRYO5,
                                 If(JISYFDW(3, i) = "07", IRYO6,
                                 If(JISYFDW(3, i) = "08", IRYO7, "")))))))))


                outST = outST & vbNewLine

                '--------------------------------------------

                ReDim Preserve keys0(i)
                ' Grow the arrays by one element per row. New elements start as Nothing, and
                ' keys0, keys4 and keys5 are given no value in this loop.
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' The key parts are field 1, the same three-digit insurer code used in the line,
                ' and field 3.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(f保険者).ToString("000")
                keys3(i) = JISYFDW(3, i)
                ary(i) = outST


            Next i

            'ソートキー作成
            For i As Integer = 0 To OUTCNT
                ' Elements never set are Nothing, which + concatenation treats as empty text. The
                ' key therefore becomes field 1, then the insurer code, then field 3; for example,
                ' "13", "007" and "02" give "1300702".
                keys0(i) = keys0(i) + keys1(i)
                keys0(i) = keys0(i) + keys2(i)
                keys0(i) = keys0(i) + keys3(i)
                keys0(i) = keys0(i) + keys4(i)
                keys0(i) = keys0(i) + keys5(i)
            Next i

            'ソートする
            Array.Sort(keys0, ary)

            ' The sort before this loop reorders ary along with keys0 using the default comparer
            ' and does not keep rows with equal keys in input order. Lines are then written in key
            ' order with no separator, since each already ends in a newline.
            For i As Integer = 0 To OUTCNT
                If ary(i) <> "" Then
                    sw.Write(ary(i))
                End If
            Next i

            'ファイルを閉じる
            sw.Close()

        Catch exp As Exception
            '例外が発生したときの処理
            Throw New Exception("DJOY07023F09 " & exp.Message, exp)
        Finally
            ' Releases the file when an exception skipped Close; after a normal Close this second
            ' release has no effect.
            If sw IsNot Nothing Then sw.Dispose()

            ' This runs after success and after failure alike. With no rows, the file opened above
            ' is empty and is deleted; otherwise the row count OUTCNT + 1 is added to JISCNT, so
            ' OUTCNT = 4 adds 5.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If s IsNot Nothing Then
                s.Dispose()
            End If

        End Try
        ' Reached only when the Try block finished, because the Catch always throws.
        DJOY07023F09 = True

    End Function

End Class
