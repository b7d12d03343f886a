' Writes the rows of the in-memory table JISK042BW1 into the database table JISK042B for one
' prefecture over a range of years. DJIK0405B2 walks the array record by record and turns each
' record's year into a January 1 date. For each record inside the range whose HCD passes ワーク有, it
' builds a check key and tries an UPDATE keyed on CHKKEY. It falls back to an INSERT when the
' update reports no rows. JISK042BW1 must be filled before the call.
Option Explicit On
Imports TALBETRA.MainModule
Imports TALBETRA.FileIO
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    ' 次期種目（指）[JISK042BW1]

    ' 保険者マスタ[JISK005M1]


    '------------------------------------------------------------
    ' 関数名: DJIK0405B2
    '------------------------------------------------------------
    Public Function DJIK0405B2(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Starts as False; only the final assignment sets True, and a caught exception is
        ' rethrown, so a failure never returns True.
        DJIK0405B2 = False
        Try
            Dim intRet As Integer
            Dim i As Integer
            Dim w日付 As String
            Dim w和暦日付 As String

            Dim ｔと都道府県番号 As String
            ' Stays "00" throughout, so every check key ends in "00".
            Dim ｈ保険者番号 As String = "00"

            Dim ﾁｪｯｸｷｰ As String

            '次期項目（指）作成
            Dim SQL As String
            ' Nothing means no source data was loaded, so the function returns False without
            ' touching the database.
            If JISK042BW1 Is Nothing Then
                DJIK0405B2 = False
                Exit Function
            End If
            SQL = ""
            ' Records lie along the second dimension: index 0 holds the year, index 2 the HCD, and
            ' indices 7 to 28 the J values.
            For i = 0 To JISK042BW1.GetLength(1) - 1
                ' The first blank year ends the scan, so records after it are never read even if
                ' they are filled.
                If JISK042BW1(0, i) Is Nothing OrElse JISK042BW1(0, i) = "" Then Exit For

                ' The year is an offset from 2000: "6" gives 2006 and the text "20060101", and a
                ' non-numeric value gives Val 0, so 2000.
                w和暦日付 = (Val(JISK042BW1(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored back as text in the current culture's format, and the
                ' range test below compares that text.
                w日付 = Date.Parse(w和暦日付.Substring(0, 4) & "/" & w和暦日付.Substring(4, 2) & "/" & w和暦日付.Substring(6, 2))

                ' The test compares strings, so g開始年度 and g終了年度 must use the same date text form
                ' for the bounds to work.
                If w日付 >= g開始年度 And w日付 <= g終了年度 Then
                    ｔと都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ｈ保険者番号 = "00"

                    ﾁｪｯｸｷｰ = Date.Parse(w日付).ToString("yyyy") + "000000" + ｔと都道府県番号 + Val(JISK042BW1(2, i)).ToString("000") + (Integer.Parse(ｈ保険者番号).ToString("00"))

                    '2024.09.11 当該マスタの同一年度、同一TCD、同一HCDが存在する場合、UPDATE文を実行する
                    If ワーク有(JISK042BW1(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then

                        'UPDATEコマンドの生成
                        SQL = ""
                        ' The check key is the year, six zeros, the prefecture, a three-digit HCD
                        ' and "00". With year 2006, prefecture "13" and HCD "5" it is
                        ' "20060000001300500". The UPDATE matches on that key alone.
                        SQL = SQL & "UPDATE JISK042B"
                        SQL = SQL & "   SET "
                        SQL = SQL & "NENDO" & " = " & "'" & w日付 & "'"
                        SQL = SQL & "," & "TUKI" & " = " & "null"
                        SQL = SQL & "," & "TCD" & " = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQL = SQL & "," & "HCD" & " = " & (Val(JISK042BW1(2, i))).ToString("000")
                        SQL = SQL & "," & "DIV" & " = " & "00"
                        SQL = SQL & "," & "CHKKEY" & " = " & "'" & ﾁｪｯｸｷｰ & "'"
                        ' Each J column maps to a fixed array index, and source indices 9, 10, 13,
                        ' 14, 21 and 22 are not used. The INSERT below uses the same mapping in
                        ' the same order.
                        SQL = SQL & "," & "J0011" & " = " & 数値項目(JISK042BW1(7, i))
                        SQL = SQL & "," & "J0012" & " = " & 数値項目(JISK042BW1(8, i))
                        SQL = SQL & "," & "J0031" & " = " & 数値項目(JISK042BW1(11, i))
                        SQL = SQL & "," & "J0032" & " = " & 数値項目(JISK042BW1(12, i))
                        SQL = SQL & "," & "J0051" & " = " & 数値項目(JISK042BW1(15, i))
                        SQL = SQL & "," & "J0052" & " = " & 数値項目(JISK042BW1(16, i))
                        SQL = SQL & "," & "J0061" & " = " & 数値項目(JISK042BW1(17, i))
                        SQL = SQL & "," & "J0062" & " = " & 数値項目(JISK042BW1(18, i))
                        SQL = SQL & "," & "J0071" & " = " & 数値項目(JISK042BW1(19, i))
                        SQL = SQL & "," & "J0072" & " = " & 数値項目(JISK042BW1(20, i))
                        SQL = SQL & "," & "J0091" & " = " & 数値項目(JISK042BW1(23, i))
                        SQL = SQL & "," & "J0092" & " = " & 数値項目(JISK042BW1(24, i))
                        SQL = SQL & "," & "J0111" & " = " & 数値項目(JISK042BW1(25, i))
                        SQL = SQL & "," & "J0112" & " = " & 数値項目(JISK042BW1(26, i))
                        SQL = SQL & "," & "J0121" & " = " & 数値項目(JISK042BW1(27, i))
                        SQL = SQL & "," & "J0122" & " = " & 数値項目(JISK042BW1(28, i))
                        ' Every row this method writes gets SEL 0 and today's date in CDATE.
                        SQL = SQL & "," & "SEL" & " = " & "0"
                        SQL = SQL & "," & "CDATE" & " = " & "'" & Date.Today & "'"
                        SQL = SQL & " WHERE "
                        SQL = SQL & "CHKKEY" & " = " & "'" & ﾁｪｯｸｷｰ & "'"

                        'UPDATEコマンドの実行  --- ↓
                        intRet = dbj.ExecuteSql5(SQL)

                        ' A result of zero or less from the update means no row with this CHKKEY
                        ' was changed, so the record is inserted instead.
                        If intRet <= 0 Then

                            'インサートコマンドの生成
                            SQL = ""
                            ' This column list must stay in step with the Values list below: one
                            ' value per column, 24 in all.
                            SQL = SQL & "Insert Into JISK042B"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & "," & "TUKI"
                            SQL = SQL & "," & "TCD"
                            SQL = SQL & "," & "HCD"
                            SQL = SQL & "," & "DIV"
                            SQL = SQL & "," & "CHKKEY"
                            SQL = SQL & "," & "J0011"
                            SQL = SQL & "," & "J0012"
                            SQL = SQL & "," & "J0031"
                            SQL = SQL & "," & "J0032"
                            SQL = SQL & "," & "J0051"
                            SQL = SQL & "," & "J0052"
                            SQL = SQL & "," & "J0061"
                            SQL = SQL & "," & "J0062"
                            SQL = SQL & "," & "J0071"
                            SQL = SQL & "," & "J0072"
                            SQL = SQL & "," & "J0091"
                            SQL = SQL & "," & "J0092"
                            SQL = SQL & "," & "J0111"
                            SQL = SQL & "," & "J0112"
                            SQL = SQL & "," & "J0121"
                            SQL = SQL & "," & "J0122"
                            SQL = SQL & "," & "SEL"
                            SQL = SQL & "," & "CDATE"
                            SQL = SQL & ") Values  ("
                            ' The values mirror the UPDATE's SET assignments, with TUKI null, DIV
                            ' 00 and SEL 0.
                            SQL = SQL & " " & "'" & w日付 & "'"
                            SQL = SQL & ", " & "null"
                            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL & "," & (Val(JISK042BW1(2, i))).ToString("000")
                            SQL = SQL & "," & "00"
                            SQL = SQL & "," & "'" & ﾁｪｯｸｷｰ & "'"
                            SQL = SQL & "," & 数値項目(JISK042BW1(7, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(8, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(11, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(12, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(15, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(16, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(17, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(18, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(19, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(20, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(23, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(24, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(25, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(26, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(27, i))
                            SQL = SQL & "," & 数値項目(JISK042BW1(28, i))
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", " & "'" & Date.Today & "'"
                            SQL = SQL & ")"
                            'インサートコマンドの実行  --- ↓
                            intRet = dbj.ExecuteSql5(SQL)

                        End If

                    End If

                End If
            Next

        Catch ex As Exception
            ' Any failure is wrapped with the function name and the original is kept as the inner
            ' exception, so callers can see where it came from.
            Throw New Exception("DJIK0405B2 " & ex.Message, ex)
        End Try

        ' This line is reached when the loop finishes without an exception, including when no
        ' record fell inside the range.
        DJIK0405B2 = True

    End Function

End Class
