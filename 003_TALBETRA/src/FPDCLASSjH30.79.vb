' Copies Y07011 records from the two-dimensional text array JISYFDW2 into table JISY081, one table
' row per record. The array's second index picks the record and its first index picks the field. A
' record is stored only if it has record type "01", its year falls in the requested range, and
' ワーク有 accepts its insurer code. It is stored together with the REC 02, 03 and 04 records that
' ワーク参照1 returns for the same year, prefecture and insurer. Each row is first tried as an UPDATE
' keyed on the text CHKKEY, and an INSERT runs only when that UPDATE reports no rows. JISYFDW2
' must be filled before the call.
Option Explicit On


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The two year bounds are compared with NENDO as text, so they must be written in the same
    ''' date form that NENDO takes. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ is used in two ways: as numeric text for the TCD
    ''' column, and as raw text inside CHKKEY. Passing "8" or "08" therefore stores the same TCD
    ''' value but builds different keys. The method returns False only when the array is missing.
    ''' Any failure while processing records is raised as an exception, not returned as False.
    ''' </summary>
    Function DJIY07011(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The method starts out pessimistic and only reaches True after the whole loop finishes
        ' without an exception.
        DJIY07011 = False

        Try
            ' With no array there is nothing to copy, so the method leaves with False before any
            ' SQL is built or run.
            If JISYFDW2 Is Nothing Then
                DJIY07011 = False
                Exit Function
            End If
            ' The same buffer holds the UPDATE statement first and then, when needed, the INSERT
            ' for the same record. Because of this it is cleared before each statement is built.
            Dim sSQL As String = ""
            Dim i As Integer
            ' The loop walks the second dimension of JISYFDW2, one record per index. The first
            ' dimension must reach at least index 87, because the field reads below go that far. A
            ' shorter first dimension throws inside the Try and is reported through the Catch.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record whose field 0 is Nothing or empty ends the loop. Any records
                ' stored after such a blank record are never examined, even if they are filled.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For

                ' Fields 8 onward are copied into H0, H1 and so on, in order, so Hn always holds
                ' field n + 8. Only H0 through H48 appear in the statements below. They supply
                ' J0001 and the columns J0011 to J0063.
                Dim H0 As String = JISYFDW2(8, i)
                Dim H1 As String = JISYFDW2(9, i)
                Dim H2 As String = JISYFDW2(10, i)
                Dim H3 As String = JISYFDW2(11, i)
                Dim H4 As String = JISYFDW2(12, i)
                Dim H5 As String = JISYFDW2(13, i)
                Dim H6 As String = JISYFDW2(14, i)
                Dim H7 As String = JISYFDW2(15, i)
                Dim H8 As String = JISYFDW2(16, i)
                Dim H9 As String = JISYFDW2(17, i)
                Dim H10 As String = JISYFDW2(18, i)
                Dim H11 As String = JISYFDW2(19, i)
                Dim H12 As String = JISYFDW2(20, i)
                Dim H13 As String = JISYFDW2(21, i)
                Dim H14 As String = JISYFDW2(22, i)
                Dim H15 As String = JISYFDW2(23, i)
                Dim H16 As String = JISYFDW2(24, i)
                Dim H17 As String = JISYFDW2(25, i)
                Dim H18 As String = JISYFDW2(26, i)
                Dim H19 As String = JISYFDW2(27, i)
                Dim H20 As String = JISYFDW2(28, i)
                Dim H21 As String = JISYFDW2(29, i)
                Dim H22 As String = JISYFDW2(30, i)
                Dim H23 As String = JISYFDW2(31, i)
                Dim H24 As String = JISYFDW2(32, i)
                Dim H25 As String = JISYFDW2(33, i)
                Dim H26 As String = JISYFDW2(34, i)
                Dim H27 As String = JISYFDW2(35, i)
                Dim H28 As String = JISYFDW2(36, i)
                Dim H29 As String = JISYFDW2(37, i)
                Dim H30 As String = JISYFDW2(38, i)
                Dim H31 As String = JISYFDW2(39, i)
                Dim H32 As String = JISYFDW2(40, i)
                Dim H33 As String = JISYFDW2(41, i)
                Dim H34 As String = JISYFDW2(42, i)
                Dim H35 As String = JISYFDW2(43, i)
                Dim H36 As String = JISYFDW2(44, i)
                Dim H37 As String = JISYFDW2(45, i)
                Dim H38 As String = JISYFDW2(46, i)
                Dim H39 As String = JISYFDW2(47, i)
                Dim H40 As String = JISYFDW2(48, i)
                Dim H41 As String = JISYFDW2(49, i)
                Dim H42 As String = JISYFDW2(50, i)
                Dim H43 As String = JISYFDW2(51, i)
                Dim H44 As String = JISYFDW2(52, i)
                Dim H45 As String = JISYFDW2(53, i)
                Dim H46 As String = JISYFDW2(54, i)
                Dim H47 As String = JISYFDW2(55, i)
                Dim H48 As String = JISYFDW2(56, i)
                Dim H49 As String = JISYFDW2(57, i)
                Dim H50 As String = JISYFDW2(58, i)
                Dim H51 As String = JISYFDW2(59, i)
                Dim H52 As String = JISYFDW2(60, i)
                Dim H53 As String = JISYFDW2(61, i)
                Dim H54 As String = JISYFDW2(62, i)
                Dim H55 As String = JISYFDW2(63, i)
                Dim H56 As String = JISYFDW2(64, i)
                Dim H57 As String = JISYFDW2(65, i)
                Dim H58 As String = JISYFDW2(66, i)
                Dim H59 As String = JISYFDW2(67, i)
                Dim H60 As String = JISYFDW2(68, i)
                Dim H61 As String = JISYFDW2(69, i)
                Dim H62 As String = JISYFDW2(70, i)
                Dim H63 As String = JISYFDW2(71, i)
                Dim H64 As String = JISYFDW2(72, i)
                Dim H65 As String = JISYFDW2(73, i)
                Dim H66 As String = JISYFDW2(74, i)
                Dim H67 As String = JISYFDW2(75, i)
                Dim H68 As String = JISYFDW2(76, i)
                Dim H69 As String = JISYFDW2(77, i)
                Dim H70 As String = JISYFDW2(78, i)
                Dim H71 As String = JISYFDW2(79, i)
                Dim H72 As String = JISYFDW2(80, i)
                Dim H73 As String = JISYFDW2(81, i)
                Dim H74 As String = JISYFDW2(82, i)
                Dim H75 As String = JISYFDW2(83, i)
                Dim H76 As String = JISYFDW2(84, i)
                Dim H77 As String = JISYFDW2(85, i)
                Dim H78 As String = JISYFDW2(86, i)
                Dim H79 As String = JISYFDW2(87, i)

                ' NENDO holds the record's year as a date converted back to text, and that text is
                ' used in both the range check and the NENDO column.
                Dim NENDO_C As String

                ' Field 0 holds a year offset from 2000, and the result is always the first of
                ' January of that year. For example, "25" gives 25 + 2000 = 2025, formatted as
                ' "2025", and then "20250101".
                NENDO_C = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The eight characters are split into "2025/01/01" and parsed as a date. Assigning
                ' the parsed date to a String converts it using the current culture's short date
                ' form. So NENDO's exact text, and therefore the range check and the stored value,
                ' depend on the machine's culture settings.
                Dim NENDO As String = DateTime.Parse(NENDO_C.Substring(0, 4) & "/" & NENDO_C.Substring(4, 2) & "/" & NENDO_C.Substring(6, 2))
                Dim TCD As String
                Dim HCD As String
                Dim DIV As String

                ' All four conditions are compared as plain strings. A record is taken only if
                ' field 7 is the form code "Y07011", field 3 is "01", and NENDO lies in the
                ' inclusive text range between the two bounds. Other records are skipped with no
                ' SQL issued.
                If JISYFDW2(7, i) = "Y07011" And _
                    JISYFDW2(3, i) = "01" And _
                        NENDO >= g開始年度 And _
                            NENDO <= g終了年度 Then
                    ' TCD is the caller's prefecture value rather than field 1 of the record, so
                    ' every row written in one call carries the same TCD. HCD is fixed at "00" and
                    ' only supplies the last two digits of CHKKEY. The key holds TCD exactly as
                    ' passed, with no padding. For example, year 2025, TCD "8" and field 2 "12"
                    ' give "2025000000" & "8" & "012" & "00", which is "2025000000801200", one
                    ' character shorter than the example below.
                    TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    HCD = "00"
                    ' For example, year 2025, TCD "13" and HCD "001" give "20250000001300100". The
                    ' UPDATE finds an existing row only through this exact text, so any change to
                    ' the layout makes every existing row look missing and leads to inserts instead.
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    DIV = DateTime.Parse(NENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(HCD).ToString("00")
                    ' A record is only written when ワーク有 returns True for its field 2 value with
                    ' these table, column and condition arguments. Otherwise the record is skipped
                    ' without reading its follow-up records.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The three lookups use the same NENDO, TCD and HCD taken from fields 0, 1
                        ' and 2 of the current record, and differ only in REC. This ties J7, J8
                        ' and J9 to the same group as the "01" record. The values are placed
                        ' unquoted into the condition text. J7 must hold at least 38 items, J8 at
                        ' least 41, and J9(0) at least 10 characters. A shorter result throws when
                        ' it is indexed below.
                        Dim J7 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                        "様式=Y07011 AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim J8 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                        "様式=Y07011 AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim J9 As String() = ワーク参照1("JISYFDW2", "DATA[]", _
                                                        "様式=Y07011 AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        sSQL = ""
                        ' The UPDATE sets every data column from the current record and its
                        ' follow-up records. It must list the same columns, with the same value
                        ' expressions, as the INSERT further down. Otherwise a row changes content
                        ' depending on whether it already existed.
                        sSQL = sSQL & "UPDATE JISY081"
                        sSQL = sSQL & "   SET "
                        ' NENDO is stored as the quoted culture-formatted date text built earlier,
                        ' not as the year digits.
                        sSQL = sSQL & "NENDO = '" & NENDO & "'"
                        ' TUKI is always written as SQL null for this form.
                        sSQL = sSQL & ",TUKI = " & "null"
                        ' Val turns the prefecture text into a number, so "08" and "8" both give 8
                        ' and the column loses any leading zero that the key keeps.
                        sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The HCD column gets the value padded to three digits, as CHKKEY does.
                        ' The value is written without quotes.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        ' The literal 00 is written unquoted, so the database receives the number
                        ' zero rather than the text "00".
                        sSQL = sSQL & ",DIV = " & "00"
                        ' Quotes inside the key are doubled so the literal stays valid. The row is
                        ' rewritten with the same key it was matched on, so repeated runs keep
                        ' finding the same row.
                        sSQL = sSQL & ",CHKKEY = " & "'" & DIV.Replace("'", "''") & "'"
                        ' Field 8 is scaled down by 100000000 before storing. For example,
                        ' "250000000" becomes 2.5. Val gives 0 for empty or non-numeric text, so a
                        ' blank field stores 0 rather than failing.
                        sSQL = sSQL & ",J0001 = " & Val(H0) / 100000000 'J0001
                        ' H1 to H48 fill J0011 to J0063 in order, one after another. Column
                        ' numbers ending in 0 are skipped, which is why the names jump from J0019
                        ' to J0021. To change a mapping, both the H index and the column name must
                        ' be changed in both statements.
                        sSQL = sSQL & ",J0011 = " & Val(H1) 'J0011
                        sSQL = sSQL & ",J0012 = " & Val(H2) 'J0012
                        sSQL = sSQL & ",J0013 = " & Val(H3) 'J0013
                        sSQL = sSQL & ",J0014 = " & Val(H4) 'J0014
                        sSQL = sSQL & ",J0015 = " & Val(H5) 'J0015
                        sSQL = sSQL & ",J0016 = " & Val(H6) 'J0016
                        sSQL = sSQL & ",J0017 = " & Val(H7) 'J0017
                        sSQL = sSQL & ",J0018 = " & Val(H8) 'J0018
                        sSQL = sSQL & ",J0019 = " & Val(H9) 'J0019
                        sSQL = sSQL & ",J0021 = " & Val(H10) 'J0021
                        sSQL = sSQL & ",J0022 = " & Val(H11) 'J0022
                        sSQL = sSQL & ",J0023 = " & Val(H12) 'J0023
                        sSQL = sSQL & ",J0024 = " & Val(H13) 'J0024
                        sSQL = sSQL & ",J0025 = " & Val(H14) 'J0025
                        sSQL = sSQL & ",J0026 = " & Val(H15) 'J0026
                        sSQL = sSQL & ",J0027 = " & Val(H16) 'J0027
                        sSQL = sSQL & ",J0028 = " & Val(H17) 'J0028
                        sSQL = sSQL & ",J0029 = " & Val(H18) 'J0029
                        sSQL = sSQL & ",J0031 = " & Val(H19) 'J0031
                        sSQL = sSQL & ",J0032 = " & Val(H20) 'J0032
                        sSQL = sSQL & ",J0033 = " & Val(H21) 'J0033
                        sSQL = sSQL & ",J0034 = " & Val(H22) 'J0034
                        sSQL = sSQL & ",J0035 = " & Val(H23) 'J0035
                        sSQL = sSQL & ",J0036 = " & Val(H24) 'J0036
                        sSQL = sSQL & ",J0037 = " & Val(H25) 'J0037
                        sSQL = sSQL & ",J0038 = " & Val(H26) 'J0038
                        sSQL = sSQL & ",J0039 = " & Val(H27) 'J0039
                        sSQL = sSQL & ",J0041 = " & Val(H28) 'J0041
                        sSQL = sSQL & ",J0042 = " & Val(H29) 'J0042
                        sSQL = sSQL & ",J0043 = " & Val(H30) 'J0043
                        sSQL = sSQL & ",J0044 = " & Val(H31) 'J0044
                        sSQL = sSQL & ",J0045 = " & Val(H32) 'J0045
                        sSQL = sSQL & ",J0046 = " & Val(H33) 'J0046
                        sSQL = sSQL & ",J0047 = " & Val(H34) 'J0047
                        sSQL = sSQL & ",J0048 = " & Val(H35) 'J0048
                        sSQL = sSQL & ",J0049 = " & Val(H36) 'J0049
                        sSQL = sSQL & ",J0051 = " & Val(H37) 'J0051
                        sSQL = sSQL & ",J0052 = " & Val(H38) 'J0052
                        sSQL = sSQL & ",J0053 = " & Val(H39) 'J0053
                        sSQL = sSQL & ",J0054 = " & Val(H40) 'J0054
                        sSQL = sSQL & ",J0055 = " & Val(H41) 'J0055
                        sSQL = sSQL & ",J0056 = " & Val(H42) 'J0056
                        sSQL = sSQL & ",J0057 = " & Val(H43) 'J0057
                        sSQL = sSQL & ",J0058 = " & Val(H44) 'J0058
                        sSQL = sSQL & ",J0059 = " & Val(H45) 'J0059
                        sSQL = sSQL & ",J0061 = " & Val(H46) 'J0061
                        sSQL = sSQL & ",J0062 = " & Val(H47) 'J0062
                        sSQL = sSQL & ",J0063 = " & Val(H48) 'J0063
                        ' The REC 02 values fill J0071 to J0123 strictly by position. J7(0) goes
                        ' to J0071, and the next items fill the listed columns in order, skipping
                        ' numbers such as J0074 and J0077. An item missing from J7 throws here,
                        ' not later.
                        sSQL = sSQL & ",J0071 = " & Val(J7(0)) 'J0071
                        sSQL = sSQL & ",J0072 = " & Val(J7(1)) 'J0072
                        sSQL = sSQL & ",J0073 = " & Val(J7(2)) 'J0073
                        sSQL = sSQL & ",J0075 = " & Val(J7(3)) 'J0075
                        sSQL = sSQL & ",J0076 = " & Val(J7(4)) 'J0076
                        sSQL = sSQL & ",J0078 = " & Val(J7(5)) 'J0078
                        sSQL = sSQL & ",J0079 = " & Val(J7(6)) 'J0079
                        sSQL = sSQL & ",J0081 = " & Val(J7(7)) 'J0081
                        sSQL = sSQL & ",J0082 = " & Val(J7(8)) 'J0082
                        sSQL = sSQL & ",J0083 = " & Val(J7(9)) 'J0083
                        sSQL = sSQL & ",J0085 = " & Val(J7(10)) 'J0085
                        sSQL = sSQL & ",J0086 = " & Val(J7(11)) 'J0086
                        sSQL = sSQL & ",J0088 = " & Val(J7(12)) 'J0088
                        sSQL = sSQL & ",J0089 = " & Val(J7(13)) 'J0089
                        sSQL = sSQL & ",J0091 = " & Val(J7(14)) 'J0091
                        sSQL = sSQL & ",J0092 = " & Val(J7(15)) 'J0092
                        sSQL = sSQL & ",J0093 = " & Val(J7(16)) 'J0093
                        sSQL = sSQL & ",J0095 = " & Val(J7(17)) 'J0095
                        sSQL = sSQL & ",J0096 = " & Val(J7(18)) 'J0096
                        sSQL = sSQL & ",J0098 = " & Val(J7(19)) 'J0098
                        sSQL = sSQL & ",J0099 = " & Val(J7(20)) 'J0099
                        sSQL = sSQL & ",J0101 = " & Val(J7(21)) 'J0101
                        sSQL = sSQL & ",J0102 = " & Val(J7(22)) 'J0102
                        sSQL = sSQL & ",J0103 = " & Val(J7(23)) 'J0103
                        sSQL = sSQL & ",J0105 = " & Val(J7(24)) 'J0105
                        sSQL = sSQL & ",J0106 = " & Val(J7(25)) 'J0106
                        sSQL = sSQL & ",J0108 = " & Val(J7(26)) 'J0108
                        sSQL = sSQL & ",J0109 = " & Val(J7(27)) 'J0109
                        sSQL = sSQL & ",J0111 = " & Val(J7(28)) 'J0111
                        sSQL = sSQL & ",J0112 = " & Val(J7(29)) 'J0112
                        sSQL = sSQL & ",J0113 = " & Val(J7(30)) 'J0113
                        sSQL = sSQL & ",J0115 = " & Val(J7(31)) 'J0115
                        sSQL = sSQL & ",J0116 = " & Val(J7(32)) 'J0116
                        sSQL = sSQL & ",J0118 = " & Val(J7(33)) 'J0118
                        sSQL = sSQL & ",J0119 = " & Val(J7(34)) 'J0119
                        sSQL = sSQL & ",J0121 = " & Val(J7(35)) 'J0121
                        sSQL = sSQL & ",J0122 = " & Val(J7(36)) 'J0122
                        sSQL = sSQL & ",J0123 = " & Val(J7(37)) 'J0123
                        ' The REC 03 values fill J0131 to J0192 by position in the same way. The
                        ' column numbers jump from J0152 to J0161 and from J0182 to J0191, so
                        ' J8(20) lands in J0161.
                        sSQL = sSQL & ",J0131 = " & Val(J8(0)) 'J0131
                        sSQL = sSQL & ",J0132 = " & Val(J8(1)) 'J0132
                        sSQL = sSQL & ",J0133 = " & Val(J8(2)) 'J0133
                        sSQL = sSQL & ",J0134 = " & Val(J8(3)) 'J0134
                        sSQL = sSQL & ",J0135 = " & Val(J8(4)) 'J0135
                        sSQL = sSQL & ",J0136 = " & Val(J8(5)) 'J0136
                        sSQL = sSQL & ",J0137 = " & Val(J8(6)) 'J0137
                        sSQL = sSQL & ",J0138 = " & Val(J8(7)) 'J0138
                        sSQL = sSQL & ",J0139 = " & Val(J8(8)) 'J0139
                        sSQL = sSQL & ",J0141 = " & Val(J8(9)) 'J0141
                        sSQL = sSQL & ",J0142 = " & Val(J8(10)) 'J0142
                        sSQL = sSQL & ",J0143 = " & Val(J8(11)) 'J0143
                        sSQL = sSQL & ",J0144 = " & Val(J8(12)) 'J0144
                        sSQL = sSQL & ",J0145 = " & Val(J8(13)) 'J0145
                        sSQL = sSQL & ",J0146 = " & Val(J8(14)) 'J0146
                        sSQL = sSQL & ",J0147 = " & Val(J8(15)) 'J0147
                        sSQL = sSQL & ",J0148 = " & Val(J8(16)) 'J0148
                        sSQL = sSQL & ",J0149 = " & Val(J8(17)) 'J0149
                        sSQL = sSQL & ",J0151 = " & Val(J8(18)) 'J0151
                        sSQL = sSQL & ",J0152 = " & Val(J8(19)) 'J0152
                        sSQL = sSQL & ",J0161 = " & Val(J8(20)) 'J0161
                        sSQL = sSQL & ",J0162 = " & Val(J8(21)) 'J0162
                        sSQL = sSQL & ",J0163 = " & Val(J8(22)) 'J0163
                        sSQL = sSQL & ",J0165 = " & Val(J8(23)) 'J0165
                        sSQL = sSQL & ",J0166 = " & Val(J8(24)) 'J0166
                        sSQL = sSQL & ",J0167 = " & Val(J8(25)) 'J0167
                        sSQL = sSQL & ",J0168 = " & Val(J8(26)) 'J0168
                        sSQL = sSQL & ",J0169 = " & Val(J8(27)) 'J0169
                        sSQL = sSQL & ",J0171 = " & Val(J8(28)) 'J0171
                        sSQL = sSQL & ",J0172 = " & Val(J8(29)) 'J0172
                        sSQL = sSQL & ",J0173 = " & Val(J8(30)) 'J0173
                        sSQL = sSQL & ",J0175 = " & Val(J8(31)) 'J0175
                        sSQL = sSQL & ",J0176 = " & Val(J8(32)) 'J0176
                        sSQL = sSQL & ",J0177 = " & Val(J8(33)) 'J0177
                        sSQL = sSQL & ",J0178 = " & Val(J8(34)) 'J0178
                        sSQL = sSQL & ",J0179 = " & Val(J8(35)) 'J0179
                        sSQL = sSQL & ",J0181 = " & Val(J8(36)) 'J0181
                        sSQL = sSQL & ",J0182 = " & Val(J8(37)) 'J0182
                        sSQL = sSQL & ",J0191 = " & Val(J8(38)) 'J0191
                        sSQL = sSQL & ",J0192 = " & Val(J8(39)) 'J0192
                        ' The last REC 03 value is scaled by 100000000 in the same way as J0001.
                        ' For example, "100000000" becomes 1.
                        sSQL = sSQL & ",J0193 = " & Val(J8(40)) / 100000000 'J0193
                        ' The first ten characters of the REC 04 record's first item each become
                        ' one input flag. The characters are placed unquoted, so each must be
                        ' something the database accepts as a bare value, such as a digit. A
                        ' string shorter than ten characters throws an ArgumentOutOfRangeException
                        ' here.
                        sSQL = sSQL & ",入力フラグ01 = " & J9(0).Substring(0, 1) '入力フラグ01
                        sSQL = sSQL & ",入力フラグ02 = " & J9(0).Substring(1, 1) '入力フラグ02
                        sSQL = sSQL & ",入力フラグ03 = " & J9(0).Substring(2, 1) '入力フラグ03
                        sSQL = sSQL & ",入力フラグ04 = " & J9(0).Substring(3, 1) '入力フラグ04
                        sSQL = sSQL & ",入力フラグ05 = " & J9(0).Substring(4, 1) '入力フラグ05
                        sSQL = sSQL & ",入力フラグ06 = " & J9(0).Substring(5, 1) '入力フラグ06
                        sSQL = sSQL & ",入力フラグ07 = " & J9(0).Substring(6, 1) '入力フラグ07
                        sSQL = sSQL & ",入力フラグ08 = " & J9(0).Substring(7, 1) '入力フラグ08
                        sSQL = sSQL & ",入力フラグ09 = " & J9(0).Substring(8, 1) '入力フラグ09
                        sSQL = sSQL & ",入力フラグ10 = " & J9(0).Substring(9, 1) '入力フラグ10
                        ' SEL is reset to 0 on every row this method writes, whether the row is
                        ' updated or inserted.
                        sSQL = sSQL & ",SEL = " & "0"
                        ' Today's date is placed in quotes as text, using the current culture's
                        ' date form, in the same way as NENDO.
                        sSQL = sSQL & ",CDATE = " & "'" & Date.Today & "'"
                        ' The match depends only on CHKKEY, so the year, prefecture and insurer
                        ' columns are overwritten with whatever the key implies. If more than one
                        ' row shares the key, all of them are updated.
                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "CHKKEY = " & "'" & DIV.Replace("'", "''") & "'"
                        ' The result of the UPDATE is converted with CInt. A value of zero or less
                        ' leads to the INSERT below, so a missing row is created and an existing
                        ' one is never duplicated by this path. A result that CInt cannot convert
                        ' throws and ends the whole run.
                        If CInt(dbj.ExecuteSql5(sSQL)) <= 0 Then
                            sSQL = ""
                            ' The column list here and the values list after it are matched by
                            ' position only. Adding, removing or moving a column in one list
                            ' without the same change in the other shifts every later value into
                            ' the wrong column.
                            sSQL = sSQL & "Insert Into JISY081"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J0001"
                            sSQL = sSQL & ",J0011"
                            sSQL = sSQL & ",J0012"
                            sSQL = sSQL & ",J0013"
                            sSQL = sSQL & ",J0014"
                            sSQL = sSQL & ",J0015"
                            sSQL = sSQL & ",J0016"
                            sSQL = sSQL & ",J0017"
                            sSQL = sSQL & ",J0018"
                            sSQL = sSQL & ",J0019"
                            sSQL = sSQL & ",J0021"
                            sSQL = sSQL & ",J0022"
                            sSQL = sSQL & ",J0023"
                            sSQL = sSQL & ",J0024"
                            sSQL = sSQL & ",J0025"
                            sSQL = sSQL & ",J0026"
                            sSQL = sSQL & ",J0027"
                            sSQL = sSQL & ",J0028"
                            sSQL = sSQL & ",J0029"
                            sSQL = sSQL & ",J0031"
                            sSQL = sSQL & ",J0032"
                            sSQL = sSQL & ",J0033"
                            sSQL = sSQL & ",J0034"
                            sSQL = sSQL & ",J0035"
                            sSQL = sSQL & ",J0036"
                            sSQL = sSQL & ",J0037"
                            sSQL = sSQL & ",J0038"
                            sSQL = sSQL & ",J0039"
                            sSQL = sSQL & ",J0041"
                            sSQL = sSQL & ",J0042"
                            sSQL = sSQL & ",J0043"
                            sSQL = sSQL & ",J0044"
                            sSQL = sSQL & ",J0045"
                            sSQL = sSQL & ",J0046"
                            sSQL = sSQL & ",J0047"
                            sSQL = sSQL & ",J0048"
                            sSQL = sSQL & ",J0049"
                            sSQL = sSQL & ",J0051"
                            sSQL = sSQL & ",J0052"
                            sSQL = sSQL & ",J0053"
                            sSQL = sSQL & ",J0054"
                            sSQL = sSQL & ",J0055"
                            sSQL = sSQL & ",J0056"
                            sSQL = sSQL & ",J0057"
                            sSQL = sSQL & ",J0058"
                            sSQL = sSQL & ",J0059"
                            sSQL = sSQL & ",J0061"
                            sSQL = sSQL & ",J0062"
                            sSQL = sSQL & ",J0063"
                            sSQL = sSQL & ",J0071"
                            sSQL = sSQL & ",J0072"
                            sSQL = sSQL & ",J0073"
                            sSQL = sSQL & ",J0075"
                            sSQL = sSQL & ",J0076"
                            sSQL = sSQL & ",J0078"
                            sSQL = sSQL & ",J0079"
                            sSQL = sSQL & ",J0081"
                            sSQL = sSQL & ",J0082"
                            sSQL = sSQL & ",J0083"
                            sSQL = sSQL & ",J0085"
                            sSQL = sSQL & ",J0086"
                            sSQL = sSQL & ",J0088"
                            sSQL = sSQL & ",J0089"
                            sSQL = sSQL & ",J0091"
                            sSQL = sSQL & ",J0092"
                            sSQL = sSQL & ",J0093"
                            sSQL = sSQL & ",J0095"
                            sSQL = sSQL & ",J0096"
                            sSQL = sSQL & ",J0098"
                            sSQL = sSQL & ",J0099"
                            sSQL = sSQL & ",J0101"
                            sSQL = sSQL & ",J0102"
                            sSQL = sSQL & ",J0103"
                            sSQL = sSQL & ",J0105"
                            sSQL = sSQL & ",J0106"
                            sSQL = sSQL & ",J0108"
                            sSQL = sSQL & ",J0109"
                            sSQL = sSQL & ",J0111"
                            sSQL = sSQL & ",J0112"
                            sSQL = sSQL & ",J0113"
                            sSQL = sSQL & ",J0115"
                            sSQL = sSQL & ",J0116"
                            sSQL = sSQL & ",J0118"
                            sSQL = sSQL & ",J0119"
                            sSQL = sSQL & ",J0121"
                            sSQL = sSQL & ",J0122"
                            sSQL = sSQL & ",J0123"
                            sSQL = sSQL & ",J0131"
                            sSQL = sSQL & ",J0132"
                            sSQL = sSQL & ",J0133"
                            sSQL = sSQL & ",J0134"
                            sSQL = sSQL & ",J0135"
                            sSQL = sSQL & ",J0136"
                            sSQL = sSQL & ",J0137"
                            sSQL = sSQL & ",J0138"
                            sSQL = sSQL & ",J0139"
                            sSQL = sSQL & ",J0141"
                            sSQL = sSQL & ",J0142"
                            sSQL = sSQL & ",J0143"
                            sSQL = sSQL & ",J0144"
                            sSQL = sSQL & ",J0145"
                            sSQL = sSQL & ",J0146"
                            sSQL = sSQL & ",J0147"
                            sSQL = sSQL & ",J0148"
                            sSQL = sSQL & ",J0149"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J0152"
                            sSQL = sSQL & ",J0161"
                            sSQL = sSQL & ",J0162"
                            sSQL = sSQL & ",J0163"
                            sSQL = sSQL & ",J0165"
                            sSQL = sSQL & ",J0166"
                            sSQL = sSQL & ",J0167"
                            sSQL = sSQL & ",J0168"
                            sSQL = sSQL & ",J0169"
                            sSQL = sSQL & ",J0171"
                            sSQL = sSQL & ",J0172"
                            sSQL = sSQL & ",J0173"
                            sSQL = sSQL & ",J0175"
                            sSQL = sSQL & ",J0176"
                            sSQL = sSQL & ",J0177"
                            sSQL = sSQL & ",J0178"
                            sSQL = sSQL & ",J0179"
                            sSQL = sSQL & ",J0181"
                            sSQL = sSQL & ",J0182"
                            sSQL = sSQL & ",J0191"
                            sSQL = sSQL & ",J0192"
                            sSQL = sSQL & ",J0193"
                            sSQL = sSQL & ",入力フラグ01"
                            sSQL = sSQL & ",入力フラグ02"
                            sSQL = sSQL & ",入力フラグ03"
                            sSQL = sSQL & ",入力フラグ04"
                            sSQL = sSQL & ",入力フラグ05"
                            sSQL = sSQL & ",入力フラグ06"
                            sSQL = sSQL & ",入力フラグ07"
                            sSQL = sSQL & ",入力フラグ08"
                            sSQL = sSQL & ",入力フラグ09"
                            sSQL = sSQL & ",入力フラグ10"
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            sSQL = sSQL & ") Values  ("
                            ' The values repeat the UPDATE expressions in the same order: the
                            ' quoted NENDO text, null for TUKI, the numeric prefecture, and the
                            ' insurer code padded to three digits.
                            sSQL = sSQL & " '" & NENDO & "'"
                            sSQL = sSQL & ", " & "null"
                            sSQL = sSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            ' The DIV value is again the bare number 00, and the quoted key after
                            ' it is the same text the UPDATE searched for, so the next run will
                            ' match this row.
                            sSQL = sSQL & "," & "00"
                            sSQL = sSQL & ",'" & DIV.Replace("'", "''") & "'"
                            ' As in the UPDATE, the first value is field 8 divided by 100000000,
                            ' followed by H1 to H48 in column order.
                            sSQL = sSQL & "," & Val(H0) / 100000000 'J0001
                            sSQL = sSQL & "," & Val(H1) 'J0011
                            sSQL = sSQL & "," & Val(H2) 'J0012
                            sSQL = sSQL & "," & Val(H3) 'J0013
                            sSQL = sSQL & "," & Val(H4) 'J0014
                            sSQL = sSQL & "," & Val(H5) 'J0015
                            sSQL = sSQL & "," & Val(H6) 'J0016
                            sSQL = sSQL & "," & Val(H7) 'J0017
                            sSQL = sSQL & "," & Val(H8) 'J0018
                            sSQL = sSQL & "," & Val(H9) 'J0019
                            sSQL = sSQL & "," & Val(H10) 'J0021
                            sSQL = sSQL & "," & Val(H11) 'J0022
                            sSQL = sSQL & "," & Val(H12) 'J0023
                            sSQL = sSQL & "," & Val(H13) 'J0024
                            sSQL = sSQL & "," & Val(H14) 'J0025
                            sSQL = sSQL & "," & Val(H15) 'J0026
                            sSQL = sSQL & "," & Val(H16) 'J0027
                            sSQL = sSQL & "," & Val(H17) 'J0028
                            sSQL = sSQL & "," & Val(H18) 'J0029
                            sSQL = sSQL & "," & Val(H19) 'J0031
                            sSQL = sSQL & "," & Val(H20) 'J0032
                            sSQL = sSQL & "," & Val(H21) 'J0033
                            sSQL = sSQL & "," & Val(H22) 'J0034
                            sSQL = sSQL & "," & Val(H23) 'J0035
                            sSQL = sSQL & "," & Val(H24) 'J0036
                            sSQL = sSQL & "," & Val(H25) 'J0037
                            sSQL = sSQL & "," & Val(H26) 'J0038
                            sSQL = sSQL & "," & Val(H27) 'J0039
                            sSQL = sSQL & "," & Val(H28) 'J0041
                            sSQL = sSQL & "," & Val(H29) 'J0042
                            sSQL = sSQL & "," & Val(H30) 'J0043
                            sSQL = sSQL & "," & Val(H31) 'J0044
                            sSQL = sSQL & "," & Val(H32) 'J0045
                            sSQL = sSQL & "," & Val(H33) 'J0046
                            sSQL = sSQL & "," & Val(H34) 'J0047
                            sSQL = sSQL & "," & Val(H35) 'J0048
                            sSQL = sSQL & "," & Val(H36) 'J0049
                            sSQL = sSQL & "," & Val(H37) 'J0051
                            sSQL = sSQL & "," & Val(H38) 'J0052
                            sSQL = sSQL & "," & Val(H39) 'J0053
                            sSQL = sSQL & "," & Val(H40) 'J0054
                            sSQL = sSQL & "," & Val(H41) 'J0055
                            sSQL = sSQL & "," & Val(H42) 'J0056
                            sSQL = sSQL & "," & Val(H43) 'J0057
                            sSQL = sSQL & "," & Val(H44) 'J0058
                            sSQL = sSQL & "," & Val(H45) 'J0059
                            sSQL = sSQL & "," & Val(H46) 'J0061
                            sSQL = sSQL & "," & Val(H47) 'J0062
                            sSQL = sSQL & "," & Val(H48) 'J0063
                            ' The REC 02 and REC 03 values follow in exactly the positions used in
                            ' the SET list. Each J7 or J8 index must stay paired with the column
                            ' named in its trailing comment.
                            sSQL = sSQL & "," & Val(J7(0)) 'J0071
                            sSQL = sSQL & "," & Val(J7(1)) 'J0072
                            sSQL = sSQL & "," & Val(J7(2)) 'J0073
                            sSQL = sSQL & "," & Val(J7(3)) 'J0075
                            sSQL = sSQL & "," & Val(J7(4)) 'J0076
                            sSQL = sSQL & "," & Val(J7(5)) 'J0078
                            sSQL = sSQL & "," & Val(J7(6)) 'J0079
                            sSQL = sSQL & "," & Val(J7(7)) 'J0081
                            sSQL = sSQL & "," & Val(J7(8)) 'J0082
                            sSQL = sSQL & "," & Val(J7(9)) 'J0083
                            sSQL = sSQL & "," & Val(J7(10)) 'J0085
                            sSQL = sSQL & "," & Val(J7(11)) 'J0086
                            sSQL = sSQL & "," & Val(J7(12)) 'J0088
                            sSQL = sSQL & "," & Val(J7(13)) 'J0089
                            sSQL = sSQL & "," & Val(J7(14)) 'J0091
                            sSQL = sSQL & "," & Val(J7(15)) 'J0092
                            sSQL = sSQL & "," & Val(J7(16)) 'J0093
                            sSQL = sSQL & "," & Val(J7(17)) 'J0095
                            sSQL = sSQL & "," & Val(J7(18)) 'J0096
                            sSQL = sSQL & "," & Val(J7(19)) 'J0098
                            sSQL = sSQL & "," & Val(J7(20)) 'J0099
                            sSQL = sSQL & "," & Val(J7(21)) 'J0101
                            sSQL = sSQL & "," & Val(J7(22)) 'J0102
                            sSQL = sSQL & "," & Val(J7(23)) 'J0103
                            sSQL = sSQL & "," & Val(J7(24)) 'J0105
                            sSQL = sSQL & "," & Val(J7(25)) 'J0106
                            sSQL = sSQL & "," & Val(J7(26)) 'J0108
                            sSQL = sSQL & "," & Val(J7(27)) 'J0109
                            sSQL = sSQL & "," & Val(J7(28)) 'J0111
                            sSQL = sSQL & "," & Val(J7(29)) 'J0112
                            sSQL = sSQL & "," & Val(J7(30)) 'J0113
                            sSQL = sSQL & "," & Val(J7(31)) 'J0115
                            sSQL = sSQL & "," & Val(J7(32)) 'J0116
                            sSQL = sSQL & "," & Val(J7(33)) 'J0118
                            sSQL = sSQL & "," & Val(J7(34)) 'J0119
                            sSQL = sSQL & "," & Val(J7(35)) 'J0121
                            sSQL = sSQL & "," & Val(J7(36)) 'J0122
                            sSQL = sSQL & "," & Val(J7(37)) 'J0123
                            sSQL = sSQL & "," & Val(J8(0)) 'J0131
                            sSQL = sSQL & "," & Val(J8(1)) 'J0132
                            sSQL = sSQL & "," & Val(J8(2)) 'J0133
                            sSQL = sSQL & "," & Val(J8(3)) 'J0134
                            sSQL = sSQL & "," & Val(J8(4)) 'J0135
                            sSQL = sSQL & "," & Val(J8(5)) 'J0136
                            sSQL = sSQL & "," & Val(J8(6)) 'J0137
                            sSQL = sSQL & "," & Val(J8(7)) 'J0138
                            sSQL = sSQL & "," & Val(J8(8)) 'J0139
                            sSQL = sSQL & "," & Val(J8(9)) 'J0141
                            sSQL = sSQL & "," & Val(J8(10)) 'J0142
                            sSQL = sSQL & "," & Val(J8(11)) 'J0143
                            sSQL = sSQL & "," & Val(J8(12)) 'J0144
                            sSQL = sSQL & "," & Val(J8(13)) 'J0145
                            sSQL = sSQL & "," & Val(J8(14)) 'J0146
                            sSQL = sSQL & "," & Val(J8(15)) 'J0147
                            sSQL = sSQL & "," & Val(J8(16)) 'J0148
                            sSQL = sSQL & "," & Val(J8(17)) 'J0149
                            sSQL = sSQL & "," & Val(J8(18)) 'J0151
                            sSQL = sSQL & "," & Val(J8(19)) 'J0152
                            sSQL = sSQL & "," & Val(J8(20)) 'J0161
                            sSQL = sSQL & "," & Val(J8(21)) 'J0162
                            sSQL = sSQL & "," & Val(J8(22)) 'J0163
                            sSQL = sSQL & "," & Val(J8(23)) 'J0165
                            sSQL = sSQL & "," & Val(J8(24)) 'J0166
                            sSQL = sSQL & "," & Val(J8(25)) 'J0167
                            sSQL = sSQL & "," & Val(J8(26)) 'J0168
                            sSQL = sSQL & "," & Val(J8(27)) 'J0169
                            sSQL = sSQL & "," & Val(J8(28)) 'J0171
                            sSQL = sSQL & "," & Val(J8(29)) 'J0172
                            sSQL = sSQL & "," & Val(J8(30)) 'J0173
                            sSQL = sSQL & "," & Val(J8(31)) 'J0175
                            sSQL = sSQL & "," & Val(J8(32)) 'J0176
                            sSQL = sSQL & "," & Val(J8(33)) 'J0177
                            sSQL = sSQL & "," & Val(J8(34)) 'J0178
                            sSQL = sSQL & "," & Val(J8(35)) 'J0179
                            sSQL = sSQL & "," & Val(J8(36)) 'J0181
                            sSQL = sSQL & "," & Val(J8(37)) 'J0182
                            sSQL = sSQL & "," & Val(J8(38)) 'J0191
                            sSQL = sSQL & "," & Val(J8(39)) 'J0192
                            ' This is the same scaling of the last REC 03 value as in the UPDATE.
                            ' Keeping the two in step means an inserted row and an updated row
                            ' hold equal numbers.
                            sSQL = sSQL & "," & Val(J8(40)) / 100000000 'J0193
                            ' The ten flag characters are taken from J9(0) again, in the same
                            ' order as the flag columns in the list above.
                            sSQL = sSQL & "," & J9(0).Substring(0, 1) '入力フラグ01
                            sSQL = sSQL & "," & J9(0).Substring(1, 1) '入力フラグ02
                            sSQL = sSQL & "," & J9(0).Substring(2, 1) '入力フラグ03
                            sSQL = sSQL & "," & J9(0).Substring(3, 1) '入力フラグ04
                            sSQL = sSQL & "," & J9(0).Substring(4, 1) '入力フラグ05
                            sSQL = sSQL & "," & J9(0).Substring(5, 1) '入力フラグ06
                            sSQL = sSQL & "," & J9(0).Substring(6, 1) '入力フラグ07
                            sSQL = sSQL & "," & J9(0).Substring(7, 1) '入力フラグ08
                            sSQL = sSQL & "," & J9(0).Substring(8, 1) '入力フラグ09
                            sSQL = sSQL & "," & J9(0).Substring(9, 1) '入力フラグ10
                            ' SEL starts at 0 for new rows, matching the value the UPDATE sets.
                            sSQL = sSQL & "," & "0"
                            ' The creation date is today's date in the same quoted text form the
                            ' UPDATE writes to CDATE.
                            sSQL = sSQL & ", '" & Date.Today & "'"
                            sSQL = sSQL & ")"
                            If CInt(dbj.ExecuteSql5(sSQL)) > 0 Then
                            End If
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception

            ' Any error inside the loop, such as a short array, a failed date parse, a too-short
            ' flag string or a database error, stops the remaining records. It is re-raised with
            ' the method name in front of the message and the original exception kept as the inner
            ' exception. Rows written in earlier iterations are not undone here.
            Throw New Exception("DJIY07011 " & ex.Message, ex)

        End Try

        ' True is reached only when the loop ends normally, either by running out of records or by
        ' meeting a blank field 0. Records that fail the checks and are skipped still count as
        ' success.
        DJIY07011 = True

    End Function

End Class
