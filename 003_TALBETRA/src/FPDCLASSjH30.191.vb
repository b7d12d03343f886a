' Copies yearly Y07036F records from the shared two-dimensional work array JISYFDW2 into the
' JISY08F32B table. For each header record of type 01 inside the requested year range, it reads
' the matching REC 02, 04, 06 and 08 records through ワーク参照1. It then builds a CHKKEY from the
' year, prefecture and HCD, and tries an UPDATE on that key. When no row is updated, it runs an
' INSERT with the same values. JISYFDW2 must be filled and dbj ready before the call.
Imports System
Imports System.Web
Imports Microsoft.VisualBasic
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing. It returns True after the loop even if no
    ''' column matched, and any error is rethrown rather than returned as False.
    ''' </summary>
    Public Function DJIY07036F13(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07036F13 = False
        Try
            Dim wKen As Integer
            Dim S As String = ""
            'JISYFDW2にデータが無ければ終了
            If JISYFDW2 Is Nothing Then
                DJIY07036F13 = False
                Exit Function
            End If
            'JISY08F32Bデータを設定

            For wKen = 0 To JISYFDW2.GetLength(1) - 1
                ' Records lie along the second dimension. The loop stops at the first column whose
                ' year cell is Nothing or empty, so columns after a blank one are never read.
                If JISYFDW2(0, wKen) Is Nothing OrElse JISYFDW2(0, wKen) = "" Then Exit For
                '対象年度
                Dim w年度 = (Val(JISYFDW2(0, wKen)) + 2000).ToString("0000") & "0101"
                ' The year in cell 0 is offset by 2000, e.g. "18" becomes "20180101" and then the
                ' date 2018/01/01. CStr gives that date as text in the current culture, and this
                ' text is range-checked, written to NENDO and parsed again for the key.
                Dim w和暦 As String = CStr(DateTime.Parse(w年度.Substring(0, 4) & "/" & w年度.Substring(4, 2) & "/" & w年度.Substring(6, 2)))

                ' Only Y07036F records with "01" in cell 3 start an output row. Their date text
                ' must fall between the start and end parameters when compared as strings, both
                ' ends included.
                If JISYFDW2(7, wKen) = "Y07036F" And JISYFDW2(3, wKen) = "01" And w和暦 >= g開始年度 And w和暦 <= g終了年度 Then

                    Dim swCHKKEY As String
                    Dim s都道府県 As String, s保険者 As String
                    Dim JISYFDW As String(), JISYFD As String(), JISYFD1 As String(), JISYFD2 As String()

                    s都道府県 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' s保険者 is fixed at "00", so the last two digits of every key are "00".
                    s保険者 = "00"

                    ' For example, year 2018, prefecture "13" and HCD "001" give
                    ' "20180000001300100". The insurer code goes into the key as three digits, so
                    ' "5" and "005" give the same key.
                    swCHKKEY = DateTime.Parse(w和暦).ToString("yyyy") & "000000" & s都道府県 & Val(JISYFDW2(2, wKen)).ToString("000") & Integer.Parse(s保険者).ToString("00")

                    ' Nothing is written for this column unless ワーク有 returns True for its HCD
                    ' against 保険者マスタ with SEL=1.
                    If ワーク有(JISYFDW2(2, wKen), "保険者マスタ", "HCD", "SEL=1") Then

                        ' The four detail records are looked up with the same NENDO, TCD and HCD
                        ' as the header, passing wKen + 1 as the start position. Their DATA arrays
                        ' feed the J1, J2, J3 and J4 column groups in that order.
                        JISYFDW = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07036F" & " AND REC=" & "02" & " AND NENDO=" & JISYFDW2(0, wKen) & " AND TCD=" & JISYFDW2(1, wKen) & " AND HCD=" & JISYFDW2(2, wKen), wKen + 1)

                        JISYFD = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07036F" & " AND REC=" & "04" & " AND NENDO=" & JISYFDW2(0, wKen) & " AND TCD=" & JISYFDW2(1, wKen) & " AND HCD=" & JISYFDW2(2, wKen), wKen + 1)

                        JISYFD1 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07036F" & " AND REC=" & "06" & " AND NENDO=" & JISYFDW2(0, wKen) & " AND TCD=" & JISYFDW2(1, wKen) & " AND HCD=" & JISYFDW2(2, wKen), wKen + 1)

                        JISYFD2 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07036F" & " AND REC=" & "08" & " AND NENDO=" & JISYFDW2(0, wKen) & " AND TCD=" & JISYFDW2(1, wKen) & " AND HCD=" & JISYFDW2(2, wKen), wKen + 1)
                        ' The UPDATE runs first and matches on CHKKEY alone. Its SET list
                        ' therefore rewrites NENDO, TCD, HCD and DIV with the values the key was
                        ' built from, and puts SEL back to 0.
                        S = ""
                        S += "UPDATE JISY08F32B"
                        S += "   SET "
                        S += "NENDO = '" & w和暦 & "'"
                        S += ",TUKI = null"
                        ' TCD gets the numeric value of the prefecture parameter, e.g. "07"
                        ' becomes 7, while CHKKEY keeps the parameter text as passed.
                        S += ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        S += ",HCD = " & Val(JISYFDW2(2, wKen)).ToString("000")
                        S += ",DIV = 00"
                        S += ",CHKKEY = '" & swCHKKEY.Replace("'", "''") & "'"
                        ' Cell 78 of the header is divided by 100000000, e.g. 250000000 gives 2.5.
                        S += ",J0151 = " & Val(JISYFDW2(78, wKen)) / 100000000D
                        ' REC 02 and REC 04 supply DATA indices 20 to 27 in order, mapped to
                        ' suffixes 01 to 06, 08 and 09. Val turns an empty or non-numeric cell
                        ' into 0.
                        S += ",J1501 = " & Val(JISYFDW(20))
                        S += ",J1502 = " & Val(JISYFDW(21))
                        S += ",J1503 = " & Val(JISYFDW(22))
                        S += ",J1504 = " & Val(JISYFDW(23))
                        S += ",J1505 = " & Val(JISYFDW(24))
                        S += ",J1506 = " & Val(JISYFDW(25))
                        S += ",J1508 = " & Val(JISYFDW(26))
                        S += ",J1509 = " & Val(JISYFDW(27))
                        S += ",J2501 = " & Val(JISYFD(20))
                        S += ",J2502 = " & Val(JISYFD(21))
                        S += ",J2503 = " & Val(JISYFD(22))
                        S += ",J2504 = " & Val(JISYFD(23))
                        S += ",J2505 = " & Val(JISYFD(24))
                        S += ",J2506 = " & Val(JISYFD(25))
                        S += ",J2508 = " & Val(JISYFD(26))
                        S += ",J2509 = " & Val(JISYFD(27))
                        ' REC 06 and REC 08 start two places earlier. Indices 18 to 24 map to
                        ' suffixes 01 to 05, 08 and 09, and this group has no 06 column.
                        S += ",J3501 = " & Val(JISYFD1(18))
                        S += ",J3502 = " & Val(JISYFD1(19))
                        S += ",J3503 = " & Val(JISYFD1(20))
                        S += ",J3504 = " & Val(JISYFD1(21))
                        S += ",J3505 = " & Val(JISYFD1(22))
                        S += ",J3508 = " & Val(JISYFD1(23))
                        S += ",J3509 = " & Val(JISYFD1(24))
                        S += ",J4501 = " & Val(JISYFD2(18))
                        S += ",J4502 = " & Val(JISYFD2(19))
                        S += ",J4503 = " & Val(JISYFD2(20))
                        S += ",J4504 = " & Val(JISYFD2(21))
                        S += ",J4505 = " & Val(JISYFD2(22))
                        S += ",J4508 = " & Val(JISYFD2(23))
                        S += ",J4509 = " & Val(JISYFD2(24))
                        S += ",SEL = 0"
                        ' CDATE receives today's date as text in the current culture format, the
                        ' same for UPDATE and INSERT.
                        S += ",CDATE = '" & DateTime.Today & "'"
                        S += " WHERE "
                        S += "CHKKEY = '" & swCHKKEY.Replace("'", "''") & "'"
                        ' The result of ExecuteSql5 is taken as the number of rows updated. Zero
                        ' or less means no row has this CHKKEY yet, so the same values are
                        ' inserted instead.
                        If CInt(dbj.ExecuteSql5(S)) <= 0 Then
                            S = ""
                            ' The column list and the Values list below must stay in the same
                            ' order, and each column set by the UPDATE above needs an entry in
                            ' both.
                            S += "Insert Into JISY08F32B"
                            S += "  ("
                            S += "NENDO"
                            S += ",TUKI"
                            S += ",TCD"
                            S += ",HCD"
                            S += ",DIV"
                            S += ",CHKKEY"
                            S += ",J0151"
                            S += ",J1501"
                            S += ",J1502"
                            S += ",J1503"
                            S += ",J1504"
                            S += ",J1505"
                            S += ",J1506"
                            S += ",J1508"
                            S += ",J1509"
                            S += ",J2501"
                            S += ",J2502"
                            S += ",J2503"
                            S += ",J2504"
                            S += ",J2505"
                            S += ",J2506"
                            S += ",J2508"
                            S += ",J2509"
                            S += ",J3501"
                            S += ",J3502"
                            S += ",J3503"
                            S += ",J3504"
                            S += ",J3505"
                            S += ",J3508"
                            S += ",J3509"
                            S += ",J4501"
                            S += ",J4502"
                            S += ",J4503"
                            S += ",J4504"
                            S += ",J4505"
                            S += ",J4508"
                            S += ",J4509"
                            S += ",SEL"
                            S += ",CDATE"
                            S += ") Values  ("
                            S += " '" & w和暦 & "'"
                            S += ", null"
                            S += "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            S += "," & Val(JISYFDW2(2, wKen)).ToString("000")
                            S += "," & "00"
                            S += ",'" & swCHKKEY.Replace("'", "''") & "'"
                            S += "," & Val(JISYFDW2(78, wKen)) / 100000000D
                            S += "," & Val(JISYFDW(20))
                            S += "," & Val(JISYFDW(21))
                            S += "," & Val(JISYFDW(22))
                            S += "," & Val(JISYFDW(23))
                            S += "," & Val(JISYFDW(24))
                            S += "," & Val(JISYFDW(25))
                            S += "," & Val(JISYFDW(26))
                            S += "," & Val(JISYFDW(27))
                            S += "," & Val(JISYFD(20))
                            S += "," & Val(JISYFD(21))
                            S += "," & Val(JISYFD(22))
                            S += "," & Val(JISYFD(23))
                            S += "," & Val(JISYFD(24))
                            S += "," & Val(JISYFD(25))
                            S += "," & Val(JISYFD(26))
                            S += "," & Val(JISYFD(27))
                            S += "," & Val(JISYFD1(18))
                            S += "," & Val(JISYFD1(19))
                            S += "," & Val(JISYFD1(20))
                            S += "," & Val(JISYFD1(21))
                            S += "," & Val(JISYFD1(22))
                            S += "," & Val(JISYFD1(23))
                            S += "," & Val(JISYFD1(24))
                            S += "," & Val(JISYFD2(18))
                            S += "," & Val(JISYFD2(19))
                            S += "," & Val(JISYFD2(20))
                            S += "," & Val(JISYFD2(21))
                            S += "," & Val(JISYFD2(22))
                            S += "," & Val(JISYFD2(23))
                            S += "," & Val(JISYFD2(24))
                            S += "," & "0"
                            S += ", '" & DateTime.Today & "'"
                            S += ")"
                            ' The loop goes on to the next column whatever the insert returns.
                            Dim wRet As Integer = CInt(dbj.ExecuteSql5(S))
                        End If

                    End If

                End If

            Next wKen

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can see where the failure arose.
            Throw New Exception("DJIY07036F13 " & ex.Message, ex)
        End Try
        ' Reached only when the loop ends without an exception, including when no column passed
        ' the filters.
        DJIY07036F13 = True
    End Function
End Class
