' Builds a fixed-width text export from the rows held in the shared two-dimensional array JISYFDW,
' one record per row index 0 through OUTCNT. Each record is put together from a header of selected
' fields, an insurer code looked up through Refer, and one of twelve section layouts picked by the
' value of field 3. It is then stored in the shared array ary, with a sort key in keys0. After
' every row is built, the records are sorted by that key and written to gPATH in code page 932,
' and the shared counter JISCNT is advanced by the row count. The arrays keys0 to keys5 and ary
' are reset at the start of each call, so they only reflect the most recent export.
Partial Public Class FPDCLASSjH30


#Region "J-IS様式フォーマット作成"
    ''' <summary>
    ''' Returns True when the file is written, and any failure is rethrown as an exception, so a
    ''' call that returns gives True. OUTCNT must be the last valid row index of JISYFDW, or -1 when
    ''' there are no rows. JISYFDW needs a field dimension reaching index 140, because field 140 is
    ''' read for type 01.
    ''' </summary>
    Public Function DJOY070211F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String _
        , ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim cm As Odbc.OdbcCommand
        Dim cn As Odbc.OdbcConnection

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim SS As String = ""
        Dim cnt As Integer

        Dim buff As String

        ' Each key array and ary is cut back to a single empty element so entries from an earlier
        ' call cannot join this sort; the loop below regrows them to OUTCNT + 1 entries.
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

        DJOY070211F13 = False


        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is the Japanese Shift_JIS encoding, so the 924- and 84-character
            ' paddings below count characters, not bytes; a full-width character takes two bytes
            ' in the file.
            Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            ' Passing False for append means an existing file at gPATH is overwritten rather than
            ' extended.
            sw = New System.IO.StreamWriter(gPATH, False, enc)

            ' Fields are addressed as JISYFDW(field, row), and each pass builds one complete
            ' record for row i.
            For i As Integer = 0 To OUTCNT
                '■厚労省開発の変換テーブルを使って変換をする
                '保険者番号は旧保険者番号に変換する
                Dim st As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i) & " and TCD=" & JISYFDW(1, i))

                ' A lookup result of "0" is treated the same as no result, so a zero OLDHCD falls
                ' back to the current insurer number from field 2.
                If st = "0" Then
                    st = ""
                End If

                Dim oldhcd As String = If(st = "", JISYFDW(2, i), st)


                ' Each secnameNN is the body used for record type NN. Type 01 alone starts with
                ' field 140. After that it matches types 02, 04 and 05, which take field 47 and
                ' then fields 77 to 139, with one of fields 48 to 53 inserted after every nine of
                ' them.
                Dim secname01 As String = JISYFDW(140, i) & JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim secname02 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                ' Types 03 and 06 use field 47 followed by fields 77 to 93 only, with none of
                ' fields 48 to 53.
                Dim secname03 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                Dim secname04 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim secname05 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(48, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(49, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(50, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(51, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(52, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(53, i) & JISYFDW(131, i) & JISYFDW(132, i) & JISYFDW(133, i) & JISYFDW(134, i) & JISYFDW(135, i) & JISYFDW(136, i) & JISYFDW(137, i) & JISYFDW(138, i) & JISYFDW(139, i)
                Dim secname06 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(93, i)
                ' Types 07, 08, 10 and 11 put field 48 after field 84, then one of fields 49 to 53
                ' after every eight further fields, and end at field 132.
                Dim secname07 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim secname08 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                ' Types 09 and 12 use field 47 followed by fields 77 to 91.
                Dim secname09 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)
                Dim secname10 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim secname11 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(48, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i) & JISYFDW(92, i) & JISYFDW(49, i) & JISYFDW(93, i) & JISYFDW(94, i) & JISYFDW(95, i) & JISYFDW(96, i) & JISYFDW(97, i) & JISYFDW(98, i) & JISYFDW(99, i) & JISYFDW(100, i) & JISYFDW(50, i) & JISYFDW(101, i) & JISYFDW(102, i) & JISYFDW(103, i) & JISYFDW(104, i) & JISYFDW(105, i) & JISYFDW(106, i) & JISYFDW(107, i) & JISYFDW(108, i) & JISYFDW(51, i) & JISYFDW(109, i) & JISYFDW(110, i) & JISYFDW(111, i) & JISYFDW(112, i) & JISYFDW(113, i) & JISYFDW(114, i) & JISYFDW(115, i) & JISYFDW(116, i) & JISYFDW(52, i) & JISYFDW(117, i) & JISYFDW(118, i) & JISYFDW(119, i) & JISYFDW(120, i) & JISYFDW(121, i) & JISYFDW(122, i) & JISYFDW(123, i) & JISYFDW(124, i) & JISYFDW(53, i) & JISYFDW(125, i) & JISYFDW(126, i) & JISYFDW(127, i) & JISYFDW(128, i) & JISYFDW(129, i) & JISYFDW(130, i) & JISYFDW(131, i) & JISYFDW(132, i)
                Dim secname12 As String = JISYFDW(47, i) & JISYFDW(77, i) & JISYFDW(78, i) & JISYFDW(79, i) & JISYFDW(80, i) & JISYFDW(81, i) & JISYFDW(82, i) & JISYFDW(83, i) & JISYFDW(84, i) & JISYFDW(85, i) & JISYFDW(86, i) & JISYFDW(87, i) & JISYFDW(88, i) & JISYFDW(89, i) & JISYFDW(90, i) & JISYFDW(91, i)

                ' Each body is right-padded with spaces to 924 characters, so a 900-character body
                ' gets 24 spaces. A body already 924 characters or longer is kept as is rather
                ' than cut, which makes that record longer.
                If secname01.Length < 924 Then
                    secname01 = secname01 & New [String](" ", 924 - secname01.Length)
                End If
                If secname02.Length < 924 Then
                    secname02 = secname02 & New [String](" ", 924 - secname02.Length)
                End If
                If secname03.Length < 924 Then
                    secname03 = secname03 & New [String](" ", 924 - secname03.Length)
                End If
                If secname04.Length < 924 Then
                    secname04 = secname04 & New [String](" ", 924 - secname04.Length)
                End If
                If secname05.Length < 924 Then
                    secname05 = secname05 & New [String](" ", 924 - secname05.Length)
                End If
                If secname06.Length < 924 Then
                    secname06 = secname06 & New [String](" ", 924 - secname06.Length)
                End If
                If secname07.Length < 924 Then
                    secname07 = secname07 & New [String](" ", 924 - secname07.Length)
                End If
                If secname08.Length < 924 Then
                    secname08 = secname08 & New [String](" ", 924 - secname08.Length)
                End If
                If secname09.Length < 924 Then
                    secname09 = secname09 & New [String](" ", 924 - secname09.Length)
                End If
                If secname10.Length < 924 Then
                    secname10 = secname10 & New [String](" ", 924 - secname10.Length)
                End If
                If secname11.Length < 924 Then
                    secname11 = secname11 & New [String](" ", 924 - secname11.Length)
                End If
                If secname12.Length < 924 Then
                    secname12 = secname12 & New [String](" ", 924 - secname12.Length)
                End If


                ' Record layout: field 0, field 1, the three-digit insurer code, fields 3 to 5, 84
                ' spaces, then the section body, ending with CRLF.
                SS = ""
                SS = SS & JISYFDW(0, i)
                SS = SS & JISYFDW(1, i)
                ' Val reads the leading number and ToString("000") pads it to at least three
                ' digits: "7" becomes "007", "1234" stays "1234", and an empty or non-numeric code
                ' becomes "000".
                SS = SS & Val(oldhcd).ToString("000")
                SS = SS & JISYFDW(3, i)
                SS = SS & JISYFDW(4, i)
                SS = SS & JISYFDW(5, i)
                SS = SS & New [String](" ", 84)

                ' Field 3 must be exactly one of "01" to "12". Any other value, such as "1" or
                ' "13", gives an empty body, so the record ends right after the 84 spaces.
                SS = SS & If(JISYFDW(3, i) = "01", secname01, If(JISYFDW(3, i) = "02", secname02, If(JISYFDW(3, i) = "03", secname03, If(JISYFDW(3, i) = "04", secname04, If(JISYFDW(3, i) = "05", secname05, If(JISYFDW(3, i) = "06", secname06, If(JISYFDW(3, i) = "07", secname07, If(JISYFDW(3, i) = "08", secname08, If(JISYFDW(3, i) = "09", secname09, If(JISYFDW(3, i) = "10", secname10, If(JISYFDW(3, i) = "11", secname11, If(JISYFDW(3, i) = "12", secname12, ""))))))))))))
                SS = SS & vbCrLf

                ' ReDim Preserve grows each array to index i while keeping earlier entries. keys0,
                ' keys4 and keys5 gain Nothing slots here, which the string concatenation below
                ' treats as empty.
                ReDim Preserve keys0(i)
                ReDim Preserve keys1(i)
                ReDim Preserve keys2(i)
                ReDim Preserve keys3(i)
                ReDim Preserve keys4(i)
                ReDim Preserve keys5(i)
                ReDim Preserve ary(i)

                ' The sort key parts are field 1, the same three-digit insurer code written in the
                ' header, and the record type from field 3; field 0 is not part of the key.
                keys1(i) = JISYFDW(1, i)
                keys2(i) = Val(oldhcd).ToString("000")
                keys3(i) = JISYFDW(3, i)

                ary(i) = SS
            Next

            ' keys0(p) ends up as field 1, then insurer code, then type; for example, "13", "007"
            ' and "02" give "1300702". keys4 and keys5 add nothing, as they hold only empty
            ' strings or Nothing.
            For p As Integer = 0 To OUTCNT
                keys0(p) += keys1(p)
                keys0(p) += keys2(p)
                keys0(p) += keys3(p)
                keys0(p) += keys4(p)
                keys0(p) += keys5(p)
            Next

            ' Array.Sort reorders ary in step with keys0 using the default, culture-sensitive
            ' string comparer. The sort is not stable, so records with equal keys can be written
            ' in either order.
            Array.Sort(keys0, ary)

            For cnt = 0 To OUTCNT
                ' Records already end in CRLF, so Write adds no separator of its own.
                If ary(cnt) <> "" Then sw.Write(ary(cnt))
            Next

            ' Close flushes the buffered text to the file. The later Dispose in Finally then has
            ' no further effect, and it also releases the file when an exception skipped this
            ' line.
            sw.Close()


        Catch ex As Exception
            ' The caught exception is kept as InnerException, and the method name is prefixed to
            ' the message so the caller can tell which export failed.
            Throw New Exception("DJOY070211F13 " & ex.Message, ex)
        Finally
            If sw IsNot Nothing Then sw.Dispose()
            ' With OUTCNT = -1 no row is written, so the empty file just created is deleted and
            ' the count is left unchanged. Otherwise JISCNT grows by OUTCNT + 1. Because this runs in
            ' Finally, that also happens when the export throws.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
                '件数を記録しない
            Else
                ' If OUTCNT is -1 but no file exists, this branch runs and adds 0, so the count
                ' still does not change.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Reached only when no exception escaped, so True means every record was written and the
        ' file closed.
        DJOY070211F13 = True

    End Function

#End Region

End Class
