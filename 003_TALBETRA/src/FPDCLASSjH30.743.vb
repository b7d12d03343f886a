' Writes one fixed-layout text record per row of the JISYFDW table to a Shift_JIS file, sorted by
' processing month, insurer number and data type. JISYFDW is indexed column first, so JISYFDW(c,
' i) is column c of row i, and rows run from 0 to OUTCNT. Each record has a header from columns 0
' to 5, 84 spaces of filler, then a body whose column layout is chosen by the data type in column
' 3. In the header, the insurer number is replaced by an older code from the insurer master when
' one exists. Records and their sort keys are collected in parallel arrays, sorted together and
' written. Afterwards the running count JISCNT is advanced by the row count, or the file is
' removed when there were no rows.
Option Strict Off
Imports System
Imports System.Text
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports Microsoft.VisualBasic
Imports System.IO


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once the file at gPATH has been written. On any failure the exception is
    ''' rethrown, wrapped with the method name, so a caller never receives False.
    ''' </summary>
    Public Function DJOY08021FZ09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim da As OdbcDataReader = Nothing
        Dim OutPut As String = "" '書込データ
        '並べ替え用
        ReDim keys0(0)
        ' The key arrays and ary are not local to this method, so each is reset to one empty slot
        ' here to drop anything left from an earlier call. With no rows (OUTCNT = -1) the sort
        ' below still gets this single matching pair.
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

        DJOY08021FZ09 = False

        Dim reader As System.IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS, so every record is encoded in that code page.
            Dim sEncode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False overwrites any existing file at gPATH instead of appending to it.
            reader = New System.IO.StreamWriter(gPATH, False, sEncode)

            For i As Integer = 0 To OUTCNT
                ' Looks up OLDHCD in the insurer master where HCD equals column 2 and TCD equals
                ' column 1 of this row. Both values are pasted into the condition text without
                ' quotes.
                Dim gHCD As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i)) 'OLDHCD　 
                ' A result of "0" is treated the same as having no older code.
                If gHCD = "0" Then
                    gHCD = ""
                End If

                Dim WK_HCD As String

                ' When an older code exists, it replaces the row's own insurer number in both the
                ' header and the sort key. Otherwise column 2 is used.
                If gHCD <> "" Then 'OLDHCD　 
                    WK_HCD = gHCD
                Else
                    WK_HCD = JISYFDW(2, i)
                End If

                ' All eight bodies below are built for every row, though only one is written.
                ' Layout 01 starts with column 140, followed by seven groups: each is one of
                ' columns 47 to 53, followed by nine columns in turn from 77 to 139.
                Dim gﾃﾞｰﾀ01 = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                            JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                            JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
                            JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                            JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                            JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
                            JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' Layout 02 is the first two groups of layout 01 plus columns 95 to 102. Layout 04
                ' below is identical.
                Dim gﾃﾞｰﾀ02 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                            JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                            JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Layout 03 is layout 01 without the leading column 140.
                Dim gﾃﾞｰﾀ03 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                            JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) &
                            JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) &
                            JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) &
                            JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) &
                            JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) &
                            JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim gﾃﾞｰﾀ04 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) &
                            JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)
                ' Layout 05 uses the same seven lead columns, 47 to 53, but each is followed by
                ' eight columns, ending at column 132. Layout 07 below is identical.
                Dim gﾃﾞｰﾀ05 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) &
                            JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) &
                            JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                            JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) &
                            JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) &
                            JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' Layout 06 is the first two groups of layout 05 plus columns 93 to 99. Layout 08
                ' below is identical.
                Dim gﾃﾞｰﾀ06 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) &
                            JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) &
                            JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                Dim gﾃﾞｰﾀ07 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) &
                            JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) &
                            JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) &
                            JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) &
                            JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) &
                            JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim gﾃﾞｰﾀ08 = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) &
                            JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)
                ' Each body is right-padded with spaces to at least 924 characters, and a longer
                ' body is kept whole rather than cut. For example, a 900-character body gets 24
                ' spaces. Length counts characters, not encoded bytes, so double-byte characters
                ' make the written body longer than 924 bytes.
                If gﾃﾞｰﾀ01.Length < 924 Then
                    gﾃﾞｰﾀ01 = gﾃﾞｰﾀ01 & New String(" "c, 924 - gﾃﾞｰﾀ01.Length)
                End If
                If gﾃﾞｰﾀ02.Length < 924 Then
                    gﾃﾞｰﾀ02 = gﾃﾞｰﾀ02 & New String(" "c, 924 - gﾃﾞｰﾀ02.Length)
                End If
                If gﾃﾞｰﾀ03.Length < 924 Then
                    gﾃﾞｰﾀ03 = gﾃﾞｰﾀ03 & New String(" "c, 924 - gﾃﾞｰﾀ03.Length)
                End If
                If gﾃﾞｰﾀ04.Length < 924 Then
                    gﾃﾞｰﾀ04 = gﾃﾞｰﾀ04 & New String(" "c, 924 - gﾃﾞｰﾀ04.Length)
                End If
                If gﾃﾞｰﾀ05.Length < 924 Then
                    gﾃﾞｰﾀ05 = gﾃﾞｰﾀ05 & New String(" "c, 924 - gﾃﾞｰﾀ05.Length)
                End If
                If gﾃﾞｰﾀ06.Length < 924 Then
                    gﾃﾞｰﾀ06 = gﾃﾞｰﾀ06 & New String(" "c, 924 - gﾃﾞｰﾀ06.Length)
                End If
                If gﾃﾞｰﾀ07.Length < 924 Then
                    gﾃﾞｰﾀ07 = gﾃﾞｰﾀ07 & New String(" "c, 924 - gﾃﾞｰﾀ07.Length)
                End If
                If gﾃﾞｰﾀ08.Length < 924 Then
                    gﾃﾞｰﾀ08 = gﾃﾞｰﾀ08 & New String(" "c, 924 - gﾃﾞｰﾀ08.Length)
                End If
                OutPut = "" '初期化
                OutPut = OutPut & JISYFDW(0, i) '処理区分

                OutPut = OutPut & JISYFDW(1, i) '処理年月
                ' Val reads the leading number, so "7" becomes "007" and an empty code becomes
                ' "000". A four-digit code stays four digits and widens the header by one
                ' character.
                OutPut = OutPut & Val(WK_HCD).ToString("000") '保険者番号 'OLDHCD　 
                OutPut = OutPut & JISYFDW(3, i) 'データ識別番号
                OutPut = OutPut & JISYFDW(4, i)
                OutPut = OutPut & JISYFDW(5, i)

                ' Fixed 84-space filler between the header and the body.
                OutPut = OutPut & Space(84)

                ' The body is picked by the data type in column 3. Any value other than "01" to
                ' "08" gives an empty body, leaving only header, filler and line break.
                OutPut = OutPut & If(JISYFDW(3, i) = "01", gﾃﾞｰﾀ01,
                                     If(JISYFDW(3, i) = "02", gﾃﾞｰﾀ02,
                                        If(JISYFDW(3, i) = "03", gﾃﾞｰﾀ03,
                                           If(JISYFDW(3, i) = "04", gﾃﾞｰﾀ04,
                                              If(JISYFDW(3, i) = "05", gﾃﾞｰﾀ05,
                                                 If(JISYFDW(3, i) = "06", gﾃﾞｰﾀ06,
                                                    If(JISYFDW(3, i) = "07", gﾃﾞｰﾀ07,
                                                        If(JISYFDW(3, i) = "08", gﾃﾞｰﾀ08, ""))))))))

                ' Each record carries its own CRLF, so the writes below add no separator between
                ' records.
                OutPut = OutPut & vbCrLf

                '並び替え用のキー(処理年月、保険者番号、データ識別番号)の中身を作成
                ReDim Preserve keys0(i)
                ' The arrays grow by one slot per row, so index i in every array belongs to row i.
                ' This is what lets the sort keep keys and records paired.
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' keys4 and keys5 are never filled in this loop, so past slot 0 they stay Nothing
                ' and add nothing to the combined key.
                keys1(i) = JISYFDW(1, i) '処理年月
                keys2(i) = Val(WK_HCD).ToString("000") '保険者番号 'OLDHCD　 
                keys3(i) = JISYFDW(3, i)
                ary(i) = OutPut
            Next
            For i = 0 To OUTCNT
                ' The combined key is month, then the three-digit insurer number, then data type;
                ' insurer 7 with type "03" ends in "00703". Keys compare as strings, so within one
                ' month a four-digit insurer such as 1000 sorts before 999.
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next

            ' Array.Sort reorders ary in step with keys0. The sort is not stable, so records with
            ' equal keys may come out in any order.
            Array.Sort(keys0, ary) '並べ替え 20150615シート関連第1,第2削除
            For i = 0 To OUTCNT
                If ary(i) <> "" Then
                    reader.Write(ary(i))
                End If
            Next

            ' Closing flushes the buffered text to the file before the Finally block checks for
            ' it.
            reader.Close()

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and its message is prefixed
            ' with the method name.
            Throw New Exception("DJOY08021FZ09 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then reader.Dispose()
            ' This runs even after an exception. With no records the file opened above is still
            ' created empty, so it is removed here. Otherwise JISCNT grows by OUTCNT + 1, the
            ' record count.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then  '0レコードワークファイルを削除
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1 'カウントアップ 20150615  複数保険者対策カウント
            End If

            If da IsNot Nothing Then da.Dispose()
        End Try

        ' Reached only when nothing was thrown, so a normal return always yields True.
        DJOY08021FZ09 = True

    End Function

End Class
