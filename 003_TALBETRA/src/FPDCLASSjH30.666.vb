' Turns the rows held in the shared two-dimensional array JISYFDW (rows 0 to OUTCNT) into
' fixed-layout text records and writes them, sorted, to one Shift_JIS file. Each record has a
' header built from fields 0 to 5, with field 2 possibly replaced by a code looked up through
' Refer. A body follows, assembled from fields 47 to 53 and 77 to 140 in a layout picked by the
' data class in field 3. JISYFDW and OUTCNT must be filled before the call. The shared arrays
' keys0 to keys5 and ary are rebuilt on every call. JISCNT accumulates the number of rows written
' across calls.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes one record per JISYFDW row to gPATH, replacing any existing file. It returns True on
    ''' every normal exit; any failure is rethrown as an exception whose message starts with the
    ''' method name, so callers never see False.
    ''' </summary>
    Public Function DJOY07036F09(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dr03 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLSTR As String = ""

        ' The shared sort buffers are cut back to a single slot so that a longer previous run
        ' cannot leave extra rows behind.
        ReDim keys0(0)
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        ' keys0 is only ever extended by concatenation in the key-building loop below, so each of
        ' its slots must start empty. Otherwise text from an earlier call would be prefixed to the
        ' new sort keys.
        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ary(0) = ""


        ' No code path returns this value: success overwrites it at the end, and failures leave
        ' through the rethrow in the Catch block.
        DJOY07036F09 = False

        Dim sw03 As System.IO.StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS. Passing False to the writer truncates any existing file
            ' at gPATH instead of appending to it.
            Dim sjisEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sw03 = New System.IO.StreamWriter(gPATH, False, sjisEnc)

            ' OUTCNT is the last row index, not a count: 4 means five rows (0 to 4), and -1 means
            ' no rows, so the body never runs.
            For i1 As Integer = 0 To OUTCNT
                Dim BANCODE As String
                ' Looks up a replacement code using fields 2 and 1 of the row. Both values are
                ' placed into the condition text as they are, without quotes.
                Dim r As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & JISYFDW(2, i1) & " and TCD=" & JISYFDW(1, i1))
                ' A result of "0" is treated the same as no result, so BANCODE falls back to the
                ' row's own field 2. For example, a lookup result of "0" with field 2 equal to
                ' "15" gives BANCODE "15".
                If r = "0" Then r = ""
                BANCODE = If(r <> "", r, JISYFDW(2, i1))
                Dim JISDATA05 As String
                Dim JISDATA06 As String
                Dim JISDATA07 As String
                Dim JISDATA08 As String
                Dim JISDATA09 As String
                Dim JISDATA10 As String
                Dim JISDATA11 As String
                Dim JISDATA12 As String



                ' Body for data class "01": field 140 comes first. It is followed by seven groups,
                ' each made of one field from 47 to 53 and then nine consecutive fields. So 47 is
                ' followed by 77 to 85, 48 by 86 to 94, and so on, until 53 is followed by 131 to
                ' 139. That is 71 fields in all.
                JISDATA05 = JISYFDW(140, i1) _
                      & JISYFDW(47, i1) _
                      & JISYFDW(77, i1) _
                      & JISYFDW(78, i1) _
                      & JISYFDW(79, i1) _
                      & JISYFDW(80, i1) _
                      & JISYFDW(81, i1) _
                      & JISYFDW(82, i1) _
                      & JISYFDW(83, i1) _
                      & JISYFDW(84, i1) _
                      & JISYFDW(85, i1) _
                      & JISYFDW(48, i1) _
                      & JISYFDW(86, i1) _
                      & JISYFDW(87, i1) _
                      & JISYFDW(88, i1) _
                      & JISYFDW(89, i1) _
                      & JISYFDW(90, i1) _
                      & JISYFDW(91, i1) _
                      & JISYFDW(92, i1) _
                      & JISYFDW(93, i1) _
                      & JISYFDW(94, i1) _
                      & JISYFDW(49, i1) _
                      & JISYFDW(95, i1) _
                      & JISYFDW(96, i1) _
                      & JISYFDW(97, i1) _
                      & JISYFDW(98, i1) _
                      & JISYFDW(99, i1) _
                      & JISYFDW(100, i1) _
                      & JISYFDW(101, i1) _
                      & JISYFDW(102, i1) _
                      & JISYFDW(103, i1) _
                      & JISYFDW(50, i1) _
                      & JISYFDW(104, i1) _
                      & JISYFDW(105, i1) _
                      & JISYFDW(106, i1) _
                      & JISYFDW(107, i1) _
                      & JISYFDW(108, i1) _
                      & JISYFDW(109, i1) _
                      & JISYFDW(110, i1) _
                      & JISYFDW(111, i1) _
                      & JISYFDW(112, i1) _
                      & JISYFDW(51, i1) _
                      & JISYFDW(113, i1) _
                      & JISYFDW(114, i1) _
                      & JISYFDW(115, i1) _
                      & JISYFDW(116, i1) _
                      & JISYFDW(117, i1) _
                      & JISYFDW(118, i1) _
                      & JISYFDW(119, i1) _
                      & JISYFDW(120, i1) _
                      & JISYFDW(121, i1) _
                      & JISYFDW(52, i1) _
                      & JISYFDW(122, i1) _
                      & JISYFDW(123, i1) _
                      & JISYFDW(124, i1) _
                      & JISYFDW(125, i1) _
                      & JISYFDW(126, i1) _
                      & JISYFDW(127, i1) _
                      & JISYFDW(128, i1) _
                      & JISYFDW(129, i1) _
                      & JISYFDW(130, i1) _
                      & JISYFDW(53, i1) _
                      & JISYFDW(131, i1) _
                      & JISYFDW(132, i1) _
                      & JISYFDW(133, i1) _
                      & JISYFDW(134, i1) _
                      & JISYFDW(135, i1) _
                      & JISYFDW(136, i1) _
                      & JISYFDW(137, i1) _
                      & JISYFDW(138, i1) _
                      & JISYFDW(139, i1)

                ' Body for class "02": field 47, then 77 to 85, then 48, then 86 to 102 in one run
                ' with no further fields from the 49 to 53 range. That is 28 fields.
                JISDATA06 = JISYFDW(47, i1) _
                      & JISYFDW(77, i1) _
                      & JISYFDW(78, i1) _
                      & JISYFDW(79, i1) _
                      & JISYFDW(80, i1) _
                      & JISYFDW(81, i1) _
                      & JISYFDW(82, i1) _
                      & JISYFDW(83, i1) _
                      & JISYFDW(84, i1) _
                      & JISYFDW(85, i1) _
                      & JISYFDW(48, i1) _
                      & JISYFDW(86, i1) _
                      & JISYFDW(87, i1) _
                      & JISYFDW(88, i1) _
                      & JISYFDW(89, i1) _
                      & JISYFDW(90, i1) _
                      & JISYFDW(91, i1) _
                      & JISYFDW(92, i1) _
                      & JISYFDW(93, i1) _
                      & JISYFDW(94, i1) _
                      & JISYFDW(95, i1) _
                      & JISYFDW(96, i1) _
                      & JISYFDW(97, i1) _
                      & JISYFDW(98, i1) _
                      & JISYFDW(99, i1) _
                      & JISYFDW(100, i1) _
                      & JISYFDW(101, i1) _
                      & JISYFDW(102, i1)

                ' Body for class "03": the same seven ten-field groups as class "01", but without
                ' the leading field 140. That is 70 fields.
                JISDATA07 = JISYFDW(47, i1) _
                                  & JISYFDW(77, i1) _
                                  & JISYFDW(78, i1) _
                                  & JISYFDW(79, i1) _
                                  & JISYFDW(80, i1) _
                                  & JISYFDW(81, i1) _
                                  & JISYFDW(82, i1) _
                                  & JISYFDW(83, i1) _
                                  & JISYFDW(84, i1) _
                                  & JISYFDW(85, i1) _
                                  & JISYFDW(48, i1) _
                                  & JISYFDW(86, i1) _
                                  & JISYFDW(87, i1) _
                                  & JISYFDW(88, i1) _
                                  & JISYFDW(89, i1) _
                                  & JISYFDW(90, i1) _
                                  & JISYFDW(91, i1) _
                                  & JISYFDW(92, i1) _
                                  & JISYFDW(93, i1) _
                                  & JISYFDW(94, i1) _
                                  & JISYFDW(49, i1) _
                                  & JISYFDW(95, i1) _
                                  & JISYFDW(96, i1) _
                                  & JISYFDW(97, i1) _
                                  & JISYFDW(98, i1) _
                                  & JISYFDW(99, i1) _
                                  & JISYFDW(100, i1) _
                                  & JISYFDW(101, i1) _
                                  & JISYFDW(102, i1) _
                                  & JISYFDW(103, i1) _
                                  & JISYFDW(50, i1) _
                                  & JISYFDW(104, i1) _
                                  & JISYFDW(105, i1) _
                                  & JISYFDW(106, i1) _
                                  & JISYFDW(107, i1) _
                                  & JISYFDW(108, i1) _
                                  & JISYFDW(109, i1) _
                                  & JISYFDW(110, i1) _
                                  & JISYFDW(111, i1) _
                                  & JISYFDW(112, i1) _
                                  & JISYFDW(51, i1) _
                                  & JISYFDW(113, i1) _
                                  & JISYFDW(114, i1) _
                                  & JISYFDW(115, i1) _
                                  & JISYFDW(116, i1) _
                                  & JISYFDW(117, i1) _
                                  & JISYFDW(118, i1) _
                                  & JISYFDW(119, i1) _
                                  & JISYFDW(120, i1) _
                                  & JISYFDW(121, i1) _
                                  & JISYFDW(52, i1) _
                                  & JISYFDW(122, i1) _
                                  & JISYFDW(123, i1) _
                                  & JISYFDW(124, i1) _
                                  & JISYFDW(125, i1) _
                                  & JISYFDW(126, i1) _
                                  & JISYFDW(127, i1) _
                                  & JISYFDW(128, i1) _
                                  & JISYFDW(129, i1) _
                                  & JISYFDW(130, i1) _
                                  & JISYFDW(53, i1) _
                                  & JISYFDW(131, i1) _
                                  & JISYFDW(132, i1) _
                                  & JISYFDW(133, i1) _
                                  & JISYFDW(134, i1) _
                                  & JISYFDW(135, i1) _
                                  & JISYFDW(136, i1) _
                                  & JISYFDW(137, i1) _
                                  & JISYFDW(138, i1) _
                                  & JISYFDW(139, i1)

                ' Body for class "04": the same field sequence as class "02".
                JISDATA08 = JISYFDW(47, i1) _
                              & JISYFDW(77, i1) _
                              & JISYFDW(78, i1) _
                              & JISYFDW(79, i1) _
                              & JISYFDW(80, i1) _
                              & JISYFDW(81, i1) _
                              & JISYFDW(82, i1) _
                              & JISYFDW(83, i1) _
                              & JISYFDW(84, i1) _
                              & JISYFDW(85, i1) _
                              & JISYFDW(48, i1) _
                              & JISYFDW(86, i1) _
                              & JISYFDW(87, i1) _
                              & JISYFDW(88, i1) _
                              & JISYFDW(89, i1) _
                              & JISYFDW(90, i1) _
                              & JISYFDW(91, i1) _
                              & JISYFDW(92, i1) _
                              & JISYFDW(93, i1) _
                              & JISYFDW(94, i1) _
                              & JISYFDW(95, i1) _
                              & JISYFDW(96, i1) _
                              & JISYFDW(97, i1) _
                              & JISYFDW(98, i1) _
                              & JISYFDW(99, i1) _
                              & JISYFDW(100, i1) _
                              & JISYFDW(101, i1) _
                              & JISYFDW(102, i1)

                ' Body for class "05": here the groups are one field from 47 to 53 plus eight
                ' consecutive fields. So 47 takes 77 to 84, 48 takes 85 to 92, and so on, until 53
                ' takes 125 to 132. That is 63 fields, and fields 133 to 140 are not used.
                JISDATA09 = JISYFDW(47, i1) _
                                  & JISYFDW(77, i1) _
                                  & JISYFDW(78, i1) _
                                  & JISYFDW(79, i1) _
                                  & JISYFDW(80, i1) _
                                  & JISYFDW(81, i1) _
                                  & JISYFDW(82, i1) _
                                  & JISYFDW(83, i1) _
                                  & JISYFDW(84, i1) _
                                  & JISYFDW(48, i1) _
                                  & JISYFDW(85, i1) _
                                  & JISYFDW(86, i1) _
                                  & JISYFDW(87, i1) _
                                  & JISYFDW(88, i1) _
                                  & JISYFDW(89, i1) _
                                  & JISYFDW(90, i1) _
                                  & JISYFDW(91, i1) _
                                  & JISYFDW(92, i1) _
                                  & JISYFDW(49, i1) _
                                  & JISYFDW(93, i1) _
                                  & JISYFDW(94, i1) _
                                  & JISYFDW(95, i1) _
                                  & JISYFDW(96, i1) _
                                  & JISYFDW(97, i1) _
                                  & JISYFDW(98, i1) _
                                  & JISYFDW(99, i1) _
                                  & JISYFDW(100, i1) _
                                  & JISYFDW(50, i1) _
                                  & JISYFDW(101, i1) _
                                  & JISYFDW(102, i1) _
                                  & JISYFDW(103, i1) _
                                  & JISYFDW(104, i1) _
                                  & JISYFDW(105, i1) _
                                  & JISYFDW(106, i1) _
                                  & JISYFDW(107, i1) _
                                  & JISYFDW(108, i1) _
                                  & JISYFDW(51, i1) _
                                  & JISYFDW(109, i1) _
                                  & JISYFDW(110, i1) _
                                  & JISYFDW(111, i1) _
                                  & JISYFDW(112, i1) _
                                  & JISYFDW(113, i1) _
                                  & JISYFDW(114, i1) _
                                  & JISYFDW(115, i1) _
                                  & JISYFDW(116, i1) _
                                  & JISYFDW(52, i1) _
                                  & JISYFDW(117, i1) _
                                  & JISYFDW(118, i1) _
                                  & JISYFDW(119, i1) _
                                  & JISYFDW(120, i1) _
                                  & JISYFDW(121, i1) _
                                  & JISYFDW(122, i1) _
                                  & JISYFDW(123, i1) _
                                  & JISYFDW(124, i1) _
                                  & JISYFDW(53, i1) _
                                  & JISYFDW(125, i1) _
                                  & JISYFDW(126, i1) _
                                  & JISYFDW(127, i1) _
                                  & JISYFDW(128, i1) _
                                  & JISYFDW(129, i1) _
                                  & JISYFDW(130, i1) _
                                  & JISYFDW(131, i1) _
                                  & JISYFDW(132, i1)

                ' Body for class "06": field 47, then 77 to 84, then 48, then 85 to 99. That is 25
                ' fields.
                JISDATA10 = JISYFDW(47, i1) _
                              & JISYFDW(77, i1) _
                              & JISYFDW(78, i1) _
                              & JISYFDW(79, i1) _
                              & JISYFDW(80, i1) _
                              & JISYFDW(81, i1) _
                              & JISYFDW(82, i1) _
                              & JISYFDW(83, i1) _
                              & JISYFDW(84, i1) _
                              & JISYFDW(48, i1) _
                              & JISYFDW(85, i1) _
                              & JISYFDW(86, i1) _
                              & JISYFDW(87, i1) _
                              & JISYFDW(88, i1) _
                              & JISYFDW(89, i1) _
                              & JISYFDW(90, i1) _
                              & JISYFDW(91, i1) _
                              & JISYFDW(92, i1) _
                              & JISYFDW(93, i1) _
                              & JISYFDW(94, i1) _
                              & JISYFDW(95, i1) _
                              & JISYFDW(96, i1) _
                              & JISYFDW(97, i1) _
                              & JISYFDW(98, i1) _
                              & JISYFDW(99, i1)

                ' Body for class "07": the same eight-field grouping as class "05".
                JISDATA11 = JISYFDW(47, i1) _
                              & JISYFDW(77, i1) _
                              & JISYFDW(78, i1) _
                              & JISYFDW(79, i1) _
                              & JISYFDW(80, i1) _
                              & JISYFDW(81, i1) _
                              & JISYFDW(82, i1) _
                              & JISYFDW(83, i1) _
                              & JISYFDW(84, i1) _
                              & JISYFDW(48, i1) _
                              & JISYFDW(85, i1) _
                              & JISYFDW(86, i1) _
                              & JISYFDW(87, i1) _
                              & JISYFDW(88, i1) _
                              & JISYFDW(89, i1) _
                              & JISYFDW(90, i1) _
                              & JISYFDW(91, i1) _
                              & JISYFDW(92, i1) _
                              & JISYFDW(49, i1) _
                              & JISYFDW(93, i1) _
                              & JISYFDW(94, i1) _
                              & JISYFDW(95, i1) _
                              & JISYFDW(96, i1) _
                              & JISYFDW(97, i1) _
                              & JISYFDW(98, i1) _
                              & JISYFDW(99, i1) _
                              & JISYFDW(100, i1) _
                              & JISYFDW(50, i1) _
                              & JISYFDW(101, i1) _
                              & JISYFDW(102, i1) _
                              & JISYFDW(103, i1) _
                              & JISYFDW(104, i1) _
                              & JISYFDW(105, i1) _
                              & JISYFDW(106, i1) _
                              & JISYFDW(107, i1) _
                              & JISYFDW(108, i1) _
                              & JISYFDW(51, i1) _
                              & JISYFDW(109, i1) _
                              & JISYFDW(110, i1) _
                              & JISYFDW(111, i1) _
                              & JISYFDW(112, i1) _
                              & JISYFDW(113, i1) _
                              & JISYFDW(114, i1) _
                              & JISYFDW(115, i1) _
                              & JISYFDW(116, i1) _
                              & JISYFDW(52, i1) _
                              & JISYFDW(117, i1) _
                              & JISYFDW(118, i1) _
                              & JISYFDW(119, i1) _
                              & JISYFDW(120, i1) _
                              & JISYFDW(121, i1) _
                              & JISYFDW(122, i1) _
                              & JISYFDW(123, i1) _
                              & JISYFDW(124, i1) _
                              & JISYFDW(53, i1) _
                              & JISYFDW(125, i1) _
                              & JISYFDW(126, i1) _
                              & JISYFDW(127, i1) _
                              & JISYFDW(128, i1) _
                              & JISYFDW(129, i1) _
                              & JISYFDW(130, i1) _
                              & JISYFDW(131, i1) _
                              & JISYFDW(132, i1)

                ' Body for class "08": the same field sequence as class "06".
                JISDATA12 = JISYFDW(47, i1) _
                              & JISYFDW(77, i1) _
                              & JISYFDW(78, i1) _
                              & JISYFDW(79, i1) _
                              & JISYFDW(80, i1) _
                              & JISYFDW(81, i1) _
                              & JISYFDW(82, i1) _
                              & JISYFDW(83, i1) _
                              & JISYFDW(84, i1) _
                              & JISYFDW(48, i1) _
                              & JISYFDW(85, i1) _
                              & JISYFDW(86, i1) _
                              & JISYFDW(87, i1) _
                              & JISYFDW(88, i1) _
                              & JISYFDW(89, i1) _
                              & JISYFDW(90, i1) _
                              & JISYFDW(91, i1) _
                              & JISYFDW(92, i1) _
                              & JISYFDW(93, i1) _
                              & JISYFDW(94, i1) _
                              & JISYFDW(95, i1) _
                              & JISYFDW(96, i1) _
                              & JISYFDW(97, i1) _
                              & JISYFDW(98, i1) _
                              & JISYFDW(99, i1)

                ' Every body is right-padded with spaces to 924 characters, measured as .NET
                ' string length. A 900-character body gains 24 spaces. A body already at or over
                ' 924 is left unchanged, not truncated.
                If JISDATA05.Length < 924 Then
                    JISDATA05 = JISDATA05 & New String(" "c, 924 - JISDATA05.Length)
                End If
                If JISDATA06.Length < 924 Then
                    JISDATA06 = JISDATA06 & New String(" "c, 924 - JISDATA06.Length)
                End If
                If JISDATA07.Length < 924 Then
                    JISDATA07 = JISDATA07 & New String(" "c, 924 - JISDATA07.Length)
                End If
                If JISDATA08.Length < 924 Then
                    JISDATA08 = JISDATA08 & New String(" "c, 924 - JISDATA08.Length)
                End If
                If JISDATA09.Length < 924 Then
                    JISDATA09 = JISDATA09 & New String(" "c, 924 - JISDATA09.Length)
                End If
                If JISDATA10.Length < 924 Then
                    JISDATA10 = JISDATA10 & New String(" "c, 924 - JISDATA10.Length)
                End If
                If JISDATA11.Length < 924 Then
                    JISDATA11 = JISDATA11 & New String(" "c, 924 - JISDATA11.Length)
                End If
                If JISDATA12.Length < 924 Then
                    JISDATA12 = JISDATA12 & New String(" "c, 924 - JISDATA12.Length)
                End If
                ' SQLSTR is reused here as the output line buffer. It must be cleared for each
                ' row, because every step below appends to it.
                SQLSTR = ""
                SQLSTR = SQLSTR & JISYFDW(0, i1) 'RECEのまま
                SQLSTR = SQLSTR & JISYFDW(1, i1) '請求年月のまま
                ' Val reads the leading numeric part and "000" pads it to at least three digits.
                ' For example, "7" becomes "007", "12A" becomes "012", "1234" stays "1234", and
                ' text with no leading digits becomes "000".
                SQLSTR = SQLSTR & Val(BANCODE).ToString("000") '新保険者コード
                SQLSTR = SQLSTR & JISYFDW(3, i1) 'データ区分のまま
                SQLSTR = SQLSTR & JISYFDW(4, i1) '件数
                SQLSTR = SQLSTR & JISYFDW(5, i1) '合計金額
                ' A fixed block of 84 spaces separates the header fields from the class-specific
                ' body.
                SQLSTR = SQLSTR & New String(" "c, 84)
                ' The data class is matched as exact text, from "01" to "08". Any other value,
                ' such as "1" or "09", gets no body, so that record ends right after the 84-space
                ' filler.
                SQLSTR = SQLSTR & If(JISYFDW(3, i1) = "01", JISDATA05,
                        If(JISYFDW(3, i1) = "02", JISDATA06,
                        If(JISYFDW(3, i1) = "03", JISDATA07,
                        If(JISYFDW(3, i1) = "04", JISDATA08,
                        If(JISYFDW(3, i1) = "05", JISDATA09,
                        If(JISYFDW(3, i1) = "06", JISDATA10,
                        If(JISYFDW(3, i1) = "07", JISDATA11,
                        If(JISYFDW(3, i1) = "08", JISDATA12, ""))))))))
                ' vbNewLine is CR+LF, so each record ends with a Windows line break and ary
                ' entries are never empty strings.
                SQLSTR = SQLSTR & vbNewLine

                ' The parallel arrays are grown to i1 + 1 slots on each row, keeping earlier
                ' entries. Newly added slots hold Nothing until they are assigned.
                ReDim Preserve keys0(i1)
                ReDim Preserve keys1(i1)
                ReDim Preserve keys2(i1)
                ReDim Preserve keys3(i1)
                ReDim Preserve keys4(i1)
                ReDim Preserve keys5(i1)
                ReDim Preserve ary(i1)


                ' Only keys1 to keys3 are filled. keys4 and keys5 stay Nothing and contribute
                ' nothing to the combined key.
                keys1(i1) = JISYFDW(1, i1) '請求年月
                ' This is the same formatted code written into the record, so the sort order
                ' agrees with the output text.
                keys2(i1) = Val(BANCODE).ToString("000") '新保険者コード
                keys3(i1) = JISYFDW(3, i1) 'データ区分

                ' ary(i1) holds the finished record line for this row. It stays at the same index
                ' as its key parts until the sort.
                ary(i1) = SQLSTR
            Next

            ' Builds each sort key by appending the parts onto keys0. The & operator treats
            ' Nothing as an empty string. For example, a month value M, code "012" and class "03"
            ' give M & "01203". The parts are joined with no separator, so they stay aligned only
            ' while each part has a fixed width. A four-digit code shifts the class into a
            ' different position.
            For i As Integer = 0 To OUTCNT
                keys0(i) = keys0(i) & keys1(i)
                keys0(i) = keys0(i) & keys2(i)
                keys0(i) = keys0(i) & keys3(i)
                keys0(i) = keys0(i) & keys4(i)
                keys0(i) = keys0(i) & keys5(i)
            Next
            ' Sorting with a key array reorders ary in step with keys0, so records come out
            ' ordered by billing month, then code, then class. Array.Sort is not stable, so
            ' records with identical keys may not keep their input order.
            Array.Sort(keys0, ary)

            ' Records are written in sorted order. Any empty entry is skipped.
            For i2 As Integer = 0 To OUTCNT
                If ary(i2) <> "" Then
                    sw03.Write(ary(i2))
                End If
            Next
            ' Closing the writer here flushes the file on success. The Dispose call in the Finally
            ' block then acts on an already-closed writer.
            sw03.Close()

        Catch ex As Exception
            ' The original exception is kept as the inner exception. The method name is added to
            ' the message so the failing export can be identified.
            Throw New Exception("DJOY07036F09 " & ex.Message, ex)
        Finally
            ' Disposing here releases the file handle on the failure path too. This must happen
            ' before the delete below, which needs the file to be closed.
            If sw03 IsNot Nothing Then sw03.Dispose()

            ' This runs in the Finally block, so it also runs after an exception. With no rows
            ' (OUTCNT = -1), the empty file just created is removed. Otherwise JISCNT grows by the
            ' row count; for example, OUTCNT = 4 adds 5. If OUTCNT is -1 but the file is absent,
            ' the Else branch runs and adds 0.
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If dr03 IsNot Nothing Then dr03.Dispose()

        End Try

        ' This is reached only when the Try block completed without an exception.
        DJOY07036F09 = True

    End Function

End Class
