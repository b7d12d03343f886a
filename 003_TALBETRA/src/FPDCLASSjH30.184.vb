' Copies the Y07034F cover records held in the JISYFDW2 work array into table JISY08F32D, one row
' per insurer and year, for a range of years under one prefecture number. The loop walks the
' array's columns and picks the cover records whose year is in range and whose insurer passes the
' 保険者マスタ check. For each one it fetches the record types 02, 04, 06 and 08 with the same year, TCD
' and HCD. Each target row is written by an UPDATE on CHKKEY, then by an INSERT with the same
' values if the update touched no row, so a rerun overwrites rows instead of adding copies.
' JISYFDW2 must be loaded before the call, and SQL文字列 escapes the key text placed in the
' statements.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once the scan ends, even if no record
    ''' matched. The bounds g開始年度 and g終了年度 are compared as text with a formatted date string, as
    ''' described below.
    ''' </summary>
    Public Function DJIY07034F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' 介護機能向上数抽出処理(追加)　PHASE2(2017/03/17)
        DJIY07034F13 = False
        Dim tSQL As String

        Try

            Dim t年度 As String = ""
            Dim t保険者番号 As String
            Dim t連番 As String
            Dim tCHKKEY As String
            ' Without the work array there is nothing to copy, so the method returns False before
            ' it touches the database.
            If JISYFDW2 Is Nothing Then
                DJIY07034F13 = False
                Exit Function
            End If
            tSQL = ""

            ' 年度、経理ごとのループ
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column whose year cell is Nothing or empty ends the scan, so records
                ' after a gap are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                '対象データの年度を取得する
                Dim tYear As String
                ' The year cell is an offset from 2000, so "17" gives 2017 and tYear "20170101".
                ' Val turns a non-numeric cell into 0, which yields the year 2000.
                tYear = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                Dim t作成年 As String
                ' CStr formats the midnight date as a culture-dependent short date, for example
                ' "2017/01/01" under a Japanese culture. The range check below compares this text
                ' with the bounds, so the bounds must use the same format or they will not order
                ' correctly.
                t作成年 = CStr(Date.Parse(tYear.Substring(0, 4) & "/" & tYear.Substring(4, 2) & "/" & _
                        tYear.Substring(6, 2)))

                ' 様式=Y07034F　表紙、第１表(02)第２表、１号、２号事業費、４号事業費
                If JISYFDW2(7, i) = "Y07034F" And JISYFDW2(3, i) = "01" And _
                   t作成年 >= g開始年度 And t作成年 <= g終了年度 Then

                    ' 広域連合 - 介護機能向上訓練
                    '国保連
                    t保険者番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ ' 都道府県番号
                    t連番 = "00" ' 市町村通番
                    ' Parses the same date again to get the four-digit year that begins the key.
                    t年度 = Date.Parse(t作成年).ToString("yyyy")
                    ' Example: year 2017, prefecture "13", HCD "201" gives "2017" & "000000" & "13"
                    ' & "201" & "00" = "20170000001320100". The insurer code goes into the key as
                    ' three digits, so "5" and "005" give the same key.
                    tCHKKEY = t年度 & "000000" & t保険者番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(t連番).ToString("00")

                    ' An insurer that fails this master check, run on HCD with the condition
                    ' SEL=1, is skipped and nothing is written for it.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The four lookups fetch record types 02, 04, 06 and 08 with the same
                        ' year, TCD and HCD, and each passes i + 1, the column after the cover
                        ' record. Their fields feed the J1, J2, J3 and J4 groups in turn. If a
                        ' lookup returns Nothing or too short an array, an exception is raised at
                        ' the first index below.
                        Dim w02() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07034F AND REC=02 AND NENDO=" & JISYFDW2(0, i) & _
                                                                             " AND TCD=" & JISYFDW2(1, i) & _
                                                                             " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w04() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07034F AND REC=04 AND NENDO=" & JISYFDW2(0, i) & _
                           " AND TCD=" & JISYFDW2(1, i) & _
                           " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w06() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07034F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & _
                                                                             " AND TCD=" & JISYFDW2(1, i) & _
                                                                             " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim w08() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07034F AND REC=08 AND NENDO=" & JISYFDW2(0, i) & _
                                                                             " AND TCD=" & JISYFDW2(1, i) & _
                                                                             " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' 一旦全体を初期化
                        tSQL = ""
                        ' The UPDATE rewrites every column of an existing row, including CHKKEY
                        ' itself, and sets TUKI to null and SEL to 0. Values are built into the
                        ' text as literals, with TCD and HCD as zero-padded numbers such as 13 and
                        ' 201.
                        tSQL = tSQL & "UPDATE JISY08F32D"
                        tSQL = tSQL & "   SET "
                        tSQL = tSQL & "NENDO = '" & t作成年 & "'"
                        tSQL = tSQL & ",TUKI = null"
                        tSQL = tSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                        tSQL = tSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        tSQL = tSQL & ",DIV = " & "00"
                        tSQL = tSQL & ",CHKKEY = '" & SQL文字列(tCHKKEY) & "'"
                        ' The row 78 cell is divided by 100,000,000, so a cell of "250000000"
                        ' becomes 2.5. Here and in every field below, Val maps an empty or
                        ' non-numeric cell to 0.
                        tSQL = tSQL & ",J0151 = " & CStr(Val(JISYFDW2(78, i)) / 100000000)
                        ' Records 02 and 04 supply fields 20 to 27 as columns 501 to 506, then 508
                        ' and 509. That is eight values, with no 507 column.
                        tSQL = tSQL & ",J1501 = " & CStr(Val(w02(20)))
                        tSQL = tSQL & ",J1502 = " & CStr(Val(w02(21)))
                        tSQL = tSQL & ",J1503 = " & CStr(Val(w02(22)))
                        tSQL = tSQL & ",J1504 = " & CStr(Val(w02(23)))
                        tSQL = tSQL & ",J1505 = " & CStr(Val(w02(24)))
                        tSQL = tSQL & ",J1506 = " & CStr(Val(w02(25)))
                        tSQL = tSQL & ",J1508 = " & CStr(Val(w02(26)))
                        tSQL = tSQL & ",J1509 = " & CStr(Val(w02(27)))
                        tSQL = tSQL & ",J2501 = " & CStr(Val(w04(20)))
                        tSQL = tSQL & ",J2502 = " & CStr(Val(w04(21)))
                        tSQL = tSQL & ",J2503 = " & CStr(Val(w04(22)))
                        tSQL = tSQL & ",J2504 = " & CStr(Val(w04(23)))
                        tSQL = tSQL & ",J2505 = " & CStr(Val(w04(24)))
                        tSQL = tSQL & ",J2506 = " & CStr(Val(w04(25)))
                        tSQL = tSQL & ",J2508 = " & CStr(Val(w04(26)))
                        tSQL = tSQL & ",J2509 = " & CStr(Val(w04(27)))
                        ' Records 06 and 08 start at field 18 instead of 20 and give seven values,
                        ' with no 506 or 507 column.
                        tSQL = tSQL & ",J3501 = " & CStr(Val(w06(18)))
                        tSQL = tSQL & ",J3502 = " & CStr(Val(w06(19)))
                        tSQL = tSQL & ",J3503 = " & CStr(Val(w06(20)))
                        tSQL = tSQL & ",J3504 = " & CStr(Val(w06(21)))
                        tSQL = tSQL & ",J3505 = " & CStr(Val(w06(22)))
                        tSQL = tSQL & ",J3508 = " & CStr(Val(w06(23)))
                        tSQL = tSQL & ",J3509 = " & CStr(Val(w06(24)))
                        tSQL = tSQL & ",J4501 = " & CStr(Val(w08(18)))
                        tSQL = tSQL & ",J4502 = " & CStr(Val(w08(19)))
                        tSQL = tSQL & ",J4503 = " & CStr(Val(w08(20)))
                        tSQL = tSQL & ",J4504 = " & CStr(Val(w08(21)))
                        tSQL = tSQL & ",J4505 = " & CStr(Val(w08(22)))
                        tSQL = tSQL & ",J4508 = " & CStr(Val(w08(23)))
                        tSQL = tSQL & ",J4509 = " & CStr(Val(w08(24)))
                        tSQL = tSQL & ",SEL = 0"
                        ' Today's date is written as culture-formatted text in quotes, the same as
                        ' in the INSERT.
                        tSQL = tSQL & ",CDATE = '" & Date.Today & "'"
                        tSQL = tSQL & " WHERE "
                        tSQL = tSQL & "CHKKEY = '" & SQL文字列(tCHKKEY) & "'"

                        ' The result of ExecuteSql5 is read as the number of rows updated. Zero or
                        ' less means no row has this CHKKEY yet.
                        If CInt(dbj.ExecuteSql5(tSQL)) <= 0 Then
                            ' データがなければＩｎｓｅｒｔする
                            tSQL = ""
                            ' The column list and the value list must stay in the same order as
                            ' each other and match the UPDATE. A field added to one statement
                            ' needs the same position in the others.
                            tSQL = tSQL & "Insert Into JISY08F32D" '６表 1号、2号費用額
                            tSQL = tSQL & "  ("
                            tSQL = tSQL & "NENDO"
                            tSQL = tSQL & ",TUKI"
                            tSQL = tSQL & ",TCD"
                            tSQL = tSQL & ",HCD"
                            tSQL = tSQL & ",DIV"
                            tSQL = tSQL & ",CHKKEY"
                            tSQL = tSQL & ",J0151"
                            tSQL = tSQL & ",J1501"
                            tSQL = tSQL & ",J1502"
                            tSQL = tSQL & ",J1503"
                            tSQL = tSQL & ",J1504"
                            tSQL = tSQL & ",J1505"
                            tSQL = tSQL & ",J1506"
                            tSQL = tSQL & ",J1508"
                            tSQL = tSQL & ",J1509"
                            tSQL = tSQL & ",J2501"
                            tSQL = tSQL & ",J2502"
                            tSQL = tSQL & ",J2503"
                            tSQL = tSQL & ",J2504"
                            tSQL = tSQL & ",J2505"
                            tSQL = tSQL & ",J2506"
                            tSQL = tSQL & ",J2508"
                            tSQL = tSQL & ",J2509"
                            tSQL = tSQL & ",J3501"
                            tSQL = tSQL & ",J3502"
                            tSQL = tSQL & ",J3503"
                            tSQL = tSQL & ",J3504"
                            tSQL = tSQL & ",J3505"
                            tSQL = tSQL & ",J3508"
                            tSQL = tSQL & ",J3509"
                            tSQL = tSQL & ",J4501"
                            tSQL = tSQL & ",J4502"
                            tSQL = tSQL & ",J4503"
                            tSQL = tSQL & ",J4504"
                            tSQL = tSQL & ",J4505"
                            tSQL = tSQL & ",J4508"
                            tSQL = tSQL & ",J4509"
                            tSQL = tSQL & ",SEL"
                            tSQL = tSQL & ",CDATE"
                            tSQL = tSQL & ") Values  ("
                            tSQL = tSQL & " '" & t作成年 & "'"
                            tSQL = tSQL & ", null"
                            tSQL = tSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString("00")
                            tSQL = tSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            tSQL = tSQL & "," & "00"
                            tSQL = tSQL & ",'" & SQL文字列(tCHKKEY) & "'"
                            ' Same scaling as in the UPDATE: a cell of "250000000" is stored as
                            ' 2.5.
                            tSQL = tSQL & "," & CStr(Val(JISYFDW2(78, i)) / 100000000)
                            tSQL = tSQL & "," & CStr(Val(w02(20)))
                            tSQL = tSQL & "," & CStr(Val(w02(21)))
                            tSQL = tSQL & "," & CStr(Val(w02(22)))
                            tSQL = tSQL & "," & CStr(Val(w02(23)))
                            tSQL = tSQL & "," & CStr(Val(w02(24)))
                            tSQL = tSQL & "," & CStr(Val(w02(25)))
                            tSQL = tSQL & "," & CStr(Val(w02(26)))
                            tSQL = tSQL & "," & CStr(Val(w02(27)))
                            tSQL = tSQL & "," & CStr(Val(w04(20)))
                            tSQL = tSQL & "," & CStr(Val(w04(21)))
                            tSQL = tSQL & "," & CStr(Val(w04(22)))
                            tSQL = tSQL & "," & CStr(Val(w04(23)))
                            tSQL = tSQL & "," & CStr(Val(w04(24)))
                            tSQL = tSQL & "," & CStr(Val(w04(25)))
                            tSQL = tSQL & "," & CStr(Val(w04(26)))
                            tSQL = tSQL & "," & CStr(Val(w04(27)))
                            tSQL = tSQL & "," & CStr(Val(w06(18)))
                            tSQL = tSQL & "," & CStr(Val(w06(19)))
                            tSQL = tSQL & "," & CStr(Val(w06(20)))
                            tSQL = tSQL & "," & CStr(Val(w06(21)))
                            tSQL = tSQL & "," & CStr(Val(w06(22)))
                            tSQL = tSQL & "," & CStr(Val(w06(23)))
                            tSQL = tSQL & "," & CStr(Val(w06(24)))
                            tSQL = tSQL & "," & CStr(Val(w08(18)))
                            tSQL = tSQL & "," & CStr(Val(w08(19)))
                            tSQL = tSQL & "," & CStr(Val(w08(20)))
                            tSQL = tSQL & "," & CStr(Val(w08(21)))
                            tSQL = tSQL & "," & CStr(Val(w08(22)))
                            tSQL = tSQL & "," & CStr(Val(w08(23)))
                            tSQL = tSQL & "," & CStr(Val(w08(24)))
                            tSQL = tSQL & "," & "0"
                            tSQL = tSQL & ", '" & Date.Today & "'"
                            tSQL = tSQL & ")"

                            Dim tCount As Integer = CInt(dbj.ExecuteSql5(tSQL))
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, including a bad index into a lookup array, is rethrown with the method
            ' name put before the message, and the original exception is kept as the inner
            ' exception.
            Throw New Exception("DJIY07034F13 " & ex.Message, ex)
        End Try

        ' Reached only after the scan ends without an exception, whether or not any row was
        ' written.
        DJIY07034F13 = True
    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal: "a'b" becomes
    ''' "a''b". Nothing is passed back unchanged.
    ''' </summary>
    Private Shared Function SQL文字列(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function


End Class
