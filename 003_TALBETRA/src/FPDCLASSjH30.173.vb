' Copies qualifying rows of the two-dimensional work array JISYFDW2 into table JISY08KF732 by
' first trying an UPDATE and falling back to an INSERT. A row qualifies when its form code matches
' g様式, its record code is "01" and its year lies in the requested range. It must also pass the
' ワーク有 check. For each such row, four companion records (REC 02, 04, 06 and 08) are fetched
' through ワーク参照1 and their fields become the J-columns. JISYFDW2 must be filled before the call.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise returns True after the loop, or
    ''' throws a wrapped exception if any step fails.
    ''' </summary>
    Public Function DJIY070321F13(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                  ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                                  ByVal g様式 As String, ByVal g区分 As String) As Boolean

        ' Used to prefix the message of the rethrown exception so the failing routine can be
        ' identified.
        Const ThisFunctionName As String = "DJIY070321F13"
        Dim kekka As Boolean = False

        Dim str As String
        Dim ctr As Integer
        Dim pr As String

        Try

            ' 対象データ無
            If JISYFDW2 Is Nothing Then
                ' With no work data nothing is written and the caller gets False, skipping the
                ' True assignment after the loop.
                kekka = False
                GoTo Exit1
            End If

            str = ""

            ' The array is indexed (column, row), so dimension 1 gives the row count.
            For r As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first missing or empty year cell ends the scan; any rows after it are
                ' ignored even if filled.
                If JISYFDW2(0, r) Is Nothing Then Exit For
                If JISYFDW2(0, r) = "" Then Exit For
                ' The two-digit year becomes a January 1 date string, e.g. "23" gives 23 + 2000 =
                ' 2023, so pr is "20230101".
                pr = (Val(JISYFDW2(0, r)) + 2000).ToString("0000") & "0101"
                ' Under Option Strict Off the parsed Date is converted back to text in the current
                ' culture's format. The range test below is therefore a string comparison, so
                ' g開始年度 and g終了年度 must use that same text form.
                Dim 年度 As String = Date.Parse(pr.Substring(0, 4) & "/" & pr.Substring(4, 2) & "/" & pr.Substring(6, 2))
                ' Only record code "01" drives a write; the 02/04/06/08 records are read only as
                ' companions of it.
                If JISYFDW2(7, r) = g様式 And _
                   JISYFDW2(3, r) = "01" And 年度 >= g開始年度 And 年度 <= g終了年度 Then
                    Dim bTCD As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim bHCD As String = "00"
                    Dim bKBN As String = g区分
                    ' The check key is year, six zeros, prefecture code, three-digit HCD and "00".
                    ' For year 2023, prefecture "13" and column 2 "5", it is "2023" & "000000" &
                    ' "13" & "005" & "00" = "20230000001300500".
                    Dim bCK As String = DateTime.Parse(年度).ToString("yyyy") & "000000" & _
                                    bTCD & Val(JISYFDW2(2, r)).ToString("000") & Integer.Parse(bHCD).ToString("00")

                    ' Rows whose code fails the ワーク有 lookup are skipped without writing anything.
                    If ワーク有(JISYFDW2(2, r), "保険者マスタ", "HCD", "SEL=1") Then
                        ' Each companion is looked up by form, record code, year, prefecture and
                        ' HCD taken from the current row, passing r + 1, the row after the current
                        ' one.
                        Dim 前期補助(), 後期補助(), 補助(), 補助後() As String
                        前期補助 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & _
                                          " AND REC=02 AND NENDO=" & JISYFDW2(0, r) & _
                                          " AND TCD=" & JISYFDW2(1, r) & _
                                          " AND HCD=" & JISYFDW2(2, r), r + 1)
                        後期補助 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & _
                                          " AND REC=04 AND NENDO=" & JISYFDW2(0, r) & _
                                          " AND TCD=" & JISYFDW2(1, r) & _
                                          " AND HCD=" & JISYFDW2(2, r), r + 1)
                        補助 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & _
                                          " AND REC=06 AND NENDO=" & JISYFDW2(0, r) & _
                                          " AND TCD=" & JISYFDW2(1, r) & _
                                          " AND HCD=" & JISYFDW2(2, r), r + 1)
                        補助後 = ワーク参照1("JISYFDW2", "DATA[]", "様式=" & g様式 & _
                                          " AND REC=08 AND NENDO=" & JISYFDW2(0, r) & _
                                          " AND TCD=" & JISYFDW2(1, r) & _
                                          " AND HCD=" & JISYFDW2(2, r), r + 1)

                        '*******************************************************
                        'データあればUPDATE
                        '*******************************************************
                        str = ""
                        ' Updating first lets a rerun overwrite an existing row for the same key
                        ' instead of adding a duplicate.
                        str += "UPDATE JISY08KF732"
                        str += "   SET "
                        str += "NENDO = '" & 年度 & "'"
                        str += ",TUKI = null"

                        ' Prefecture code and HCD are written unquoted, so they must be numeric
                        ' text for the SQL to be valid.
                        str += ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        str += ",HCD = " & Val(JISYFDW2(2, r)).ToString("000")
                        str += ",DIV = 00"
                        str += ",KBN = '" & g区分 & "'"
                        str += ",CHKKEY = '" & bCK & "'"

                        ' Column 78 is divided by 100000000 before storing, e.g. 250000000 becomes
                        ' 2.5. Val turns non-numeric text into 0.
                        str += ",J0151 = " & Val(JISYFDW2(78, r)) / 100000000

                        ' The REC 02 and 04 arrays supply indexes 20 to 27 for eight columns,
                        ' skipping suffix 07.
                        str += ",J1501 = " & Val(前期補助(20))
                        str += ",J1502 = " & Val(前期補助(21))
                        str += ",J1503 = " & Val(前期補助(22))
                        str += ",J1504 = " & Val(前期補助(23))
                        str += ",J1505 = " & Val(前期補助(24))
                        str += ",J1506 = " & Val(前期補助(25))
                        str += ",J1508 = " & Val(前期補助(26))
                        str += ",J1509 = " & Val(前期補助(27))
                        str += ",J2501 = " & Val(後期補助(20))
                        str += ",J2502 = " & Val(後期補助(21))
                        str += ",J2503 = " & Val(後期補助(22))
                        str += ",J2504 = " & Val(後期補助(23))
                        str += ",J2505 = " & Val(後期補助(24))
                        str += ",J2506 = " & Val(後期補助(25))
                        str += ",J2508 = " & Val(後期補助(26))
                        str += ",J2509 = " & Val(後期補助(27))
                        ' The REC 06 and 08 arrays use indexes 18 to 24 for seven columns, with no
                        ' 06 or 07 suffix.
                        str += ",J3501 = " & Val(補助(18))
                        str += ",J3502 = " & Val(補助(19))
                        str += ",J3503 = " & Val(補助(20))
                        str += ",J3504 = " & Val(補助(21))
                        str += ",J3505 = " & Val(補助(22))
                        str += ",J3508 = " & Val(補助(23))
                        str += ",J3509 = " & Val(補助(24))
                        str += ",J4501 = " & Val(補助後(18))
                        str += ",J4502 = " & Val(補助後(19))
                        str += ",J4503 = " & Val(補助後(20))
                        str += ",J4504 = " & Val(補助後(21))
                        str += ",J4505 = " & Val(補助後(22))
                        str += ",J4508 = " & Val(補助後(23))
                        str += ",J4509 = " & Val(補助後(24))

                        ' Every written row is stored with SEL reset to 0.
                        str += ",SEL = " & 0
                        ' The date is embedded as culture-formatted text, so the database must
                        ' accept that format.
                        str += ",CDATE = '" & Date.Today & "'"
                        str += " WHERE "
                        ' The match uses only KBN and CHKKEY. Year, prefecture and HCD are all
                        ' inside CHKKEY, so they identify the row through it.
                        str += "KBN = '" & bKBN & "'"
                        str += " AND CHKKEY = '" & bCK & "'"

                        ' A result of zero or less is treated as "no row matched".
                        ctr = dbj.ExecuteSql5(str)

                        ' データ無いときは 新規
                        If ctr <= 0 Then

                            ' The INSERT repeats the UPDATE's values in the same order. The column
                            ' list and the value list must be edited together or the values shift
                            ' into the wrong columns.
                            str = ""
                            str += "Insert Into JISY08KF732"
                            str += "  ("
                            str += "NENDO"
                            str += ",TUKI"
                            str += ",TCD"
                            str += ",HCD"
                            str += ",DIV"
                            str += ",KBN"
                            str += ",CHKKEY"
                            str += ",J0151"
                            str += ",J1501"
                            str += ",J1502"
                            str += ",J1503"
                            str += ",J1504"
                            str += ",J1505"
                            str += ",J1506"
                            str += ",J1508"
                            str += ",J1509"
                            str += ",J2501"
                            str += ",J2502"
                            str += ",J2503"
                            str += ",J2504"
                            str += ",J2505"
                            str += ",J2506"
                            str += ",J2508"
                            str += ",J2509"
                            str += ",J3501"
                            str += ",J3502"
                            str += ",J3503"
                            str += ",J3504"
                            str += ",J3505"
                            str += ",J3508"
                            str += ",J3509"
                            str += ",J4501"
                            str += ",J4502"
                            str += ",J4503"
                            str += ",J4504"
                            str += ",J4505"
                            str += ",J4508"
                            str += ",J4509"

                            str += ",SEL"
                            str += ",CDATE"
                            str += ") Values  ("
                            str += " '" & 年度 & "'"
                            str += ", null"
                            str += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            str += "," & Val(JISYFDW2(2, r)).ToString("000")
                            str += "," & "00"
                            str += ", '" & g区分 & "'"
                            str += ",'" & bCK & "'"

                            ' Same scaling as the UPDATE so inserted and updated rows match.
                            str += "," & Val(JISYFDW2(78, r)) / 100000000

                            str += "," & Val(前期補助(20))
                            str += "," & Val(前期補助(21))
                            str += "," & Val(前期補助(22))
                            str += "," & Val(前期補助(23))
                            str += "," & Val(前期補助(24))
                            str += "," & Val(前期補助(25))
                            str += "," & Val(前期補助(26))
                            str += "," & Val(前期補助(27))
                            str += "," & Val(後期補助(20))
                            str += "," & Val(後期補助(21))
                            str += "," & Val(後期補助(22))
                            str += "," & Val(後期補助(23))
                            str += "," & Val(後期補助(24))
                            str += "," & Val(後期補助(25))
                            str += "," & Val(後期補助(26))
                            str += "," & Val(後期補助(27))
                            str += "," & Val(補助(18))
                            str += "," & Val(補助(19))
                            str += "," & Val(補助(20))
                            str += "," & Val(補助(21))
                            str += "," & Val(補助(22))
                            str += "," & Val(補助(23))
                            str += "," & Val(補助(24))
                            str += "," & Val(補助後(18))
                            str += "," & Val(補助後(19))
                            str += "," & Val(補助後(20))
                            str += "," & Val(補助後(21))
                            str += "," & Val(補助後(22))
                            str += "," & Val(補助後(23))
                            str += "," & Val(補助後(24))
                            str += "," & 0
                            str += ", '" & Date.Today & "'"
                            str += ")"

                            ' The INSERT's result is not checked; a failure surfaces only as an
                            ' exception.
                            ctr = dbj.ExecuteSql5(str)

                        End If
                    End If
                End If
            Next r
        Catch ex As System.Exception
            ' Wraps any error with the routine name and g区分, keeping the original as the inner
            ' exception.
            Throw New System.Exception(ThisFunctionName & "(" & g区分 & ") " & ex.Message, ex)
        End Try

        ' Reached only when the loop completes without an exception, even if no row qualified.
        kekka = True
' Jump target for the empty-data case, which keeps kekka False.
Exit1:
        Return kekka
    End Function
End Class
