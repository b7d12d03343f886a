' Copies rows of the work array JISYFDW2 into table JISY08K7, writing one upserted row for each
' matching work row. DJIY070211 walks the array's second dimension until it meets the first blank
' year cell. It keeps rows whose form code equals g様式, whose record type is "01" and whose derived
' January 1 date lies in the given range. For each kept row whose insurer code passes ワーク有, it
' fetches the matching type "02" and "03" records through ワーク参照1. The three record sets fill 121 J
' columns by position, first through an UPDATE keyed on KBN and CHKKEY and, if that reports no
' rows, through an INSERT. JISYFDW2 is class state and must be filled before the call.
Option Explicit On

Imports System.Data.OleDb

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once every row up to the first blank
    ''' has been handled. Any failure inside the loop is rethrown, not turned into False, so callers
    ''' must catch exceptions as well as test the result. Rows already written before a failure stay
    ''' written, because no transaction is opened here. g開始年度 and g終了年度 are compared as text against
    ''' the derived date string, and g区分 becomes both the KBN written and the KBN matched.
    ''' </summary>
    Public Function DJIY070211(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal g様式 As String, ByVal g区分 As String) As Boolean
        ' Sets the default result so that the early exit below returns False without any other
        ' assignment.
        DJIY070211 = False

        Try
            ' JISYFDW2 is read by row index (column, row) as a two-dimensional array; without this
            ' guard, GetLength below would throw on Nothing.
            If JISYFDW2 Is Nothing Then
                DJIY070211 = False
                Exit Function
            End If

            Dim SQL As String = ""
            ' The loop runs over the second dimension, so each rp is one work record and the first
            ' index picks its field. For example, JISYFDW2(0, rp) is the year offset, (2, rp) is
            ' the insurer code and (8..87, rp) are amounts.
            For rp As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' ワークデータが無ければ終了
                If JISYFDW2(0, rp) Is Nothing Then
                    ' The loop stops at the first empty slot rather than skipping it, so work rows
                    ' must be packed from index 0; any row after a gap is never read.
                    Exit For
                End If
                ' An empty string ends the loop in the same way as Nothing, because both mean the
                ' slot was never filled.
                If JISYFDW2(0, rp) = "" Then
                    Exit For
                End If

                ' Copies columns 8 through 87, which is 80 entries, but only values(0) to
                ' values(43) are written below. A column added to the table from this record needs
                ' the next unused index here.
                Dim values() As String = {JISYFDW2(8, rp), JISYFDW2(9, rp), JISYFDW2(10, rp), JISYFDW2(11, rp), JISYFDW2(12, rp), JISYFDW2(13, rp), JISYFDW2(14, rp), JISYFDW2(15, rp), JISYFDW2(16, rp), JISYFDW2(17, rp), JISYFDW2(18, rp), JISYFDW2(19, rp), JISYFDW2(20, rp), JISYFDW2(21, rp), JISYFDW2(22, rp), JISYFDW2(23, rp), JISYFDW2(24, rp), JISYFDW2(25, rp), JISYFDW2(26, rp), JISYFDW2(27, rp), JISYFDW2(28, rp), JISYFDW2(29, rp), JISYFDW2(30, rp), JISYFDW2(31, rp), JISYFDW2(32, rp), JISYFDW2(33, rp), JISYFDW2(34, rp), JISYFDW2(35, rp), JISYFDW2(36, rp), JISYFDW2(37, rp), JISYFDW2(38, rp), JISYFDW2(39, rp), JISYFDW2(40, rp), JISYFDW2(41, rp), JISYFDW2(42, rp), JISYFDW2(43, rp), JISYFDW2(44, rp), JISYFDW2(45, rp), JISYFDW2(46, rp), JISYFDW2(47, rp), JISYFDW2(48, rp), JISYFDW2(49, rp), JISYFDW2(50, rp), JISYFDW2(51, rp), JISYFDW2(52, rp), JISYFDW2(53, rp), JISYFDW2(54, rp), JISYFDW2(55, rp), JISYFDW2(56, rp), JISYFDW2(57, rp), JISYFDW2(58, rp), JISYFDW2(59, rp), JISYFDW2(60, rp), JISYFDW2(61, rp), JISYFDW2(62, rp), JISYFDW2(63, rp), JISYFDW2(64, rp), JISYFDW2(65, rp), JISYFDW2(66, rp), JISYFDW2(67, rp), JISYFDW2(68, rp), JISYFDW2(69, rp), JISYFDW2(70, rp), JISYFDW2(71, rp), JISYFDW2(72, rp), JISYFDW2(73, rp), JISYFDW2(74, rp), JISYFDW2(75, rp), JISYFDW2(76, rp), JISYFDW2(77, rp), JISYFDW2(78, rp), JISYFDW2(79, rp), JISYFDW2(80, rp), JISYFDW2(81, rp), JISYFDW2(82, rp), JISYFDW2(83, rp), JISYFDW2(84, rp), JISYFDW2(85, rp), JISYFDW2(86, rp), JISYFDW2(87, rp)}

                ' wDate holds January 1 of the work row's year, first as digits and then as the
                ' text of a parsed Date.
                Dim wDate As String '提供年月日2 (yyyy/mm/dd)
                ' Column 0 holds a year offset from 2000, so "15" gives 2015 and "20150101". Val
                ' reads only a leading number, so a blank or non-numeric cell yields 2000. A full
                ' four-digit year such as "2015" would give 4015.
                wDate = (Val(JISYFDW2(0, rp)) + 2000).ToString("0000") & "0101"
                ' Date.Parse turns "2015/01/01" into a Date, and assigning it to a String converts
                ' it back using the current culture's date format. Every later use of wDate,
                ' including the range test, the NENDO value and the key year, therefore depends on
                ' that format.
                wDate = Date.Parse(wDate.Substring(0, 4) & "/" & wDate.Substring(4, 2) & "/" & wDate.Substring(6, 2))

                ' A row is kept only if its form code (column 7) equals g様式, its record type
                ' (column 3) is "01", and its date string falls within the range, inclusive at
                ' both ends. Because wDate and the bounds are both String, the range test is an
                ' ordinal text comparison. The bounds must be written in the same date text format
                ' that wDate takes, or the test can pass or fail out of step with the real dates.
                If (JISYFDW2(7, rp) = g様式) And (JISYFDW2(3, rp) = "01") _
                   And (wDate >= g開始年度) And (wDate <= g終了年度) Then

                    ' The key's prefecture part is taken from the caller's argument, not from
                    ' column 1 of the work row.
                    Dim JISY04A3_H05 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division part of the key is fixed at "00". Integer.Parse reformats it as
                    ' two digits, so the key always ends in "00".
                    Dim JISY04A3_H04 As String = "00"
                    ' Holds the same value as g区分. It is used only in the WHERE clause, while KBN
                    ' in SET and VALUES uses g区分 directly.
                    Dim wKYUFU_KBN As String = g区分 ' 給付区分
                    ' For 2015, "13" and "001" it is "2015000000" & "13" & "001" & "00" =
                    ' "20150000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    Dim JISY04A3_KEY As String = Date.Parse(wDate).ToString("yyyy") & "000000" & JISY04A3_H05 & Val(JISYFDW2(2, rp)).ToString("000") & Integer.Parse(JISY04A3_H04).ToString("00")

                    ' 保険者マスタ処理
                    If ワーク有(JISYFDW2(2, rp), "保険者マスタ", "HCD", "SEL=1") Then

                        ' Fetches the type "02" record for the same form, year, prefecture and
                        ' insurer as the current row, passing the position just after this row.
                        ' Its first 38 entries fill J0071 to J0123. If the returned array is
                        ' shorter, the indexing below throws and the catch rethrows with the
                        ' method name.
                        Dim rRec2() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=02 AND NENDO=" & JISYFDW2(0, rp) & " AND TCD=" & JISYFDW2(1, rp) & " AND HCD=" & JISYFDW2(2, rp), rp + 1)
                        ' Fetches the type "03" record with the same filter. Its first 39 entries
                        ' fill J0131 to J0193, and index 38 is scaled like values(0).
                        Dim rRec3() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & " AND REC=03 AND NENDO=" & JISYFDW2(0, rp) & " AND TCD=" & JISYFDW2(1, rp) & " AND HCD=" & JISYFDW2(2, rp), rp + 1)

                        ' The UPDATE is tried first so that a row already stored under the same
                        ' KBN and CHKKEY is overwritten, not duplicated. The INSERT runs only if
                        ' the UPDATE reports no rows.
                        SQL = ""
                        SQL = SQL & "UPDATE JISY08K7"
                        SQL = SQL & "   SET "
                        ' NENDO receives the culture-formatted January 1 text inside quotes, so
                        ' the database must be able to read that format as a date.
                        SQL = SQL & "NENDO = '" & wDate & "'"
                        ' Rows built here are yearly, so the month column is always written as
                        ' null.
                        SQL = SQL & ",TUKI = null"
                        ' TCD and HCD are written without quotes, so they arrive as numeric
                        ' literals; for example, HCD "005" is stored as 5. The quoted CHKKEY keeps
                        ' the three-digit form.
                        SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, rp)).ToString("000")
                        ' DIV is written as the unquoted literal 00, which the database reads as
                        ' zero. This matches the "00" at the end of the key.
                        SQL = SQL & ",DIV = 00"
                        ' Apostrophes are doubled, so a value such as A'B becomes 'A''B' and stays
                        ' inside one SQL string literal.
                        SQL = SQL & ",KBN = '" & Replace(g区分, "'", "''") & "'"
                        SQL = SQL & ",CHKKEY = '" & Replace(JISY04A3_KEY, "'", "''") & "'"
                        ' Scales the first amount down by 100,000,000; for example, "250000000"
                        ' becomes 2.5. J0193 at the end is scaled the same way, while every other
                        ' J column is written as Val gives it.
                        SQL = SQL & ",J0001 = " & (Val(values(0)) / 100000000)
                        ' Each Val reads only the leading number of its cell, so "" and "abc" are
                        ' written as 0 and "12x" is written as 12. The order of values(1) to
                        ' values(43) must match the J columns exactly, because nothing but
                        ' position links them.
                        SQL = SQL & ",J0011 = " & (Val(values(1)))
                        SQL = SQL & ",J0012 = " & (Val(values(2)))
                        SQL = SQL & ",J0013 = " & (Val(values(3)))
                        SQL = SQL & ",J0015 = " & (Val(values(4)))
                        SQL = SQL & ",J0016 = " & (Val(values(5)))
                        SQL = SQL & ",J0017 = " & (Val(values(6)))
                        SQL = SQL & ",J0018 = " & (Val(values(7)))
                        SQL = SQL & ",J0019 = " & (Val(values(8)))
                        SQL = SQL & ",J0021 = " & (Val(values(9)))
                        SQL = SQL & ",J0022 = " & (Val(values(10)))
                        SQL = SQL & ",J0023 = " & (Val(values(11)))
                        SQL = SQL & ",J0025 = " & (Val(values(12)))
                        SQL = SQL & ",J0026 = " & (Val(values(13)))
                        SQL = SQL & ",J0027 = " & (Val(values(14)))
                        SQL = SQL & ",J0028 = " & (Val(values(15)))
                        SQL = SQL & ",J0029 = " & (Val(values(16)))
                        SQL = SQL & ",J0031 = " & (Val(values(17)))
                        SQL = SQL & ",J0032 = " & (Val(values(18)))
                        SQL = SQL & ",J0033 = " & (Val(values(19)))
                        SQL = SQL & ",J0035 = " & (Val(values(20)))
                        SQL = SQL & ",J0036 = " & (Val(values(21)))
                        SQL = SQL & ",J0037 = " & (Val(values(22)))
                        SQL = SQL & ",J0038 = " & (Val(values(23)))
                        SQL = SQL & ",J0039 = " & (Val(values(24)))
                        SQL = SQL & ",J0041 = " & (Val(values(25)))
                        SQL = SQL & ",J0042 = " & (Val(values(26)))
                        SQL = SQL & ",J0043 = " & (Val(values(27)))
                        SQL = SQL & ",J0045 = " & (Val(values(28)))
                        SQL = SQL & ",J0046 = " & (Val(values(29)))
                        SQL = SQL & ",J0047 = " & (Val(values(30)))
                        SQL = SQL & ",J0048 = " & (Val(values(31)))
                        SQL = SQL & ",J0049 = " & (Val(values(32)))
                        SQL = SQL & ",J0051 = " & (Val(values(33)))
                        SQL = SQL & ",J0052 = " & (Val(values(34)))
                        SQL = SQL & ",J0053 = " & (Val(values(35)))
                        SQL = SQL & ",J0055 = " & (Val(values(36)))
                        SQL = SQL & ",J0056 = " & (Val(values(37)))
                        SQL = SQL & ",J0057 = " & (Val(values(38)))
                        SQL = SQL & ",J0058 = " & (Val(values(39)))
                        SQL = SQL & ",J0059 = " & (Val(values(40)))
                        SQL = SQL & ",J0061 = " & (Val(values(41)))
                        SQL = SQL & ",J0062 = " & (Val(values(42)))
                        SQL = SQL & ",J0063 = " & (Val(values(43)))
                        ' From here the columns come from the type "02" record. Its indexes run
                        ' from 0 with no gaps, while the column numbers skip some values, such as
                        ' J0074 and J0077.
                        SQL = SQL & ",J0071 = " & (Val(rRec2(0)))
                        SQL = SQL & ",J0072 = " & (Val(rRec2(1)))
                        SQL = SQL & ",J0073 = " & (Val(rRec2(2)))
                        SQL = SQL & ",J0075 = " & (Val(rRec2(3)))
                        SQL = SQL & ",J0076 = " & (Val(rRec2(4)))
                        SQL = SQL & ",J0078 = " & (Val(rRec2(5)))
                        SQL = SQL & ",J0079 = " & (Val(rRec2(6)))
                        SQL = SQL & ",J0081 = " & (Val(rRec2(7)))
                        SQL = SQL & ",J0082 = " & (Val(rRec2(8)))
                        SQL = SQL & ",J0083 = " & (Val(rRec2(9)))
                        SQL = SQL & ",J0085 = " & (Val(rRec2(10)))
                        SQL = SQL & ",J0086 = " & (Val(rRec2(11)))
                        SQL = SQL & ",J0088 = " & (Val(rRec2(12)))
                        SQL = SQL & ",J0089 = " & (Val(rRec2(13)))
                        SQL = SQL & ",J0091 = " & (Val(rRec2(14)))
                        SQL = SQL & ",J0092 = " & (Val(rRec2(15)))
                        SQL = SQL & ",J0093 = " & (Val(rRec2(16)))
                        SQL = SQL & ",J0095 = " & (Val(rRec2(17)))
                        SQL = SQL & ",J0096 = " & (Val(rRec2(18)))
                        SQL = SQL & ",J0098 = " & (Val(rRec2(19)))
                        SQL = SQL & ",J0099 = " & (Val(rRec2(20)))
                        SQL = SQL & ",J0101 = " & (Val(rRec2(21)))
                        SQL = SQL & ",J0102 = " & (Val(rRec2(22)))
                        SQL = SQL & ",J0103 = " & (Val(rRec2(23)))
                        SQL = SQL & ",J0105 = " & (Val(rRec2(24)))
                        SQL = SQL & ",J0106 = " & (Val(rRec2(25)))
                        SQL = SQL & ",J0108 = " & (Val(rRec2(26)))
                        SQL = SQL & ",J0109 = " & (Val(rRec2(27)))
                        SQL = SQL & ",J0111 = " & (Val(rRec2(28)))
                        SQL = SQL & ",J0112 = " & (Val(rRec2(29)))
                        SQL = SQL & ",J0113 = " & (Val(rRec2(30)))
                        SQL = SQL & ",J0115 = " & (Val(rRec2(31)))
                        SQL = SQL & ",J0116 = " & (Val(rRec2(32)))
                        SQL = SQL & ",J0118 = " & (Val(rRec2(33)))
                        SQL = SQL & ",J0119 = " & (Val(rRec2(34)))
                        SQL = SQL & ",J0121 = " & (Val(rRec2(35)))
                        SQL = SQL & ",J0122 = " & (Val(rRec2(36)))
                        SQL = SQL & ",J0123 = " & (Val(rRec2(37)))
                        ' From here the columns come from the type "03" record, which continues up
                        ' to J0192 before the scaled J0193.
                        SQL = SQL & ",J0131 = " & (Val(rRec3(0)))
                        SQL = SQL & ",J0132 = " & (Val(rRec3(1)))
                        SQL = SQL & ",J0133 = " & (Val(rRec3(2)))
                        SQL = SQL & ",J0135 = " & (Val(rRec3(3)))
                        SQL = SQL & ",J0136 = " & (Val(rRec3(4)))
                        SQL = SQL & ",J0137 = " & (Val(rRec3(5)))
                        SQL = SQL & ",J0138 = " & (Val(rRec3(6)))
                        SQL = SQL & ",J0139 = " & (Val(rRec3(7)))
                        SQL = SQL & ",J0141 = " & (Val(rRec3(8)))
                        SQL = SQL & ",J0142 = " & (Val(rRec3(9)))
                        SQL = SQL & ",J0143 = " & (Val(rRec3(10)))
                        SQL = SQL & ",J0145 = " & (Val(rRec3(11)))
                        SQL = SQL & ",J0146 = " & (Val(rRec3(12)))
                        SQL = SQL & ",J0147 = " & (Val(rRec3(13)))
                        SQL = SQL & ",J0148 = " & (Val(rRec3(14)))
                        SQL = SQL & ",J0149 = " & (Val(rRec3(15)))
                        SQL = SQL & ",J0151 = " & (Val(rRec3(16)))
                        SQL = SQL & ",J0152 = " & (Val(rRec3(17)))
                        SQL = SQL & ",J0161 = " & (Val(rRec3(18)))
                        SQL = SQL & ",J0162 = " & (Val(rRec3(19)))
                        SQL = SQL & ",J0163 = " & (Val(rRec3(20)))
                        SQL = SQL & ",J0165 = " & (Val(rRec3(21)))
                        SQL = SQL & ",J0166 = " & (Val(rRec3(22)))
                        SQL = SQL & ",J0167 = " & (Val(rRec3(23)))
                        SQL = SQL & ",J0168 = " & (Val(rRec3(24)))
                        SQL = SQL & ",J0169 = " & (Val(rRec3(25)))
                        SQL = SQL & ",J0171 = " & (Val(rRec3(26)))
                        SQL = SQL & ",J0172 = " & (Val(rRec3(27)))
                        SQL = SQL & ",J0173 = " & (Val(rRec3(28)))
                        SQL = SQL & ",J0175 = " & (Val(rRec3(29)))
                        SQL = SQL & ",J0176 = " & (Val(rRec3(30)))
                        SQL = SQL & ",J0177 = " & (Val(rRec3(31)))
                        SQL = SQL & ",J0178 = " & (Val(rRec3(32)))
                        SQL = SQL & ",J0179 = " & (Val(rRec3(33)))
                        SQL = SQL & ",J0181 = " & (Val(rRec3(34)))
                        SQL = SQL & ",J0182 = " & (Val(rRec3(35)))
                        SQL = SQL & ",J0191 = " & (Val(rRec3(36)))
                        SQL = SQL & ",J0192 = " & (Val(rRec3(37)))
                        SQL = SQL & ",J0193 = " & (Val(rRec3(38)) / 100000000)
                        ' SEL is reset to 0 on every write from this method.
                        SQL = SQL & ",SEL = 0"
                        ' CDATE is set to today's date, converted to text in the current culture
                        ' and quoted, and is refreshed on every UPDATE as well as on INSERT.
                        SQL = SQL & ",CDATE = '" & Date.Today & "'"
                        SQL = SQL & " WHERE "
                        ' Only KBN and CHKKEY identify the row, so two work rows that yield the
                        ' same key in the same call overwrite each other, and the later row wins.
                        SQL = SQL & "KBN = '" & Replace(wKYUFU_KBN, "'", "''") & "'"
                        SQL = SQL & " AND CHKKEY = '" & Replace(JISY04A3_KEY, "'", "''") & "'"
                        ' CInt converts the value returned by ExecuteSql5, and a result of zero or
                        ' less is taken to mean that no stored row matched the key. Only then is
                        ' the INSERT built.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            ' The column list and the VALUES list must stay in the same order and
                            ' both hold 130 entries. A column added to the table has to appear in
                            ' the UPDATE SET, in this list and in the VALUES list at the same
                            ' position.
                            SQL = SQL & "Insert Into JISY08K7"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",KBN"
                            SQL = SQL & ",CHKKEY"
                            ' J0001 to J0063 take values(0) to values(43), in the same order as
                            ' the UPDATE above.
                            SQL = SQL & ",J0001"
                            SQL = SQL & ",J0011"
                            SQL = SQL & ",J0012"
                            SQL = SQL & ",J0013"
                            SQL = SQL & ",J0015"
                            SQL = SQL & ",J0016"
                            SQL = SQL & ",J0017"
                            SQL = SQL & ",J0018"
                            SQL = SQL & ",J0019"
                            SQL = SQL & ",J0021"
                            SQL = SQL & ",J0022"
                            SQL = SQL & ",J0023"
                            SQL = SQL & ",J0025"
                            SQL = SQL & ",J0026"
                            SQL = SQL & ",J0027"
                            SQL = SQL & ",J0028"
                            SQL = SQL & ",J0029"
                            SQL = SQL & ",J0031"
                            SQL = SQL & ",J0032"
                            SQL = SQL & ",J0033"
                            SQL = SQL & ",J0035"
                            SQL = SQL & ",J0036"
                            SQL = SQL & ",J0037"
                            SQL = SQL & ",J0038"
                            SQL = SQL & ",J0039"
                            SQL = SQL & ",J0041"
                            SQL = SQL & ",J0042"
                            SQL = SQL & ",J0043"
                            SQL = SQL & ",J0045"
                            SQL = SQL & ",J0046"
                            SQL = SQL & ",J0047"
                            SQL = SQL & ",J0048"
                            SQL = SQL & ",J0049"
                            SQL = SQL & ",J0051"
                            SQL = SQL & ",J0052"
                            SQL = SQL & ",J0053"
                            SQL = SQL & ",J0055"
                            SQL = SQL & ",J0056"
                            SQL = SQL & ",J0057"
                            SQL = SQL & ",J0058"
                            SQL = SQL & ",J0059"
                            SQL = SQL & ",J0061"
                            SQL = SQL & ",J0062"
                            SQL = SQL & ",J0063"
                            ' J0071 to J0123 take rRec2(0) to rRec2(37).
                            SQL = SQL & ",J0071"
                            SQL = SQL & ",J0072"
                            SQL = SQL & ",J0073"
                            SQL = SQL & ",J0075"
                            SQL = SQL & ",J0076"
                            SQL = SQL & ",J0078"
                            SQL = SQL & ",J0079"
                            SQL = SQL & ",J0081"
                            SQL = SQL & ",J0082"
                            SQL = SQL & ",J0083"
                            SQL = SQL & ",J0085"
                            SQL = SQL & ",J0086"
                            SQL = SQL & ",J0088"
                            SQL = SQL & ",J0089"
                            SQL = SQL & ",J0091"
                            SQL = SQL & ",J0092"
                            SQL = SQL & ",J0093"
                            SQL = SQL & ",J0095"
                            SQL = SQL & ",J0096"
                            SQL = SQL & ",J0098"
                            SQL = SQL & ",J0099"
                            SQL = SQL & ",J0101"
                            SQL = SQL & ",J0102"
                            SQL = SQL & ",J0103"
                            SQL = SQL & ",J0105"
                            SQL = SQL & ",J0106"
                            SQL = SQL & ",J0108"
                            SQL = SQL & ",J0109"
                            SQL = SQL & ",J0111"
                            SQL = SQL & ",J0112"
                            SQL = SQL & ",J0113"
                            SQL = SQL & ",J0115"
                            SQL = SQL & ",J0116"
                            SQL = SQL & ",J0118"
                            SQL = SQL & ",J0119"
                            SQL = SQL & ",J0121"
                            SQL = SQL & ",J0122"
                            SQL = SQL & ",J0123"
                            ' J0131 to J0193 take rRec3(0) to rRec3(38).
                            SQL = SQL & ",J0131"
                            SQL = SQL & ",J0132"
                            SQL = SQL & ",J0133"
                            SQL = SQL & ",J0135"
                            SQL = SQL & ",J0136"
                            SQL = SQL & ",J0137"
                            SQL = SQL & ",J0138"
                            SQL = SQL & ",J0139"
                            SQL = SQL & ",J0141"
                            SQL = SQL & ",J0142"
                            SQL = SQL & ",J0143"
                            SQL = SQL & ",J0145"
                            SQL = SQL & ",J0146"
                            SQL = SQL & ",J0147"
                            SQL = SQL & ",J0148"
                            SQL = SQL & ",J0149"
                            SQL = SQL & ",J0151"
                            SQL = SQL & ",J0152"
                            SQL = SQL & ",J0161"
                            SQL = SQL & ",J0162"
                            SQL = SQL & ",J0163"
                            SQL = SQL & ",J0165"
                            SQL = SQL & ",J0166"
                            SQL = SQL & ",J0167"
                            SQL = SQL & ",J0168"
                            SQL = SQL & ",J0169"
                            SQL = SQL & ",J0171"
                            SQL = SQL & ",J0172"
                            SQL = SQL & ",J0173"
                            SQL = SQL & ",J0175"
                            SQL = SQL & ",J0176"
                            SQL = SQL & ",J0177"
                            SQL = SQL & ",J0178"
                            SQL = SQL & ",J0179"
                            SQL = SQL & ",J0181"
                            SQL = SQL & ",J0182"
                            SQL = SQL & ",J0191"
                            SQL = SQL & ",J0192"
                            SQL = SQL & ",J0193"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            ' The values below repeat the UPDATE expressions one for one, so any
                            ' change to how a column is computed must be made in both statements.
                            SQL = SQL & ") Values  ("
                            ' Quoted the same way as in the UPDATE, so both paths store NENDO as
                            ' the same text.
                            SQL = SQL & " '" & wDate & "'"
                            SQL = SQL & ", null"
                            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            ' Reformats the insurer code as three digits. Because it is unquoted,
                            ' it is stored numerically, the same as HCD in the UPDATE.
                            SQL = SQL & "," & Val(JISYFDW2(2, rp)).ToString("000")
                            SQL = SQL & "," & "00"
                            SQL = SQL & ", '" & Replace(g区分, "'", "''") & "'"
                            SQL = SQL & ",'" & Replace(JISY04A3_KEY, "'", "''") & "'"
                            ' Scaled by 100,000,000, matching J0001 in the UPDATE.
                            SQL = SQL & "," & (Val(values(0)) / 100000000)
                            SQL = SQL & "," & (Val(values(1)))
                            SQL = SQL & "," & (Val(values(2)))
                            SQL = SQL & "," & (Val(values(3)))
                            SQL = SQL & "," & (Val(values(4)))
                            SQL = SQL & "," & (Val(values(5)))
                            SQL = SQL & "," & (Val(values(6)))
                            SQL = SQL & "," & (Val(values(7)))
                            SQL = SQL & "," & (Val(values(8)))
                            SQL = SQL & "," & (Val(values(9)))
                            SQL = SQL & "," & (Val(values(10)))
                            SQL = SQL & "," & (Val(values(11)))
                            SQL = SQL & "," & (Val(values(12)))
                            SQL = SQL & "," & (Val(values(13)))
                            SQL = SQL & "," & (Val(values(14)))
                            SQL = SQL & "," & (Val(values(15)))
                            SQL = SQL & "," & (Val(values(16)))
                            SQL = SQL & "," & (Val(values(17)))
                            SQL = SQL & "," & (Val(values(18)))
                            SQL = SQL & "," & (Val(values(19)))
                            SQL = SQL & "," & (Val(values(20)))
                            SQL = SQL & "," & (Val(values(21)))
                            SQL = SQL & "," & (Val(values(22)))
                            SQL = SQL & "," & (Val(values(23)))
                            SQL = SQL & "," & (Val(values(24)))
                            SQL = SQL & "," & (Val(values(25)))
                            SQL = SQL & "," & (Val(values(26)))
                            SQL = SQL & "," & (Val(values(27)))
                            SQL = SQL & "," & (Val(values(28)))
                            SQL = SQL & "," & (Val(values(29)))
                            SQL = SQL & "," & (Val(values(30)))
                            SQL = SQL & "," & (Val(values(31)))
                            SQL = SQL & "," & (Val(values(32)))
                            SQL = SQL & "," & (Val(values(33)))
                            SQL = SQL & "," & (Val(values(34)))
                            SQL = SQL & "," & (Val(values(35)))
                            SQL = SQL & "," & (Val(values(36)))
                            SQL = SQL & "," & (Val(values(37)))
                            SQL = SQL & "," & (Val(values(38)))
                            SQL = SQL & "," & (Val(values(39)))
                            SQL = SQL & "," & (Val(values(40)))
                            SQL = SQL & "," & (Val(values(41)))
                            SQL = SQL & "," & (Val(values(42)))
                            SQL = SQL & "," & (Val(values(43)))
                            SQL = SQL & "," & (Val(rRec2(0)))
                            SQL = SQL & "," & (Val(rRec2(1)))
                            SQL = SQL & "," & (Val(rRec2(2)))
                            SQL = SQL & "," & (Val(rRec2(3)))
                            SQL = SQL & "," & (Val(rRec2(4)))
                            SQL = SQL & "," & (Val(rRec2(5)))
                            SQL = SQL & "," & (Val(rRec2(6)))
                            SQL = SQL & "," & (Val(rRec2(7)))
                            SQL = SQL & "," & (Val(rRec2(8)))
                            SQL = SQL & "," & (Val(rRec2(9)))
                            SQL = SQL & "," & (Val(rRec2(10)))
                            SQL = SQL & "," & (Val(rRec2(11)))
                            SQL = SQL & "," & (Val(rRec2(12)))
                            SQL = SQL & "," & (Val(rRec2(13)))
                            SQL = SQL & "," & (Val(rRec2(14)))
                            SQL = SQL & "," & (Val(rRec2(15)))
                            SQL = SQL & "," & (Val(rRec2(16)))
                            SQL = SQL & "," & (Val(rRec2(17)))
                            SQL = SQL & "," & (Val(rRec2(18)))
                            SQL = SQL & "," & (Val(rRec2(19)))
                            SQL = SQL & "," & (Val(rRec2(20)))
                            SQL = SQL & "," & (Val(rRec2(21)))
                            SQL = SQL & "," & (Val(rRec2(22)))
                            SQL = SQL & "," & (Val(rRec2(23)))
                            SQL = SQL & "," & (Val(rRec2(24)))
                            SQL = SQL & "," & (Val(rRec2(25)))
                            SQL = SQL & "," & (Val(rRec2(26)))
                            SQL = SQL & "," & (Val(rRec2(27)))
                            SQL = SQL & "," & (Val(rRec2(28)))
                            SQL = SQL & "," & (Val(rRec2(29)))
                            SQL = SQL & "," & (Val(rRec2(30)))
                            SQL = SQL & "," & (Val(rRec2(31)))
                            SQL = SQL & "," & (Val(rRec2(32)))
                            SQL = SQL & "," & (Val(rRec2(33)))
                            SQL = SQL & "," & (Val(rRec2(34)))
                            SQL = SQL & "," & (Val(rRec2(35)))
                            SQL = SQL & "," & (Val(rRec2(36)))
                            SQL = SQL & "," & (Val(rRec2(37)))
                            SQL = SQL & "," & (Val(rRec3(0)))
                            SQL = SQL & "," & (Val(rRec3(1)))
                            SQL = SQL & "," & (Val(rRec3(2)))
                            SQL = SQL & "," & (Val(rRec3(3)))
                            SQL = SQL & "," & (Val(rRec3(4)))
                            SQL = SQL & "," & (Val(rRec3(5)))
                            SQL = SQL & "," & (Val(rRec3(6)))
                            SQL = SQL & "," & (Val(rRec3(7)))
                            SQL = SQL & "," & (Val(rRec3(8)))
                            SQL = SQL & "," & (Val(rRec3(9)))
                            SQL = SQL & "," & (Val(rRec3(10)))
                            SQL = SQL & "," & (Val(rRec3(11)))
                            SQL = SQL & "," & (Val(rRec3(12)))
                            SQL = SQL & "," & (Val(rRec3(13)))
                            SQL = SQL & "," & (Val(rRec3(14)))
                            SQL = SQL & "," & (Val(rRec3(15)))
                            SQL = SQL & "," & (Val(rRec3(16)))
                            SQL = SQL & "," & (Val(rRec3(17)))
                            SQL = SQL & "," & (Val(rRec3(18)))
                            SQL = SQL & "," & (Val(rRec3(19)))
                            SQL = SQL & "," & (Val(rRec3(20)))
                            SQL = SQL & "," & (Val(rRec3(21)))
                            SQL = SQL & "," & (Val(rRec3(22)))
                            SQL = SQL & "," & (Val(rRec3(23)))
                            SQL = SQL & "," & (Val(rRec3(24)))
                            SQL = SQL & "," & (Val(rRec3(25)))
                            SQL = SQL & "," & (Val(rRec3(26)))
                            SQL = SQL & "," & (Val(rRec3(27)))
                            SQL = SQL & "," & (Val(rRec3(28)))
                            SQL = SQL & "," & (Val(rRec3(29)))
                            SQL = SQL & "," & (Val(rRec3(30)))
                            SQL = SQL & "," & (Val(rRec3(31)))
                            SQL = SQL & "," & (Val(rRec3(32)))
                            SQL = SQL & "," & (Val(rRec3(33)))
                            SQL = SQL & "," & (Val(rRec3(34)))
                            SQL = SQL & "," & (Val(rRec3(35)))
                            SQL = SQL & "," & (Val(rRec3(36)))
                            SQL = SQL & "," & (Val(rRec3(37)))
                            ' Scaled by 100,000,000, matching J0193 in the UPDATE.
                            SQL = SQL & "," & (Val(rRec3(38)) / 100000000)
                            ' SEL starts at 0 for new rows, the same value the UPDATE writes.
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & Date.Today & "'"
                            SQL = SQL & ")"
                            ' The INSERT's result is not checked. A failure here can surface only
                            ' as an exception, which the catch below wraps.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If

                End If
            Next

        Catch ex As Exception
            ' Keeps the original exception as the inner exception, and adds the method name and
            ' g区分 so the failing call can be told apart in logs.
            Throw New Exception("DJIY070211(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only when the loop ends without an exception, including the case where no row
        ' matched the filters.
        DJIY070211 = True
    End Function

End Class
