' Copies Y07022F records held in the two-dimensional array JISYFDW2 into table JISY08F22C. Each
' record whose converted year falls inside the given bounds gets a check key built from the year,
' the prefecture argument and the insurer code. Four related amount arrays come from ワーク参照1, and
' their values are written with an UPDATE matched on CHKKEY. When ExecuteSql5's converted result
' is zero or less, the same values are inserted instead. JISYFDW2 must be filled before the call,
' and failures are rethrown with the method name rather than returned as False.
Option Strict Off

Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 are compared as text against the converted start-of-year date, so they must
    ''' use the same date text format. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ goes into the key unchanged and into TCD
    ''' padded to two digits.
    ''' </summary>
    Public Function DJIY07022F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07022F13 = False

        Try
            ' An unfilled array is the only path that returns False; every other outcome is True
            ' or an exception.
            If JISYFDW2 Is Nothing Then
                DJIY07022F13 = False
                Exit Function
            End If

            Dim SQL As String = ""

            ' The second dimension indexes records and the first indexes fields. Field 0 is a year
            ' offset from 2000, field 2 the insurer code and field 78 a raw amount, and fields 3
            ' and 7 select which records qualify.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' A Nothing or empty year ends the whole loop, so no record after the first blank
                ' column is read; records must be packed from column 0.
                If JISYFDW2(0, i) Is Nothing = True Then Exit For
                If JISYFDW2(0, i) = "" Then Exit For

                ' Val reads leading digits only, so "19" gives 2019 and a non-numeric value gives
                ' 0, i.e. year 2000.
                Dim w = Val(JISYFDW2(0, i)) + 2000
                Dim seireki As String = w.ToString("0000") & "0101"
                ' This is always January 1 of that year. Under Option Strict Off the parsed Date
                ' is stored back as text in the current culture's date format, and that text is
                ' what gets compared and written to NENDO.
                Dim wDate As String = Date.Parse(seireki.Substring(0, 4) & "/" & seireki.Substring(4, 2) & "/" & seireki.Substring(6, 2))

                Dim 処理年度 As String
                Dim 実施月 As String

                ' The range check is a string comparison, so it orders correctly only when the
                ' bounds and wDate share one zero-padded format.
                If JISYFDW2(7, i) = "Y07022F" And JISYFDW2(3, i) = "01" And _
                      wDate >= g開始年度 And wDate <= g終了年度 Then

                    処理年度 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    実施月 = "00"

                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim 最大キー As String = Date.Parse(wDate).ToString("yyyy") & "000000" & 処理年度 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(実施月).ToString("00")
                    ' Example: year 2019, prefecture argument "13" and insurer "5" give "2019" &
                    ' "000000" & "13" & "005" & "00" = "20190000001300500". Quotes are doubled
                    ' because the key is embedded in a SQL string literal.
                    Dim キー値 As String = 最大キー.Replace("'", "''")
                    ' TCD uses this padded form while the key uses the argument as given, so "3"
                    ' and "03" write the same TCD but different keys.
                    Dim 県番号 As String = Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")

                    '共通
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then

                        ' The four lookups use the same year, TCD and insurer code from this
                        ' record and differ only in REC: 02, 04, 06 and 08.
                        Dim 被使用額 As String()
                        被使用額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim 他県被使用額 As String()
                        他県被使用額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        ' The REC 06 and 08 arrays are read at indices 18–24, while REC 02 and 04
                        ' are read at 20–27. An array shorter than that raises an index exception,
                        ' which the Catch rethrows.
                        Dim 基金等使用額 As String()
                        基金等使用額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim 食事療養被使用額 As String()
                        食事療養被使用額 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07022F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' The UPDATE and the INSERT list the same columns in the same order, so a
                        ' column added to one must be added to the other.
                        SQL = ""
                        SQL = SQL & "UPDATE JISY08F22C"
                        SQL = SQL & "   SET "
                        SQL = SQL & "NENDO = '" & wDate & "'"
                        SQL = SQL & ",TUKI = null"
                        SQL = SQL & ",TCD = " & 県番号
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQL = SQL & ",DIV = 00"
                        SQL = SQL & ",CHKKEY = '" & キー値 & "'"
                        ' Raw field 78 is divided by 100,000,000, so "250000000" is stored as 2.5.
                        ' CStr formats it with the current culture's decimal separator.
                        SQL = SQL & ",J0151 = " & CStr(Val(JISYFDW2(78, i)) / 100000000)
                        ' Suffix 07 has no column: the eight values at indices 20–27 map to 01–06,
                        ' 08 and 09.
                        SQL = SQL & ",J1501 = " & CStr(Val(被使用額(20)))
                        SQL = SQL & ",J1502 = " & CStr(Val(被使用額(21)))
                        SQL = SQL & ",J1503 = " & CStr(Val(被使用額(22)))
                        SQL = SQL & ",J1504 = " & CStr(Val(被使用額(23)))
                        SQL = SQL & ",J1505 = " & CStr(Val(被使用額(24)))
                        SQL = SQL & ",J1506 = " & CStr(Val(被使用額(25)))
                        SQL = SQL & ",J1508 = " & CStr(Val(被使用額(26)))
                        SQL = SQL & ",J1509 = " & CStr(Val(被使用額(27)))
                        SQL = SQL & ",J2501 = " & CStr(Val(他県被使用額(20)))
                        SQL = SQL & ",J2502 = " & CStr(Val(他県被使用額(21)))
                        SQL = SQL & ",J2503 = " & CStr(Val(他県被使用額(22)))
                        SQL = SQL & ",J2504 = " & CStr(Val(他県被使用額(23)))
                        SQL = SQL & ",J2505 = " & CStr(Val(他県被使用額(24)))
                        SQL = SQL & ",J2506 = " & CStr(Val(他県被使用額(25)))
                        SQL = SQL & ",J2508 = " & CStr(Val(他県被使用額(26)))
                        SQL = SQL & ",J2509 = " & CStr(Val(他県被使用額(27)))
                        ' Seven values map to 01–05, 08 and 09, skipping 06 and 07.
                        SQL = SQL & ",J3501 = " & CStr(Val(基金等使用額(18)))
                        SQL = SQL & ",J3502 = " & CStr(Val(基金等使用額(19)))
                        SQL = SQL & ",J3503 = " & CStr(Val(基金等使用額(20)))
                        SQL = SQL & ",J3504 = " & CStr(Val(基金等使用額(21)))
                        SQL = SQL & ",J3505 = " & CStr(Val(基金等使用額(22)))
                        SQL = SQL & ",J3508 = " & CStr(Val(基金等使用額(23)))
                        SQL = SQL & ",J3509 = " & CStr(Val(基金等使用額(24)))
                        SQL = SQL & ",J4501 = " & CStr(Val(食事療養被使用額(18)))
                        SQL = SQL & ",J4502 = " & CStr(Val(食事療養被使用額(19)))
                        SQL = SQL & ",J4503 = " & CStr(Val(食事療養被使用額(20)))
                        SQL = SQL & ",J4504 = " & CStr(Val(食事療養被使用額(21)))
                        SQL = SQL & ",J4505 = " & CStr(Val(食事療養被使用額(22)))
                        SQL = SQL & ",J4508 = " & CStr(Val(食事療養被使用額(23)))
                        SQL = SQL & ",J4509 = " & CStr(Val(食事療養被使用額(24)))
                        ' SEL is reset to 0 on every write, whether by update or insert.
                        SQL = SQL & ",SEL = 0"
                        ' Today's date is written as culture-formatted text, like NENDO.
                        SQL = SQL & ",CDATE = '" & Date.Today & "'"
                        SQL = SQL & " WHERE "
                        ' CHKKEY is the only match condition, so every existing row carrying this
                        ' key receives these values.
                        SQL = SQL & "CHKKEY = '" & キー値 & "'"
                        ' When the converted result is zero or less, the same values are inserted
                        ' as a new row with the same key.
                        If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            SQL = ""
                            SQL = SQL & "Insert Into JISY08F22C"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"
                            SQL = SQL & ",J0151"
                            SQL = SQL & ",J1501"
                            SQL = SQL & ",J1502"
                            SQL = SQL & ",J1503"
                            SQL = SQL & ",J1504"
                            SQL = SQL & ",J1505"
                            SQL = SQL & ",J1506"
                            SQL = SQL & ",J1508"
                            SQL = SQL & ",J1509"
                            SQL = SQL & ",J2501"
                            SQL = SQL & ",J2502"
                            SQL = SQL & ",J2503"
                            SQL = SQL & ",J2504"
                            SQL = SQL & ",J2505"
                            SQL = SQL & ",J2506"
                            SQL = SQL & ",J2508"
                            SQL = SQL & ",J2509"
                            SQL = SQL & ",J3501"
                            SQL = SQL & ",J3502"
                            SQL = SQL & ",J3503"
                            SQL = SQL & ",J3504"
                            SQL = SQL & ",J3505"
                            SQL = SQL & ",J3508"
                            SQL = SQL & ",J3509"
                            SQL = SQL & ",J4501"
                            SQL = SQL & ",J4502"
                            SQL = SQL & ",J4503"
                            SQL = SQL & ",J4504"
                            SQL = SQL & ",J4505"
                            SQL = SQL & ",J4508"
                            SQL = SQL & ",J4509"
                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"
                            SQL = SQL & ") Values  ("
                            ' The values follow the column list above one for one; as in the
                            ' UPDATE, TUKI is null, DIV is 00 and SEL is 0.
                            SQL = SQL & " '" & wDate & "'"
                            SQL = SQL & ", null"
                            SQL = SQL & "," & 県番号
                            SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQL = SQL & "," & "00"
                            SQL = SQL & ",'" & キー値 & "'"
                            SQL = SQL & "," & CStr(Val(JISYFDW2(78, i)) / 100000000)
                            SQL = SQL & "," & CStr(Val(被使用額(20)))
                            SQL = SQL & "," & CStr(Val(被使用額(21)))
                            SQL = SQL & "," & CStr(Val(被使用額(22)))
                            SQL = SQL & "," & CStr(Val(被使用額(23)))
                            SQL = SQL & "," & CStr(Val(被使用額(24)))
                            SQL = SQL & "," & CStr(Val(被使用額(25)))
                            SQL = SQL & "," & CStr(Val(被使用額(26)))
                            SQL = SQL & "," & CStr(Val(被使用額(27)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(20)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(21)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(22)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(23)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(24)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(25)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(26)))
                            SQL = SQL & "," & CStr(Val(他県被使用額(27)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(18)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(19)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(20)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(21)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(22)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(23)))
                            SQL = SQL & "," & CStr(Val(基金等使用額(24)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(18)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(19)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(20)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(21)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(22)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(23)))
                            SQL = SQL & "," & CStr(Val(食事療養被使用額(24)))
                            SQL = SQL & "," & "0"
                            SQL = SQL & ", '" & Date.Today & "'"
                            SQL = SQL & ")"
                            If CInt(dbj.ExecuteSql5(SQL)) <= 0 Then
                            End If
                        End If

                    End If '被使用額
                End If

            Next

        Catch ex As Exception
            ' Any failure, such as a bad date, a short array or a SQL error, stops the loop with
            ' earlier records already written. It surfaces as an exception prefixed with the
            ' method name, keeping the original as the inner exception.
            Throw New Exception("DJIY07022F13 " & ex.Message, ex)
        End Try

        ' This is reached only when the loop finishes, so an empty array or a run with no matching
        ' record still returns True.
        DJIY07022F13 = True
    End Function

End Class
