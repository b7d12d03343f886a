' Copies Y07013F report data from the two-dimensional work array JISYFDW2 into table JISY08F12C,
' one row per year, prefecture and insurer key. The function walks the columns of JISYFDW2 until
' the first blank year and keeps columns whose form is Y07013F, whose record type is 01 and whose
' year lies in the given range. For each such column whose insurer code ワーク有 accepts, it reads
' four companion records (types 03, 06, 09 and 12) through ワーク参照1. It then updates the table row
' with the matching CHKKEY through dbj.ExecuteSql5, or inserts one when the update reports no
' rows. JISYFDW2 and dbj must be set up before the call.
Option Strict Off

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The start and end bounds are compared as text against the date string built below, so they
    ''' must be in that same text form. The prefecture number goes into CHKKEY as given and into TCD
    ''' as a number. Returns True once every column has been processed, and False when there is no
    ''' work array.
    ''' </summary>
    Function DJIY07013F15(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY07013F15 = False

        Try

            ' With no work array there is nothing to copy, so the function returns False without
            ' touching the database.
            If JISYFDW2 Is Nothing Then
                DJIY07013F15 = False
                Exit Function
            End If

            Dim sSQL As String
            Dim WK_NENDO As String
            Dim sDT As String
            Dim gﾄﾄﾞｳﾌｹﾝ As String
            Dim gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
            Dim gCHKKEY As String
            Dim sCHKKEY As String
            Dim WK_MEMBER02() As String
            Dim WK_MEMBER05() As String
            Dim WK_MEMBER08() As String
            Dim WK_MEMBER11() As String

            sSQL = ""
            ' Each column of JISYFDW2 is one record, and each row index is one field, for example
            ' 0 year, 2 insurer code, 3 record type, 7 form id and 78 an amount.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1

                ' The first column with a blank year ends the scan, so any columns after it are
                ' never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                '年度ブレイク
                WK_NENDO = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The two-digit year becomes a date string, for example "15" gives 2015, then
                ' "20150101", then the culture-formatted text of 1 January 2015.
                sDT = CStr(DateTime.Parse(WK_NENDO.Substring(0, 4) & "/" & WK_NENDO.Substring(4, 2) & "/" & WK_NENDO.Substring(6, 2)))
                ' The range test is a string comparison. Columns of other forms or record types
                ' are skipped here and read only as companions through ワーク参照1.
                If JISYFDW2(7, i) = "Y07013F" And JISYFDW2(3, i) = "01" And sDT >= g開始年度 And sDT <= g終了年度 Then
                    gﾄﾄﾞｳﾌｹﾝ = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The insurer part is always "00", so every key built here ends in "00".
                    gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "00"
                    ' For example, 2015, "13" and "001" give "20150000001300100". The insurer code
                    ' goes into the key as three digits, so "5" and "005" give the same key.
                    gCHKKEY = DateTime.Parse(sDT).ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝ & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString("00")
                    ' Doubling single quotes keeps the key a valid SQL string literal, because it
                    ' is concatenated into both statements.
                    sCHKKEY = gCHKKEY.Replace("'", "''")

                    ' Rows are written only for insurer codes that ワーク有 accepts under the SEL=1
                    ' condition. All others are skipped silently.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "SEL=1") = True Then
                        ' The four lookups share one filter and differ only in REC. Their results
                        ' are read by fixed position below, so records 03 and 06 must reach index
                        ' 17 and records 09 and 12 index 15. A shorter array raises an error that
                        ' the Catch rewraps.
                        WK_MEMBER02 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=03 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        WK_MEMBER05 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=06 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        WK_MEMBER08 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=09 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)
                        WK_MEMBER11 = ワーク参照1("JISYFDW2", "DATA[]", "様式=Y07013F AND REC=12 AND NENDO=" & JISYFDW2(0, i) & " AND TCD=" & JISYFDW2(1, i) & " AND HCD=" & JISYFDW2(2, i), i + 1)

                        '事業状況報告（全体版）データへの出力（３１局集約なので導入団体）
                        sSQL = ""
                        ' The statement tries an UPDATE first, so running the function again for
                        ' the same year range overwrites earlier rows instead of duplicating them.
                        sSQL = sSQL & "UPDATE JISY08F12C"
                        sSQL = sSQL & "   SET "
                        sSQL = sSQL & "NENDO = '" & sDT & "'"
                        sSQL = sSQL & ",TUKI = null"
                        ' Val turns the prefecture text into a number, for example "13" gives 13,
                        ' while CHKKEY keeps the text exactly as passed.
                        sSQL = sSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' The insurer code is written unquoted as three digits, for example "5"
                        ' gives 005, so the database reads it as a number.
                        sSQL = sSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sSQL = sSQL & ",DIV = 00"
                        sSQL = sSQL & ",CHKKEY = '" & sCHKKEY & "'"
                        ' The amount in field 78 is divided by 100,000,000, for example 250000000
                        ' is stored as 2.5.
                        sSQL = sSQL & ",J0151 = " & Val(JISYFDW2(78, i)) / 100000000
                        sSQL = sSQL & ",J1501 = " & Val(WK_MEMBER02(10))
                        sSQL = sSQL & ",J1502 = " & Val(WK_MEMBER02(11))
                        sSQL = sSQL & ",J1503 = " & Val(WK_MEMBER02(12))
                        sSQL = sSQL & ",J1504 = " & Val(WK_MEMBER02(13))
                        sSQL = sSQL & ",J1505 = " & Val(WK_MEMBER02(14))
                        sSQL = sSQL & ",J1506 = " & Val(WK_MEMBER02(15))
                        sSQL = sSQL & ",J1508 = " & Val(WK_MEMBER02(16))
                        sSQL = sSQL & ",J1509 = " & Val(WK_MEMBER02(17))
                        sSQL = sSQL & ",J2501 = " & Val(WK_MEMBER05(10))
                        sSQL = sSQL & ",J2502 = " & Val(WK_MEMBER05(11))
                        sSQL = sSQL & ",J2503 = " & Val(WK_MEMBER05(12))
                        sSQL = sSQL & ",J2504 = " & Val(WK_MEMBER05(13))
                        sSQL = sSQL & ",J2505 = " & Val(WK_MEMBER05(14))
                        sSQL = sSQL & ",J2506 = " & Val(WK_MEMBER05(15))
                        sSQL = sSQL & ",J2508 = " & Val(WK_MEMBER05(16))
                        sSQL = sSQL & ",J2509 = " & Val(WK_MEMBER05(17))
                        ' Records 09 and 12 start one field earlier, at index 9, and supply seven
                        ' values with no 06 column, where records 03 and 06 supply eight.
                        sSQL = sSQL & ",J3501 = " & Val(WK_MEMBER08(9))
                        sSQL = sSQL & ",J3502 = " & Val(WK_MEMBER08(10))
                        sSQL = sSQL & ",J3503 = " & Val(WK_MEMBER08(11))
                        sSQL = sSQL & ",J3504 = " & Val(WK_MEMBER08(12))
                        sSQL = sSQL & ",J3505 = " & Val(WK_MEMBER08(13))
                        sSQL = sSQL & ",J3508 = " & Val(WK_MEMBER08(14))
                        sSQL = sSQL & ",J3509 = " & Val(WK_MEMBER08(15))
                        sSQL = sSQL & ",J4501 = " & Val(WK_MEMBER11(9))
                        sSQL = sSQL & ",J4502 = " & Val(WK_MEMBER11(10))
                        sSQL = sSQL & ",J4503 = " & Val(WK_MEMBER11(11))
                        sSQL = sSQL & ",J4504 = " & Val(WK_MEMBER11(12))
                        sSQL = sSQL & ",J4505 = " & Val(WK_MEMBER11(13))
                        sSQL = sSQL & ",J4508 = " & Val(WK_MEMBER11(14))
                        sSQL = sSQL & ",J4509 = " & Val(WK_MEMBER11(15))
                        sSQL = sSQL & ",SEL = 0"
                        ' CDATE is the current date in its culture-formatted text form, so every
                        ' row written in one run gets the same date.
                        sSQL = sSQL & ",CDATE = '" & CStr(DateTime.Today) & "'"
                        sSQL = sSQL & " WHERE "
                        sSQL = sSQL & "CHKKEY = '" & sCHKKEY & "'"
                        ' A result of zero or less is taken to mean that no row has this key yet,
                        ' so the same values are inserted instead.
                        If dbj.ExecuteSql5(sSQL) <= 0 Then
                            sSQL = ""
                            sSQL = sSQL & "Insert Into JISY08F12C"
                            sSQL = sSQL & "  ("
                            sSQL = sSQL & "NENDO"
                            sSQL = sSQL & ",TUKI"
                            sSQL = sSQL & ",TCD"
                            sSQL = sSQL & ",HCD"
                            sSQL = sSQL & ",DIV"
                            sSQL = sSQL & ",CHKKEY"
                            sSQL = sSQL & ",J0151"
                            sSQL = sSQL & ",J1501"
                            sSQL = sSQL & ",J1502"
                            sSQL = sSQL & ",J1503"
                            sSQL = sSQL & ",J1504"
                            sSQL = sSQL & ",J1505"
                            sSQL = sSQL & ",J1506"
                            sSQL = sSQL & ",J1508"
                            sSQL = sSQL & ",J1509"
                            sSQL = sSQL & ",J2501"
                            sSQL = sSQL & ",J2502"
                            sSQL = sSQL & ",J2503"
                            sSQL = sSQL & ",J2504"
                            sSQL = sSQL & ",J2505"
                            sSQL = sSQL & ",J2506"
                            sSQL = sSQL & ",J2508"
                            sSQL = sSQL & ",J2509"
                            sSQL = sSQL & ",J3501"
                            sSQL = sSQL & ",J3502"
                            sSQL = sSQL & ",J3503"
                            sSQL = sSQL & ",J3504"
                            sSQL = sSQL & ",J3505"
                            sSQL = sSQL & ",J3508"
                            sSQL = sSQL & ",J3509"
                            sSQL = sSQL & ",J4501"
                            sSQL = sSQL & ",J4502"
                            sSQL = sSQL & ",J4503"
                            sSQL = sSQL & ",J4504"
                            sSQL = sSQL & ",J4505"
                            sSQL = sSQL & ",J4508"
                            sSQL = sSQL & ",J4509"
                            sSQL = sSQL & ",SEL"
                            sSQL = sSQL & ",CDATE"
                            sSQL = sSQL & ") Values  ("
                            ' Values must stay in the same order as the column list above. Adding
                            ' a field means editing this list, the column list and the UPDATE
                            ' together.
                            sSQL = sSQL & " '" & sDT & "'"
                            sSQL = sSQL & ", null"
                            sSQL = sSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sSQL = sSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            sSQL = sSQL & "," & "00"
                            sSQL = sSQL & ",'" & sCHKKEY & "'"
                            sSQL = sSQL & "," & Val(JISYFDW2(78, i)) / 100000000
                            sSQL = sSQL & "," & Val(WK_MEMBER02(10))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(11))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(12))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(13))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(14))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(15))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(16))
                            sSQL = sSQL & "," & Val(WK_MEMBER02(17))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(10))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(11))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(12))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(13))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(14))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(15))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(16))
                            sSQL = sSQL & "," & Val(WK_MEMBER05(17))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(9))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(10))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(11))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(12))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(13))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(14))
                            sSQL = sSQL & "," & Val(WK_MEMBER08(15))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(9))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(10))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(11))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(12))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(13))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(14))
                            sSQL = sSQL & "," & Val(WK_MEMBER11(15))
                            sSQL = sSQL & "," & "0"
                            sSQL = sSQL & ", '" & CStr(DateTime.Today) & "'"
                            sSQL = sSQL & ")"
                            ' The INSERT result is not checked, so a failed insert shows up only
                            ' if ExecuteSql5 throws.
                            dbj.ExecuteSql5(sSQL)
                        End If
                    End If
                End If

            Next i
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception, so callers see where it failed.
            Throw New Exception("DJIY07013F15 " & ex.Message, ex)
        End Try

        ' This line is reached only after the loop ends with no exception.
        DJIY07013F15 = True

    End Function

End Class
