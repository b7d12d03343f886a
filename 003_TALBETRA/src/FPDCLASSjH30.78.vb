' Saves per-year benefit matching totals for one prefecture into table JISY07001C, reading source
' rows from the two-dimensional array JISYFDW2, which must be filled before DJIY060B01 runs. Each
' array column is one source row. A row is written only if it is tagged "Y6B", falls inside the
' year range and passes ワーク有. Each row is saved under a text key made from year, prefecture and
' insurer. An UPDATE by that key is tried first, and an INSERT follows only when the update
' reports no rows, so rerunning with the same data overwrites instead of duplicating.
Partial Public Class FPDCLASSjH30

#Region "マッチング_レセ毎"

#Region "国診療報酬"

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing; otherwise it returns True once the loop ends,
    ''' even if no column matched.
    ''' </summary>
    Public Function DJIY060B01(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        DJIY060B01 = False

        Try

            '２．給付データマッチング（都道府県別６件法 − 広域・国民・共済）

            If JISYFDW2 Is Nothing Then DJIY060B01 = False : Exit Function

            Dim SQL As String = ""

            ' Columns are walked along the second dimension: index 0 holds the year offset from
            ' 2000, 2 the insurer code, 7 the record tag, and 8 to 22 the amounts.
            For i As Integer = 0 To JISYFDW2.GetLength(1) - 1
                ' The first column with an empty year ends the loop, so any filled columns after
                ' it are ignored.
                If JISYFDW2(0, i) Is Nothing OrElse JISYFDW2(0, i) = "" Then Exit For
                ' For example "18" gives "20180101"; a non-numeric value becomes 0 through Val and
                ' gives "20000101".
                Dim NENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The parsed date is converted implicitly to text in the current culture's date
                ' format, so 審査年 holds a full date string, not a bare year, and that text is what
                ' gets compared and stored in NENDO.
                Dim 審査年 As String = DateTime.Parse(NENDO.Substring(0, 4) & "/" & NENDO.Substring(4, 2) & "/" & NENDO.Substring(6, 2))

                ' The range check compares strings, not dates, so g開始年度 and g終了年度 must use the
                ' same culture date text as 審査年 for the order to hold.
                If JISYFDW2(7, i) = "Y6B" And 審査年 >= g開始年度 And 審査年 <= g終了年度 Then
                    Dim s都道府県番号 As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim s保険者番号 As String = "00"
                    ' For year 2018, prefecture "13" and insurer "123", it is "2018" & "000000" &
                    ' "13" & "123" & "00" = "20180000001312300". The insurer code goes into the key
                    ' as three digits, so "5" and "005" give the same key.
                    Dim wCHKKEY As String = DateTime.Parse(審査年).ToString("yyyy") & "000000" & s都道府県番号 & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(s保険者番号).ToString("00")

                    ' Only insurer codes for which ワーク有 returns True under this prefecture and
                    ' SEL=1 condition are written; other rows are skipped without notice.
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  And  " & "SEL=1") = True Then
                        SQL = ""
                        SQL += "UPDATE JISY07001C"
                        SQL += "   SET "
                        SQL += "NENDO = '" & 審査年 & "'"
                        SQL += ",TUKI = null"
                        SQL += ",TCD = " & Val(s都道府県番号)
                        SQL += ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        SQL += ",DIV = " & "00"
                        SQL += ",CHKKEY = " & "'" & wCHKKEY.Replace("'", "''") & "'"

                        ' Amounts map in order from rows 8 to 22, and Val turns blank or
                        ' non-numeric cells into 0 instead of failing.
                        SQL += ",J5222 = " & Val(JISYFDW2(8, i))
                        SQL += ",J5223 = " & Val(JISYFDW2(9, i))
                        SQL += ",J5225 = " & Val(JISYFDW2(10, i))
                        SQL += ",J5241 = " & Val(JISYFDW2(11, i))
                        SQL += ",J5252 = " & Val(JISYFDW2(12, i))
                        SQL += ",J5264 = " & Val(JISYFDW2(13, i))

                        SQL += ",J5211 = " & Val(JISYFDW2(14, i))
                        SQL += ",J5212 = " & Val(JISYFDW2(15, i))
                        SQL += ",J5214 = " & Val(JISYFDW2(16, i))

                        SQL += ",J5301 = " & Val(JISYFDW2(17, i))
                        SQL += ",J5302 = " & Val(JISYFDW2(18, i))
                        SQL += ",J5303 = " & Val(JISYFDW2(19, i))
                        SQL += ",J5311 = " & Val(JISYFDW2(20, i))
                        SQL += ",J5312 = " & Val(JISYFDW2(21, i))
                        SQL += ",J5313 = " & Val(JISYFDW2(22, i))

                        ' Updated and inserted rows both get SEL 0.
                        SQL += ",SEL = 0"

                        ' DateTime.Today is added as text in the current culture's format, so the
                        ' stored date text depends on the machine's settings.
                        SQL += ",CDATE = '" & DateTime.Today & "'"

                        SQL += " WHERE "
                        SQL += "CHKKEY = '" & wCHKKEY.Replace("'", "''") & "'"

                        ' A result of zero or less is taken to mean no row has this key, so the
                        ' same values are inserted instead. The insert column list and value list
                        ' must stay in the same order.
                        If dbj.ExecuteSql5(SQL) <= 0 Then
                            SQL = ""
                            SQL += "Insert Into JISY07001C"
                            SQL += "  ("
                            SQL += "NENDO"
                            SQL += ",TUKI"
                            SQL += ",TCD"
                            SQL += ",HCD"
                            SQL += ",DIV"
                            SQL += ",CHKKEY"

                            SQL += ",J5222"
                            SQL += ",J5223"
                            SQL += ",J5225"
                            SQL += ",J5241"
                            SQL += ",J5252"
                            SQL += ",J5264"
                            SQL += ",J5211"
                            SQL += ",J5212"
                            SQL += ",J5214"
                            SQL += ",J5301"
                            SQL += ",J5302"
                            SQL += ",J5303"
                            SQL += ",J5311"
                            SQL += ",J5312"
                            SQL += ",J5313"

                            SQL += ",SEL"
                            SQL += ",CDATE"
                            SQL += ") Values  ("
                            SQL += " '" & 審査年 & "'"
                            SQL += ", null"
                            SQL += "," & Val(s都道府県番号)
                            SQL += "," & Val(JISYFDW2(2, i)).ToString("000")
                            SQL += "," & "00"
                            SQL += "," & "'" & wCHKKEY.Replace("'", "''") & "'"

                            SQL += "," & Val(JISYFDW2(8, i))
                            SQL += "," & Val(JISYFDW2(9, i))
                            SQL += "," & Val(JISYFDW2(10, i))
                            SQL += "," & Val(JISYFDW2(11, i))
                            SQL += "," & Val(JISYFDW2(12, i))
                            SQL += "," & Val(JISYFDW2(13, i))

                            SQL += "," & Val(JISYFDW2(14, i))
                            SQL += "," & Val(JISYFDW2(15, i))
                            SQL += "," & Val(JISYFDW2(16, i))

                            SQL += "," & Val(JISYFDW2(17, i))
                            SQL += "," & Val(JISYFDW2(18, i))
                            SQL += "," & Val(JISYFDW2(19, i))
                            SQL += "," & Val(JISYFDW2(20, i))
                            SQL += "," & Val(JISYFDW2(21, i))
                            SQL += "," & Val(JISYFDW2(22, i))

                            SQL += "," & "0"
                            SQL += ", '" & DateTime.Today & "'"

                            SQL += ")"

                            Dim w件数 As Integer = dbj.ExecuteSql5(SQL)

                        End If
                    End If
                End If
            Next

        Catch ex As Exception
            ' Any failure, such as a bad date or an SQL error, stops the loop and is rethrown with
            ' the method name in front and the original as the inner exception.
            Throw New Exception("DJIY060B01 " & ex.Message, ex)
        End Try

        ' This line is also reached when nothing matched, so True means the loop finished, not
        ' that a row was saved.
        DJIY060B01 = True

    End Function

#End Region

#End Region


End Class
