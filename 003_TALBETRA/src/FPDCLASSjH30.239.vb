' Copies selected rows of the shared two-dimensional array JISYFDW2 into table JISY09F31. A row is
' copied when column 7 is "Y08031F", column 3 is "03" and its year lies within the given range,
' and it yields one record for each division 10 to 16. Each division takes its own ten-field block
' from the row and builds a CHKKEY from year, prefecture number, insurer code and division. An
' UPDATE keyed on CHKKEY is sent through dbj.ExecuteSql5, and an INSERT with the same values is
' sent only when that call returns zero or less. JISYFDW2 must be filled before the call.
Option Strict Off
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Data.SqlClient
Imports Microsoft.Reporting.WebForms
Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and True after all rows are processed. Any
    ''' failure inside the loops is rethrown rather than turned into False. The year bounds are
    ''' compared as strings, so they must be written in the same text form that gNENDO takes.
    ''' </summary>
    Public Function DJIY08031F12(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The result starts as False, so the early exit below reports that nothing was done.
        DJIY08031F12 = False
        Try

            ' There is no array to read, so no SQL is sent.
            If JISYFDW2 Is Nothing Then
                DJIY08031F12 = False
                Exit Function
            End If

            Dim SQL As String = ""

            '更新処理
            Dim ii As Integer
            ' The division loop is outside the row loop, so every matching row is visited seven
            ' times, once for each division 10 to 16. Each visit repeats the ワーク有 and Refer calls.
            For ii = 10 To 16


                Dim i As Integer
                ' Rows run along the second dimension, and the first dimension holds the columns
                ' of one row.
                Dim R_ENTRY As Integer = JISYFDW2.GetLength(1) - 1
                For i = 0 To R_ENTRY

                    ' The first row whose column 0 is Nothing or empty ends the scan, so any rows
                    ' after it are never read.
                    If JISYFDW2(0, i) Is Nothing Then Exit For
                    If JISYFDW2(0, i) = "" Then Exit For

                    '年度設定
                    Dim nend As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                    ' Column 0 holds a two-digit year offset from 2000; for example "15" gives
                    ' nend "20150101". Under Option Strict Off, the parsed date is turned back
                    ' into a string in the current culture's date format, and that string is
                    ' stored in NENDO.
                    Dim gNENDO As String = DateTime.Parse(nend.Substring(0, 4) + "/" + nend.Substring(4, 2) + "/" + nend.Substring(6, 2))


                    ' Both year comparisons are string comparisons between gNENDO and the bounds,
                    ' not date comparisons.
                    If JISYFDW2(7, i) = "Y08031F" And
                       JISYFDW2(3, i) = "03" And
                        gNENDO >= g開始年度 And
                        gNENDO <= g終了年度 Then
                        Dim gTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        ' gDIV is the division as a string. Later tests such as gDIV = 10 compare
                        ' it numerically because of Option Strict Off.
                        Dim gDIV As String = ii
                        ' For example, year 2015, prefecture "13", column 2 "5" and division 12
                        ' give "2015" + "000000" + "13" + "005" + "12" = "20150000001300512". This
                        ' key is what the UPDATE matches on.
                        Dim gCHKKEY As String = DateTime.Parse(gNENDO).ToString("yyyy") + "000000" + gTCD + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(gDIV).ToString("00")

                        ' The row is written only when this call returns True for the value in
                        ' column 2.
                        If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") Then
                            ' wf(k) is column 8+k of the current row. Division d reads the ten
                            ' entries starting at wf((d-10)*10); for example, division 12 reads
                            ' wf(20) to wf(29), which are columns 28 to 37.
                            Dim wf() As String = {JISYFDW2(8, i), JISYFDW2(9, i), JISYFDW2(10, i), JISYFDW2(11, i), JISYFDW2(12, i), JISYFDW2(13, i), JISYFDW2(14, i), JISYFDW2(15, i), JISYFDW2(16, i), JISYFDW2(17, i), JISYFDW2(18, i), JISYFDW2(19, i), JISYFDW2(20, i), JISYFDW2(21, i), JISYFDW2(22, i), JISYFDW2(23, i), JISYFDW2(24, i), JISYFDW2(25, i), JISYFDW2(26, i), JISYFDW2(27, i), JISYFDW2(28, i), JISYFDW2(29, i), JISYFDW2(30, i), JISYFDW2(31, i), JISYFDW2(32, i), JISYFDW2(33, i), JISYFDW2(34, i), JISYFDW2(35, i), JISYFDW2(36, i), JISYFDW2(37, i), JISYFDW2(38, i), JISYFDW2(39, i), JISYFDW2(40, i), JISYFDW2(41, i), JISYFDW2(42, i), JISYFDW2(43, i), JISYFDW2(44, i), JISYFDW2(45, i), JISYFDW2(46, i), JISYFDW2(47, i), JISYFDW2(48, i), JISYFDW2(49, i), JISYFDW2(50, i), JISYFDW2(51, i), JISYFDW2(52, i), JISYFDW2(53, i), JISYFDW2(54, i), JISYFDW2(55, i), JISYFDW2(56, i), JISYFDW2(57, i), JISYFDW2(58, i), JISYFDW2(59, i), JISYFDW2(60, i), JISYFDW2(61, i), JISYFDW2(62, i), JISYFDW2(63, i), JISYFDW2(64, i), JISYFDW2(65, i), JISYFDW2(66, i), JISYFDW2(67, i), JISYFDW2(68, i), JISYFDW2(69, i), JISYFDW2(70, i), JISYFDW2(71, i), JISYFDW2(72, i), JISYFDW2(73, i), JISYFDW2(74, i), JISYFDW2(75, i), JISYFDW2(76, i), JISYFDW2(77, i), JISYFDW2(78, i), JISYFDW2(79, i), JISYFDW2(80, i), JISYFDW2(81, i), JISYFDW2(82, i), JISYFDW2(83, i), JISYFDW2(84, i), JISYFDW2(85, i), JISYFDW2(86, i), JISYFDW2(87, i)}

                            ' The first entry of the division's block is the business code, and
                            ' blank maps to " ".
                            Dim J0001 As String = If(gDIV = 10, wf(0), If(gDIV = 11, wf(10), If(gDIV = 12, wf(20), If(gDIV = 13, wf(30), If(gDIV = 14, wf(40), If(gDIV = 15, wf(50), If(gDIV = 16, wf(60), " "))))))) '事業コード
                            SQL = ""
                            SQL = SQL & "UPDATE JISY09F31"
                            SQL = SQL & "   SET "
                            SQL = SQL & "NENDO = '" & gNENDO & "'"
                            SQL = SQL & ",TUKI = null"
                            SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                            SQL = SQL & ",DIV = " & ii
                            SQL = SQL & ",CHKKEY = '" & gCHKKEY & "'"
                            SQL = SQL & ",J0001 = '" & If(gDIV = 10, wf(0), If(gDIV = 11, wf(10), If(gDIV = 12, wf(20), If(gDIV = 13, wf(30), If(gDIV = 14, wf(40), If(gDIV = 15, wf(50), If(gDIV = 16, wf(60), " "))))))).Trim.Replace("'", "''") & "'" '事業
                            ' J0002 to J0004 are the trimmed two-character slices at positions 1,
                            ' 3 and 5 of the code; for example, "010203" gives "01", "02" and
                            ' "03". A blank code gives three empty strings.
                            SQL = SQL & ",J0002 = '" & If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim.Replace("'", "''"), "") & "'" '件数
                            SQL = SQL & ",J0003 = '" & If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim.Replace("'", "''"), "") & "'" '件数ｻﾌｨｯｸｽ
                            SQL = SQL & ",J0004 = '" & If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim.Replace("'", "''"), "") & "'" '件数コード
                            ' The name lookup uses the same NENDO string and the trimmed code with
                            ' 区分=2. Any quote in the lookup result is doubled before it is
                            ' embedded.
                            If nend.Trim <> "" And J0001.Trim <> "" Then
                                SQL = SQL & ",J0010 = '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & J0001.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '事業名
                            Else
                                SQL = SQL & ",J0010 = ''" '事業名
                            End If
                            ' J0011 to J0019 take block entries 1 to 9 through Val. Text that does
                            ' not start with a number becomes 0, and the numbers are written
                            ' unquoted.
                            SQL = SQL & ",J0011 = " & If(gDIV = 10, Val(wf(1)), If(gDIV = 11, Val(wf(11)), If(gDIV = 12, Val(wf(21)), If(gDIV = 13, Val(wf(31)), If(gDIV = 14, Val(wf(41)), If(gDIV = 15, Val(wf(51)), If(gDIV = 16, Val(wf(61)), 0))))))) '老人保健事業の目的
                            SQL = SQL & ",J0012 = " & If(gDIV = 10, Val(wf(2)), If(gDIV = 11, Val(wf(12)), If(gDIV = 12, Val(wf(22)), If(gDIV = 13, Val(wf(32)), If(gDIV = 14, Val(wf(42)), If(gDIV = 15, Val(wf(52)), If(gDIV = 16, Val(wf(62)), 0))))))) '事業・実施主体・目標
                            SQL = SQL & ",J0013 = " & If(gDIV = 10, Val(wf(3)), If(gDIV = 11, Val(wf(13)), If(gDIV = 12, Val(wf(23)), If(gDIV = 13, Val(wf(33)), If(gDIV = 14, Val(wf(43)), If(gDIV = 15, Val(wf(53)), If(gDIV = 16, Val(wf(63)), 0))))))) '（対象者数・受診者数及び受診率
                            SQL = SQL & ",J0014 = " & If(gDIV = 10, Val(wf(4)), If(gDIV = 11, Val(wf(14)), If(gDIV = 12, Val(wf(24)), If(gDIV = 13, Val(wf(34)), If(gDIV = 14, Val(wf(44)), If(gDIV = 15, Val(wf(54)), If(gDIV = 16, Val(wf(64)), 0))))))) '当該年度介護保険対象者数
                            SQL = SQL & ",J0015 = " & If(gDIV = 10, Val(wf(5)), If(gDIV = 11, Val(wf(15)), If(gDIV = 12, Val(wf(25)), If(gDIV = 13, Val(wf(35)), If(gDIV = 14, Val(wf(45)), If(gDIV = 15, Val(wf(55)), If(gDIV = 16, Val(wf(65)), 0))))))) '当該年度介護保険以外保険対象者数
                            SQL = SQL & ",J0016 = " & If(gDIV = 10, Val(wf(6)), If(gDIV = 11, Val(wf(16)), If(gDIV = 12, Val(wf(26)), If(gDIV = 13, Val(wf(36)), If(gDIV = 14, Val(wf(46)), If(gDIV = 15, Val(wf(56)), If(gDIV = 16, Val(wf(66)), 0))))))) '当該年度対象者数計
                            ' This field is scaled down by 100000, so "1234567" is stored as
                            ' 12.34567.
                            SQL = SQL & ",J0017 = " & If(gDIV = 10, Val(wf(7)) / 100000, If(gDIV = 11, Val(wf(17)) / 100000, If(gDIV = 12, Val(wf(27)) / 100000, If(gDIV = 13, Val(wf(37)) / 100000, If(gDIV = 14, Val(wf(47)) / 100000, If(gDIV = 15, Val(wf(57)) / 100000, If(gDIV = 16, Val(wf(67)) / 100000, 0))))))) '（対象者数・受診者数及び受診率
                            SQL = SQL & ",J0018 = " & If(gDIV = 10, Val(wf(8)), If(gDIV = 11, Val(wf(18)), If(gDIV = 12, Val(wf(28)), If(gDIV = 13, Val(wf(38)), If(gDIV = 14, Val(wf(48)), If(gDIV = 15, Val(wf(58)), If(gDIV = 16, Val(wf(68)), 0))))))) '受診対象者数
                            SQL = SQL & ",J0019 = " & If(gDIV = 10, Val(wf(9)), If(gDIV = 11, Val(wf(19)), If(gDIV = 12, Val(wf(29)), If(gDIV = 13, Val(wf(39)), If(gDIV = 14, Val(wf(49)), If(gDIV = 15, Val(wf(59)), If(gDIV = 16, Val(wf(69)), 0))))))) '受診者数・受診率
                            ' Every write resets SEL to 0 and stamps CDATE with today's date.
                            SQL = SQL & ",SEL = 0"
                            SQL = SQL & ",CDATE = '" & Date.Today & "'"
                            SQL = SQL & " WHERE "
                            ' Only CHKKEY selects the row, so NENDO, TCD, HCD and DIV are
                            ' overwritten with the same values that make up the key.
                            SQL = SQL & "CHKKEY = '" & gCHKKEY & "'"

                            ' When the UPDATE returns zero or less, the record is treated as new
                            ' and inserted.
                            If dbj.ExecuteSql5(SQL) <= 0 Then
                                SQL = ""
                                ' The column list and value order must match each other one for
                                ' one, and they repeat the UPDATE's assignments so both paths
                                ' store the same record.
                                SQL = SQL & "Insert Into JISY09F31"
                                SQL = SQL & "  ("
                                SQL = SQL & "NENDO"
                                SQL = SQL & ",TUKI"
                                SQL = SQL & ",TCD"
                                SQL = SQL & ",HCD"
                                SQL = SQL & ",DIV"
                                SQL = SQL & ",CHKKEY"
                                SQL = SQL & ",J0001"
                                SQL = SQL & ",J0002"
                                SQL = SQL & ",J0003"
                                SQL = SQL & ",J0004"
                                SQL = SQL & ",J0010"
                                SQL = SQL & ",J0011"
                                SQL = SQL & ",J0012"
                                SQL = SQL & ",J0013"
                                SQL = SQL & ",J0014"
                                SQL = SQL & ",J0015"
                                SQL = SQL & ",J0016"
                                SQL = SQL & ",J0017"
                                SQL = SQL & ",J0018"
                                SQL = SQL & ",J0019"
                                SQL = SQL & ",SEL"
                                SQL = SQL & ",CDATE"
                                SQL = SQL & ") Values  ("
                                ' TUKI is inserted as null, as in the UPDATE.
                                SQL = SQL & " '" & gNENDO & "'" '年度
                                SQL = SQL & ", " & "null"
                                SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                SQL = SQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                                SQL = SQL & "," & ii
                                SQL = SQL & ",'" & gCHKKEY & "'"
                                ' This is the same division-selected code as in the UPDATE,
                                ' trimmed with quotes doubled.
                                SQL = SQL & ", '" & If(gDIV = 10, wf(0), If(gDIV = 11, wf(10), If(gDIV = 12, wf(20), If(gDIV = 13, wf(30), If(gDIV = 14, wf(40), If(gDIV = 15, wf(50), If(gDIV = 16, wf(60), " "))))))).Trim.Replace("'", "''") & "'" '事業
                                SQL = SQL & ",'" & If(J0001.Trim <> "", Mid(J0001, 1, 2).Trim.Replace("'", "''"), "") & "'" '件数
                                SQL = SQL & ",'" & If(J0001.Trim <> "", Mid(J0001, 3, 2).Trim.Replace("'", "''"), "") & "'" '件数ｻﾌｨｯｸｽ
                                SQL = SQL & ",'" & If(J0001.Trim <> "", Mid(J0001, 5, 2).Trim.Replace("'", "''"), "") & "'" '件数コード
                                If nend.Trim <> "" And J0001.Trim <> "" Then
                                    SQL = SQL & ", '" & Replace(Refer("附表事業名", "中名称", "NENDO='" & gNENDO & "' AND 区分=2 AND CD='" & J0001.Trim.Replace("'", "''") & "'"), "'", "''") & "'" '事業名
                                Else
                                    SQL = SQL & ",''" '事業名
                                End If
                                ' The numeric values are appended in J0011 to J0019 order from
                                ' block entries 1 to 9.
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(1)), If(gDIV = 11, Val(wf(11)), If(gDIV = 12, Val(wf(21)), If(gDIV = 13, Val(wf(31)), If(gDIV = 14, Val(wf(41)), If(gDIV = 15, Val(wf(51)), If(gDIV = 16, Val(wf(61)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(2)), If(gDIV = 11, Val(wf(12)), If(gDIV = 12, Val(wf(22)), If(gDIV = 13, Val(wf(32)), If(gDIV = 14, Val(wf(42)), If(gDIV = 15, Val(wf(52)), If(gDIV = 16, Val(wf(62)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(3)), If(gDIV = 11, Val(wf(13)), If(gDIV = 12, Val(wf(23)), If(gDIV = 13, Val(wf(33)), If(gDIV = 14, Val(wf(43)), If(gDIV = 15, Val(wf(53)), If(gDIV = 16, Val(wf(63)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(4)), If(gDIV = 11, Val(wf(14)), If(gDIV = 12, Val(wf(24)), If(gDIV = 13, Val(wf(34)), If(gDIV = 14, Val(wf(44)), If(gDIV = 15, Val(wf(54)), If(gDIV = 16, Val(wf(64)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(5)), If(gDIV = 11, Val(wf(15)), If(gDIV = 12, Val(wf(25)), If(gDIV = 13, Val(wf(35)), If(gDIV = 14, Val(wf(45)), If(gDIV = 15, Val(wf(55)), If(gDIV = 16, Val(wf(65)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(6)), If(gDIV = 11, Val(wf(16)), If(gDIV = 12, Val(wf(26)), If(gDIV = 13, Val(wf(36)), If(gDIV = 14, Val(wf(46)), If(gDIV = 15, Val(wf(56)), If(gDIV = 16, Val(wf(66)), 0))))))))
                                ' This value has the same 100000 scaling as J0017 in the UPDATE.
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(7)) / 100000, If(gDIV = 11, Val(wf(17)) / 100000, If(gDIV = 12, Val(wf(27)) / 100000, If(gDIV = 13, Val(wf(37)) / 100000, If(gDIV = 14, Val(wf(47)) / 100000, If(gDIV = 15, Val(wf(57)) / 100000, If(gDIV = 16, Val(wf(67)) / 100000, 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(8)), If(gDIV = 11, Val(wf(18)), If(gDIV = 12, Val(wf(28)), If(gDIV = 13, Val(wf(38)), If(gDIV = 14, Val(wf(48)), If(gDIV = 15, Val(wf(58)), If(gDIV = 16, Val(wf(68)), 0))))))))
                                SQL = SQL & "," & (If(gDIV = 10, Val(wf(9)), If(gDIV = 11, Val(wf(19)), If(gDIV = 12, Val(wf(29)), If(gDIV = 13, Val(wf(39)), If(gDIV = 14, Val(wf(49)), If(gDIV = 15, Val(wf(59)), If(gDIV = 16, Val(wf(69)), 0))))))))
                                SQL = SQL & "," & "0"
                                SQL = SQL & ", '" & Date.Today & "'"
                                SQL = SQL & ")"

                                ' The INSERT's return value is not checked. A failure surfaces
                                ' only as an exception.
                                dbj.ExecuteSql5(SQL)

                            End If

                        End If
                    End If
                Next

            Next

        Catch ex As Exception
            ' The error is rethrown with the function name in front of the message, and the
            ' original exception is kept as the inner exception.
            Throw New Exception("DJIY08031F12 " + ex.Message, ex)

        End Try
        ' This is reached only after every division and row has been processed without an
        ' exception.
        DJIY08031F12 = True

    End Function
End Class
