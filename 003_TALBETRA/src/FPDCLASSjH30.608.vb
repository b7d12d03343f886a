' Writes one fixed-layout text file in Shift_JIS from the class-level row table JISYFDW, with one
' line per row from 0 to OUTCNT. For each row, the insurer number is replaced by an old number
' from the insurer master when one exists. A header is then built from the leading columns, and a
' body is chosen by the type code in column 3 from eight column layouts, each padded to 924
' characters. Lines are collected in ary alongside sort keys, ordered by year, insurer and type,
' and then written. JISCNT grows by the row count, or the file is deleted when there are no rows.
Option Strict Off
Option Explicit On

imports System.Data.OleDb
imports System.IO
imports System.Text
Partial Public Class FPDCLASSjH30
    '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 -------------------------------------------------　ここから
    '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 ----------------------------------------------------　ここまで

    Public Function DJOY07031F09(g開始年度 As String, g終了年度 As String, gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim sOut As String = ""
        Dim i As Integer
        Dim 保険者番号 As String
        Dim 旧保険者番号 As String

        '出力変数
        ReDim ary(0)            '出力内容
        ' These class-level arrays are cut back to one element on each call, so nothing from an
        ' earlier export survives. Only index 0 is set to an empty string here; the elements added
        ' later by ReDim Preserve start as Nothing.
        ReDim keys0(0)          'ソート用キー
        ReDim keys1(0)          'ソート用キー
        ReDim keys2(0)          'ソート用キー
        ReDim keys3(0)          'ソート用キー
        ReDim keys4(0)          'ソート用キー
        ReDim keys5(0)          'ソート用キー
        keys0(0) = "" : keys1(0) = "" : keys2(0) = "" : keys3(0) = "" : keys4(0) = "" : keys5(0) = "" : ary(0) = ""

        ' This is set before the Try, but an exception is always rethrown from the Catch. Callers
        ' therefore see either True at the end or an exception, never a False return.
        DJOY07031F09 = False        'データセットフラグ

        Dim ObjWriter As System.IO.StreamWriter = Nothing
        Try


            'エンコーディングを指定
            Const SHIFT_JIS = 932
            ' Code page 932 means that full-width characters take two bytes in the file. The
            ' 924-character padding below counts characters, not bytes, so a body's byte length
            ' depends on its content.
            Dim SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(SHIFT_JIS) 'SHIFT_JIS
            '書き込むファイルが既に存在している場合は、上書き
            ObjWriter = New System.IO.StreamWriter(gPATH, False, SJIS)



            ' JISYFDW is indexed as (column, row). OUTCNT is the last row index, so OUTCNT = -1
            ' means no rows, and this loop is skipped.
            For i = 0 To OUTCNT

                '2006/09/26 旧保険者番号取得
                '旧保険者番号変換
                旧保険者番号 = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))
                ' When the master holds "0" for the old number, it is treated the same as no old
                ' number, so the row keeps its own number from column 2.
                If 旧保険者番号 = "0" Then
                    旧保険者番号 = ""
                End If

                '新取得
                If 旧保険者番号 <> "" Then
                    保険者番号 = 旧保険者番号
                Else
                    保険者番号 = JISYFDW(2, i)
                End If

                ' Column 140 comes first, and then each of columns 47 to 53 is followed by a run
                ' of nine columns, from 77 to 139. All eight layouts are built for every row, but
                ' the Select Case below appends only the one that matches column 3.
                Dim strGyousu As String = JISYFDW(140, i) & _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & _
                          JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & _
                          JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & _
                          JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & _
                          JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & _
                          JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & _
                          JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                ' Padding only lengthens a body. For example, a 900-character body gets 24 spaces
                ' appended, while a body longer than 924 characters is written at full length,
                ' which shifts the fixed layout.
                If Len(strGyousu) < 924 Then
                    strGyousu = strGyousu & New String(" ", 924 - Len(strGyousu))
                End If

                ' This layout uses the 47 and 48 blocks with nine columns each, then columns 95 to
                ' 102 with no leading block column.
                Dim strTokusyuAn As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & _
                          JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & _
                          JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                If Len(strTokusyuAn) < 924 Then
                    strTokusyuAn = strTokusyuAn & New String(" ", 924 - Len(strTokusyuAn))
                End If

                ' This is the same sequence as strGyousu, without column 140 at the front.
                Dim strTokusyu As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & _
                          JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & _
                          JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & _
                          JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & _
                          JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & _
                          JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & _
                          JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)

                If Len(strTokusyu) < 924 Then
                    strTokusyu = strTokusyu & New String(" ", 924 - Len(strTokusyu))
                End If

                ' The column sequence here is identical to strTokusyuAn.
                Dim strKourei As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & _
                          JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & _
                          JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i)

                If Len(strKourei) < 924 Then
                    strKourei = strKourei & New String(" ", 924 - Len(strKourei))
                End If

                ' Each of columns 47 to 53 is followed by eight columns here instead of nine, so
                ' the runs cover 77 to 132.
                Dim strTokKatakoshoId As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & _
                          JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & _
                          JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & _
                          JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & _
                          JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & _
                          JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & _
                          JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                If Len(strTokKatakoshoId) < 924 Then
                    strTokKatakoshoId = strTokKatakoshoId & New String(" ", 924 - Len(strTokKatakoshoId))
                End If

                ' This layout is the 47 and 48 blocks with eight columns each, followed by columns
                ' 93 to 99.
                Dim strtokrojin As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & _
                          JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & _
                          JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                If Len(strtokrojin) < 924 Then
                    strtokrojin = strtokrojin & New String(" ", 924 - Len(strtokrojin))
                End If

                ' The column sequence here is identical to strTokKatakoshoId.
                Dim stryure As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & _
                          JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & _
                          JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & _
                          JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & _
                          JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & _
                          JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & _
                          JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)

                If Len(stryure) < 924 Then
                    stryure = stryure & New String(" ", 924 - Len(stryure))
                End If

                ' The column sequence here is identical to strtokrojin.
                Dim sその他 As String = _
                          JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & _
                          JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & _
                          JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i)

                If Len(sその他) < 924 Then
                    sその他 = sその他 & New String(" ", 924 - Len(sその他))
                End If

                ' The header part of a line is column 0, column 1, the insurer number, then
                ' columns 3, 4 and 5, and 84 spaces. The chosen body follows.
                sOut = ""
                sOut = sOut & JISYFDW(0, i)                         'レコード種別ｺｰﾄﾞ
                sOut = sOut & JISYFDW(1, i)                         '開始年度
                ' Val turns the number into a Double and formats it to at least three digits. For
                ' example, "7" gives "007", "1234" stays "1234", and an empty value gives "000".
                sOut = sOut & Val(保険者番号).ToString("000")       '保険者番号
                sOut = sOut & JISYFDW(3, i)                         '種類
                sOut = sOut & JISYFDW(4, i)                         'レセプト情報区分

                '2015/02/17 厚生年金基金追加 ----------------------------------------------------------------------------------------------------------------->>>>>>>>
                sOut = sOut & JISYFDW(5, i)                         '保険者等の区分
                sOut = sOut & New String(" ", 84)                   '予備
                '2015/02/17 厚生年金基金追加 ----------------------------------------------------------------------------------------------------------------<<<<<<<<

                Select Case JISYFDW(3, i)

                    ' Column 3 must hold "01" through "08". Any other value matches no case, so
                    ' the line gets only the header and a line break.
                    Case "01"
                        sOut = sOut & strGyousu

                    Case "02"
                        sOut = sOut & strTokusyuAn

                    Case "03"
                        sOut = sOut & strTokusyu

                    Case "04"
                        sOut = sOut & strKourei

                    Case "05"
                        sOut = sOut & strTokKatakoshoId

                    Case "06"
                        sOut = sOut & strtokrojin

                    Case "07"
                        sOut = sOut & stryure

                    Case "08"
                        sOut = sOut & sその他

                End Select

                '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 -------------------------------------------------　ここから
                sOut = sOut & vbNewLine
                ' Each pass grows every array to i + 1 elements, and Preserve keeps the entries
                ' already stored. keys4 and keys5 are resized but never filled, so their new
                ' elements stay Nothing.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' The key parts use the same formatted insurer number as the line itself.
                ' Zero-padding keeps the numbers in numeric order when sorted as text, so "009"
                ' comes before "012".
                keys1(i) = JISYFDW(1, i)                         '開始年度
                keys2(i) = Val(保険者番号).ToString("000")       '保険者番号
                keys3(i) = JISYFDW(3, i)                         '種類

                ary(i) = sOut
                '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 ----------------------------------------------------　ここまで

            Next

            '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 -------------------------------------------------　ここから
            For i = 0 To OUTCNT
                ' The & operator treats Nothing as an empty string. The unset keys0, keys4 and
                ' keys5 entries therefore add nothing, and the key becomes year, then insurer,
                ' then type.
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next i

            ' This sorts keys0 and moves each ary entry with its key, so the lines come out
            ' ordered by year, insurer and type. Array.Sort is not stable, so lines with equal
            ' keys can come out in any order.
            Array.Sort(keys0, ary)             '開始(キー)

            For i = 0 To OUTCNT
                ' Every line built above ends with a line break, so each filled entry passes this
                ' test and is written.
                If ary(i) <> "" Then
                    ObjWriter.Write(ary(i))          'ファイル書き込み
                End If
            Next
            '2008/11/10 障害報告No.74 保険者、種類以下数字文字がれる対策 ----------------------------------------------------　ここまで

            'クローズ
            ObjWriter.Close()


        Catch ex As Exception

            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07031F09 " & ex.Message, ex)

        Finally
            ' On success the writer is already closed, and disposing it again does no harm. On
            ' failure this releases the file handle before the delete below can run.
            If ObjWriter IsNot Nothing Then ObjWriter.Dispose()

            ' With no rows, the loop never runs, so the file created by the writer is empty and is
            ' removed. Because this sits in Finally, the else branch adds to JISCNT even when an
            ' exception is being rethrown.
            If OUTCNT = -1 And File.Exists(gPATH) Then
                File.Delete(gPATH)
            Else
                'ヘッダーレコードとデータを件数に加えているため
                JISCNT = JISCNT + OUTCNT + 1
            End If

            ' Dr is only disposed here when it has been set.
            If Not Dr Is Nothing Then Dr.Dispose()

        End Try

        ' This is reached only when no exception was thrown.
        DJOY07031F09 = True        'データセットフラグ

    End Function



End Class
