' Copies NC11 summary rows from the JISYFDW2 work array into the JISNC11A table, one record per
' insurer number and year within a requested range. The single method walks the array row by row.
' It keeps rows of form NC11 with field 3 equal to "01" whose year falls in the range, and checks
' each insurer number with ワーク有 before using it. For each kept row it fetches the matching REC=06
' and REC=07 rows through ワーク参照1, then writes all values with an UPDATE keyed on CHKKEY, falling
' back to an INSERT when no record was updated. JISYFDW2 must be filled before the call, and the
' class-level dbj object runs every statement.
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 保険者番号毎月次経過処理
    ''' </summary>
    Function DJIN0C01A(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False unless the loop finishes without an exception. An unloaded array
        ' is the only path that returns False; an empty array or one with no matching rows still
        ' returns True.
        DJIN0C01A = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIN0C01A = False
                Exit Function
            End If
            Dim strSQL As String = ""
            ' Records are laid out along the second dimension, so r picks a record and the first
            ' index picks a field within it.
            For r As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first record whose field 0 is Nothing or empty ends the scan, so every
                ' record after such a gap is ignored.
                If JISYFDW2(0, r) Is Nothing Then Exit For
                If JISYFDW2(0, r) = "" Then Exit For
                ' Field 0 holds the year as an offset from 2000, and the date is always the first
                ' of January. For example, "24" becomes 2024 and then "20240101". A non-numeric
                ' value reads as 0 through Val, which gives "20000101".
                Dim strNewDate As String = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") & "0101"
                ' W_NENDO is declared as a String, so the parsed Date is turned back into text in
                ' the current culture's short-date format. The range test on the next line
                ' compares that text with the two parameters as strings, so they must use the same
                ' format for the ordering to hold.
                Dim W_NENDO As String = Date.Parse(strNewDate.Substring(0, 4) & "/" & strNewDate.Substring(4, 2) & "/" & strNewDate.Substring(6, 2))
                '対象期間のレコードのみ
                If JISYFDW2(7, r) = "NC11" And JISYFDW2(3, r) = "01" And W_NENDO >= g開始年度 And W_NENDO <= g終了年度 Then
                    ' TCD in the written record comes from this parameter, not from field 1 of the
                    ' record. Field 1 is used only to match the REC=06/07 rows.
                    Dim s都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim s実施機関記号 As String = "00"
                    ' CHKKEY joins the four-digit year, six zeros, the prefecture number, the
                    ' insurer number padded to three digits and the division "00". For year 2024,
                    ' prefecture "13" and field 2 "5", the key is "20240000001300500". The UPDATE
                    ' and the INSERT both use this key, and it is what makes a rerun overwrite the
                    ' record instead of duplicating it.
                    Dim sKEY2 As String = Date.Parse(W_NENDO).ToString("yyyy") & "000000" & s都道府県番号 & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(s実施機関記号).ToString("00")

                    '保険者番号チェック
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then
                    Else
                        ' Any result other than True from the master check skips the whole record,
                        ' so no statement is run for it.
                        GoTo NEXT_R_1
                    End If

                    Dim windata1() As String
                    Dim windata2() As String
                    ' Both lookups use the same NENDO, TCD and HCD as the current record and start
                    ' searching at r + 1. Each returned array must hold at least 23 entries
                    ' (indexes 0 to 22). A shorter or Nothing array raises an exception when the
                    ' values are read, and that exception is rethrown by the Catch below.
                    windata1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=06 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)
                    windata2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=NC11 AND REC=07 AND NENDO=" & JISYFDW2(0, r) & " AND TCD=" & JISYFDW2(1, r) & " AND HCD=" & JISYFDW2(2, r), r + 1)

                    ' Every value is concatenated directly into the statement text. Numbers pass
                    ' through Val, while the year, key and date are wrapped in quotes.
                    strSQL = ""
                    strSQL = strSQL & "UPDATE JISNC11A"
                    strSQL = strSQL & "   SET "
                    strSQL = strSQL & "NENDO = '" & W_NENDO & "'"
                    strSQL = strSQL & ",TUKI = null"
                    strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                    strSQL = strSQL & ",DIV = 00"
                    strSQL = strSQL & ",CHKKEY = '" & sKEY2 & "'"

                    ' Fields 39 to 54 of the record map in order onto the sixteen J11xx columns.
                    strSQL = strSQL & ",J1101 = " & Val(JISYFDW2(39, r))
                    strSQL = strSQL & ",J1102 = " & Val(JISYFDW2(40, r))
                    strSQL = strSQL & ",J1103 = " & Val(JISYFDW2(41, r))
                    strSQL = strSQL & ",J1106 = " & Val(JISYFDW2(42, r))
                    strSQL = strSQL & ",J1111 = " & Val(JISYFDW2(43, r))
                    strSQL = strSQL & ",J1112 = " & Val(JISYFDW2(44, r))
                    strSQL = strSQL & ",J1113 = " & Val(JISYFDW2(45, r))
                    strSQL = strSQL & ",J1116 = " & Val(JISYFDW2(46, r))
                    strSQL = strSQL & ",J1121 = " & Val(JISYFDW2(47, r))
                    strSQL = strSQL & ",J1122 = " & Val(JISYFDW2(48, r))
                    strSQL = strSQL & ",J1123 = " & Val(JISYFDW2(49, r))
                    strSQL = strSQL & ",J1126 = " & Val(JISYFDW2(50, r))
                    strSQL = strSQL & ",J1131 = " & Val(JISYFDW2(51, r))
                    strSQL = strSQL & ",J1132 = " & Val(JISYFDW2(52, r))
                    strSQL = strSQL & ",J1133 = " & Val(JISYFDW2(53, r))
                    strSQL = strSQL & ",J1136 = " & Val(JISYFDW2(54, r))

                    ' The 23 REC=06 values fill the J60xx columns in groups of 4, 4, 3, 4, 4 and
                    ' 4. The J70xx block follows the same pattern from REC=07.
                    strSQL = strSQL & ",J6011 = " & Val(windata1(0))
                    strSQL = strSQL & ",J6012 = " & Val(windata1(1))
                    strSQL = strSQL & ",J6013 = " & Val(windata1(2))
                    strSQL = strSQL & ",J6016 = " & Val(windata1(3))

                    strSQL = strSQL & ",J6021 = " & Val(windata1(4))
                    strSQL = strSQL & ",J6022 = " & Val(windata1(5))
                    strSQL = strSQL & ",J6023 = " & Val(windata1(6))
                    strSQL = strSQL & ",J6026 = " & Val(windata1(7))

                    ' This group has no J6031 column, so windata1(8) moves straight to J6032.
                    ' Every later index is shifted by this gap.
                    strSQL = strSQL & ",J6032 = " & Val(windata1(8))
                    strSQL = strSQL & ",J6033 = " & Val(windata1(9))
                    strSQL = strSQL & ",J6036 = " & Val(windata1(10))

                    strSQL = strSQL & ",J6061 = " & Val(windata1(11))
                    strSQL = strSQL & ",J6062 = " & Val(windata1(12))
                    strSQL = strSQL & ",J6063 = " & Val(windata1(13))
                    strSQL = strSQL & ",J6066 = " & Val(windata1(14))

                    strSQL = strSQL & ",J6081 = " & Val(windata1(15))
                    strSQL = strSQL & ",J6082 = " & Val(windata1(16))
                    strSQL = strSQL & ",J6083 = " & Val(windata1(17))
                    strSQL = strSQL & ",J6086 = " & Val(windata1(18))

                    strSQL = strSQL & ",J6091 = " & Val(windata1(19))
                    strSQL = strSQL & ",J6092 = " & Val(windata1(20))
                    strSQL = strSQL & ",J6093 = " & Val(windata1(21))
                    strSQL = strSQL & ",J6096 = " & Val(windata1(22))

                    strSQL = strSQL & ",J7011 = " & Val(windata2(0))
                    strSQL = strSQL & ",J7012 = " & Val(windata2(1))
                    strSQL = strSQL & ",J7013 = " & Val(windata2(2))
                    strSQL = strSQL & ",J7016 = " & Val(windata2(3))

                    strSQL = strSQL & ",J7021 = " & Val(windata2(4))
                    strSQL = strSQL & ",J7022 = " & Val(windata2(5))
                    strSQL = strSQL & ",J7023 = " & Val(windata2(6))
                    strSQL = strSQL & ",J7026 = " & Val(windata2(7))

                    strSQL = strSQL & ",J7032 = " & Val(windata2(8))
                    strSQL = strSQL & ",J7033 = " & Val(windata2(9))
                    strSQL = strSQL & ",J7036 = " & Val(windata2(10))

                    strSQL = strSQL & ",J7061 = " & Val(windata2(11))
                    strSQL = strSQL & ",J7062 = " & Val(windata2(12))
                    strSQL = strSQL & ",J7063 = " & Val(windata2(13))
                    strSQL = strSQL & ",J7066 = " & Val(windata2(14))

                    strSQL = strSQL & ",J7081 = " & Val(windata2(15))
                    strSQL = strSQL & ",J7082 = " & Val(windata2(16))
                    strSQL = strSQL & ",J7083 = " & Val(windata2(17))
                    strSQL = strSQL & ",J7086 = " & Val(windata2(18))

                    strSQL = strSQL & ",J7091 = " & Val(windata2(19))
                    strSQL = strSQL & ",J7092 = " & Val(windata2(20))
                    strSQL = strSQL & ",J7093 = " & Val(windata2(21))
                    strSQL = strSQL & ",J7096 = " & Val(windata2(22))

                    ' SEL is reset to 0 on every write. CDATE takes today's date as text in the
                    ' current culture's format.
                    strSQL = strSQL & ",SEL = " & 0
                    strSQL = strSQL & ",CDATE = '" & Date.Today & "'"
                    strSQL = strSQL & " WHERE "
                    ' The record is located only by CHKKEY, so two kept records that build the
                    ' same key update the same database record, and the later one wins.
                    strSQL = strSQL & "CHKKEY = '" & sKEY2 & "'"
                    '更新処理
                    Dim iRet As Integer = dbj.ExecuteSql5(strSQL)
                    ' A result above zero is treated as an existing record having been updated.
                    ' Zero or less falls through to inserting a new record with the same values.
                    If iRet > 0 Then
                    Else
                        ' The column list below and the VALUES list further down must stay in the
                        ' same order and have the same count as each other. They must also match
                        ' the SET list above, or values land in the wrong columns.
                        strSQL = ""
                        strSQL = strSQL & "Insert Into JISNC11A"
                        strSQL = strSQL & "  ("
                        strSQL = strSQL & "NENDO"
                        strSQL = strSQL & ",TUKI"
                        strSQL = strSQL & ",TCD"
                        strSQL = strSQL & ",HCD"
                        strSQL = strSQL & ",DIV"
                        strSQL = strSQL & ",CHKKEY"

                        strSQL = strSQL & ",J1101"
                        strSQL = strSQL & ",J1102"
                        strSQL = strSQL & ",J1103"
                        strSQL = strSQL & ",J1106"
                        strSQL = strSQL & ",J1111"
                        strSQL = strSQL & ",J1112"
                        strSQL = strSQL & ",J1113"
                        strSQL = strSQL & ",J1116"
                        strSQL = strSQL & ",J1121"
                        strSQL = strSQL & ",J1122"
                        strSQL = strSQL & ",J1123"
                        strSQL = strSQL & ",J1126"
                        strSQL = strSQL & ",J1131"
                        strSQL = strSQL & ",J1132"
                        strSQL = strSQL & ",J1133"
                        strSQL = strSQL & ",J1136"

                        strSQL = strSQL & ",J6011"
                        strSQL = strSQL & ",J6012"
                        strSQL = strSQL & ",J6013"
                        strSQL = strSQL & ",J6016"

                        strSQL = strSQL & ",J6021"
                        strSQL = strSQL & ",J6022"
                        strSQL = strSQL & ",J6023"
                        strSQL = strSQL & ",J6026"

                        strSQL = strSQL & ",J6032"
                        strSQL = strSQL & ",J6033"
                        strSQL = strSQL & ",J6036"

                        strSQL = strSQL & ",J6061"
                        strSQL = strSQL & ",J6062"
                        strSQL = strSQL & ",J6063"
                        strSQL = strSQL & ",J6066"

                        strSQL = strSQL & ",J6081"
                        strSQL = strSQL & ",J6082"
                        strSQL = strSQL & ",J6083"
                        strSQL = strSQL & ",J6086"

                        strSQL = strSQL & ",J6091"
                        strSQL = strSQL & ",J6092"
                        strSQL = strSQL & ",J6093"
                        strSQL = strSQL & ",J6096"

                        strSQL = strSQL & ",J7011"
                        strSQL = strSQL & ",J7012"
                        strSQL = strSQL & ",J7013"
                        strSQL = strSQL & ",J7016"

                        strSQL = strSQL & ",J7021"
                        strSQL = strSQL & ",J7022"
                        strSQL = strSQL & ",J7023"
                        strSQL = strSQL & ",J7026"

                        strSQL = strSQL & ",J7032"
                        strSQL = strSQL & ",J7033"
                        strSQL = strSQL & ",J7036"

                        strSQL = strSQL & ",J7061"
                        strSQL = strSQL & ",J7062"
                        strSQL = strSQL & ",J7063"
                        strSQL = strSQL & ",J7066"

                        strSQL = strSQL & ",J7081"
                        strSQL = strSQL & ",J7082"
                        strSQL = strSQL & ",J7083"
                        strSQL = strSQL & ",J7086"

                        strSQL = strSQL & ",J7091"
                        strSQL = strSQL & ",J7092"
                        strSQL = strSQL & ",J7093"
                        strSQL = strSQL & ",J7096"

                        strSQL = strSQL & ",SEL"
                        strSQL = strSQL & ",CDATE"
                        strSQL = strSQL & ") Values  ("
                        ' The values repeat the UPDATE's sources one for one. The year text, a
                        ' null TUKI, the prefecture parameter, the padded insurer number, "00" and
                        ' the key come first.
                        strSQL = strSQL & " '" & W_NENDO & "'"
                        strSQL = strSQL & ", null"
                        strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        strSQL = strSQL & "," & Val(JISYFDW2(2, r)).ToString("000")
                        strSQL = strSQL & "," & "00"
                        strSQL = strSQL & ",'" & sKEY2 & "'"
                        ' The same array fields 39 to 54 and windata indexes 0 to 22 are used as
                        ' in the SET list, so a change to one list must be made to the other.
                        strSQL = strSQL & "," & Val(JISYFDW2(39, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(40, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(41, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(42, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(43, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(44, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(45, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(46, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(47, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(48, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(49, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(50, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(51, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(52, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(53, r))
                        strSQL = strSQL & "," & Val(JISYFDW2(54, r))

                        strSQL = strSQL & "," & Val(windata1(0))
                        strSQL = strSQL & "," & Val(windata1(1))
                        strSQL = strSQL & "," & Val(windata1(2))
                        strSQL = strSQL & "," & Val(windata1(3))

                        strSQL = strSQL & "," & Val(windata1(4))
                        strSQL = strSQL & "," & Val(windata1(5))
                        strSQL = strSQL & "," & Val(windata1(6))
                        strSQL = strSQL & "," & Val(windata1(7))

                        strSQL = strSQL & "," & Val(windata1(8))
                        strSQL = strSQL & "," & Val(windata1(9))
                        strSQL = strSQL & "," & Val(windata1(10))

                        strSQL = strSQL & "," & Val(windata1(11))
                        strSQL = strSQL & "," & Val(windata1(12))
                        strSQL = strSQL & "," & Val(windata1(13))
                        strSQL = strSQL & "," & Val(windata1(14))

                        strSQL = strSQL & "," & Val(windata1(15))
                        strSQL = strSQL & "," & Val(windata1(16))
                        strSQL = strSQL & "," & Val(windata1(17))
                        strSQL = strSQL & "," & Val(windata1(18))

                        strSQL = strSQL & "," & Val(windata1(19))
                        strSQL = strSQL & "," & Val(windata1(20))
                        strSQL = strSQL & "," & Val(windata1(21))
                        strSQL = strSQL & "," & Val(windata1(22))

                        strSQL = strSQL & "," & Val(windata2(0))
                        strSQL = strSQL & "," & Val(windata2(1))
                        strSQL = strSQL & "," & Val(windata2(2))
                        strSQL = strSQL & "," & Val(windata2(3))

                        strSQL = strSQL & "," & Val(windata2(4))
                        strSQL = strSQL & "," & Val(windata2(5))
                        strSQL = strSQL & "," & Val(windata2(6))
                        strSQL = strSQL & "," & Val(windata2(7))

                        strSQL = strSQL & "," & Val(windata2(8))
                        strSQL = strSQL & "," & Val(windata2(9))
                        strSQL = strSQL & "," & Val(windata2(10))

                        strSQL = strSQL & "," & Val(windata2(11))
                        strSQL = strSQL & "," & Val(windata2(12))
                        strSQL = strSQL & "," & Val(windata2(13))
                        strSQL = strSQL & "," & Val(windata2(14))

                        strSQL = strSQL & "," & Val(windata2(15))
                        strSQL = strSQL & "," & Val(windata2(16))
                        strSQL = strSQL & "," & Val(windata2(17))
                        strSQL = strSQL & "," & Val(windata2(18))

                        strSQL = strSQL & "," & Val(windata2(19))
                        strSQL = strSQL & "," & Val(windata2(20))
                        strSQL = strSQL & "," & Val(windata2(21))
                        strSQL = strSQL & "," & Val(windata2(22))

                        ' SEL = 0 and today's date here mirror the values set by the UPDATE
                        ' branch.
                        strSQL = strSQL & ",0"
                        strSQL = strSQL & ", '" & Date.Today & "'"
                        strSQL = strSQL & ")"
                        ' The insert's result is not checked, so a failed insert that returns
                        ' without an exception goes unnoticed and the loop continues.
                        iRet = dbj.ExecuteSql5(strSQL)
                    End If
' This is the skip target for a record whose insurer number failed the master check. It lies
' inside the filter block so control simply moves on to the next record.
NEXT_R_1:
                End If
            Next
        Catch ex As Exception
            ' Any error from parsing, a lookup, indexing or the database aborts the remaining
            ' records. It is rethrown with the method name added to the message and the original
            ' kept as the inner exception. Records already written are not undone here.
            Throw New Exception("DJIN0C01A " & ex.Message, ex)
        End Try
        ' This line is reached only when the loop ends normally, because the Catch always throws.
        DJIN0C01A = True
    End Function
End Class
