' Copies yearly figures for form Y07045F from the in-memory work table JISYFDW2 into the
' JISY08F42A table. DJIY07045F13 walks the columns of JISYFDW2 and keeps REC 01 columns whose year
' falls within the given range. For each kept column it gathers the matching REC 02, 04, 06 and 08
' columns through ワーク参照1. It then runs an UPDATE keyed on a composed CHKKEY, and runs an INSERT
' when ExecuteSql5 reports no changed row. JISYFDW2 must be filled before the call, and dbj runs
' the SQL.
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' g開始年度 and g終了年度 bound the year as text; gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ becomes TCD and part of CHKKEY.
    ''' </summary>
    Public Function DJIY07045F13(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07045F13 = False

        Try
            ' With no work table there is nothing to copy. This is the only path that returns
            ' False.
            If JISYFDW2 Is Nothing Then
                DJIY07045F13 = False
                Exit Function
            End If

            Dim sql As String = ""

            ' Each index of the second dimension is one record. The first index picks a field: 0
            ' year, 1 TCD, 2 HCD, 3 REC, 7 form id and 78 an amount.
            For inx As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop ends at the first column with an empty year, so any filled columns
                ' after it are skipped.
                If JISYFDW2(0, inx) Is Nothing OrElse JISYFDW2(0, inx) = "" Then
                    Exit For
                End If
                ' The year field is an offset from 2000, so "5" gives 2005 and ans becomes
                ' "20050101".
                Dim ans As String = (Val(JISYFDW2(0, inx)) + 2000).ToString("0000") & "0101"
                ' The parsed date is assigned to a String, so dtymd holds the date's text in the
                ' current culture. The range tests on the next condition compare that text, not
                ' dates.
                Dim dtymd As String = DateTime.Parse(ans.Substring(0, 4) & "/" & ans.Substring(4, 2) & "/" & ans.Substring(6, 2))
                Dim tcd, hcd, div As String
                ' Only header rows (REC 01) of form Y07045F within the range go on to be written.
                If JISYFDW2(7, inx) = "Y07045F" And JISYFDW2(3, inx) = "01" And dtymd >= g開始年度 And dtymd <= g終了年度 Then

                    tcd = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    hcd = "00"
                    ' CHKKEY is built from the year, six zeros, the raw prefecture text, the
                    ' three-digit HCD and "00". For example, 2005, "13" and HCD "7" give
                    ' "20050000001300700".
                    div = DateTime.Parse(dtymd).ToString("yyyy") & "000000" & tcd & Val(JISYFDW2(2, inx)).ToString("000") & Integer.Parse(hcd).ToString("00")
                    ' The row is written only when ワーク有 returns True for this HCD in 保険者マスタ with
                    ' SEL=1.
                    If ワーク有(JISYFDW2(2, inx), "保険者マスタ", "HCD", "SEL=1") Then

                        ' Each lookup starts at inx + 1 and matches year, TCD and HCD. The detail
                        ' columns for a header are therefore searched after it, and the returned
                        ' arrays are read at fixed indexes below.
                        Dim 事業所情報出力() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=02 AND NENDO=" & JISYFDW2(0, inx) & " AND TCD=" & JISYFDW2(1, inx) & " AND HCD=" & JISYFDW2(2, inx), inx + 1)
                        Dim 事業所決定出力() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=04 AND NENDO=" & JISYFDW2(0, inx) & " AND TCD=" & JISYFDW2(1, inx) & " AND HCD=" & JISYFDW2(2, inx), inx + 1)
                        Dim 事業所月計表出力() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=06 AND NENDO=" & JISYFDW2(0, inx) & " AND TCD=" & JISYFDW2(1, inx) & " AND HCD=" & JISYFDW2(2, inx), inx + 1)
                        Dim 保健者集計表出力() As String = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07045F AND REC=08 AND NENDO=" & JISYFDW2(0, inx) & " AND TCD=" & JISYFDW2(1, inx) & " AND HCD=" & JISYFDW2(2, inx), inx + 1)

                        ' The SQL text is rebuilt from empty for every matched column.
                        sql = ""
                        sql &= "UPDATE JISY08F42A"
                        sql &= "   SET "
                        sql &= "NENDO = '" & dtymd & "'"
                        sql &= ",TUKI = " & "null"
                        ' TCD is stored through Val, which drops leading zeros, while CHKKEY at
                        ' the div line keeps the raw text.
                        sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        sql &= ",HCD = " & Val(JISYFDW2(2, inx)).ToString("000")
                        sql &= ",DIV = " & "00"
                        sql &= ",CHKKEY = '" & div.Replace("'", "''") & "'"
                        ' J0151 is field 78 divided by 10^8; for example, 250000000 is stored as
                        ' 2.5.
                        sql &= ",J0151 = " & Val(JISYFDW2(78, inx)) / 100000000
                        ' REC 02 and REC 04 supply indexes 20 to 27 for J?501 to J?509, with no
                        ' J?507.
                        sql &= ",J1501 = " & Val(事業所情報出力(20))
                        sql &= ",J1502 = " & Val(事業所情報出力(21))
                        sql &= ",J1503 = " & Val(事業所情報出力(22))
                        sql &= ",J1504 = " & Val(事業所情報出力(23))
                        sql &= ",J1505 = " & Val(事業所情報出力(24))
                        sql &= ",J1506 = " & Val(事業所情報出力(25))
                        sql &= ",J1508 = " & Val(事業所情報出力(26))
                        sql &= ",J1509 = " & Val(事業所情報出力(27))
                        sql &= ",J2501 = " & Val(事業所決定出力(20))
                        sql &= ",J2502 = " & Val(事業所決定出力(21))
                        sql &= ",J2503 = " & Val(事業所決定出力(22))
                        sql &= ",J2504 = " & Val(事業所決定出力(23))
                        sql &= ",J2505 = " & Val(事業所決定出力(24))
                        sql &= ",J2506 = " & Val(事業所決定出力(25))
                        sql &= ",J2508 = " & Val(事業所決定出力(26))
                        sql &= ",J2509 = " & Val(事業所決定出力(27))
                        ' REC 06 and REC 08 supply indexes 18 to 24 for seven columns, with no
                        ' J?506 or J?507.
                        sql &= ",J3501 = " & Val(事業所月計表出力(18))
                        sql &= ",J3502 = " & Val(事業所月計表出力(19))
                        sql &= ",J3503 = " & Val(事業所月計表出力(20))
                        sql &= ",J3504 = " & Val(事業所月計表出力(21))
                        sql &= ",J3505 = " & Val(事業所月計表出力(22))
                        sql &= ",J3508 = " & Val(事業所月計表出力(23))
                        sql &= ",J3509 = " & Val(事業所月計表出力(24))
                        sql &= ",J4501 = " & Val(保健者集計表出力(18))
                        sql &= ",J4502 = " & Val(保健者集計表出力(19))
                        sql &= ",J4503 = " & Val(保健者集計表出力(20))
                        sql &= ",J4504 = " & Val(保健者集計表出力(21))
                        sql &= ",J4505 = " & Val(保健者集計表出力(22))
                        sql &= ",J4508 = " & Val(保健者集計表出力(23))
                        sql &= ",J4509 = " & Val(保健者集計表出力(24))
                        sql &= ",SEL = " & "0"
                        ' CDATE is today's date as text in the current culture, so its format
                        ' follows the machine settings.
                        sql &= ",CDATE = '" & DateTime.Today & "'"
                        sql &= " WHERE "
                        sql &= "CHKKEY = '" & div.Replace("'", "''") & "'"
                        ' A result of zero or less is taken to mean no row had this CHKKEY, so the
                        ' same values are inserted instead.
                        If dbj.ExecuteSql5(sql) <= 0 Then
                            sql = ""
                            ' The column list must stay in the same order as the values from " '"
                            ' & dtymd onward. Both use the same sources as the UPDATE, so a new
                            ' column has to be added in all three places.
                            sql &= "Insert Into JISY08F42A"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0151"
                            sql &= ",J1501"
                            sql &= ",J1502"
                            sql &= ",J1503"
                            sql &= ",J1504"
                            sql &= ",J1505"
                            sql &= ",J1506"
                            sql &= ",J1508"
                            sql &= ",J1509"
                            sql &= ",J2501"
                            sql &= ",J2502"
                            sql &= ",J2503"
                            sql &= ",J2504"
                            sql &= ",J2505"
                            sql &= ",J2506"
                            sql &= ",J2508"
                            sql &= ",J2509"
                            sql &= ",J3501"
                            sql &= ",J3502"
                            sql &= ",J3503"
                            sql &= ",J3504"
                            sql &= ",J3505"
                            sql &= ",J3508"
                            sql &= ",J3509"
                            sql &= ",J4501"
                            sql &= ",J4502"
                            sql &= ",J4503"
                            sql &= ",J4504"
                            sql &= ",J4505"
                            sql &= ",J4508"
                            sql &= ",J4509"
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            sql &= ") Values  ("
                            sql &= " '" & dtymd & "'"
                            sql &= ", " & "null"
                            sql = sql & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql = sql & "," & Val(JISYFDW2(2, inx)).ToString("000")
                            sql = sql & "," & "00"
                            sql &= ",'" & div.Replace("'", "''") & "'"
                            ' This uses the same scaling by 10^8 as J0151 in the UPDATE.
                            sql = sql & "," & Val(JISYFDW2(78, inx)) / 100000000
                            sql = sql & "," & Val(事業所情報出力(20))
                            sql = sql & "," & Val(事業所情報出力(21))
                            sql = sql & "," & Val(事業所情報出力(22))
                            sql = sql & "," & Val(事業所情報出力(23))
                            sql = sql & "," & Val(事業所情報出力(24))
                            sql = sql & "," & Val(事業所情報出力(25))
                            sql = sql & "," & Val(事業所情報出力(26))
                            sql = sql & "," & Val(事業所情報出力(27))
                            sql = sql & "," & Val(事業所決定出力(20))
                            sql = sql & "," & Val(事業所決定出力(21))
                            sql = sql & "," & Val(事業所決定出力(22))
                            sql = sql & "," & Val(事業所決定出力(23))
                            sql = sql & "," & Val(事業所決定出力(24))
                            sql = sql & "," & Val(事業所決定出力(25))
                            sql = sql & "," & Val(事業所決定出力(26))
                            sql = sql & "," & Val(事業所決定出力(27))
                            sql = sql & "," & Val(事業所月計表出力(18))
                            sql = sql & "," & Val(事業所月計表出力(19))
                            sql = sql & "," & Val(事業所月計表出力(20))
                            sql = sql & "," & Val(事業所月計表出力(21))
                            sql = sql & "," & Val(事業所月計表出力(22))
                            sql = sql & "," & Val(事業所月計表出力(23))
                            sql = sql & "," & Val(事業所月計表出力(24))
                            sql = sql & "," & Val(保健者集計表出力(18))
                            sql = sql & "," & Val(保健者集計表出力(19))
                            sql = sql & "," & Val(保健者集計表出力(20))
                            sql = sql & "," & Val(保健者集計表出力(21))
                            sql = sql & "," & Val(保健者集計表出力(22))
                            sql = sql & "," & Val(保健者集計表出力(23))
                            sql = sql & "," & Val(保健者集計表出力(24))
                            sql = sql & "," & "0"
                            sql &= ", '" & DateTime.Today & "'"
                            sql &= ")"
                            Dim ret As Integer = dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next
        Catch ex As Exception
            ' Any failure is rethrown with the function name prefixed and the original exception
            ' kept as inner. A failure therefore never returns False to the caller.
            Throw New Exception("DJIY07045F13 " & ex.Message, ex)           '##0068
        End Try

        ' True is returned after the loop, even when no column matched.
        DJIY07045F13 = True

    End Function

End Class
