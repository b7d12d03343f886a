' Copies yearly insurer figures from the work array JISYFDW2 into table JISY11, one record per
' column of the array. Each column supplies a two-digit year in row 0, a type tag in row 7, an
' insurer code in row 2 and 33 numeric values in rows 8 through 40. A column is written only when
' its tag is "Y10", its year lies within the given start and end bounds, and the ワーク有 check on the
' insurer code returns True. Writing works as an upsert keyed on CHKKEY: an UPDATE runs first, and
' an INSERT follows only when the UPDATE reports no affected rows.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30

    '========================================================================
    '事業所データ保険者データの更新
    '========================================================================
    Public Function DJIY1000(ByVal g開始年度 As String,
                            ByVal g終了年度 As String,
                            ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim wSQL As String
        ' Holds the year's 1 January as text, because the Date from DateTime.Parse is converted
        ' implicitly under Option Strict Off.
        Dim wNENDO As String
        Dim wTCD As String
        Dim wHCD As String
        Dim wCHKKEY As String
        Dim wCNT As Integer
        Dim i As Integer

        ' The result stays False only on the early exit when the work array is Nothing; any error
        ' is rethrown instead of returning False.
        DJIY1000 = False

        Try
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            wSQL = ""
            ' Dimension 1 indexes records and dimension 0 indexes fields, so each i is one record.
            ' The first Nothing or empty year in row 0 ends the scan, and any later columns are
            ' ignored.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                ElseIf JISYFDW2(0, i) = "" Then
                    Exit For
                End If

                ' Row 0 is read as an offset from 2000, so "18" gives 18 + 2000 = "2018" and then
                ' "20180101".
                Dim wNENDO4 As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") + "0101"
                ' The string is split into "2018/01/01" for parsing. The parsed Date is stored
                ' back into a String, so its text follows the current culture's date format.
                wNENDO = DateTime.Parse(wNENDO4.Substring(0, 4) + "/" + wNENDO4.Substring(4, 2) + "/" + wNENDO4.Substring(6, 2))
                ' Both comparisons are between strings, so g開始年度 and g終了年度 must use the same text
                ' form as wNENDO for the range test to hold.
                If JISYFDW2(7, i) = "Y10" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then
                    ' The prefecture code goes into the key as raw text, whereas the TCD column
                    ' gets Val of it, so "13" and "013" give different keys.
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    wHCD = "00"
                    ' The key is the four-digit year, six zeros, the prefecture code, insurer
                    ' column 2 as three digits, and "00". For example, 2018, "13" and "123" give
                    ' "20180000001312300", padded like the HCD written below.
                    wCHKKEY = DateTime.Parse(wNENDO).ToString("yyyy") + "000000" + wTCD + Val(JISYFDW2(2, i)).ToString("000") + Integer.Parse(wHCD).ToString("00")

                    ' The insurer code in row 2 is checked against 保険者マスタ, column HCD, filtered to
                    ' this prefecture and SEL=1. Records that fail the check are skipped without
                    ' any database write.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  And  SEL=1") = True Then
                        ' The SQL text is rebuilt from empty for each record, so no statement from
                        ' an earlier column carries over.
                        wSQL = ""
                        ' Matches on CHKKEY alone, so at most the rows sharing this year,
                        ' prefecture and insurer key are overwritten. TUKI is cleared to null and
                        ' SEL is reset to 0.
                        wSQL = wSQL & "UPDATE JISY11"
                        wSQL = wSQL & "   SET "
                        wSQL = wSQL & "NENDO = '" & wNENDO & "'"
                        wSQL = wSQL & ",TUKI = null"
                        wSQL = wSQL & ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' Val then "000" pads the insurer code, for example "5" becomes "005", the
                        ' same form used in the key.
                        wSQL = wSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        wSQL = wSQL & ",DIV = 00"
                        wSQL = wSQL & ",CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"
                        ' Rows 8 to 40 map in order onto 33 J columns. The J0141 to J0152 group
                        ' comes before J0101, so the INSERT below must keep this exact
                        ' row-to-column order.
                        wSQL = wSQL & ",J0011 = " & Val(JISYFDW2(8, i))
                        wSQL = wSQL & ",J0021 = " & Val(JISYFDW2(9, i))
                        wSQL = wSQL & ",J0031 = " & Val(JISYFDW2(10, i))
                        wSQL = wSQL & ",J0041 = " & Val(JISYFDW2(11, i))
                        wSQL = wSQL & ",J0042 = " & Val(JISYFDW2(12, i))
                        wSQL = wSQL & ",J0051 = " & Val(JISYFDW2(13, i))
                        wSQL = wSQL & ",J0052 = " & Val(JISYFDW2(14, i))
                        wSQL = wSQL & ",J0061 = " & Val(JISYFDW2(15, i))
                        wSQL = wSQL & ",J0062 = " & Val(JISYFDW2(16, i))
                        wSQL = wSQL & ",J0091 = " & Val(JISYFDW2(17, i))
                        wSQL = wSQL & ",J0092 = " & Val(JISYFDW2(18, i))
                        wSQL = wSQL & ",J0141 = " & Val(JISYFDW2(19, i))
                        wSQL = wSQL & ",J0142 = " & Val(JISYFDW2(20, i))
                        wSQL = wSQL & ",J0151 = " & Val(JISYFDW2(21, i))
                        wSQL = wSQL & ",J0152 = " & Val(JISYFDW2(22, i))
                        wSQL = wSQL & ",J0101 = " & Val(JISYFDW2(23, i))
                        wSQL = wSQL & ",J0102 = " & Val(JISYFDW2(24, i))
                        wSQL = wSQL & ",J0111 = " & Val(JISYFDW2(25, i))
                        wSQL = wSQL & ",J0112 = " & Val(JISYFDW2(26, i))
                        wSQL = wSQL & ",J0161 = " & Val(JISYFDW2(27, i))
                        wSQL = wSQL & ",J0162 = " & Val(JISYFDW2(28, i))
                        wSQL = wSQL & ",J0191 = " & Val(JISYFDW2(29, i))
                        wSQL = wSQL & ",J0192 = " & Val(JISYFDW2(30, i))
                        wSQL = wSQL & ",J0171 = " & Val(JISYFDW2(31, i))
                        wSQL = wSQL & ",J0172 = " & Val(JISYFDW2(32, i))
                        wSQL = wSQL & ",J0121 = " & Val(JISYFDW2(33, i))
                        wSQL = wSQL & ",J0122 = " & Val(JISYFDW2(34, i))
                        wSQL = wSQL & ",J0131 = " & Val(JISYFDW2(35, i))
                        wSQL = wSQL & ",J0132 = " & Val(JISYFDW2(36, i))
                        wSQL = wSQL & ",J0201 = " & Val(JISYFDW2(37, i))
                        wSQL = wSQL & ",J0202 = " & Val(JISYFDW2(38, i))
                        wSQL = wSQL & ",J0301 = " & Val(JISYFDW2(39, i))
                        wSQL = wSQL & ",J0302 = " & Val(JISYFDW2(40, i))
                        wSQL = wSQL & ",SEL = 0"
                        ' Date.Today is converted to text in the current culture's format inside
                        ' quotes.
                        wSQL = wSQL & ",CDATE = '" & Date.Today & "'"
                        wSQL = wSQL & " WHERE "
                        wSQL = wSQL & "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' A result of zero or less means no existing row had this CHKKEY, so the
                        ' same record is inserted instead. Any positive count skips the INSERT.
                        If CInt(dbj.ExecuteSql5(wSQL)) <= 0 Then
                            wSQL = ""
                            ' The column list must stay aligned one-to-one with the values list
                            ' below, field for field with the UPDATE.
                            wSQL = wSQL & "Insert Into JISY11"
                            wSQL = wSQL & "  ("
                            wSQL = wSQL & "NENDO"
                            wSQL = wSQL & ",TUKI"
                            wSQL = wSQL & ",TCD"
                            wSQL = wSQL & ",HCD"
                            wSQL = wSQL & ",DIV"
                            wSQL = wSQL & ",CHKKEY"
                            wSQL = wSQL & ",J0011"
                            wSQL = wSQL & ",J0021"
                            wSQL = wSQL & ",J0031"
                            wSQL = wSQL & ",J0041"
                            wSQL = wSQL & ",J0042"
                            wSQL = wSQL & ",J0051"
                            wSQL = wSQL & ",J0052"
                            wSQL = wSQL & ",J0061"
                            wSQL = wSQL & ",J0062"
                            wSQL = wSQL & ",J0091"
                            wSQL = wSQL & ",J0092"
                            wSQL = wSQL & ",J0141"
                            wSQL = wSQL & ",J0142"
                            wSQL = wSQL & ",J0151"
                            wSQL = wSQL & ",J0152"
                            wSQL = wSQL & ",J0101"
                            wSQL = wSQL & ",J0102"
                            wSQL = wSQL & ",J0111"
                            wSQL = wSQL & ",J0112"
                            wSQL = wSQL & ",J0161"
                            wSQL = wSQL & ",J0162"
                            wSQL = wSQL & ",J0191"
                            wSQL = wSQL & ",J0192"
                            wSQL = wSQL & ",J0171"
                            wSQL = wSQL & ",J0172"
                            wSQL = wSQL & ",J0121"
                            wSQL = wSQL & ",J0122"
                            wSQL = wSQL & ",J0131"
                            wSQL = wSQL & ",J0132"
                            wSQL = wSQL & ",J0201"
                            wSQL = wSQL & ",J0202"
                            wSQL = wSQL & ",J0301"
                            wSQL = wSQL & ",J0302"
                            wSQL = wSQL & ",SEL"
                            wSQL = wSQL & ",CDATE"
                            wSQL = wSQL & ") Values  ("
                            ' The values repeat the UPDATE's choices: null TUKI, numeric
                            ' prefecture, padded insurer code, DIV 00 and the escaped key.
                            wSQL = wSQL & " '" & wNENDO & "'"
                            wSQL = wSQL & ", null"
                            wSQL = wSQL & "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            wSQL = wSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            wSQL = wSQL & "," & "00"
                            wSQL = wSQL & ",'" & wCHKKEY.Replace("'", "''") & "'"
                            ' Rows 8 through 40 appear in the same order as in the column list
                            ' above.
                            wSQL = wSQL & "," & Val(JISYFDW2(8, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(9, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(10, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(11, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(12, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(13, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(14, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(15, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(16, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(17, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(18, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(19, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(20, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(21, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(22, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(23, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(24, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(25, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(26, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(27, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(28, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(29, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(30, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(31, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(32, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(33, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(34, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(35, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(36, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(37, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(38, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(39, i))
                            wSQL = wSQL & "," & Val(JISYFDW2(40, i))
                            ' SEL is written as 0 here, as in the UPDATE, so new and updated rows
                            ' end in the same state.
                            wSQL = wSQL & "," & "0"
                            wSQL = wSQL & ", '" & Date.Today & "'"
                            wSQL = wSQL & ")"
                            ' The insert count is converted with CInt just as the update count
                            ' was.
                            wCNT = CInt(dbj.ExecuteSql5(wSQL))
                        End If

                    End If

                End If
            Next i

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException.
            ' Rows written before the failure are not undone here.
            Throw New Exception("DJIY1000 " & ex.Message, ex)
        End Try

        ' Reached once the scan ends, whether or not any record passed the filters or was written.
        DJIY1000 = True
    End Function

End Class
