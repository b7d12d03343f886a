' Copies records from the shared two-dimensional array JISYFDW2 into table JISY062 for one
' prefecture and a range of years. Each column of the array is one record: index 0 holds a year
' offset, 2 an insurer code, 7 a record type, and 8 through 41 the 34 figures that go into the J
' columns. DJIY0502H walks the records in order and keeps those of type "Y0502H" whose year lies
' in the range. For each kept record it builds a CHKKEY and tries an UPDATE on that key, falling
' back to an INSERT when the update reports nothing changed. JISYFDW2 must be filled before the
' call, and all SQL runs through dbj.ExecuteSql5.
Option Explicit On
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Text.RegularExpressions

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns False only when JISYFDW2 is Nothing and True once the loop finishes; any error
    ''' inside is rethrown wrapped, never turned into False.
    ''' </summary>
    Function DJIY0502H(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim rtn As Boolean = False

        Try

            ' The GoTo jumps past rtn = True, so the caller sees False when there is no data.
            If JISYFDW2 Is Nothing Then
                rtn = False
                GoTo Exit_Renamed
            End If

            Dim SQL As String = ""

            ' The second dimension indexes records and the first indexes fields, so ix selects one
            ' whole record.
            For ix = 0 To JISYFDW2.GetLength(1) - 1

                ' The first record with a blank year ends the run, and any filled records after it
                ' are ignored.
                If JISYFDW2(0, ix) Is Nothing OrElse JISYFDW2(0, ix) = "" Then
                    Exit For
                End If

                Dim 年度 As String
                年度 = (Val(JISYFDW2(0, ix)) + 2000).ToString("0000") + "0101"

                Dim 年度8 As String
                年度8 = DateTime.Parse(年度.Substring(0, 4) + "/" + 年度.Substring(4, 2) + "/" + 年度.Substring(6, 2))
                ' Both range tests compare strings, not dates, so the bounds must use the same
                ' text format as 年度8. VB's And does not short-circuit, so every test is evaluated.
                If JISYFDW2(7, ix) = "Y0502H" And 年度8 >= g開始年度 And 年度8 <= g終了年度 Then

                    ' The check runs only when a record matches, so a bad prefecture with no
                    ' matching records still returns True. Requiring digits matters because the
                    ' value goes into the SQL unquoted.
                    If gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ Is Nothing OrElse Not Regex.IsMatch(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "\A[0-9]+\z") Then
                        Throw New ArgumentException("gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ")
                    End If

                    Dim 都道府県番号 = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    ' DIV is fixed at 1. Int32.Parse turns it back into a number, so it appears as
                    ' "01" in the key.
                    Dim CHKDIV = 1

                    ' Key is year, six zeros, prefecture, insurer code from column 2 as three
                    ' digits, then DIV as two digits. Year 2018, prefecture "13" and insurer "5"
                    ' give "20180000001300501". The insurer code is padded the way HCD is.
                    Dim CHKKEY = DateTime.Parse(年度8).ToString("yyyy") + "000000" + 都道府県番号 + Val(JISYFDW2(2, ix)).ToString("000") + Int32.Parse(CHKDIV).ToString("00")
                    ' Doubling single quotes lets the key sit inside a quoted SQL literal.
                    Dim CHKKEYSQL As String = CHKKEY.Replace("'", "''")

                    ' A record is written only when ワーク有 returns True for its insurer code under
                    ' this prefecture with SEL=1. Otherwise it is skipped with no error.
                    If ワーク有(JISYFDW2(2, ix), "保険者マスタ", "HCD", "TCD=" + gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ + " And SEL=1") = True Then

                        'UPDATE処理                   
                        SQL = ""
                        ' Every column of the row with this CHKKEY is rewritten, including the key
                        ' parts. Rerunning the same year, prefecture and insurer therefore
                        ' overwrites the row instead of adding a second one.
                        SQL = SQL & "UPDATE JISY062"
                        SQL = SQL & "   SET "
                        SQL = SQL & "NENDO = '" & 年度8 & "'"
                        SQL = SQL & ",TUKI = null"
                        SQL = SQL & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        SQL = SQL & ",HCD = " & Val(JISYFDW2(2, ix)).ToString("000")
                        SQL = SQL & ",DIV = " & CHKDIV
                        SQL = SQL & ",CHKKEY = '" & CHKKEYSQL & "'"

                        ' Array rows 8 to 41 map in order onto the J columns. The names skip some
                        ' numbers, so index and name drift apart: row 16 goes to J0032 and row 17
                        ' to J0042. Val writes 0 for blank or non-numeric cells.
                        SQL = SQL & ",J0011 = " & Val(JISYFDW2(8, ix))
                        SQL = SQL & ",J0012 = " & Val(JISYFDW2(9, ix))
                        SQL = SQL & ",J0013 = " & Val(JISYFDW2(10, ix))
                        SQL = SQL & ",J0016 = " & Val(JISYFDW2(11, ix))

                        SQL = SQL & ",J0021 = " & Val(JISYFDW2(12, ix))
                        SQL = SQL & ",J0022 = " & Val(JISYFDW2(13, ix))
                        SQL = SQL & ",J0023 = " & Val(JISYFDW2(14, ix))
                        SQL = SQL & ",J0026 = " & Val(JISYFDW2(15, ix))

                        SQL = SQL & ",J0032 = " & Val(JISYFDW2(16, ix))

                        SQL = SQL & ",J0042 = " & Val(JISYFDW2(17, ix))

                        SQL = SQL & ",J0051 = " & Val(JISYFDW2(18, ix))
                        SQL = SQL & ",J0052 = " & Val(JISYFDW2(19, ix))
                        SQL = SQL & ",J0053 = " & Val(JISYFDW2(20, ix))
                        SQL = SQL & ",J0056 = " & Val(JISYFDW2(21, ix))

                        SQL = SQL & ",J0061 = " & Val(JISYFDW2(22, ix))
                        SQL = SQL & ",J0062 = " & Val(JISYFDW2(23, ix))
                        SQL = SQL & ",J0063 = " & Val(JISYFDW2(24, ix))
                        SQL = SQL & ",J0066 = " & Val(JISYFDW2(25, ix))

                        SQL = SQL & ",J0071 = " & Val(JISYFDW2(26, ix))
                        SQL = SQL & ",J0072 = " & Val(JISYFDW2(27, ix))
                        SQL = SQL & ",J0073 = " & Val(JISYFDW2(28, ix))
                        SQL = SQL & ",J0076 = " & Val(JISYFDW2(29, ix))

                        SQL = SQL & ",J0081 = " & Val(JISYFDW2(30, ix))
                        SQL = SQL & ",J0082 = " & Val(JISYFDW2(31, ix))
                        SQL = SQL & ",J0083 = " & Val(JISYFDW2(32, ix))
                        SQL = SQL & ",J0086 = " & Val(JISYFDW2(33, ix))

                        SQL = SQL & ",J0091 = " & Val(JISYFDW2(34, ix))
                        SQL = SQL & ",J0092 = " & Val(JISYFDW2(35, ix))
                        SQL = SQL & ",J0093 = " & Val(JISYFDW2(36, ix))
                        SQL = SQL & ",J0096 = " & Val(JISYFDW2(37, ix))

                        SQL = SQL & ",J0101 = " & Val(JISYFDW2(38, ix))
                        SQL = SQL & ",J0102 = " & Val(JISYFDW2(39, ix))
                        SQL = SQL & ",J0103 = " & Val(JISYFDW2(40, ix))
                        SQL = SQL & ",J0106 = " & Val(JISYFDW2(41, ix))

                        ' SEL is reset to 0 and CDATE gets today's date as quoted text.
                        SQL = SQL & ",SEL = 0"
                        SQL = SQL & ",CDATE = '" & Date.Today & "'"
                        SQL = SQL & " WHERE "
                        SQL = SQL & "CHKKEY = '" & CHKKEYSQL & "'"

                        ' A result of zero or less is taken to mean no row carries this key yet,
                        ' so the record is inserted instead.
                        If dbj.ExecuteSql5(SQL) <= 0 Then

                            'Insert処理
                            SQL = ""
                            ' The column list and the Values list must keep the same order and
                            ' count, 42 entries each: six key fields, 34 J figures, then SEL and
                            ' CDATE.
                            SQL = SQL & "Insert Into JISY062"
                            SQL = SQL & "  ("
                            SQL = SQL & "NENDO"
                            SQL = SQL & ",TUKI"
                            SQL = SQL & ",TCD"
                            SQL = SQL & ",HCD"
                            SQL = SQL & ",DIV"
                            SQL = SQL & ",CHKKEY"

                            SQL = SQL & ",J0011"
                            SQL = SQL & ",J0012"
                            SQL = SQL & ",J0013"
                            SQL = SQL & ",J0016"
                            SQL = SQL & ",J0021"
                            SQL = SQL & ",J0022"
                            SQL = SQL & ",J0023"
                            SQL = SQL & ",J0026"

                            SQL = SQL & ",J0032"

                            SQL = SQL & ",J0042"

                            SQL = SQL & ",J0051"
                            SQL = SQL & ",J0052"
                            SQL = SQL & ",J0053"
                            SQL = SQL & ",J0056"

                            SQL = SQL & ",J0061"
                            SQL = SQL & ",J0062"
                            SQL = SQL & ",J0063"
                            SQL = SQL & ",J0066"

                            SQL = SQL & ",J0071"
                            SQL = SQL & ",J0072"
                            SQL = SQL & ",J0073"
                            SQL = SQL & ",J0076"

                            SQL = SQL & ",J0081"
                            SQL = SQL & ",J0082"
                            SQL = SQL & ",J0083"
                            SQL = SQL & ",J0086"

                            SQL = SQL & ",J0091"
                            SQL = SQL & ",J0092"
                            SQL = SQL & ",J0093"
                            SQL = SQL & ",J0096"

                            SQL = SQL & ",J0101"
                            SQL = SQL & ",J0102"
                            SQL = SQL & ",J0103"
                            SQL = SQL & ",J0106"

                            SQL = SQL & ",SEL"
                            SQL = SQL & ",CDATE"

                            SQL = SQL & ") Values  ("
                            ' The first six values repeat the UPDATE's NENDO, TUKI, TCD, HCD, DIV
                            ' and CHKKEY, so a later UPDATE can find this row by the same key.
                            SQL = SQL & " '" & 年度8 & "'"
                            SQL = SQL & ", null"
                            SQL = SQL & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                            SQL = SQL & "," & Val(JISYFDW2(2, ix)).ToString("000")
                            SQL = SQL & "," & CHKDIV
                            SQL = SQL & ",'" & CHKKEYSQL & "'"

                            ' Rows 8 to 41 are listed without grouping but in the same order as
                            ' the J column list above.
                            SQL = SQL & "," & Val(JISYFDW2(8, ix))
                            SQL = SQL & "," & Val(JISYFDW2(9, ix))
                            SQL = SQL & "," & Val(JISYFDW2(10, ix))
                            SQL = SQL & "," & Val(JISYFDW2(11, ix))
                            SQL = SQL & "," & Val(JISYFDW2(12, ix))
                            SQL = SQL & "," & Val(JISYFDW2(13, ix))
                            SQL = SQL & "," & Val(JISYFDW2(14, ix))
                            SQL = SQL & "," & Val(JISYFDW2(15, ix))
                            SQL = SQL & "," & Val(JISYFDW2(16, ix))
                            SQL = SQL & "," & Val(JISYFDW2(17, ix))
                            SQL = SQL & "," & Val(JISYFDW2(18, ix))
                            SQL = SQL & "," & Val(JISYFDW2(19, ix))

                            SQL = SQL & "," & Val(JISYFDW2(20, ix))
                            SQL = SQL & "," & Val(JISYFDW2(21, ix))
                            SQL = SQL & "," & Val(JISYFDW2(22, ix))
                            SQL = SQL & "," & Val(JISYFDW2(23, ix))
                            SQL = SQL & "," & Val(JISYFDW2(24, ix))
                            SQL = SQL & "," & Val(JISYFDW2(25, ix))
                            SQL = SQL & "," & Val(JISYFDW2(26, ix))
                            SQL = SQL & "," & Val(JISYFDW2(27, ix))
                            SQL = SQL & "," & Val(JISYFDW2(28, ix))
                            SQL = SQL & "," & Val(JISYFDW2(29, ix))

                            SQL = SQL & "," & Val(JISYFDW2(30, ix))
                            SQL = SQL & "," & Val(JISYFDW2(31, ix))
                            SQL = SQL & "," & Val(JISYFDW2(32, ix))
                            SQL = SQL & "," & Val(JISYFDW2(33, ix))
                            SQL = SQL & "," & Val(JISYFDW2(34, ix))
                            SQL = SQL & "," & Val(JISYFDW2(35, ix))
                            SQL = SQL & "," & Val(JISYFDW2(36, ix))
                            SQL = SQL & "," & Val(JISYFDW2(37, ix))
                            SQL = SQL & "," & Val(JISYFDW2(38, ix))
                            SQL = SQL & "," & Val(JISYFDW2(39, ix))

                            SQL = SQL & "," & Val(JISYFDW2(40, ix))
                            SQL = SQL & "," & Val(JISYFDW2(41, ix))

                            ' SEL and CDATE match the UPDATE branch, so inserted and updated rows
                            ' look alike.
                            SQL = SQL & "," & "0"

                            SQL = SQL & ", '" & Date.Today & "'"

                            SQL = SQL & ")"

                            ' The insert's result is not checked, and the loop moves on either
                            ' way.
                            dbj.ExecuteSql5(SQL)
                        End If
                    End If

                End If

            Next

        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception, including the ArgumentException for a bad prefecture.
            Throw New Exception("DJIY0502H " + ex.Message, ex)
        End Try

        ' This is reached only after the loop ends without an exception.
        rtn = True
Exit_Renamed:

        Return rtn

    End Function

End Class
