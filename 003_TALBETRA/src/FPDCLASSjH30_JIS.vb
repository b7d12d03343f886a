' Loads a fixed-width Shift_JIS text file into the shared work array JISK042BW1, and writes
' records from another work array, JISK042W1, into table JISK042 as update-then-insert statements.
' In both arrays the first index is the field and the second is the record, so each record is a
' column. DJIK0405B1 adds one column per non-empty line and shrinks the array back if parsing
' fails. DJIK04052 walks JISK042W1 columns up to the first blank year and keeps records whose
' field 3 is "01" and whose date is in range. It then checks the insurer against the master and
' the numeric fields, updates by a computed key, and inserts when no row changed. SQL数値確認 is the
' shared check for values placed into SQL without quotes.
Option Explicit On
Imports System
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization
Imports System.IO
Imports System.Text
Imports TALBETRA.FPDCLASSjH30SELECT
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISK042W1 is Nothing; otherwise it returns True after the loop. Any
    ''' failure, including a FormatException from the numeric checks, is rethrown with the method
    ''' name prefixed, so callers see an exception rather than False. Nothing in this method undoes
    ''' statements already run for earlier records when a later record fails.
    ''' </summary>
    Public Function DJIK04052(ByVal g開始年度 As String, ByVal g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Try
            If JISK042W1 Is Nothing Then
                DJIK04052 = False
                Exit Function
            End If
            Dim strSQLCmd As String = ""
            ' Both conversion values come from the WORK変数 work table, and only the J0004 date
            ' build uses them. Convert.ToInt32 throws on a non-integer string, which ends the call
            ' before any record is written.
            Dim 和暦西暦変換変数 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変換変数", ""))
            Dim 和暦西暦変数年 As Integer = Convert.ToInt32(Refer2("WORK変数", "和暦西暦変数年", ""))
            ' Records are columns, so jj walks the second dimension. The first Nothing or empty
            ' year in field 0 ends the walk, so records after a gap are never reached.
            For jj As Integer = 0 To (JISK042W1.GetLength(1) - 1)
                If JISK042W1(0, jj) Is Nothing OrElse JISK042W1(0, jj) = "" Then
                    Exit For
                End If
                ' Field 0 holds a two-digit year offset: "18" gives 18 + 2000 = 2018 and strDate
                ' "20180101". Val reads leading digits and yields 0 for text, so "ab" would become
                ' "20000101".
                Dim strDate As String = (Val(JISK042W1(0, jj)) + 2000).ToString("0000") & "0101"
                ' strYMD is the date as CStr renders it under the current culture. That same
                ' string is compared with the bounds and stored as NENDO; under a yyyy/MM/dd
                ' culture it reads "2018/01/01".
                Dim strYMD As String = CStr(Date.Parse(strDate.Substring(0, 4) & "/" & strDate.Substring(4, 2) & "/" & strDate.Substring(6, 2)))
                ' The bounds are compared as strings, so callers must pass them in the same format
                ' as strYMD. With "2018/01/01", a range from "2017/01/01" to "2019/12/31" admits
                ' the record. Field 3 must be exactly "01", and the plain And evaluates all three
                ' conditions.
                If (JISK042W1(3, jj) = "01" And _
                    strYMD >= g開始年度 And strYMD <= g終了年度) Then
                    Dim WHCD As String
                    Dim WDIV As String
                    Dim strCHKKEY As String
                    Dim J0004str As String
                    ' WHCD is the caller's prefecture code, used unpadded, so the key length
                    ' follows its length. WDIV is fixed at "00" and goes through Integer.Parse and
                    ' two-digit formatting, giving "00" again.
                    WHCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ '都道府県番号(2桁)
                    WDIV = "00"
                    ' Prefecture "13" and HCD "123" in 2018 give "20180000001312300". The UPDATE
                    ' matches on this key alone. The insurer code goes into the key as three digits,
                    ' so "5" and "005" give the same key.
                    strCHKKEY = Date.Parse(strYMD).ToString("yyyy") & "000000" & WHCD & Val(JISK042W1(2, jj)).ToString("000") & Integer.Parse(WDIV).ToString("00")
                    ' J0004 is read once here because both the UPDATE and the INSERT use it. The
                    ' filter selects the work row with this record's year, TCD, HCD and DIV and
                    ' REC=02; the text lookups below use the same filter.
                    J0004str = ワーク参照2("JISK042W1", "J0004", "NENDO=" & JISK042W1(0, jj) & _
                                                                 " AND TCD=" & JISK042W1(1, jj) & _
                                                                 " AND HCD=" & JISK042W1(2, jj) & _
                                                                 " AND DIV=" & JISK042W1(5, jj) & _
                                                                 " AND REC=02", jj + 1)
                    ' Only insurer codes found in 保険者マスタ for this prefecture with SEL=1 are
                    ' written. Any other record is skipped silently, with no error and no effect
                    ' on the result.
                    If ワーク有(JISK042W1(2, jj), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                        ' Every value spliced into the statements without quotes is checked first:
                        ' the prefecture code, then fields 7–22 and 35–70, which are exactly the
                        ' ranges written below. Fields 23–34 are not written at all. A blank or
                        ' non-numeric field throws before this record's UPDATE is built and ends
                        ' the whole call.
                        SQL数値確認(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        For kk As Integer = 7 To 70
                            If kk <= 22 OrElse kk >= 35 Then
                                SQL数値確認(JISK042W1(kk, jj))
                            End If
                        Next
                        strSQLCmd = ""
                        ' The update runs first. Its WHERE matches CHKKEY alone, and it rewrites
                        ' every column, including NENDO, TCD, HCD and DIV, from the current
                        ' record.
                        strSQLCmd = strSQLCmd & "UPDATE JISK042"
                        strSQLCmd = strSQLCmd & "   SET "
                        strSQLCmd = strSQLCmd & "NENDO = '" & strYMD & "'"
                        strSQLCmd = strSQLCmd & ",TUKI = null"
                        strSQLCmd = strSQLCmd & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' HCD is sent as a three-digit string without quotes, so a code of "5" is
                        ' written as 005 and compared by the database as a number.
                        strSQLCmd = strSQLCmd & ",HCD = " & Val(JISK042W1(2, jj)).ToString("000")
                        strSQLCmd = strSQLCmd & ",DIV = " & "00"
                        strSQLCmd = strSQLCmd & ",CHKKEY = '" & SQL文字列(strCHKKEY) & "'"
                        strSQLCmd = strSQLCmd & ",J0002 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0002", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1).Trim) & "'"
                        strSQLCmd = strSQLCmd & ",J0003 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0003", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1).Trim) & "'"
                        ' J0004 is NULL when blank or "000000". Otherwise its first two characters
                        ' choose the base by string order: "20" or above uses 和暦西暦変換変数 and
                        ' anything lower uses 和暦西暦変数年. The result is base*10000 plus the six
                        ' digits read as a number, padded to eight digits. With base 2000 and
                        ' "050401": 20000000 + 50401 = 20050401, written as '20050401'. A
                        ' non-numeric or one-character value throws.
                        strSQLCmd = strSQLCmd & ",J0004 = " & If(J0004str = "" Or J0004str = "000000", "NULL", If(J0004str.Substring(0, 2) >= "20", "'" & (和暦西暦変換変数 * 10000 + CDbl(J0004str)).ToString("00000000") & "'", "'" & (和暦西暦変数年 * 10000 + CDbl(J0004str)).ToString("00000000") & "'"))
                        ' Fields 7 through 22 map in order to J0011–J0044, and fields 35 through
                        ' 70 to J0081–J0204 further down. The INSERT below repeats this order, so
                        ' a change here must be made there too.
                        strSQLCmd = strSQLCmd & ",J0011 = " & JISK042W1(7, jj)
                        strSQLCmd = strSQLCmd & ",J0012 = " & JISK042W1(8, jj)
                        strSQLCmd = strSQLCmd & ",J0013 = " & JISK042W1(9, jj)
                        strSQLCmd = strSQLCmd & ",J0014 = " & JISK042W1(10, jj)
                        strSQLCmd = strSQLCmd & ",J0021 = " & JISK042W1(11, jj)
                        strSQLCmd = strSQLCmd & ",J0022 = " & JISK042W1(12, jj)
                        strSQLCmd = strSQLCmd & ",J0023 = " & JISK042W1(13, jj)
                        strSQLCmd = strSQLCmd & ",J0024 = " & JISK042W1(14, jj)
                        strSQLCmd = strSQLCmd & ",J0031 = " & JISK042W1(15, jj)
                        strSQLCmd = strSQLCmd & ",J0032 = " & JISK042W1(16, jj)
                        strSQLCmd = strSQLCmd & ",J0033 = " & JISK042W1(17, jj)
                        strSQLCmd = strSQLCmd & ",J0034 = " & JISK042W1(18, jj)
                        strSQLCmd = strSQLCmd & ",J0041 = " & JISK042W1(19, jj)
                        strSQLCmd = strSQLCmd & ",J0042 = " & JISK042W1(20, jj)
                        strSQLCmd = strSQLCmd & ",J0043 = " & JISK042W1(21, jj)
                        strSQLCmd = strSQLCmd & ",J0044 = " & JISK042W1(22, jj)
                        strSQLCmd = strSQLCmd & ",J0081 = " & JISK042W1(35, jj)
                        strSQLCmd = strSQLCmd & ",J0082 = " & JISK042W1(36, jj)
                        strSQLCmd = strSQLCmd & ",J0083 = " & JISK042W1(37, jj)
                        strSQLCmd = strSQLCmd & ",J0084 = " & JISK042W1(38, jj)
                        strSQLCmd = strSQLCmd & ",J0091 = " & JISK042W1(39, jj)
                        strSQLCmd = strSQLCmd & ",J0092 = " & JISK042W1(40, jj)
                        strSQLCmd = strSQLCmd & ",J0093 = " & JISK042W1(41, jj)
                        strSQLCmd = strSQLCmd & ",J0094 = " & JISK042W1(42, jj)
                        strSQLCmd = strSQLCmd & ",J0101 = " & JISK042W1(43, jj)
                        strSQLCmd = strSQLCmd & ",J0102 = " & JISK042W1(44, jj)
                        strSQLCmd = strSQLCmd & ",J0103 = " & JISK042W1(45, jj)
                        strSQLCmd = strSQLCmd & ",J0104 = " & JISK042W1(46, jj)
                        strSQLCmd = strSQLCmd & ",J0111 = " & JISK042W1(47, jj)
                        strSQLCmd = strSQLCmd & ",J0112 = " & JISK042W1(48, jj)
                        strSQLCmd = strSQLCmd & ",J0113 = " & JISK042W1(49, jj)
                        strSQLCmd = strSQLCmd & ",J0114 = " & JISK042W1(50, jj)
                        strSQLCmd = strSQLCmd & ",J0121 = " & JISK042W1(51, jj)
                        strSQLCmd = strSQLCmd & ",J0122 = " & JISK042W1(52, jj)
                        strSQLCmd = strSQLCmd & ",J0123 = " & JISK042W1(53, jj)
                        strSQLCmd = strSQLCmd & ",J0124 = " & JISK042W1(54, jj)
                        strSQLCmd = strSQLCmd & ",J0131 = " & JISK042W1(55, jj)
                        strSQLCmd = strSQLCmd & ",J0132 = " & JISK042W1(56, jj)
                        strSQLCmd = strSQLCmd & ",J0133 = " & JISK042W1(57, jj)
                        strSQLCmd = strSQLCmd & ",J0134 = " & JISK042W1(58, jj)
                        strSQLCmd = strSQLCmd & ",J0181 = " & JISK042W1(59, jj)
                        strSQLCmd = strSQLCmd & ",J0182 = " & JISK042W1(60, jj)
                        strSQLCmd = strSQLCmd & ",J0183 = " & JISK042W1(61, jj)
                        strSQLCmd = strSQLCmd & ",J0184 = " & JISK042W1(62, jj)
                        strSQLCmd = strSQLCmd & ",J0191 = " & JISK042W1(63, jj)
                        strSQLCmd = strSQLCmd & ",J0192 = " & JISK042W1(64, jj)
                        strSQLCmd = strSQLCmd & ",J0193 = " & JISK042W1(65, jj)
                        strSQLCmd = strSQLCmd & ",J0194 = " & JISK042W1(66, jj)
                        strSQLCmd = strSQLCmd & ",J0201 = " & JISK042W1(67, jj)
                        strSQLCmd = strSQLCmd & ",J0202 = " & JISK042W1(68, jj)
                        strSQLCmd = strSQLCmd & ",J0203 = " & JISK042W1(69, jj)
                        strSQLCmd = strSQLCmd & ",J0204 = " & JISK042W1(70, jj)
                        ' J0151–J0154 use the same filter as J0002 and J0003 but are not trimmed,
                        ' so any padding in the work table is stored as read.
                        strSQLCmd = strSQLCmd & ",J0151 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0151", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1)) & "'"
                        strSQLCmd = strSQLCmd & ",J0152 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0152", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1)) & "'"
                        strSQLCmd = strSQLCmd & ",J0153 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0153", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1)) & "'"
                        strSQLCmd = strSQLCmd & ",J0154 = '" & SQL文字列(ワーク参照2("JISK042W1", "J0154", "NENDO=" & JISK042W1(0, jj) & _
                                                                                                            " AND TCD=" & JISK042W1(1, jj) & _
                                                                                                            " AND HCD=" & JISK042W1(2, jj) & _
                                                                                                            " AND DIV=" & JISK042W1(5, jj) & _
                                                                                                            " AND REC=02", 1)) & "'"
                        ' Every write resets SEL to 0 and sets CDATE to today's date, concatenated
                        ' as a culture-formatted string.
                        strSQLCmd = strSQLCmd & ",SEL = " & 0
                        strSQLCmd = strSQLCmd & ",CDATE = '" & Date.Today & "'"
                        strSQLCmd = strSQLCmd & " WHERE "
                        strSQLCmd = strSQLCmd & "CHKKEY = '" & SQL文字列(strCHKKEY) & "'"
                        ' The return value is treated as an affected-row count: zero or less means
                        ' no row has this CHKKEY yet, so the same values are inserted. Within one
                        ' call, a later record with the same key updates the row an earlier one
                        ' wrote, so the later record wins.
                        If dbj.ExecuteSql5(strSQLCmd) <= 0 Then
                            strSQLCmd = ""
                            ' The column list and the VALUES list are built in parallel and must
                            ' match one to one. Adding a column means adding it here, in the
                            ' VALUES below and in the UPDATE above.
                            strSQLCmd = strSQLCmd & "Insert Into JISK042"
                            strSQLCmd = strSQLCmd & "  ("
                            strSQLCmd = strSQLCmd & "NENDO"
                            strSQLCmd = strSQLCmd & ",TUKI"
                            strSQLCmd = strSQLCmd & ",TCD"
                            strSQLCmd = strSQLCmd & ",HCD"
                            strSQLCmd = strSQLCmd & ",DIV"
                            strSQLCmd = strSQLCmd & ",CHKKEY"
                            strSQLCmd = strSQLCmd & ",J0002"
                            strSQLCmd = strSQLCmd & ",J0003"
                            strSQLCmd = strSQLCmd & ",J0004"
                            strSQLCmd = strSQLCmd & ",J0011"
                            strSQLCmd = strSQLCmd & ",J0012"
                            strSQLCmd = strSQLCmd & ",J0013"
                            strSQLCmd = strSQLCmd & ",J0014"
                            strSQLCmd = strSQLCmd & ",J0021"
                            strSQLCmd = strSQLCmd & ",J0022"
                            strSQLCmd = strSQLCmd & ",J0023"
                            strSQLCmd = strSQLCmd & ",J0024"
                            strSQLCmd = strSQLCmd & ",J0031"
                            strSQLCmd = strSQLCmd & ",J0032"
                            strSQLCmd = strSQLCmd & ",J0033"
                            strSQLCmd = strSQLCmd & ",J0034"
                            strSQLCmd = strSQLCmd & ",J0041"
                            strSQLCmd = strSQLCmd & ",J0042"
                            strSQLCmd = strSQLCmd & ",J0043"
                            strSQLCmd = strSQLCmd & ",J0044"
                            strSQLCmd = strSQLCmd & ",J0081"
                            strSQLCmd = strSQLCmd & ",J0082"
                            strSQLCmd = strSQLCmd & ",J0083"
                            strSQLCmd = strSQLCmd & ",J0084"
                            strSQLCmd = strSQLCmd & ",J0091"
                            strSQLCmd = strSQLCmd & ",J0092"
                            strSQLCmd = strSQLCmd & ",J0093"
                            strSQLCmd = strSQLCmd & ",J0094"
                            strSQLCmd = strSQLCmd & ",J0101"
                            strSQLCmd = strSQLCmd & ",J0102"
                            strSQLCmd = strSQLCmd & ",J0103"
                            strSQLCmd = strSQLCmd & ",J0104"
                            strSQLCmd = strSQLCmd & ",J0111"
                            strSQLCmd = strSQLCmd & ",J0112"
                            strSQLCmd = strSQLCmd & ",J0113"
                            strSQLCmd = strSQLCmd & ",J0114"
                            strSQLCmd = strSQLCmd & ",J0121"
                            strSQLCmd = strSQLCmd & ",J0122"
                            strSQLCmd = strSQLCmd & ",J0123"
                            strSQLCmd = strSQLCmd & ",J0124"
                            strSQLCmd = strSQLCmd & ",J0131"
                            strSQLCmd = strSQLCmd & ",J0132"
                            strSQLCmd = strSQLCmd & ",J0133"
                            strSQLCmd = strSQLCmd & ",J0134"
                            strSQLCmd = strSQLCmd & ",J0181"
                            strSQLCmd = strSQLCmd & ",J0182"
                            strSQLCmd = strSQLCmd & ",J0183"
                            strSQLCmd = strSQLCmd & ",J0184"
                            strSQLCmd = strSQLCmd & ",J0191"
                            strSQLCmd = strSQLCmd & ",J0192"
                            strSQLCmd = strSQLCmd & ",J0193"
                            strSQLCmd = strSQLCmd & ",J0194"
                            strSQLCmd = strSQLCmd & ",J0201"
                            strSQLCmd = strSQLCmd & ",J0202"
                            strSQLCmd = strSQLCmd & ",J0203"
                            strSQLCmd = strSQLCmd & ",J0204"
                            strSQLCmd = strSQLCmd & ",J0151"
                            strSQLCmd = strSQLCmd & ",J0152"
                            strSQLCmd = strSQLCmd & ",J0153"
                            strSQLCmd = strSQLCmd & ",J0154"
                            strSQLCmd = strSQLCmd & ",SEL"
                            strSQLCmd = strSQLCmd & ",CDATE"
                            strSQLCmd = strSQLCmd & ") Values  ("
                            ' The values mirror the UPDATE in column order: the same date string,
                            ' a null TUKI, the prefecture, the three-digit HCD, "00" and the key.
                            ' The text and numeric fields follow.
                            strSQLCmd = strSQLCmd & " '" & strYMD & "'"
                            strSQLCmd = strSQLCmd & ", null"
                            strSQLCmd = strSQLCmd & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQLCmd = strSQLCmd & "," & Val(JISK042W1(2, jj)).ToString("000")
                            strSQLCmd = strSQLCmd & "," & "00"
                            strSQLCmd = strSQLCmd & ",'" & SQL文字列(strCHKKEY) & "'"
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0002", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1).Trim()) & "'"
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0003", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1).Trim()) & "'"
                            ' This is the same J0004 rule as in the UPDATE, giving NULL or a
                            ' quoted eight-digit value.
                            strSQLCmd = strSQLCmd & "," & If(J0004str = "" Or J0004str = "000000", "NULL", If(J0004str.Substring(0, 2) >= "20", "'" & (和暦西暦変換変数 * 10000 + CDbl(J0004str)).ToString("00000000") & "'", "'" & (和暦西暦変数年 * 10000 + CDbl(J0004str)).ToString("00000000") & "'"))
                            strSQLCmd = strSQLCmd & "," & JISK042W1(7, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(8, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(9, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(10, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(11, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(12, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(13, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(14, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(15, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(16, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(17, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(18, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(19, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(20, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(21, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(22, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(35, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(36, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(37, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(38, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(39, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(40, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(41, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(42, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(43, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(44, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(45, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(46, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(47, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(48, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(49, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(50, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(51, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(52, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(53, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(54, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(55, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(56, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(57, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(58, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(59, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(60, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(61, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(62, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(63, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(64, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(65, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(66, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(67, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(68, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(69, jj)
                            strSQLCmd = strSQLCmd & "," & JISK042W1(70, jj)
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0151", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1)) & "'"
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0152", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1)) & "'"
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0153", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1)) & "'"
                            strSQLCmd = strSQLCmd & ", '" & SQL文字列(ワーク参照2("JISK042W1", "J0154", "NENDO=" & JISK042W1(0, jj) & _
                                                                                               " AND TCD=" & JISK042W1(1, jj) & _
                                                                                               " AND HCD=" & JISK042W1(2, jj) & _
                                                                                               " AND DIV=" & JISK042W1(5, jj) & _
                                                                                               " AND REC=02", 1)) & "'"
                            ' As in the UPDATE, the row gets SEL 0 and today's date as CDATE.
                            strSQLCmd = strSQLCmd & "," & 0
                            strSQLCmd = strSQLCmd & ", '" & Date.Today & "'"
                            strSQLCmd = strSQLCmd & ")"
                            If dbj.ExecuteSql5(strSQLCmd) > 0 Then
                            End If
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' The original exception is kept as the inner exception. The final assignment of True
            ' is skipped on this path.
            Throw New Exception("DJIK04052 " & ex.Message, ex)
        End Try
        DJIK04052 = True
    End Function

    ''' <summary>
    ''' Appends each non-empty line of gFILE as a new column of JISK042BW1 and leaves existing
    ''' columns in place. Returns False if the file is missing or any line fails to parse, in which
    ''' case the array is restored. Returns True otherwise, including for a file with no non-empty
    ''' lines.
    ''' </summary>
    Public Function DJIK0405B1(ByVal gFILE As String) As Boolean
        Dim strLINE As String()  '○一行テキスト
        Dim strDATA As String = "" '○一行テキスト
        Dim MAX_COL As Integer  '○既存列数
        Dim RECCNT As Integer  '○ワーク入れ込み行数（配列添字）
        Dim 空行カウント As Integer  '○空行でない行のカウント
        Dim sr As StreamReader

        Dim wKEEP As Integer = -2 ' -2 untouched, -1 created here, else the row count before this call
        Try
            If File.Exists(gFILE) = False Then
                DJIK0405B1 = False
                Exit Function
            End If
            ' Code page 932 is Shift_JIS. The file is read whole in that encoding, and
            ' PadNameField gets the same encoding so its padding agrees with how the bytes were
            ' decoded.
            Dim Enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            sr = New StreamReader(gFILE, Enc)
            Dim strFILE As String = sr.ReadToEnd
            MAX_COL = 0
            RECCNT = -1
            sr.Close()
            ' Only CrLf separates lines. A file with LF-only endings gives one long line, and a
            ' stray CR stays at the end of its line.
            strLINE = Split(strFILE, vbCrLf)
            空行カウント = 0
            ' Non-empty lines are counted first so the array can be sized once, before any
            ' parsing.
            For ii As Integer = 0 To strLINE.Length - 1
                If strLINE(ii) <> "" Then
                    空行カウント = 空行カウント + 1
                End If
            Next
            ' A file with only empty lines returns True without creating or resizing the array.
            If 空行カウント = 0 Then
                DJIK0405B1 = True
                Exit Function
            End If
            ' The first dimension always has 201 rows (0–200). A new array gets one column per
            ' non-empty line, and an existing one grows by that many through Preserve, which can
            ' change only the last dimension. With 5 existing columns and 3 lines it grows to 8
            ' columns, and the new records land in columns 5–7.
            If JISK042BW1 Is Nothing Then
                ReDim JISK042BW1(200, 空行カウント - 1)
                wKEEP = -1
                MAX_COL = 0
            Else
                MAX_COL = JISK042BW1.GetLength(1)
                ReDim Preserve JISK042BW1(200, JISK042BW1.GetLength(1) - 1 + 空行カウント)
                wKEEP = MAX_COL
            End If
            ' Empty lines are skipped, as in the count, including the one a trailing CrLf leaves.
            For ii As Integer = 0 To strLINE.Length - 1
                If strLINE(ii) = "" Then
                    Continue For
                End If
                strDATA = strLINE(ii)
                RECCNT = RECCNT + 1
                ' All 201 cells of the new column are cleared. Fields this parser never fills,
                ' such as 9, 10, 13, 14, 21, 22 and 29 upward, then read "" rather than Nothing.
                For jj As Integer = 0 To JISK042BW1.GetLength(0) - 1
                    JISK042BW1(jj, RECCNT + MAX_COL) = ""
                Next
                ' Padding is applied before any Substring, so every offset below refers to the
                ' padded line, not the raw one.
                strDATA = PadNameField(strDATA, Enc)
                ' Each field is cut at a fixed offset, trimmed on the right, and stripped of
                ' commas, single quotes, semicolons and double quotes. The layout is: year 0–1,
                ' TCD 2–3, HCD 4–6, TUKI 7–8, SYUBETU 9–14, DIV 15, then the 84-character field at
                ' 16.
                JISK042BW1(0, RECCNT + MAX_COL) = strDATA.Substring(0, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '年度
                JISK042BW1(1, RECCNT + MAX_COL) = strDATA.Substring(2, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'TCD
                JISK042BW1(2, RECCNT + MAX_COL) = strDATA.Substring(4, 3).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'HCD
                JISK042BW1(3, RECCNT + MAX_COL) = strDATA.Substring(7, 2).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'TUKI
                JISK042BW1(4, RECCNT + MAX_COL) = strDATA.Substring(9, 6).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'SYUBETU
                JISK042BW1(5, RECCNT + MAX_COL) = strDATA.Substring(15, 1).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'DIV
                ' PadNameField pads the name field, so the character offsets match the byte layout.
                JISK042BW1(6, RECCNT + MAX_COL) = strDATA.Substring(16, 84).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'SEQ
                ' From offset 100 there are sixteen 13-character fields, each starting 13 after
                ' the last: 100, 113, … 295. Their target rows skip 9–10, 13–14 and 21–22, so the
                ' row index does not follow the position in the file.
                JISK042BW1(7, RECCNT + MAX_COL) = strDATA.Substring(100, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0011 
                JISK042BW1(8, RECCNT + MAX_COL) = strDATA.Substring(113, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0012 
                JISK042BW1(11, RECCNT + MAX_COL) = strDATA.Substring(126, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0021
                JISK042BW1(12, RECCNT + MAX_COL) = strDATA.Substring(139, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0022
                JISK042BW1(15, RECCNT + MAX_COL) = strDATA.Substring(152, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0031
                JISK042BW1(16, RECCNT + MAX_COL) = strDATA.Substring(165, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0032
                JISK042BW1(17, RECCNT + MAX_COL) = strDATA.Substring(178, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0033
                JISK042BW1(18, RECCNT + MAX_COL) = strDATA.Substring(191, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0034
                JISK042BW1(19, RECCNT + MAX_COL) = strDATA.Substring(204, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0041
                JISK042BW1(20, RECCNT + MAX_COL) = strDATA.Substring(217, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") 'J0042
                JISK042BW1(23, RECCNT + MAX_COL) = strDATA.Substring(230, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0081
                JISK042BW1(24, RECCNT + MAX_COL) = strDATA.Substring(243, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0082
                JISK042BW1(25, RECCNT + MAX_COL) = strDATA.Substring(256, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0091
                JISK042BW1(26, RECCNT + MAX_COL) = strDATA.Substring(269, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0092
                JISK042BW1(27, RECCNT + MAX_COL) = strDATA.Substring(282, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0101
                ' Each line needs at least 308 characters, since the last field starts at 295 and
                ' is 13 long. A shorter line throws, and the Catch returns False and puts the
                ' array back as it was before the call.
                JISK042BW1(28, RECCNT + MAX_COL) = strDATA.Substring(295, 13).TrimEnd.Replace(",", "").Replace("'", "").Replace(";", "").Replace("""", "") '＊J0102
            Next ii

            ' RECCNT is at least 0 whenever the loop finishes, because 空行カウント was positive.
            ' Otherwise the function's default return value, False, stands.
            If RECCNT >= 0 Then
                DJIK0405B1 = True
            End If
        Catch ex As Exception
            ' On failure, an array created by this call is discarded. An extended array is cut
            ' back to its original column count with Preserve, which keeps the earlier columns.
            ' When wKEEP is still -2, the failure came before the array was touched, for example
            ' during the file read, so the array is left alone.
            If wKEEP = -1 Then
                JISK042BW1 = Nothing
            ElseIf wKEEP >= 0 Then
                ReDim Preserve JISK042BW1(200, wKEEP - 1)
            End If
            ' The exception is not passed on; the caller gets only False, with no message.
            DJIK0405B1 = False
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Throws FormatException when value is Nothing or does not parse as a Decimal under the
    ''' invariant culture with NumberStyles.Float. A sign, a decimal point, an exponent and
    ''' surrounding whitespace are accepted, so " -1.5" and "1e3" pass, while "" and "1,000" fail.
    ''' The exception message includes the rejected value.
    ''' </summary>
    Private Shared Sub SQL数値確認(ByVal value As String)
        Dim d As Decimal
        If value Is Nothing OrElse Not Decimal.TryParse(value, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then
            Throw New FormatException("数値ではありません: " & value)
        End If
    End Sub
End Class
