' Copies the columns of the work array JISYFDW2 whose code is Y09006 and whose year falls in the
' given range into table JISY10B, one row per year, prefecture and insurer. For each such column
' it builds a check key and tries an UPDATE on that key. When the UPDATE reports no affected rows,
' it inserts the same values instead. A column is written only when ワーク有 accepts its insurer for
' the given prefecture. The array must be filled before the call; any failure is rethrown with the
' function name in front.
Option Explicit On
Option Strict Off

Imports System
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' JISY10B 広域保険者拡張
    ''' </summary>
    Public Function DJIY09006(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        DJIY09006 = False
        Try
            ' Without the array nothing can be written, so False is returned and the table is left
            ' unchanged.
            If JISYFDW2 Is Nothing Then
                DJIY09006 = False
                Exit Function
            End If

            Dim sql As String = ""
            'FDW２　→　JISY10B作成
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' The loop stops at the first column whose row 0 is Nothing or empty, so columns
                ' after a blank one are never read.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' Row 0 holds the year as an offset from 2000, so "24" becomes "20240101", January
                ' 1 of that year; Val gives 0 for non-numeric text, which yields 2000.
                Dim s年度 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is stored back into a String under Option Strict Off, so its
                ' text follows the current culture's date format. The next line compares these
                ' strings with g開始年度 and g終了年度 as text, so the bounds must use the same format.
                Dim g年度 As String = DateTime.Parse(s年度.Substring(0, 4) & "/" & s年度.Substring(4, 2) & "/" & s年度.Substring(6, 2))
                ' Row 7 selects the record type. Only Y09006 columns inside the inclusive range
                ' are written; other columns are skipped without ending the loop.
                If JISYFDW2(7, i) = "Y09006" And g年度 >= g開始年度 And g年度 <= g終了年度 Then
                    Dim 都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at "00" and forms the last two digits of the key. For year 24,
                    ' prefecture 13 and insurer 5, the key is 20240000001300500.
                    Dim DIV As String = "00"

                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim k As String = (DateTime.Parse(g年度)).ToString("yyyy") & "000000" & 都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(DIV).ToString("00")
                    ' The column is written only when ワーク有 returns True for its insurer code,
                    ' looked up in 保険者マスタ by HCD with TCD equal to the prefecture and SEL=1.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") Then
                        '-- 更新 --
                        sql = ""
                        ' The UPDATE is tried first, so a rerun over the same years overwrites the
                        ' row with the same CHKKEY instead of adding another one.
                        sql &= "UPDATE JISY10B"
                        sql &= "   SET "
                        sql &= "NENDO = '" & g年度 & "'"
                        sql &= ",TUKI = null"
                        sql &= ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sql &= ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        sql &= ",DIV = 00"
                        sql &= ",CHKKEY = '" & k & "'"
                        ' Rows 8 to 32 feed J0111 to J0533 in order, five rows for each group J01
                        ' to J05. This UPDATE and the INSERT below must keep the same
                        ' row-to-column mapping.
                        sql &= ",J0111 = " & Val(JISYFDW2(8, i))
                        sql &= ",J0121 = " & Val(JISYFDW2(9, i))
                        sql &= ",J0131 = " & Val(JISYFDW2(10, i))
                        ' The fourth value of each group is divided by 100000000, so 250000000 in
                        ' the array is stored as 2.5; the INSERT applies the same scaling.
                        sql &= ",J0132 = " & Val(JISYFDW2(11, i)) / 100000000
                        sql &= ",J0133 = " & Val(JISYFDW2(12, i))
                        sql &= ",J0211 = " & Val(JISYFDW2(13, i))
                        sql &= ",J0221 = " & Val(JISYFDW2(14, i))
                        sql &= ",J0231 = " & Val(JISYFDW2(15, i))
                        sql &= ",J0232 = " & Val(JISYFDW2(16, i)) / 100000000
                        sql &= ",J0233 = " & Val(JISYFDW2(17, i))
                        sql &= ",J0311 = " & Val(JISYFDW2(18, i))
                        sql &= ",J0321 = " & Val(JISYFDW2(19, i))
                        sql &= ",J0331 = " & Val(JISYFDW2(20, i))
                        sql &= ",J0332 = " & Val(JISYFDW2(21, i)) / 100000000
                        sql &= ",J0333 = " & Val(JISYFDW2(22, i))
                        sql &= ",J0411 = " & Val(JISYFDW2(23, i))
                        sql &= ",J0421 = " & Val(JISYFDW2(24, i))
                        sql &= ",J0431 = " & Val(JISYFDW2(25, i))
                        sql &= ",J0432 = " & Val(JISYFDW2(26, i)) / 100000000
                        sql &= ",J0433 = " & Val(JISYFDW2(27, i))
                        sql &= ",J0511 = " & Val(JISYFDW2(28, i))
                        sql &= ",J0521 = " & Val(JISYFDW2(29, i))
                        sql &= ",J0531 = " & Val(JISYFDW2(30, i))
                        sql &= ",J0532 = " & Val(JISYFDW2(31, i)) / 100000000
                        sql &= ",J0533 = " & Val(JISYFDW2(32, i))
                        ' SEL is written as 0 on both the UPDATE and INSERT paths. CDATE gets
                        ' today's date as text in the current culture.
                        sql &= ",SEL = 0"
                        sql &= ",CDATE = '" & DateTime.Today & "'"
                        sql &= " WHERE "
                        sql &= "CHKKEY = '" & k & "'"
                        ' A count of zero or less means no row had this key, so the same values
                        ' are inserted with that key.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            sql = ""
                            sql &= "Insert Into JISY10B"
                            sql &= "  ("
                            sql += "NENDO"              '年度
                            sql += ",TUKI"              '月
                            sql += ",TCD"               '都道府県番号
                            sql += ",HCD"               '保険者番号
                            sql += ",DIV"               '区分
                            sql += ",CHKKEY"            'キー
                            sql += ",J0111"
                            sql += ",J0121"
                            sql += ",J0131"
                            sql += ",J0132"
                            sql += ",J0133"
                            sql += ",J0211"
                            sql += ",J0221"
                            sql += ",J0231"
                            sql += ",J0232"
                            sql += ",J0233"
                            sql += ",J0311"
                            sql += ",J0321"
                            sql += ",J0331"
                            sql += ",J0332"
                            sql += ",J0333"
                            sql += ",J0411"
                            sql += ",J0421"
                            sql += ",J0431"
                            sql += ",J0432"
                            sql += ",J0433"
                            sql += ",J0511"
                            sql += ",J0521"
                            sql += ",J0531"
                            sql += ",J0532"
                            sql += ",J0533"
                            sql += ",SEL"               '調整区分
                            sql += ",CDATE"             '作成日
                            sql += ") Values  ("
                            ' The VALUES list must follow the column list above position for
                            ' position, with the year as quoted text and TUKI as null.
                            sql += " '" & g年度 & "'"
                            sql += ", null"
                            sql += "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            sql += "," & Val(JISYFDW2(2, i)).ToString("000")
                            sql += "," & "00"
                            sql += ",'" & k & "'"
                            sql += "," & Val(JISYFDW2(8, i))
                            sql += "," & Val(JISYFDW2(9, i))
                            sql += "," & Val(JISYFDW2(10, i))
                            sql += "," & Val(JISYFDW2(11, i)) / 100000000
                            sql += "," & Val(JISYFDW2(12, i))
                            sql += "," & Val(JISYFDW2(13, i))
                            sql += "," & Val(JISYFDW2(14, i))
                            sql += "," & Val(JISYFDW2(15, i))
                            sql += "," & Val(JISYFDW2(16, i)) / 100000000
                            sql += "," & Val(JISYFDW2(17, i))
                            sql += "," & Val(JISYFDW2(18, i))
                            sql += "," & Val(JISYFDW2(19, i))
                            sql += "," & Val(JISYFDW2(20, i))
                            sql += "," & Val(JISYFDW2(21, i)) / 100000000
                            sql += "," & Val(JISYFDW2(22, i))
                            sql += "," & Val(JISYFDW2(23, i))
                            sql += "," & Val(JISYFDW2(24, i))
                            sql += "," & Val(JISYFDW2(25, i))
                            sql += "," & Val(JISYFDW2(26, i)) / 100000000
                            sql += "," & Val(JISYFDW2(27, i))
                            sql += "," & Val(JISYFDW2(28, i))
                            sql += "," & Val(JISYFDW2(29, i))
                            sql += "," & Val(JISYFDW2(30, i))
                            sql += "," & Val(JISYFDW2(31, i)) / 100000000
                            sql += "," & Val(JISYFDW2(32, i))
                            sql += "," & "0"
                            sql += ", '" & DateTime.Today & "'"
                            sql += ")"
                            ' The inserted count is kept but not checked, so a failed insert
                            ' raises an error only if ExecuteSql5 throws.
                            Dim 件数 As Integer = CInt(dbj.ExecuteSql5(sql))
                        End If
                    End If
                End If
            Next i

        Catch ex As Exception
            ' The original exception stays as the inner exception, and the message gains the
            ' function name. A failure reaches the caller as an exception, not as False.
            Throw New Exception("DJIY09006 " & ex.Message, ex)
        End Try

        ' True is returned even when no column matched, so True does not mean any row was written.
        DJIY09006 = True
    End Function

End Class
