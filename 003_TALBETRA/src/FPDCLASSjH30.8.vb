' Copies rows from the shared two-dimensional array JISYFDW2 into table JISNC12 for one prefecture
' code and a range of years. Each row is filtered by its record type and year and checked with
' ワーク有 against 保険者マスタ. It is then written by an UPDATE keyed on a built check key, or by an INSERT
' with the same values when dbj.ExecuteSql5 returns zero or less for the update. JISYFDW2 must be
' filled before the call and is indexed field first, row second.
Option Explicit On
Imports System.Math

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False when JISYFDW2 is Nothing and True once every row up to the first blank one has
    ''' been handled. Rows that fail a filter or the ワーク有 check are skipped without changing the
    ''' result. g開始年度 and g終了年度 are compared as strings against the date text built for each row, so
    ''' they must be given in the same format.
    ''' </summary>
    Public Function DJIN0C02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '保険者マスタに存在する保険者のデータを更新または追加する(JISNC12)
        Dim wxTgk As String

        ' 処理始め
        DJIN0C02 = False
        '----------------------------------------------------------------------------------
        Try
            ' No array means nothing to load, and the function still returns False.
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If
            Dim s As String = ""
            ' The second dimension is the row index and the first is the field index, so the loop
            ' walks rows.
            For w As Integer = 0 To JISYFDW2.GetLength(1) - 1     '区切られた行ループ
                ' The first row with an empty field 0 ends the loop, and any later rows are not
                ' read.
                If JISYFDW2(0, w) Is Nothing OrElse JISYFDW2(0, w) = "" Then
                    Exit For
                End If
                ' Field 0 holds a two-digit year offset, so "24" becomes "20240101". Val gives 0
                ' for non-numeric text, which turns "xx" into "20000101".
                Dim YY As String = (Val(JISYFDW2(0, w)) + 2000).ToString("0000") & "0101"
                ' The parsed Date is stored in a String variable. wxTgk therefore holds date text
                ' in the current culture's format, and that text is what the range check and NENDO
                ' receive.
                wxTgk = Date.Parse(YY.Substring(0, 4) & "/" & YY.Substring(4, 2) & "/" & YY.Substring(6, 2))
                ' Only rows whose field 7 is "NC12" and whose year falls between the two bounds
                ' reach the database. Both comparisons are between strings.
                If JISYFDW2(7, w) = "NC12" And wxTgk >= g開始年度 And wxTgk <= g終了年度 Then
                    Dim wxTcd As String = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    Dim wxDiv As String = "00"
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    Dim ChkKey As String = Date.Parse(wxTgk).ToString("yyyy") & "000000" & wxTcd & Val(JISYFDW2(2, w)).ToString("000") & Integer.Parse(wxDiv).ToString("00")
                    ' The database is written only when ワーク有 returns True for this row's insurer
                    ' code against 保険者マスタ, limited to the given prefecture code and SEL=1.
                    Select Case ワーク有(JISYFDW2(2, w), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1")
                        Case True   ' 更新
                            ' The SQL buffer is reset for each row, so text from the previous row
                            ' never carries over.
                            s = ""
                            s = s & "UPDATE JISNC12"
                            s = s & "   SET "
                            ' NENDO receives the same date text that was range-checked, and TUKI
                            ' is cleared.
                            s = s & "NENDO = '" & wxTgk & "'"
                            s = s & ",TUKI = null"
                            ' TCD and HCD are written without quotes. HCD goes in as the
                            ' three-digit form, for example "005" for field 2 = "5".
                            s = s & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            s = s & ",HCD = " & (Val(JISYFDW2(2, w))).ToString("000")
                            s = s & ",DIV = 00"
                            s = s & ",CHKKEY = '" & ChkKey.Replace("'", "''") & "'"
                            ' Fields 8 through 49 map in order onto the 42 columns J1014 to J7014.
                            ' Val turns blank or non-numeric text into 0 and reads only the
                            ' leading number of text such as "12abc", giving 12.
                            s = s & ",J1014 = " & Val(JISYFDW2(8, w))
                            s = s & ",J1015 = " & Val(JISYFDW2(9, w))
                            s = s & ",J1016 = " & Val(JISYFDW2(10, w))
                            s = s & ",J1017 = " & Val(JISYFDW2(11, w))
                            s = s & ",J1018 = " & Val(JISYFDW2(12, w))
                            s = s & ",J1019 = " & Val(JISYFDW2(13, w))
                            s = s & ",J1040 = " & Val(JISYFDW2(14, w))
                            s = s & ",J1041 = " & Val(JISYFDW2(15, w))
                            s = s & ",J1042 = " & Val(JISYFDW2(16, w))
                            s = s & ",J2014 = " & Val(JISYFDW2(17, w))
                            s = s & ",J2015 = " & Val(JISYFDW2(18, w))
                            s = s & ",J2016 = " & Val(JISYFDW2(19, w))
                            s = s & ",J2017 = " & Val(JISYFDW2(20, w))
                            s = s & ",J2018 = " & Val(JISYFDW2(21, w))
                            s = s & ",J2019 = " & Val(JISYFDW2(22, w))
                            s = s & ",J2040 = " & Val(JISYFDW2(23, w))
                            s = s & ",J2041 = " & Val(JISYFDW2(24, w))
                            s = s & ",J3014 = " & Val(JISYFDW2(25, w))
                            s = s & ",J3015 = " & Val(JISYFDW2(26, w))
                            s = s & ",J3016 = " & Val(JISYFDW2(27, w))
                            s = s & ",J3017 = " & Val(JISYFDW2(28, w))
                            s = s & ",J3018 = " & Val(JISYFDW2(29, w))
                            s = s & ",J3019 = " & Val(JISYFDW2(30, w))
                            s = s & ",J3040 = " & Val(JISYFDW2(31, w))
                            s = s & ",J3041 = " & Val(JISYFDW2(32, w))
                            s = s & ",J4014 = " & Val(JISYFDW2(33, w))
                            s = s & ",J4015 = " & Val(JISYFDW2(34, w))
                            s = s & ",J4016 = " & Val(JISYFDW2(35, w))
                            s = s & ",J4017 = " & Val(JISYFDW2(36, w))
                            s = s & ",J4018 = " & Val(JISYFDW2(37, w))
                            s = s & ",J4019 = " & Val(JISYFDW2(38, w))
                            s = s & ",J4040 = " & Val(JISYFDW2(39, w))
                            s = s & ",J4041 = " & Val(JISYFDW2(40, w))
                            s = s & ",J6014 = " & Val(JISYFDW2(41, w))
                            s = s & ",J6015 = " & Val(JISYFDW2(42, w))
                            s = s & ",J6016 = " & Val(JISYFDW2(43, w))
                            s = s & ",J6017 = " & Val(JISYFDW2(44, w))
                            s = s & ",J6018 = " & Val(JISYFDW2(45, w))
                            s = s & ",J6019 = " & Val(JISYFDW2(46, w))
                            s = s & ",J6040 = " & Val(JISYFDW2(47, w))
                            s = s & ",J6041 = " & Val(JISYFDW2(48, w))
                            s = s & ",J7014 = " & Val(JISYFDW2(49, w))
                            ' Writing SEL = 0 marks the row differently from the SEL=1 condition
                            ' used in the ワーク有 check.
                            s = s & ",SEL = 0"
                            ' CDATE is stamped with today's date as text in the current culture's
                            ' format.
                            s = s & ",CDATE = '" & CDate(Today) & "'"
                            s = s & " WHERE "
                            ' The row to update is found by CHKKEY alone. With year 2024,
                            ' prefecture "13" and insurer "5", the key is "20240000001300500".
                            s = s & "CHKKEY = '" & ChkKey.Replace("'", "''") & "'"
                            ' A result of zero or less is taken to mean that no row had this key,
                            ' so the same values are inserted instead.
                            If dbj.ExecuteSql5(s) <= 0 Then
                                ' 更新失敗の時
                                s = ""
                                ' The column list must stay in the same order as the values list
                                ' below it. Adding or moving a J column means changing both lists
                                ' together.
                                s = s & "Insert Into JISNC12"
                                s = s & "  ("
                                s = s & "NENDO"
                                s = s & ",TUKI"
                                s = s & ",TCD"
                                s = s & ",HCD"
                                s = s & ",DIV"
                                s = s & ",CHKKEY"
                                s = s & ",J1014"
                                s = s & ",J1015"
                                s = s & ",J1016"
                                s = s & ",J1017"
                                s = s & ",J1018"
                                s = s & ",J1019"
                                s = s & ",J1040"
                                s = s & ",J1041"
                                s = s & ",J1042"
                                s = s & ",J2014"
                                s = s & ",J2015"
                                s = s & ",J2016"
                                s = s & ",J2017"
                                s = s & ",J2018"
                                s = s & ",J2019"
                                s = s & ",J2040"
                                s = s & ",J2041"
                                s = s & ",J3014"
                                s = s & ",J3015"
                                s = s & ",J3016"
                                s = s & ",J3017"
                                s = s & ",J3018"
                                s = s & ",J3019"
                                s = s & ",J3040"
                                s = s & ",J3041"
                                s = s & ",J4014"
                                s = s & ",J4015"
                                s = s & ",J4016"
                                s = s & ",J4017"
                                s = s & ",J4018"
                                s = s & ",J4019"
                                s = s & ",J4040"
                                s = s & ",J4041"
                                s = s & ",J6014"
                                s = s & ",J6015"
                                s = s & ",J6016"
                                s = s & ",J6017"
                                s = s & ",J6018"
                                s = s & ",J6019"
                                s = s & ",J6040"
                                s = s & ",J6041"
                                s = s & ",J7014"
                                s = s & ",SEL"
                                s = s & ",CDATE"
                                ' The values repeat the UPDATE's data in column order: date text,
                                ' null month, prefecture, three-digit insurer code, DIV 00 and the
                                ' check key.
                                s = s & ") Values  ("
                                s = s & " '" & wxTgk & "'"
                                s = s & ", null"
                                s = s & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                                s = s & "," & (Val(JISYFDW2(2, w))).ToString("000")
                                s = s & "," & "00"
                                s = s & ",'" & ChkKey.Replace("'", "''") & "'"
                                ' These 42 values come from fields 8 to 49 in the same order as
                                ' the J columns listed above.
                                s = s & "," & Val(JISYFDW2(8, w))
                                s = s & "," & Val(JISYFDW2(9, w))
                                s = s & "," & Val(JISYFDW2(10, w))
                                s = s & "," & Val(JISYFDW2(11, w))
                                s = s & "," & Val(JISYFDW2(12, w))
                                s = s & "," & Val(JISYFDW2(13, w))
                                s = s & "," & Val(JISYFDW2(14, w))
                                s = s & "," & Val(JISYFDW2(15, w))
                                s = s & "," & Val(JISYFDW2(16, w))
                                s = s & "," & Val(JISYFDW2(17, w))
                                s = s & "," & Val(JISYFDW2(18, w))
                                s = s & "," & Val(JISYFDW2(19, w))
                                s = s & "," & Val(JISYFDW2(20, w))
                                s = s & "," & Val(JISYFDW2(21, w))
                                s = s & "," & Val(JISYFDW2(22, w))
                                s = s & "," & Val(JISYFDW2(23, w))
                                s = s & "," & Val(JISYFDW2(24, w))
                                s = s & "," & Val(JISYFDW2(25, w))
                                s = s & "," & Val(JISYFDW2(26, w))
                                s = s & "," & Val(JISYFDW2(27, w))
                                s = s & "," & Val(JISYFDW2(28, w))
                                s = s & "," & Val(JISYFDW2(29, w))
                                s = s & "," & Val(JISYFDW2(30, w))
                                s = s & "," & Val(JISYFDW2(31, w))
                                s = s & "," & Val(JISYFDW2(32, w))
                                s = s & "," & Val(JISYFDW2(33, w))
                                s = s & "," & Val(JISYFDW2(34, w))
                                s = s & "," & Val(JISYFDW2(35, w))
                                s = s & "," & Val(JISYFDW2(36, w))
                                s = s & "," & Val(JISYFDW2(37, w))
                                s = s & "," & Val(JISYFDW2(38, w))
                                s = s & "," & Val(JISYFDW2(39, w))
                                s = s & "," & Val(JISYFDW2(40, w))
                                s = s & "," & Val(JISYFDW2(41, w))
                                s = s & "," & Val(JISYFDW2(42, w))
                                s = s & "," & Val(JISYFDW2(43, w))
                                s = s & "," & Val(JISYFDW2(44, w))
                                s = s & "," & Val(JISYFDW2(45, w))
                                s = s & "," & Val(JISYFDW2(46, w))
                                s = s & "," & Val(JISYFDW2(47, w))
                                s = s & "," & Val(JISYFDW2(48, w))
                                s = s & "," & Val(JISYFDW2(49, w))
                                ' SEL and CDATE take the same values as in the UPDATE, so an
                                ' inserted row looks the same as an updated one.
                                s = s & "," & "0"
                                s = s & ", '" & CDate(Today) & "'"
                                s = s & ")"
                                Dim wxCnt As Integer = dbj.ExecuteSql5(s)
                            End If
                        ' When ワーク有 returns False, the row is skipped and the loop moves on to the
                        ' next row.
                        Case Else       ' エラー
                    End Select
                End If
            Next
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. The function then ends by throwing instead of returning False.
            Throw New Exception("DJIN0C02 " & ex.Message, ex)
        End Try
        '----------------------------------------------------------------------------------
        ' 処理終り
        DJIN0C02 = True

    End Function

End Class
