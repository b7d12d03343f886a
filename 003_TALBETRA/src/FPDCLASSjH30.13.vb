' Writes the Y0102 time-series figures held in the shared two-dimensional array JISYFDW2 into
' table JISY012, one table row per array column. In each column, row 0 gives the year counted from
' 2000, row 2 the insurer code, row 7 the table kind and rows 8 to 37 the thirty J figures. For
' each matching column in the requested year range, DJIY0102 first runs an UPDATE keyed on CHKKEY.
' When no row was changed, it runs an INSERT of the same values instead. JISYFDW2 must be filled
' before the call; when it is Nothing, nothing is written and False is returned.
Partial Public Class FPDCLASSjH30

#Region "レセフト"
' レセプト
#Region "時系列表 Y0102"

    ''' <summary>
    ''' 時系列表 Y0102
    ''' </summary>
    ''' <param name="gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">都道府県番号</param>
    Public Function DJIY0102(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' False is the result for every early exit; only a run that reaches the end of the Try
        ' sets True.
        DJIY0102 = False

        Try

            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            Dim sql As String = ""

            '--- JISY012から有りは更新 無ければ追加 -----

            For q As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column whose row 0 is Nothing or empty ends the loop, so columns after
                ' a gap are never read, yet the run still returns True.
                If JISYFDW2(0, q) Is Nothing OrElse JISYFDW2(0, q) = "" Then
                    Exit For
                End If
                ' Row 0 holds the year minus 2000: "23" gives 2023 and ymd "20230101". Val reads
                ' only a leading number, so text with no leading number gives the year 2000.
                Dim ymd = (Val(JISYFDW2(0, q)) + 2000).ToString("0000") & "0101"
                ' The parsed date is turned into text by VB's implicit Date-to-String conversion,
                ' so strNENDO's format follows the current culture; this same text is written to
                ' NENDO and parsed again to build the key.
                Dim strNENDO As String = DateTime.Parse(ymd.Substring(0, 4) & "/" & ymd.Substring(4, 2) & "/" & ymd.Substring(6, 2))
                ' Only columns tagged Y0102 in row 7 are written. The year check compares strings,
                ' so g開始年度 and g終了年度 must be in the same text form as strNENDO.
                If JISYFDW2(7, q) = "Y0102" And strNENDO >= g開始年度 And strNENDO <= g終了年度 Then
                    ' The prefecture number goes into the key exactly as passed, while the TCD
                    ' column stores its Val, so "13" and "013" store the same TCD but produce
                    ' different keys.
                    Dim TCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' Example: year 2023, prefecture "13", insurer "5" and div "00" give CHKKEY
                    ' "20230000001300500".
                    Dim div = "00"
                    ' The UPDATE finds rows by this key, so any change to its layout stops existing
                    ' rows from matching. The insurer code goes into the key as three digits, so "5"
                    ' and "005" give the same key.
                    Dim CHKKEY As String = DateTime.Parse(strNENDO).ToString("yyyy") & "000000" & TCD & Val(JISYFDW2(2, q)).ToString("000") & Integer.Parse(div).ToString("00")
                    ' A column is written only when ワーク有 returns True for its insurer code against
                    ' 保険者マスタ, filtered by this prefecture and SEL=1; other columns are skipped
                    ' without error.
                    If ワーク有(JISYFDW2(2, q), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") Then
                        sql = ""
                        sql &= "UPDATE JISY012"
                        sql &= "   SET "
                        sql &= "NENDO = '" & strNENDO & "'"
                        sql &= ",TUKI = null"
                        sql &= ",TCD = " & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                        ' HCD is stored as a number, while CHKKEY holds the insurer code as three
                        ' digits.
                        sql &= ",HCD = " & Val(JISYFDW2(2, q)).ToString("000")
                        sql &= ",DIV = 00"
                        sql &= ",CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' Rows 8 to 37 map in order onto the thirty J columns. Val turns empty or
                        ' non-numeric cells into 0 rather than failing. The INSERT below must keep
                        ' exactly the same order.
                        sql &= ",J0061 = " & Val(JISYFDW2(8, q))
                        sql &= ",J0062 = " & Val(JISYFDW2(9, q))
                        sql &= ",J0063 = " & Val(JISYFDW2(10, q))
                        sql &= ",J0064 = " & Val(JISYFDW2(11, q))
                        sql &= ",J0065 = " & Val(JISYFDW2(12, q))
                        sql &= ",J0066 = " & Val(JISYFDW2(13, q))
                        sql &= ",J0071 = " & Val(JISYFDW2(14, q))
                        sql &= ",J0072 = " & Val(JISYFDW2(15, q))
                        sql &= ",J0073 = " & Val(JISYFDW2(16, q))
                        sql &= ",J0074 = " & Val(JISYFDW2(17, q))
                        sql &= ",J0081 = " & Val(JISYFDW2(18, q))
                        sql &= ",J0082 = " & Val(JISYFDW2(19, q))
                        sql &= ",J0083 = " & Val(JISYFDW2(20, q))
                        sql &= ",J0084 = " & Val(JISYFDW2(21, q))
                        sql &= ",J0091 = " & Val(JISYFDW2(22, q))
                        sql &= ",J0092 = " & Val(JISYFDW2(23, q))
                        sql &= ",J0093 = " & Val(JISYFDW2(24, q))
                        sql &= ",J0094 = " & Val(JISYFDW2(25, q))
                        sql &= ",J0121 = " & Val(JISYFDW2(26, q))
                        sql &= ",J0122 = " & Val(JISYFDW2(27, q))
                        sql &= ",J0123 = " & Val(JISYFDW2(28, q))
                        sql &= ",J0124 = " & Val(JISYFDW2(29, q))
                        sql &= ",J0141 = " & Val(JISYFDW2(30, q))
                        sql &= ",J0142 = " & Val(JISYFDW2(31, q))
                        sql &= ",J0143 = " & Val(JISYFDW2(32, q))
                        sql &= ",J0144 = " & Val(JISYFDW2(33, q))
                        sql &= ",J0171 = " & Val(JISYFDW2(34, q))
                        sql &= ",J0172 = " & Val(JISYFDW2(35, q))
                        sql &= ",J0173 = " & Val(JISYFDW2(36, q))
                        sql &= ",J0174 = " & Val(JISYFDW2(37, q))
                        ' SEL is reset to 0 and CDATE set to today's date on every write, whether
                        ' the row is updated or inserted; the date's text form also follows the
                        ' current culture.
                        sql &= ",SEL = 0"
                        sql &= ",CDATE = '" & Date.Today & "'"
                        sql &= " WHERE "
                        sql &= "CHKKEY = '" & CHKKEY.Replace("'", "''") & "'"
                        ' A result of zero or less is taken to mean that no row matched CHKKEY, so
                        ' the same values are inserted instead. When a row did match, it is
                        ' updated in place and no insert follows.
                        If CInt(dbj.ExecuteSql5(sql)) <= 0 Then
                            'UPDATEデータが無い時は追加
                            sql = ""
                            sql &= "Insert Into JISY012"
                            sql &= "  ("
                            sql &= "NENDO"
                            sql &= ",TUKI"
                            sql &= ",TCD"
                            sql &= ",HCD"
                            sql &= ",DIV"
                            sql &= ",CHKKEY"
                            sql &= ",J0061"
                            sql &= ",J0062"
                            sql &= ",J0063"
                            sql &= ",J0064"
                            sql &= ",J0065"
                            sql &= ",J0066"
                            sql &= ",J0071"
                            sql &= ",J0072"
                            sql &= ",J0073"
                            sql &= ",J0074"
                            sql &= ",J0081"
                            sql &= ",J0082"
                            sql &= ",J0083"
                            sql &= ",J0084"
                            sql &= ",J0091"
                            sql &= ",J0092"
                            sql &= ",J0093"
                            sql &= ",J0094"
                            sql &= ",J0121"
                            sql &= ",J0122"
                            sql &= ",J0123"
                            sql &= ",J0124"
                            sql &= ",J0141"
                            sql &= ",J0142"
                            sql &= ",J0143"
                            sql &= ",J0144"
                            sql &= ",J0171"
                            sql &= ",J0172"
                            sql &= ",J0173"
                            sql &= ",J0174"
                            sql &= ",SEL"
                            sql &= ",CDATE"
                            sql &= ") Values  ("
                            ' These values mirror the SET list above, column for column, so a
                            ' change to one statement needs the same change in the other.
                            sql &= " '" & strNENDO & "'"
                            sql &= ", null"
                            sql &= "," & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
                            sql &= "," & Val(JISYFDW2(2, q)).ToString("000")
                            sql &= "," & "00"
                            sql &= ",'" & CHKKEY.Replace("'", "''") & "'"
                            sql &= "," & Val(JISYFDW2(8, q))
                            sql &= "," & Val(JISYFDW2(9, q))
                            sql &= "," & Val(JISYFDW2(10, q))
                            sql &= "," & Val(JISYFDW2(11, q))
                            sql &= "," & Val(JISYFDW2(12, q))
                            sql &= "," & Val(JISYFDW2(13, q))
                            sql &= "," & Val(JISYFDW2(14, q))
                            sql &= "," & Val(JISYFDW2(15, q))
                            sql &= "," & Val(JISYFDW2(16, q))
                            sql &= "," & Val(JISYFDW2(17, q))
                            sql &= "," & Val(JISYFDW2(18, q))
                            sql &= "," & Val(JISYFDW2(19, q))
                            sql &= "," & Val(JISYFDW2(20, q))
                            sql &= "," & Val(JISYFDW2(21, q))
                            sql &= "," & Val(JISYFDW2(22, q))
                            sql &= "," & Val(JISYFDW2(23, q))
                            sql &= "," & Val(JISYFDW2(24, q))
                            sql &= "," & Val(JISYFDW2(25, q))
                            sql &= "," & Val(JISYFDW2(26, q))
                            sql &= "," & Val(JISYFDW2(27, q))
                            sql &= "," & Val(JISYFDW2(28, q))
                            sql &= "," & Val(JISYFDW2(29, q))
                            sql &= "," & Val(JISYFDW2(30, q))
                            sql &= "," & Val(JISYFDW2(31, q))
                            sql &= "," & Val(JISYFDW2(32, q))
                            sql &= "," & Val(JISYFDW2(33, q))
                            sql &= "," & Val(JISYFDW2(34, q))
                            sql &= "," & Val(JISYFDW2(35, q))
                            sql &= "," & Val(JISYFDW2(36, q))
                            sql &= "," & Val(JISYFDW2(37, q))
                            sql &= "," & "0"
                            sql &= ", '" & Date.Today & "'"
                            sql &= ")"
                            ' The insert's return value is not checked; only a failure that raises
                            ' an exception reaches the Catch below.
                            dbj.ExecuteSql5(sql)
                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, including a date that cannot be parsed, is rethrown with the method
            ' name in front and the original kept as InnerException, so callers get an exception
            ' rather than False.
            Throw New Exception("DJIY0102 " & ex.Message, ex)
        End Try

        ' Reached once the loop ends, either at the empty-column marker or after the last column.
        DJIY0102 = True
    End Function
#End Region

#End Region
End Class
