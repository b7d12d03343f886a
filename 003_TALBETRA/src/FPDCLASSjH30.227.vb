' Copies one report's records from the shared two-dimensional work array JISYFDW2 into table
' JISY09F22B, writing one row per year, prefecture and insurer within a range of years. The single
' function walks the array's second dimension and keeps rows of form Y08021FZ with record type
' "01" whose year lies between the bounds. For each kept row it fetches four companion record
' groups through ワーク参照1. It then writes an update-then-insert keyed on a composite check key.
' JISYFDW2 must be filled before the call, and dbj runs the SQL.
Imports System.Data.SqlClient
Partial Public Class FPDCLASSjH30

#Region "23:給付附加金　支給一覧表"
    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and True once the loop finishes; any failure is
    ''' rethrown instead. The prefecture code goes into the key exactly as given and into TCD as its
    ''' numeric value.
    ''' </summary>
    Public Function DJIY08021FZ15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY08021FZ15 = False
        Try

            Dim rtn = 0
            Dim SQL As String = ""

            ' Leaving here keeps the result False, so the caller can tell that nothing was
            ' processed.
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            ' The first index selects a field and the second selects a row; the loop stops at the
            ' first row whose column 0 is Nothing or empty, so rows after a blank one are never
            ' visited.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If
                ' Column 0 holds a year offset from 2000, so "23" gives 2023 and then "20230101";
                ' a non-numeric value goes through Val as 0 and gives year 2000.
                Dim T As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is assigned to a String, so work_nen holds the date's text in
                ' the current culture's format; that text feeds the range test, the NENDO column
                ' and the key's year.
                Dim work_nen As String = DateTime.Parse(T.Substring(0, 4) & "/" & T.Substring(4, 2) & "/" & T.Substring(6, 2))

                ' The range test is a text comparison against the bounds, so the bounds must be
                ' written in the same date text format as work_nen.
                If JISYFDW2(7, i) = "Y08021FZ" And JISYFDW2(3, i) = "01" And work_nen >= g開始年度 And work_nen <= g終了年度 Then
                    Dim xTcd As String
                    Dim xHcd As String
                    Dim xChk As String
                    xTcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The division part is fixed at "00", so the key always ends in "00", matching
                    ' the DIV value written below.
                    xHcd = "00"
                    ' For example, 2023, "13" and "123" give "20230000001312300". The TCD column
                    ' stores the code's numeric value instead, so leading zeros affect only the key.
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    xChk = DateTime.Parse(work_nen).ToString("yyyy") & "000000" & xTcd & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(xHcd).ToString("00")
                    ' Single quotes are doubled so that the key can sit inside the SQL string
                    ' literals below.
                    Dim xChkLit As String = xChk.Replace("'", "''")
                    ' Leading zeros are dropped here, so "07" becomes "7" for the numeric TCD
                    ' column.
                    Dim xTcdNum As String = Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString()

                    ' Companion records are read and written only when ワーク有 returns True for this
                    ' row's insurer code, with 保険者マスタ, HCD and SEL=1 as arguments.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' All four lookups use this row's year, prefecture and insurer values with
                        ' REC 02, 04, 06 and 08, and each starts at i + 1.
                        Dim dt02 = ワーク参照1("JISYFDW2", "DATA[]", _
                         "様式=Y08021FZ AND REC=02 AND NENDO=" & JISYFDW2(0, i) _
                        & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim dt04 = ワーク参照1("JISYFDW2", "DATA[]", _
                            "様式=Y08021FZ AND REC=04 AND NENDO=" & JISYFDW2(0, i) _
                        & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim dt06 = ワーク参照1("JISYFDW2", "DATA[]", _
                            "様式=Y08021FZ AND REC=06 AND NENDO=" & JISYFDW2(0, i) _
                        & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        Dim dt08 = ワーク参照1("JISYFDW2", "DATA[]", _
                            "様式=Y08021FZ AND REC=08 AND NENDO=" & JISYFDW2(0, i) _
                        & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        ' Both variables are reset on each kept row, so values from the previous
                        ' row cannot leak into this statement.
                        rtn = 0
                        SQL = ""
                        ' The update runs first and matches on CHKKEY alone, so rerunning the same
                        ' year, prefecture and insurer overwrites that row instead of adding a
                        ' second one.
                        SQL += "UPDATE JISY09F22B"
                        SQL += "   SET "
                        SQL += "NENDO = '" & work_nen & "'"
                        SQL += ",TUKI = null"
                        SQL += ",TCD = " & xTcdNum
                        SQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQL += ",DIV = 00"
                        SQL += ",CHKKEY = '" & xChkLit & "'"

                        ' Column 78 is divided by 100000000, so 250000000 is written as 2.5.
                        SQL += ",J0151 = " & (Val(JISYFDW2(78, i)) / 100000000)

                        ' Records 02 and 04 supply eight values each, from positions 20 through
                        ' 27, for suffixes 01 to 06, 08 and 09. Val turns a blank or non-numeric
                        ' field into 0.
                        SQL += ",J1501 = " & Val(dt02(20))
                        SQL += ",J1502 = " & Val(dt02(21))
                        SQL += ",J1503 = " & Val(dt02(22))
                        SQL += ",J1504 = " & Val(dt02(23))
                        SQL += ",J1505 = " & Val(dt02(24))
                        SQL += ",J1506 = " & Val(dt02(25))
                        SQL += ",J1508 = " & Val(dt02(26))
                        SQL += ",J1509 = " & Val(dt02(27))

                        SQL += ",J2501 = " & Val(dt04(20))
                        SQL += ",J2502 = " & Val(dt04(21))
                        SQL += ",J2503 = " & Val(dt04(22))
                        SQL += ",J2504 = " & Val(dt04(23))
                        SQL += ",J2505 = " & Val(dt04(24))
                        SQL += ",J2506 = " & Val(dt04(25))
                        SQL += ",J2508 = " & Val(dt04(26))
                        SQL += ",J2509 = " & Val(dt04(27))

                        ' Records 06 and 08 supply seven values each, from positions 18 through
                        ' 24, with no suffix 06.
                        SQL += ",J3501 = " & Val(dt06(18))
                        SQL += ",J3502 = " & Val(dt06(19))
                        SQL += ",J3503 = " & Val(dt06(20))
                        SQL += ",J3504 = " & Val(dt06(21))
                        SQL += ",J3505 = " & Val(dt06(22))
                        SQL += ",J3508 = " & Val(dt06(23))
                        SQL += ",J3509 = " & Val(dt06(24))

                        SQL += ",J4501 = " & Val(dt08(18))
                        SQL += ",J4502 = " & Val(dt08(19))
                        SQL += ",J4503 = " & Val(dt08(20))
                        SQL += ",J4504 = " & Val(dt08(21))
                        SQL += ",J4505 = " & Val(dt08(22))
                        SQL += ",J4508 = " & Val(dt08(23))
                        SQL += ",J4509 = " & Val(dt08(24))

                        ' Every write clears SEL to 0 and stamps CDATE with today's date text.
                        SQL += ",SEL = 0"
                        SQL += ",CDATE = '" & DateTime.Today & "'"
                        SQL += " WHERE "
                        SQL += "CHKKEY = '" & xChkLit & "'"
                        rtn = dbj.ExecuteSql5(SQL)

                        ' A result of zero or less from the update leads to an insert of the same
                        ' values. Its column list must stay in step with the UPDATE assignments
                        ' above, and the result of the insert is not checked.
                        If rtn <= 0 Then
                            SQL = ""
                            SQL += "Insert Into JISY09F22B"
                            SQL += "  ("
                            SQL += "NENDO"
                            SQL += ",TUKI"
                            SQL += ",TCD"
                            SQL += ",HCD"
                            SQL += ",DIV"
                            SQL += ",CHKKEY"
                            SQL += ",J0151"
                            SQL += ",J1501"
                            SQL += ",J1502"
                            SQL += ",J1503"
                            SQL += ",J1504"
                            SQL += ",J1505"
                            SQL += ",J1506"
                            SQL += ",J1508"
                            SQL += ",J1509"

                            SQL += ",J2501"
                            SQL += ",J2502"
                            SQL += ",J2503"
                            SQL += ",J2504"
                            SQL += ",J2505"
                            SQL += ",J2506"
                            SQL += ",J2508"
                            SQL += ",J2509"

                            SQL += ",J3501"
                            SQL += ",J3502"
                            SQL += ",J3503"
                            SQL += ",J3504"
                            SQL += ",J3505"
                            SQL += ",J3508"
                            SQL += ",J3509"

                            SQL += ",J4501"
                            SQL += ",J4502"
                            SQL += ",J4503"
                            SQL += ",J4504"
                            SQL += ",J4505"
                            SQL += ",J4508"
                            SQL += ",J4509"

                            SQL += ",SEL"
                            SQL += ",CDATE"
                            SQL += ") Values  ("
                            ' The values follow the column list one for one: year text, null
                            ' month, numeric prefecture, three-digit insurer, division 0, then the
                            ' key.
                            SQL += " '" & work_nen & "'"
                            SQL += ", " & "null"
                            SQL += "," & xTcdNum
                            SQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQL += "," & "00"
                            SQL += ",'" & xChkLit & "'"
                            SQL += "," & (Val(JISYFDW2(78, i)) / 100000000)

                            SQL += "," & Val(dt02(20))
                            SQL += "," & Val(dt02(21))
                            SQL += "," & Val(dt02(22))
                            SQL += "," & Val(dt02(23))
                            SQL += "," & Val(dt02(24))
                            SQL += "," & Val(dt02(25))
                            SQL += "," & Val(dt02(26))
                            SQL += "," & Val(dt02(27))

                            SQL += "," & Val(dt04(20))
                            SQL += "," & Val(dt04(21))
                            SQL += "," & Val(dt04(22))
                            SQL += "," & Val(dt04(23))
                            SQL += "," & Val(dt04(24))
                            SQL += "," & Val(dt04(25))
                            SQL += "," & Val(dt04(26))
                            SQL += "," & Val(dt04(27))

                            SQL += "," & Val(dt06(18))
                            SQL += "," & Val(dt06(19))
                            SQL += "," & Val(dt06(20))
                            SQL += "," & Val(dt06(21))
                            SQL += "," & Val(dt06(22))
                            SQL += "," & Val(dt06(23))
                            SQL += "," & Val(dt06(24))

                            SQL += "," & Val(dt08(18))
                            SQL += "," & Val(dt08(19))
                            SQL += "," & Val(dt08(20))
                            SQL += "," & Val(dt08(21))
                            SQL += "," & Val(dt08(22))
                            SQL += "," & Val(dt08(23))
                            SQL += "," & Val(dt08(24))

                            SQL += "," & "0"
                            SQL += ", '" & DateTime.Today & "'"

                            SQL += ")"
                            rtn = dbj.ExecuteSql5(SQL)

                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner one, so a failure surfaces as an exception rather than a False result.
            Throw (New Exception("DJIY08021FZ15 " & ex.Message, ex))
        End Try

        ' True is reached after the loop however many rows were written, including none.
        DJIY08021FZ15 = True

    End Function
#End Region

End Class
