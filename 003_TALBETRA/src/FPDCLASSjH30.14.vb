' Writes the year rows held in the work array JISYFDW2 into table JISY041 for one prefecture and a
' range of years. DJIY0300 walks the array's rows until it reaches the first blank year. It keeps
' a row only when column 7 is "Y03", the row's year lies in the range, and ワーク有 accepts the row's
' insurer code against 保険者マスタ. Each kept row is stored as an upsert keyed by CHKKEY: it tries an
' UPDATE first, then an INSERT when no row changed. JISYFDW2 must be filled and dbj ready before
' the call.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing, and True once the loop ends. The year bounds
    ''' are compared as text with each row's year. The prefecture number goes into the SQL unquoted,
    ''' so it has to be numeric text.
    ''' </summary>
    Public Function DJIY0300(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False only on the early exit below, because any error is rethrown rather than
        ' returned.
        DJIY0300 = False
        Try


            Dim strSQL As String
            Dim wTCD, wHCD, wDIV As String


            ' With no array there is nothing to write, so no SQL runs and the caller gets False.
            If JISYFDW2 Is Nothing Then
                Exit Function
            End If

            strSQL = ""


            Dim i As Integer


            ' The array's first index is the column and the second is the row, so the rows are
            ' counted on dimension 1.
            For i = 0 To JISYFDW2.GetLength(1) - 1


                ' A row whose year column is missing or empty ends the whole loop, so no row after
                ' it is written even if it holds data.
                If JISYFDW2(0, i) Is Nothing Then
                    Exit For
                End If

                If JISYFDW2(0, i) = "" Then
                    Exit For
                End If


                ' The year column is an offset from 2000. For example, "18" gives 2018 and then
                ' "20180101". Val reads only leading digits, so text that isn't a number becomes
                ' 0, which gives 2000.
                Dim wNENDO As String = (Val(JISYFDW2(0, i)) + 2000).ToString("0000") & "0101"
                ' The slashes turn "20180101" into "2018/01/01", which DateTime.Parse reads as
                ' year, month and day.
                wNENDO = wNENDO.Substring(0, 4) & "/" & wNENDO.Substring(4, 2) & "/" & wNENDO.Substring(6, 2)
                ' The Date result goes back into a String through the implicit conversion that
                ' Option Strict Off allows, so its text form follows the current culture. The
                ' range check and the SQL both use this text.
                wNENDO = DateTime.Parse(wNENDO)

                '---------------- CONDITION 

                If JISYFDW2(7, i) = "Y03" And wNENDO >= g開始年度 And wNENDO <= g終了年度 Then


                    ' This is reached only when the row matches the condition above. Because the
                    ' bounds and wNENDO are all Strings, the range check compares text, so the
                    ' bounds must be written in the same form as wNENDO.
                    wTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' The fixed "00" is parsed and formatted again as "00", so the key's last two
                    ' digits are always "00".
                    wHCD = "00"
                    ' For example, year 2018, prefecture "13" and insurer "101" give "201800000013"
                    ' & "10100". The insurer code goes into the key as three digits, so "5" and
                    ' "005" give the same key.
                    wDIV = DateTime.Parse(wNENDO).ToString("yyyy") & "000000" & wTCD & Val(JISYFDW2(2, i)).ToString("000") & Integer.Parse(wHCD).ToString("00")


                    '================================================================ UPDATE
                    If ワーク有(JISYFDW2(2, i), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " And SEL=1") = True Then

                        ' This is reached only when ワーク有 returns True for the raw column 2 value,
                        ' filtered by TCD equal to this prefecture and SEL=1.
                        strSQL = ""
                        strSQL = strSQL & "UPDATE JISY041"

                        strSQL = strSQL & "   SET "
                        ' NENDO gets the culture-formatted date text from above, in quotes.
                        strSQL = strSQL & "NENDO = '" & wNENDO & "'"
                        strSQL = strSQL & ",TUKI = null"
                        ' TCD, HCD and DIV go in as unquoted literals. HCD uses the same
                        ' three-digit form as the key.
                        strSQL = strSQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        strSQL = strSQL & ",HCD = " & Val(JISYFDW2(2, i)).ToString("000")
                        strSQL = strSQL & ",DIV = 00"
                        strSQL = strSQL & ",CHKKEY = '" & wDIV & "'"
                        ' Array columns 8 to 37 fill J0011 to J0152 in pairs, 30 values in all.
                        ' Val turns blank or non-numeric cells into 0.
                        strSQL = strSQL & ",J0011 = " & Val(JISYFDW2(8, i))
                        strSQL = strSQL & ",J0012 = " & Val(JISYFDW2(9, i))
                        strSQL = strSQL & ",J0021 = " & Val(JISYFDW2(10, i))
                        strSQL = strSQL & ",J0022 = " & Val(JISYFDW2(11, i))
                        strSQL = strSQL & ",J0031 = " & Val(JISYFDW2(12, i))
                        strSQL = strSQL & ",J0032 = " & Val(JISYFDW2(13, i))
                        strSQL = strSQL & ",J0041 = " & Val(JISYFDW2(14, i))
                        strSQL = strSQL & ",J0042 = " & Val(JISYFDW2(15, i))
                        strSQL = strSQL & ",J0051 = " & Val(JISYFDW2(16, i))
                        strSQL = strSQL & ",J0052 = " & Val(JISYFDW2(17, i))
                        strSQL = strSQL & ",J0061 = " & Val(JISYFDW2(18, i))
                        strSQL = strSQL & ",J0062 = " & Val(JISYFDW2(19, i))
                        strSQL = strSQL & ",J0071 = " & Val(JISYFDW2(20, i))
                        strSQL = strSQL & ",J0072 = " & Val(JISYFDW2(21, i))
                        strSQL = strSQL & ",J0081 = " & Val(JISYFDW2(22, i))
                        strSQL = strSQL & ",J0082 = " & Val(JISYFDW2(23, i))
                        strSQL = strSQL & ",J0091 = " & Val(JISYFDW2(24, i))
                        strSQL = strSQL & ",J0092 = " & Val(JISYFDW2(25, i))
                        strSQL = strSQL & ",J0101 = " & Val(JISYFDW2(26, i))
                        strSQL = strSQL & ",J0102 = " & Val(JISYFDW2(27, i))
                        strSQL = strSQL & ",J0111 = " & Val(JISYFDW2(28, i))
                        strSQL = strSQL & ",J0112 = " & Val(JISYFDW2(29, i))
                        strSQL = strSQL & ",J0121 = " & Val(JISYFDW2(30, i))
                        strSQL = strSQL & ",J0122 = " & Val(JISYFDW2(31, i))
                        strSQL = strSQL & ",J0131 = " & Val(JISYFDW2(32, i))
                        strSQL = strSQL & ",J0132 = " & Val(JISYFDW2(33, i))
                        strSQL = strSQL & ",J0141 = " & Val(JISYFDW2(34, i))
                        strSQL = strSQL & ",J0142 = " & Val(JISYFDW2(35, i))
                        strSQL = strSQL & ",J0151 = " & Val(JISYFDW2(36, i))
                        strSQL = strSQL & ",J0152 = " & Val(JISYFDW2(37, i))

                        ' Each written row gets SEL reset to 0 and today's date as CDATE.
                        strSQL = strSQL & ",SEL = 0"
                        strSQL = strSQL & ",CDATE = '" & DateTime.Today & "'"

                        strSQL = strSQL & " WHERE "
                        ' The match key is built from the same year, prefecture and insurer
                        ' written above, so rerunning for the same row updates it rather than
                        ' adding a duplicate.
                        strSQL = strSQL & "CHKKEY = '" & wDIV & "'"


                        ' A count above zero means the update hit an existing row. A count of zero
                        ' falls through to the insert.
                        If dbj.ExecuteSql5(strSQL) > 0 Then
                        Else
                            '========================================================================= INSERT()

                            strSQL = ""
                            ' This column list must stay in the same order as the Values list that
                            ' follows.
                            strSQL = strSQL & "Insert Into JISY041"
                            strSQL = strSQL & "  ("
                            strSQL = strSQL & "NENDO"
                            strSQL = strSQL & ",TUKI"
                            strSQL = strSQL & ",TCD"
                            strSQL = strSQL & ",HCD"
                            strSQL = strSQL & ",DIV"
                            strSQL = strSQL & ",CHKKEY"
                            strSQL = strSQL & ",J0011"
                            strSQL = strSQL & ",J0012"
                            strSQL = strSQL & ",J0021"
                            strSQL = strSQL & ",J0022"
                            strSQL = strSQL & ",J0031"
                            strSQL = strSQL & ",J0032"
                            strSQL = strSQL & ",J0041"
                            strSQL = strSQL & ",J0042"
                            strSQL = strSQL & ",J0051"
                            strSQL = strSQL & ",J0052"
                            strSQL = strSQL & ",J0061"
                            strSQL = strSQL & ",J0062"
                            strSQL = strSQL & ",J0071"
                            strSQL = strSQL & ",J0072"
                            strSQL = strSQL & ",J0081"
                            strSQL = strSQL & ",J0082"
                            strSQL = strSQL & ",J0091"
                            strSQL = strSQL & ",J0092"
                            strSQL = strSQL & ",J0101"
                            strSQL = strSQL & ",J0102"
                            strSQL = strSQL & ",J0111"
                            strSQL = strSQL & ",J0112"
                            strSQL = strSQL & ",J0121"
                            strSQL = strSQL & ",J0122"
                            strSQL = strSQL & ",J0131"
                            strSQL = strSQL & ",J0132"
                            strSQL = strSQL & ",J0141"
                            strSQL = strSQL & ",J0142"
                            strSQL = strSQL & ",J0151"
                            strSQL = strSQL & ",J0152"

                            strSQL = strSQL & ",SEL"
                            strSQL = strSQL & ",CDATE"
                            strSQL = strSQL & ") Values " & " ("

                            ' The values repeat what the UPDATE sets, including the same CHKKEY,
                            ' SEL 0 and today's date.
                            strSQL = strSQL & " '" & wNENDO & "'"
                            strSQL = strSQL & ", null"
                            strSQL = strSQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            strSQL = strSQL & "," & Val(JISYFDW2(2, i)).ToString("000")
                            strSQL = strSQL & "," & "00"
                            strSQL = strSQL & ",'" & wDIV & "'"
                            strSQL = strSQL & "," & Val(JISYFDW2(8, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(9, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(10, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(11, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(12, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(13, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(14, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(15, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(16, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(17, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(18, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(19, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(20, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(21, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(22, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(23, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(24, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(25, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(26, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(27, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(28, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(29, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(30, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(31, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(32, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(33, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(34, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(35, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(36, i))
                            strSQL = strSQL & "," & Val(JISYFDW2(37, i))
                            strSQL = strSQL & "," & "0"
                            strSQL = strSQL & ", '" & DateTime.Today & "'"
                            strSQL = strSQL & ")"


                            ' The insert's row count changes neither the loop nor the return
                            ' value.
                            If dbj.ExecuteSql5(strSQL) > 0 Then
                            Else

                            End If
                        End If

                    End If
                End If

            Next i

        Catch ex As Exception
            ' The method name is prefixed to the message and the original error kept as the inner
            ' exception. Rows already written before the failure stay in JISY041.
            Throw New Exception("DJIY0300 " & ex.Message, ex)
        End Try
        ' This is reached only after every row up to the first blank year is handled without an
        ' exception.
        DJIY0300 = True
    End Function


End Class
