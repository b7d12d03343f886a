' Copies records of form Y07033 from the shared two-dimensional work array JISYFDW2 into table
' JISY0932, one upsert per matching record. The loop reads records until it reaches an empty one,
' keeps those of record type 01 whose year falls within the given range and whose code passes
' ワーク有, and fetches the companion REC 02 and REC 03 records through ワーク参照1. One key, CHKKEY, built
' from year, prefecture parameter, code and a fixed division, is used to UPDATE every matching
' row; when the update result is zero or less, the same values are INSERTed instead. JISYFDW2 and
' dbj are class state, so the work array must be filled before this runs, and SQL is sent through
' dbj.ExecuteSql5.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and True once the loop finishes, even if no
    ''' record matched. The year bounds are compared as strings against the culture-formatted date
    ''' built below, so they must use that same format. The prefecture code is written into the SQL
    ''' unquoted and exactly as given.
    ''' </summary>
    Public Function DJIY07033(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Set to False first so that the early exit below returns False without assigning it
        ' again.
        DJIY07033 = False

        Try


            Dim Ret As String
            ' With no work array there is nothing to read, so the method stops before any SQL is
            ' built or sent.
            If JISYFDW2 Is Nothing Then
                DJIY07033 = False
                Exit Function
            End If

            ' Ret is reused as the SQL text buffer and is cleared again before each statement is
            ' built.
            Ret = ""


            ' The first dimension holds the fields of a record and the second holds the records,
            ' so the loop runs over GetLength(1), one record per column.
            For ICNT As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop stops at the first record whose field 0 is Nothing or empty, so filled
                ' records must be packed together from index 0, and any records after a gap are
                ' never read.
                If JISYFDW2(0, ICNT) Is Nothing Then Exit For
                If JISYFDW2(0, ICNT) = "" Then Exit For

                ' Copies fields 8 through 87 into a flat array, so DATA(k) holds field k+8; for
                ' example, DATA(0) is field 8 and DATA(42) is field 50.
                Dim DATA() As String = {JISYFDW2(8, ICNT), JISYFDW2(9, ICNT), JISYFDW2(10, ICNT), JISYFDW2(11, ICNT) _
                                        , JISYFDW2(12, ICNT), JISYFDW2(13, ICNT), JISYFDW2(14, ICNT), JISYFDW2(15, ICNT) _
                                        , JISYFDW2(16, ICNT), JISYFDW2(17, ICNT), JISYFDW2(18, ICNT), JISYFDW2(19, ICNT) _
                                        , JISYFDW2(20, ICNT), JISYFDW2(21, ICNT), JISYFDW2(22, ICNT), JISYFDW2(23, ICNT) _
                                        , JISYFDW2(24, ICNT), JISYFDW2(25, ICNT), JISYFDW2(26, ICNT), JISYFDW2(27, ICNT) _
                                        , JISYFDW2(28, ICNT), JISYFDW2(29, ICNT), JISYFDW2(30, ICNT), JISYFDW2(31, ICNT) _
                                        , JISYFDW2(32, ICNT), JISYFDW2(33, ICNT), JISYFDW2(34, ICNT), JISYFDW2(35, ICNT) _
                                        , JISYFDW2(36, ICNT), JISYFDW2(37, ICNT), JISYFDW2(38, ICNT), JISYFDW2(39, ICNT) _
                                        , JISYFDW2(40, ICNT), JISYFDW2(41, ICNT), JISYFDW2(42, ICNT), JISYFDW2(43, ICNT) _
                                        , JISYFDW2(44, ICNT), JISYFDW2(45, ICNT), JISYFDW2(46, ICNT), JISYFDW2(47, ICNT) _
                                        , JISYFDW2(48, ICNT), JISYFDW2(49, ICNT), JISYFDW2(50, ICNT), JISYFDW2(51, ICNT) _
                                        , JISYFDW2(52, ICNT), JISYFDW2(53, ICNT), JISYFDW2(54, ICNT), JISYFDW2(55, ICNT) _
                                        , JISYFDW2(56, ICNT), JISYFDW2(57, ICNT), JISYFDW2(58, ICNT), JISYFDW2(59, ICNT) _
                                        , JISYFDW2(60, ICNT), JISYFDW2(61, ICNT), JISYFDW2(62, ICNT), JISYFDW2(63, ICNT) _
                                        , JISYFDW2(64, ICNT), JISYFDW2(65, ICNT), JISYFDW2(66, ICNT), JISYFDW2(67, ICNT) _
                                        , JISYFDW2(68, ICNT), JISYFDW2(69, ICNT), JISYFDW2(70, ICNT), JISYFDW2(71, ICNT) _
                                        , JISYFDW2(72, ICNT), JISYFDW2(73, ICNT), JISYFDW2(74, ICNT), JISYFDW2(75, ICNT) _
                                        , JISYFDW2(76, ICNT), JISYFDW2(77, ICNT), JISYFDW2(78, ICNT), JISYFDW2(79, ICNT) _
                                        , JISYFDW2(80, ICNT), JISYFDW2(81, ICNT), JISYFDW2(82, ICNT), JISYFDW2(83, ICNT) _
                                        , JISYFDW2(84, ICNT), JISYFDW2(85, ICNT), JISYFDW2(86, ICNT), JISYFDW2(87, ICNT)}

                ' Field 0 is read as a year offset from 2000: "19" gives 2019 and "20190101". Val
                ' returns 0 for text that is not numeric, which gives "20000101".
                Dim 年月 As String = (Val(JISYFDW2(0, ICNT)) + 2000).ToString("0000") & "0101"
                ' Parses "2019/01/01" and converts the result back with CStr, which uses the
                ' current culture's short date pattern and omits the midnight time. The result is
                ' the string used for the range test and for NENDO.
                Dim 日年度 As String = CStr(DateTime.Parse(年月.Substring(0, 4) & "/" & 年月.Substring(4, 2) & "/" & 年月.Substring(6, 2)))

                ' Field 7 must be the form code Y07033 and field 3 must be record type 01. The
                ' year test compares strings, not dates, so it is correct only while both bounds
                ' share the format of 日年度.
                If JISYFDW2(7, ICNT) = "Y07033" And JISYFDW2(3, ICNT) = "01" And 日年度 >= g開始年度 And 日年度 <= g終了年度 Then

                    ' The prefecture code comes from the parameter, not from the record's own
                    ' field 1, so the stored TCD can differ from the one used below to look up the
                    ' REC 02 and REC 03 records.
                    Dim wTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division is fixed at "00" and feeds both the key and the DIV column.
                    Dim wDIV As String = "00"
                    ' The key is the year, six zeros, the prefecture code, the code padded to
                    ' three digits and the division padded to two. For example, year 2019,
                    ' prefecture "13" and field 2 "5" give "2019" & "000000" & "13" & "005" & "00"
                    ' = "20190000001300500".
                    Dim wCHKKEY As String = DateTime.Parse(日年度).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, ICNT)).ToString("000") & Integer.Parse(wDIV).ToString("00")

                    ' A record is written only when ワーク有 returns True for its field 2 under
                    ' "保険者マスタ", "HCD" and "SEL=1". Records that fail this check are skipped
                    ' without any SQL.
                    If ワーク有(JISYFDW2(2, ICNT), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' Fetches the REC 02 and REC 03 records that share this record's NENDO,
                        ' TCD and HCD field values, passing ICNT + 1 as the start. The code below
                        ' indexes DATA02 up to 36 and DATA03 up to 38, so a shorter or Nothing
                        ' result throws, and the Catch below reports it.
                        Dim DATA02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033 AND REC=02 AND NENDO=" & JISYFDW2(0, ICNT) & " AND TCD=" & JISYFDW2(1, ICNT) & " AND HCD=" & JISYFDW2(2, ICNT), ICNT + 1)
                        Dim DATA03() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07033 AND REC=03 AND NENDO=" & JISYFDW2(0, ICNT) & " AND TCD=" & JISYFDW2(1, ICNT) & " AND HCD=" & JISYFDW2(2, ICNT), ICNT + 1)

                        ' Clears the buffer so no text from the previous record's statement
                        ' carries over.
                        Ret = ""
                        Ret = Ret & "UPDATE JISY0932"
                        Ret = Ret & "   SET "                           'UPDATE
                        ' NENDO is stored as the quoted culture-formatted date string from 日年度,
                        ' not as the raw field 0.
                        Ret = Ret & "NENDO = '" & 日年度 & "'"
                        Ret = Ret & ",TUKI = null"
                        ' TCD and HCD are written as unquoted literals. HCD is padded first, so
                        ' "5" is written as 005.
                        Ret = Ret & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        Ret = Ret & ",HCD = " & Val(JISYFDW2(2, ICNT)).ToString("000")
                        ' DIV is always written as 00, matching the division inside CHKKEY.
                        Ret = Ret & ",DIV = 00"
                        ' CHKKEY is written back unchanged, so the WHERE clause below and the
                        ' INSERT fallback both find the row by this same value.
                        Ret = Ret & ",CHKKEY = '" & wCHKKEY & "'"
                        ' J0001 is scaled down by 100000000: a field of "250000000" is written as
                        ' 2.5. The same scaling is applied to J0193 and to the matching INSERT
                        ' values.
                        Ret = Ret & ",J0001 = " & Val(DATA(0)) / 100000000 'DATA(0)
                        ' Val turns a blank or non-numeric field into 0, so missing values are
                        ' written as 0 rather than NULL.
                        Ret = Ret & ",J0011 = " & Val(DATA(1))  'DATA(1)
                        Ret = Ret & ",J0012 = " & Val(DATA(2))  'DATA(2)
                        Ret = Ret & ",J0013 = " & Val(DATA(3))  'DATA(3)
                        Ret = Ret & ",J0015 = " & Val(DATA(4))  'DATA(4)
                        Ret = Ret & ",J0016 = " & Val(DATA(5))  'DATA(5)
                        Ret = Ret & ",J0017 = " & Val(DATA(6))  'DATA(6)
                        Ret = Ret & ",J0018 = " & Val(DATA(7))  'DATA(7)
                        Ret = Ret & ",J0019 = " & Val(DATA(8))  'DATA(8)
                        Ret = Ret & ",J0021 = " & Val(DATA(9))  'DATA(9)
                        Ret = Ret & ",J0022 = " & Val(DATA(10))  'DATA(10)
                        Ret = Ret & ",J0023 = " & Val(DATA(11))  'DATA(11)
                        Ret = Ret & ",J0025 = " & Val(DATA(12))  'DATA(12)
                        Ret = Ret & ",J0026 = " & Val(DATA(13))  'DATA(13)
                        Ret = Ret & ",J0027 = " & Val(DATA(14))  'DATA(14)
                        Ret = Ret & ",J0028 = " & Val(DATA(15))  'DATA(15)
                        Ret = Ret & ",J0029 = " & Val(DATA(16))  'DATA(16)
                        Ret = Ret & ",J0031 = " & Val(DATA(17))  'DATA(17)
                        Ret = Ret & ",J0032 = " & Val(DATA(18))  'DATA(18)
                        Ret = Ret & ",J0033 = " & Val(DATA(19))  'DATA(19)
                        Ret = Ret & ",J0035 = " & Val(DATA(20))  'DATA(20)
                        Ret = Ret & ",J0036 = " & Val(DATA(21))  'DATA(21)
                        Ret = Ret & ",J0037 = " & Val(DATA(22))  'DATA(22)
                        Ret = Ret & ",J0038 = " & Val(DATA(23))  'DATA(23)
                        Ret = Ret & ",J0039 = " & Val(DATA(24))  'DATA(24)
                        Ret = Ret & ",J0041 = " & Val(DATA(25))  'DATA(25)
                        Ret = Ret & ",J0042 = " & Val(DATA(26))  'DATA(26)
                        Ret = Ret & ",J0043 = " & Val(DATA(27))  'DATA(27)
                        Ret = Ret & ",J0045 = " & Val(DATA(28))  'DATA(28)
                        Ret = Ret & ",J0046 = " & Val(DATA(29))  'DATA(29)
                        Ret = Ret & ",J0047 = " & Val(DATA(30))  'DATA(30)
                        Ret = Ret & ",J0048 = " & Val(DATA(31))  'DATA(31)
                        Ret = Ret & ",J0049 = " & Val(DATA(32))  'DATA(32)
                        Ret = Ret & ",J0051 = " & Val(DATA(33))  'DATA(33)
                        Ret = Ret & ",J0052 = " & Val(DATA(34))  'DATA(34)
                        Ret = Ret & ",J0053 = " & Val(DATA(35))  'DATA(35)
                        Ret = Ret & ",J0055 = " & Val(DATA(36))  'DATA(36)
                        Ret = Ret & ",J0056 = " & Val(DATA(37))  'DATA(37)
                        Ret = Ret & ",J0057 = " & Val(DATA(38))  'DATA(38)
                        Ret = Ret & ",J0058 = " & Val(DATA(39))  'DATA(39)
                        Ret = Ret & ",J0059 = " & Val(DATA(40))  'DATA(40)
                        Ret = Ret & ",J0061 = " & Val(DATA(41))  'DATA(41)
                        Ret = Ret & ",J0062 = " & Val(DATA(42))  'DATA(42)

                        ' The REC 02 values fill J0071 through J0122 in order. In each group of
                        ' ten, only the columns ending in 1, 2, 3, 5, 6, 8 and 9 receive a value.
                        Ret = Ret & ",J0071 = " & Val(DATA02(0))  'DATA02(0)
                        Ret = Ret & ",J0072 = " & Val(DATA02(1))  'DATA02(1)
                        Ret = Ret & ",J0073 = " & Val(DATA02(2))  'DATA02(2)
                        Ret = Ret & ",J0075 = " & Val(DATA02(3))  'DATA02(3)
                        Ret = Ret & ",J0076 = " & Val(DATA02(4))  'DATA02(4)
                        Ret = Ret & ",J0078 = " & Val(DATA02(5))  'DATA02(5)
                        Ret = Ret & ",J0079 = " & Val(DATA02(6))  'DATA02(6)
                        Ret = Ret & ",J0081 = " & Val(DATA02(7))  'DATA02(7)
                        Ret = Ret & ",J0082 = " & Val(DATA02(8))  'DATA02(8)
                        Ret = Ret & ",J0083 = " & Val(DATA02(9))  'DATA02(9)
                        Ret = Ret & ",J0085 = " & Val(DATA02(10))  'DATA02(10)
                        Ret = Ret & ",J0086 = " & Val(DATA02(11))  'DATA02(11)
                        Ret = Ret & ",J0088 = " & Val(DATA02(12))  'DATA02(12)
                        Ret = Ret & ",J0089 = " & Val(DATA02(13))  'DATA02(13)
                        Ret = Ret & ",J0091 = " & Val(DATA02(14))  'DATA02(14)
                        Ret = Ret & ",J0092 = " & Val(DATA02(15))  'DATA02(15)
                        Ret = Ret & ",J0093 = " & Val(DATA02(16))  'DATA02(16)
                        Ret = Ret & ",J0095 = " & Val(DATA02(17))  'DATA02(17)
                        Ret = Ret & ",J0096 = " & Val(DATA02(18))  'DATA02(18)
                        Ret = Ret & ",J0098 = " & Val(DATA02(19))  'DATA02(19)
                        Ret = Ret & ",J0099 = " & Val(DATA02(20))  'DATA02(20)
                        Ret = Ret & ",J0101 = " & Val(DATA02(21))  'DATA02(21)
                        Ret = Ret & ",J0102 = " & Val(DATA02(22))  'DATA02(22)
                        Ret = Ret & ",J0103 = " & Val(DATA02(23))  'DATA02(23)
                        Ret = Ret & ",J0105 = " & Val(DATA02(24))  'DATA02(24)
                        Ret = Ret & ",J0106 = " & Val(DATA02(25))  'DATA02(25)
                        Ret = Ret & ",J0108 = " & Val(DATA02(26))  'DATA02(26)
                        Ret = Ret & ",J0109 = " & Val(DATA02(27))  'DATA02(27)
                        Ret = Ret & ",J0111 = " & Val(DATA02(28))  'DATA02(28)
                        Ret = Ret & ",J0112 = " & Val(DATA02(29))  'DATA02(29)
                        Ret = Ret & ",J0113 = " & Val(DATA02(30))  'DATA02(30)
                        Ret = Ret & ",J0115 = " & Val(DATA02(31))  'DATA02(31)
                        Ret = Ret & ",J0116 = " & Val(DATA02(32))  'DATA02(32)
                        Ret = Ret & ",J0118 = " & Val(DATA02(33))  'DATA02(33)
                        Ret = Ret & ",J0119 = " & Val(DATA02(34))  'DATA02(34)
                        Ret = Ret & ",J0121 = " & Val(DATA02(35))  'DATA02(35)
                        Ret = Ret & ",J0122 = " & Val(DATA02(36))  'DATA02(36)

                        ' The REC 03 values fill J0131 through J0193 in order. J0153 to J0160 and
                        ' J0183 to J0190 are not written.
                        Ret = Ret & ",J0131 = " & Val(DATA03(0))  'DATA03(0)
                        Ret = Ret & ",J0132 = " & Val(DATA03(1))  'DATA03(1)
                        Ret = Ret & ",J0133 = " & Val(DATA03(2))  'DATA03(2)
                        Ret = Ret & ",J0135 = " & Val(DATA03(3))  'DATA03(3)
                        Ret = Ret & ",J0136 = " & Val(DATA03(4))  'DATA03(4)
                        Ret = Ret & ",J0137 = " & Val(DATA03(5))  'DATA03(5)
                        Ret = Ret & ",J0138 = " & Val(DATA03(6))  'DATA03(6)
                        Ret = Ret & ",J0139 = " & Val(DATA03(7))  'DATA03(7)
                        Ret = Ret & ",J0141 = " & Val(DATA03(8))  'DATA03(8)
                        Ret = Ret & ",J0142 = " & Val(DATA03(9))  'DATA03(9)
                        Ret = Ret & ",J0143 = " & Val(DATA03(10))  'DATA03(10)
                        Ret = Ret & ",J0145 = " & Val(DATA03(11))  'DATA03(11)
                        Ret = Ret & ",J0146 = " & Val(DATA03(12))  'DATA03(12)
                        Ret = Ret & ",J0147 = " & Val(DATA03(13))  'DATA03(13)
                        Ret = Ret & ",J0148 = " & Val(DATA03(14))  'DATA03(14)
                        Ret = Ret & ",J0149 = " & Val(DATA03(15))  'DATA03(15)
                        Ret = Ret & ",J0151 = " & Val(DATA03(16))  'DATA03(16)
                        Ret = Ret & ",J0152 = " & Val(DATA03(17))  'DATA03(17)
                        Ret = Ret & ",J0161 = " & Val(DATA03(18))  'DATA03(18)
                        Ret = Ret & ",J0162 = " & Val(DATA03(19))  'DATA03(19)
                        Ret = Ret & ",J0163 = " & Val(DATA03(20))  'DATA03(20)
                        Ret = Ret & ",J0165 = " & Val(DATA03(21))  'DATA03(21)
                        Ret = Ret & ",J0166 = " & Val(DATA03(22))  'DATA03(22)
                        Ret = Ret & ",J0167 = " & Val(DATA03(23))  'DATA03(23)
                        Ret = Ret & ",J0168 = " & Val(DATA03(24))  'DATA03(24)
                        Ret = Ret & ",J0169 = " & Val(DATA03(25))  'DATA03(25)
                        Ret = Ret & ",J0171 = " & Val(DATA03(26))  'DATA03(26)
                        Ret = Ret & ",J0172 = " & Val(DATA03(27))  'DATA03(27)
                        Ret = Ret & ",J0173 = " & Val(DATA03(28))  'DATA03(28)
                        Ret = Ret & ",J0175 = " & Val(DATA03(29))  'DATA03(29)
                        Ret = Ret & ",J0176 = " & Val(DATA03(30))  'DATA03(30)
                        Ret = Ret & ",J0177 = " & Val(DATA03(31))  'DATA03(31)
                        Ret = Ret & ",J0178 = " & Val(DATA03(32))  'DATA03(32)
                        Ret = Ret & ",J0179 = " & Val(DATA03(33))  'DATA03(33)
                        Ret = Ret & ",J0181 = " & Val(DATA03(34))  'DATA03(34)
                        Ret = Ret & ",J0182 = " & Val(DATA03(35))  'DATA03(35)
                        Ret = Ret & ",J0191 = " & Val(DATA03(36))  'DATA03(36)
                        Ret = Ret & ",J0192 = " & Val(DATA03(37))  'DATA03(37)
                        ' The last REC 03 value is scaled by 100000000, in the same way as J0001.
                        Ret = Ret & ",J0193 = " & Val(DATA03(38)) / 100000000 'DATA03(38)

                        ' SEL is reset to 0 on each write, and CDATE is set to today's date as
                        ' text, with the midnight time left out by the conversion.
                        Ret = Ret & ",SEL = 0"
                        Ret = Ret & ",CDATE = '" & DateTime.Today & "'"
                        Ret = Ret & " WHERE "                           'WHERE
                        ' The update matches on CHKKEY alone, so every row that shares the key
                        ' receives these values.
                        Ret = Ret & "CHKKEY = '" & wCHKKEY & "'"

                        ' A result of zero or less is treated as "no row updated", and only that
                        ' leads to the INSERT. Any exception goes to the Catch, not to the INSERT.
                        Dim iRet As Integer = dbj.ExecuteSql5(Ret)
                        ' This fallback makes the pair an upsert: the first run for a key inserts
                        ' the row, and later runs overwrite it.
                        If iRet <= 0 Then
                            Ret = ""
                            ' The column list must stay in the same order as the VALUES list
                            ' below. A column added to the UPDATE above has to be added in both
                            ' places here, or the row is inserted without it.
                            Ret = Ret & "Insert Into JISY0932"
                            ' The columns run in the same order as the SET list of the UPDATE: key
                            ' columns first, then the record values, then the REC 02 values, the
                            ' REC 03 values, SEL and CDATE.
                            Ret = Ret & "  ("                           'INSERT
                            Ret = Ret & "NENDO"
                            Ret = Ret & ",TUKI"
                            Ret = Ret & ",TCD"
                            Ret = Ret & ",HCD"
                            Ret = Ret & ",DIV"
                            Ret = Ret & ",CHKKEY"
                            Ret = Ret & ",J0001"
                            Ret = Ret & ",J0011"
                            Ret = Ret & ",J0012"
                            Ret = Ret & ",J0013"
                            Ret = Ret & ",J0015"
                            Ret = Ret & ",J0016"
                            Ret = Ret & ",J0017"
                            Ret = Ret & ",J0018"
                            Ret = Ret & ",J0019"
                            Ret = Ret & ",J0021"
                            Ret = Ret & ",J0022"
                            Ret = Ret & ",J0023"
                            Ret = Ret & ",J0025"
                            Ret = Ret & ",J0026"
                            Ret = Ret & ",J0027"
                            Ret = Ret & ",J0028"
                            Ret = Ret & ",J0029"
                            Ret = Ret & ",J0031"
                            Ret = Ret & ",J0032"
                            Ret = Ret & ",J0033"
                            Ret = Ret & ",J0035"
                            Ret = Ret & ",J0036"
                            Ret = Ret & ",J0037"
                            Ret = Ret & ",J0038"
                            Ret = Ret & ",J0039"
                            Ret = Ret & ",J0041"
                            Ret = Ret & ",J0042"
                            Ret = Ret & ",J0043"
                            Ret = Ret & ",J0045"
                            Ret = Ret & ",J0046"
                            Ret = Ret & ",J0047"
                            Ret = Ret & ",J0048"
                            Ret = Ret & ",J0049"
                            Ret = Ret & ",J0051"
                            Ret = Ret & ",J0052"
                            Ret = Ret & ",J0053"
                            Ret = Ret & ",J0055"
                            Ret = Ret & ",J0056"
                            Ret = Ret & ",J0057"
                            Ret = Ret & ",J0058"
                            Ret = Ret & ",J0059"
                            Ret = Ret & ",J0061"
                            Ret = Ret & ",J0062"
                            Ret = Ret & ",J0071"
                            Ret = Ret & ",J0072"
                            Ret = Ret & ",J0073"
                            Ret = Ret & ",J0075"
                            Ret = Ret & ",J0076"
                            Ret = Ret & ",J0078"
                            Ret = Ret & ",J0079"
                            Ret = Ret & ",J0081"
                            Ret = Ret & ",J0082"
                            Ret = Ret & ",J0083"
                            Ret = Ret & ",J0085"
                            Ret = Ret & ",J0086"
                            Ret = Ret & ",J0088"
                            Ret = Ret & ",J0089"
                            Ret = Ret & ",J0091"
                            Ret = Ret & ",J0092"
                            Ret = Ret & ",J0093"
                            Ret = Ret & ",J0095"
                            Ret = Ret & ",J0096"
                            Ret = Ret & ",J0098"
                            Ret = Ret & ",J0099"
                            Ret = Ret & ",J0101"
                            Ret = Ret & ",J0102"
                            Ret = Ret & ",J0103"
                            Ret = Ret & ",J0105"
                            Ret = Ret & ",J0106"
                            Ret = Ret & ",J0108"
                            Ret = Ret & ",J0109"
                            Ret = Ret & ",J0111"
                            Ret = Ret & ",J0112"
                            Ret = Ret & ",J0113"
                            Ret = Ret & ",J0115"
                            Ret = Ret & ",J0116"
                            Ret = Ret & ",J0118"
                            Ret = Ret & ",J0119"
                            Ret = Ret & ",J0121"
                            Ret = Ret & ",J0122"
                            Ret = Ret & ",J0131"
                            Ret = Ret & ",J0132"
                            Ret = Ret & ",J0133"
                            Ret = Ret & ",J0135"
                            Ret = Ret & ",J0136"
                            Ret = Ret & ",J0137"
                            Ret = Ret & ",J0138"
                            Ret = Ret & ",J0139"
                            Ret = Ret & ",J0141"
                            Ret = Ret & ",J0142"
                            Ret = Ret & ",J0143"
                            Ret = Ret & ",J0145"
                            Ret = Ret & ",J0146"
                            Ret = Ret & ",J0147"
                            Ret = Ret & ",J0148"
                            Ret = Ret & ",J0149"
                            Ret = Ret & ",J0151"
                            Ret = Ret & ",J0152"
                            Ret = Ret & ",J0161"
                            Ret = Ret & ",J0162"
                            Ret = Ret & ",J0163"
                            Ret = Ret & ",J0165"
                            Ret = Ret & ",J0166"
                            Ret = Ret & ",J0167"
                            Ret = Ret & ",J0168"
                            Ret = Ret & ",J0169"
                            Ret = Ret & ",J0171"
                            Ret = Ret & ",J0172"
                            Ret = Ret & ",J0173"
                            Ret = Ret & ",J0175"
                            Ret = Ret & ",J0176"
                            Ret = Ret & ",J0177"
                            Ret = Ret & ",J0178"
                            Ret = Ret & ",J0179"
                            Ret = Ret & ",J0181"
                            Ret = Ret & ",J0182"
                            Ret = Ret & ",J0191"
                            Ret = Ret & ",J0192"
                            Ret = Ret & ",J0193"
                            ' SEL and CDATE are the last two columns, matched by the "0" and
                            ' today's date at the end of the VALUES list.
                            Ret = Ret & ",SEL"
                            Ret = Ret & ",CDATE"
                            ' From here each value has to line up one-for-one with the column
                            ' named at the same position above.
                            Ret = Ret & ") Values "        'VALUES
                            Ret = Ret & " ("
                            ' NENDO gets the same quoted date string as in the UPDATE, and TUKI is
                            ' set to null here too.
                            Ret = Ret & " '" & 日年度 & "'"
                            Ret = Ret & ", null"
                            ' The prefecture parameter is inserted unquoted, the same as in the
                            ' UPDATE.
                            Ret = Ret & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' HCD is padded to three digits here as in the UPDATE, so both
                            ' statements write the same values.
                            Ret = Ret & "," & Val(JISYFDW2(2, ICNT)).ToString("000")
                            ' DIV is written as 00, in line with the fixed division inside the
                            ' key.
                            Ret = Ret & "," & "00"
                            Ret = Ret & ",'" & wCHKKEY & "'"
                            ' The same scaling as J0001 in the UPDATE, so a first insert and a
                            ' later update store the same number.
                            Ret = Ret & "," & Val(DATA(0)) / 100000000
                            ' DATA(1) through DATA(42) follow in order for J0011 through J0062,
                            ' without scaling, and blank fields become 0 through Val.
                            Ret = Ret & "," & Val(DATA(1))
                            Ret = Ret & "," & Val(DATA(2))
                            Ret = Ret & "," & Val(DATA(3))
                            Ret = Ret & "," & Val(DATA(4))
                            Ret = Ret & "," & Val(DATA(5))
                            Ret = Ret & "," & Val(DATA(6))
                            Ret = Ret & "," & Val(DATA(7))
                            Ret = Ret & "," & Val(DATA(8))
                            Ret = Ret & "," & Val(DATA(9))
                            Ret = Ret & "," & Val(DATA(10))
                            Ret = Ret & "," & Val(DATA(11))
                            Ret = Ret & "," & Val(DATA(12))
                            Ret = Ret & "," & Val(DATA(13))
                            Ret = Ret & "," & Val(DATA(14))
                            Ret = Ret & "," & Val(DATA(15))
                            Ret = Ret & "," & Val(DATA(16))
                            Ret = Ret & "," & Val(DATA(17))
                            Ret = Ret & "," & Val(DATA(18))
                            Ret = Ret & "," & Val(DATA(19))
                            Ret = Ret & "," & Val(DATA(20))
                            Ret = Ret & "," & Val(DATA(21))
                            Ret = Ret & "," & Val(DATA(22))
                            Ret = Ret & "," & Val(DATA(23))
                            Ret = Ret & "," & Val(DATA(24))
                            Ret = Ret & "," & Val(DATA(25))
                            Ret = Ret & "," & Val(DATA(26))
                            Ret = Ret & "," & Val(DATA(27))
                            Ret = Ret & "," & Val(DATA(28))
                            Ret = Ret & "," & Val(DATA(29))
                            Ret = Ret & "," & Val(DATA(30))
                            Ret = Ret & "," & Val(DATA(31))
                            Ret = Ret & "," & Val(DATA(32))
                            Ret = Ret & "," & Val(DATA(33))
                            Ret = Ret & "," & Val(DATA(34))
                            Ret = Ret & "," & Val(DATA(35))
                            Ret = Ret & "," & Val(DATA(36))
                            Ret = Ret & "," & Val(DATA(37))
                            Ret = Ret & "," & Val(DATA(38))
                            Ret = Ret & "," & Val(DATA(39))
                            Ret = Ret & "," & Val(DATA(40))
                            Ret = Ret & "," & Val(DATA(41))
                            Ret = Ret & "," & Val(DATA(42))

                            ' The REC 02 values follow in the same order as J0071 through J0122 in
                            ' the column list.
                            Ret = Ret & "," & Val(DATA02(0))
                            Ret = Ret & "," & Val(DATA02(1))
                            Ret = Ret & "," & Val(DATA02(2))
                            Ret = Ret & "," & Val(DATA02(3))
                            Ret = Ret & "," & Val(DATA02(4))
                            Ret = Ret & "," & Val(DATA02(5))
                            Ret = Ret & "," & Val(DATA02(6))
                            Ret = Ret & "," & Val(DATA02(7))
                            Ret = Ret & "," & Val(DATA02(8))
                            Ret = Ret & "," & Val(DATA02(9))
                            Ret = Ret & "," & Val(DATA02(10))
                            Ret = Ret & "," & Val(DATA02(11))
                            Ret = Ret & "," & Val(DATA02(12))
                            Ret = Ret & "," & Val(DATA02(13))
                            Ret = Ret & "," & Val(DATA02(14))
                            Ret = Ret & "," & Val(DATA02(15))
                            Ret = Ret & "," & Val(DATA02(16))
                            Ret = Ret & "," & Val(DATA02(17))
                            Ret = Ret & "," & Val(DATA02(18))
                            Ret = Ret & "," & Val(DATA02(19))
                            Ret = Ret & "," & Val(DATA02(20))
                            Ret = Ret & "," & Val(DATA02(21))
                            Ret = Ret & "," & Val(DATA02(22))
                            Ret = Ret & "," & Val(DATA02(23))
                            Ret = Ret & "," & Val(DATA02(24))
                            Ret = Ret & "," & Val(DATA02(25))
                            Ret = Ret & "," & Val(DATA02(26))
                            Ret = Ret & "," & Val(DATA02(27))
                            Ret = Ret & "," & Val(DATA02(28))
                            Ret = Ret & "," & Val(DATA02(29))
                            Ret = Ret & "," & Val(DATA02(30))
                            Ret = Ret & "," & Val(DATA02(31))
                            Ret = Ret & "," & Val(DATA02(32))
                            Ret = Ret & "," & Val(DATA02(33))
                            Ret = Ret & "," & Val(DATA02(34))
                            Ret = Ret & "," & Val(DATA02(35))
                            Ret = Ret & "," & Val(DATA02(36))

                            ' The REC 03 values follow in the same order as J0131 through J0193 in
                            ' the column list.
                            Ret = Ret & "," & Val(DATA03(0))
                            Ret = Ret & "," & Val(DATA03(1))
                            Ret = Ret & "," & Val(DATA03(2))
                            Ret = Ret & "," & Val(DATA03(3))
                            Ret = Ret & "," & Val(DATA03(4))
                            Ret = Ret & "," & Val(DATA03(5))
                            Ret = Ret & "," & Val(DATA03(6))
                            Ret = Ret & "," & Val(DATA03(7))
                            Ret = Ret & "," & Val(DATA03(8))
                            Ret = Ret & "," & Val(DATA03(9))
                            Ret = Ret & "," & Val(DATA03(10))
                            Ret = Ret & "," & Val(DATA03(11))
                            Ret = Ret & "," & Val(DATA03(12))
                            Ret = Ret & "," & Val(DATA03(13))
                            Ret = Ret & "," & Val(DATA03(14))
                            Ret = Ret & "," & Val(DATA03(15))
                            Ret = Ret & "," & Val(DATA03(16))
                            Ret = Ret & "," & Val(DATA03(17))
                            Ret = Ret & "," & Val(DATA03(18))
                            Ret = Ret & "," & Val(DATA03(19))
                            Ret = Ret & "," & Val(DATA03(20))
                            Ret = Ret & "," & Val(DATA03(21))
                            Ret = Ret & "," & Val(DATA03(22))
                            Ret = Ret & "," & Val(DATA03(23))
                            Ret = Ret & "," & Val(DATA03(24))
                            Ret = Ret & "," & Val(DATA03(25))
                            Ret = Ret & "," & Val(DATA03(26))
                            Ret = Ret & "," & Val(DATA03(27))
                            Ret = Ret & "," & Val(DATA03(28))
                            Ret = Ret & "," & Val(DATA03(29))
                            Ret = Ret & "," & Val(DATA03(30))
                            Ret = Ret & "," & Val(DATA03(31))
                            Ret = Ret & "," & Val(DATA03(32))
                            Ret = Ret & "," & Val(DATA03(33))
                            Ret = Ret & "," & Val(DATA03(34))
                            Ret = Ret & "," & Val(DATA03(35))
                            Ret = Ret & "," & Val(DATA03(36))
                            Ret = Ret & "," & Val(DATA03(37))
                            ' The last REC 03 value is scaled by 100000000, as J0193 is in the
                            ' UPDATE.
                            Ret = Ret & "," & Val(DATA03(38)) / 100000000

                            ' SEL starts at 0 and CDATE at today's date, the same values the
                            ' UPDATE writes.
                            Ret = Ret & "," & "0"
                            Ret = Ret & ", '" & DateTime.Today & "'"
                            Ret = Ret & ")"
                            ' The result of the INSERT is not checked. The loop goes on to the
                            ' next record, and the method still returns True at the end.
                            iRet = dbj.ExecuteSql5(Ret)
                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' Any exception stops the loop. Rows written for earlier records stay in the table,
            ' the message is prefixed with the method name, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJIY07033 " & ex.Message, ex)
        End Try

        ' This line is reached only when the loop ends without an exception, including when no
        ' record matched the filters.
        DJIY07033 = True


    End Function

End Class
