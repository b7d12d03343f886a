' Copies yearly regional figures from the in-memory work array JISYFDW2 into JISY10 (DJIY09004,
' columns tagged "Y09004") and JISY10A (DJIY09005, columns tagged "Y09005"). Each column of the
' array is one record: row 0 holds a two-digit year, row 2 an insurer code, row 7 the tag, and
' rows 8 onward the amounts. A column is written only when its tag matches, its date falls between
' the caller's bounds, and ワーク有 accepts its insurer code. For each such column a CHKKEY is built
' and an UPDATE on that key is tried, with an INSERT when no row changes. The array must be filled
' before either function is called. Both functions stop at the first blank column and rethrow any
' error prefixed with their own name.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.DBNull

Partial Public Class FPDCLASSjH30

    '地域集保
    Public Function DJIY09004(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False only when the array is missing. After that point an error is
        ' rethrown rather than returned, so a False result means nothing was written.
        DJIY09004 = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIY09004 = False
                Exit Function
            End If

            Dim sSql As String

            sSql = ""

            Dim jj As Integer
            Dim mDT, mDT1 As String
            Dim mTCD, mDIV, mCHKKEY As String

            ' Columns are records and rows are fields. GetLength(1) counts the columns, and each
            ' column jj is read as row 0 year, row 2 insurer code, row 7 tag, and rows 8 to 22
            ' amounts.
            For jj = 0 To JISYFDW2.GetLength(1) - 1
                ' The first empty year cell ends the scan, so filled columns after a gap are never
                ' written.
                If JISYFDW2(0, jj) Is Nothing OrElse JISYFDW2(0, jj) = "" Then
                    Exit For
                End If

                ' Row 0 holds a year offset from 2000. Val("23") gives 23, so mDT1 becomes
                ' "20230101", the first of January of that year. A non-numeric cell gives Val 0
                ' and so the year 2000.
                mDT1 = (Val(JISYFDW2(0, jj)) + 2000).ToString("0000") & "0101"
                ' The slashes make the text parseable, and ToString turns the date back into the
                ' current culture's full date-time text. That text is stored in NENDO and compared
                ' with the year bounds as strings, so the caller's bounds must be in the same form
                ' for the range test to act as a date range.
                mDT = DateTime.Parse(mDT1.Substring(0, 4) & "/" & mDT1.Substring(4, 2) & "/" & mDT1.Substring(6, 2)).ToString

                'キー
                If (JISYFDW2(7, jj) = "Y09004" And mDT >= g開始年度 And mDT <= g終了年度) = True Then
                    '県コード
                    mTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    '区分
                    mDIV = 3
                    ' The insurer code goes into the key as three digits, so "5" and "005" give the
                    ' same key.
                    mCHKKEY = DateTime.Parse(mDT).ToString("yyyy") & "000000" & mTCD & Val(JISYFDW2(2, jj)).ToString("000") & Int32.Parse(mDIV).ToString("00")

                    '保険者マスタ（保険者区分）チェック
                    If ワーク有(JISYFDW2(2, jj), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then

                        ' Reached only for columns tagged Y09004 whose date lies within the bounds
                        ' and whose insurer code ワーク有 accepts against 保険者マスタ, filtered to this
                        ' prefecture and SEL=1.
                        sSql = ""
                        sSql = sSql & "UPDATE JISY10"
                        sSql = sSql & "   SET "
                        sSql = sSql & "NENDO = '" & mDT & "'"
                        sSql = sSql & ",TUKI = null"
                        sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sSql = sSql & ",HCD = " & Val(JISYFDW2(2, jj)).ToString("000")
                        sSql = sSql & ",DIV = " & 3
                        ' CHKKEY is the year, six zeros, the prefecture code, the three-digit
                        ' insurer code and the two-digit division. With year 2023, prefecture
                        ' "13", insurer 5 and division 3 it is "20230000001300503".
                        sSql = sSql & ",CHKKEY = '" & mCHKKEY.Replace("'", "''") & "'"
                        sSql = sSql & ",J0211 = " & Val(JISYFDW2(8, jj))
                        sSql = sSql & ",J0221 = " & Val(JISYFDW2(9, jj))
                        sSql = sSql & ",J0231 = " & Val(JISYFDW2(10, jj))
                        ' Rows 11, 16 and 21 are scaled down by 100,000,000 before storing, so
                        ' 250000000 becomes 2.5. The other amount rows are stored as Val gives
                        ' them, and non-numeric text becomes 0.
                        sSql = sSql & ",J0232 = " & Val(JISYFDW2(11, jj)) / 100000000
                        sSql = sSql & ",J0233 = " & Val(JISYFDW2(12, jj))
                        sSql = sSql & ",J0311 = " & Val(JISYFDW2(13, jj))
                        sSql = sSql & ",J0321 = " & Val(JISYFDW2(14, jj))
                        sSql = sSql & ",J0331 = " & Val(JISYFDW2(15, jj))
                        sSql = sSql & ",J0332 = " & Val(JISYFDW2(16, jj)) / 100000000
                        sSql = sSql & ",J0333 = " & Val(JISYFDW2(17, jj))
                        sSql = sSql & ",J0511 = " & Val(JISYFDW2(18, jj))
                        sSql = sSql & ",J0521 = " & Val(JISYFDW2(19, jj))
                        sSql = sSql & ",J0531 = " & Val(JISYFDW2(20, jj))
                        sSql = sSql & ",J0532 = " & Val(JISYFDW2(21, jj)) / 100000000
                        sSql = sSql & ",J0533 = " & Val(JISYFDW2(22, jj))
                        sSql = sSql & ",SEL = 0"
                        ' CDATE gets today's date as text in the current culture's format, quoted
                        ' as a string literal.
                        sSql = sSql & ",CDATE = '" & DateTime.Today & "'"

                        sSql = sSql & " WHERE "
                        ' Matching only on CHKKEY makes the key the identity of the row. Every SET
                        ' column, including NENDO, TCD, HCD and DIV, is rewritten from this
                        ' column's values.
                        sSql = sSql & "CHKKEY = '" & mCHKKEY.Replace("'", "''") & "'"

                        ' The return of ExecuteSql5 is treated as the affected row count. Zero or
                        ' less means no row had this key, so the same values are inserted instead,
                        ' and a second run over the same data overwrites rows rather than adding
                        ' them.
                        If dbj.ExecuteSql5(sSql) <= 0 Then

                            'データ追加
                            sSql = ""
                            sSql = sSql & "Insert Into JISY10"
                            sSql = sSql & "  ("
                            sSql = sSql & "NENDO"
                            sSql = sSql & ",TUKI"
                            sSql = sSql & ",TCD"
                            sSql = sSql & ",HCD"
                            sSql = sSql & ",DIV"
                            sSql = sSql & ",CHKKEY"
                            sSql = sSql & ",J0211"
                            sSql = sSql & ",J0221"
                            sSql = sSql & ",J0231"
                            sSql = sSql & ",J0232"
                            sSql = sSql & ",J0233"
                            sSql = sSql & ",J0311"
                            sSql = sSql & ",J0321"
                            sSql = sSql & ",J0331"
                            sSql = sSql & ",J0332"
                            sSql = sSql & ",J0333"
                            sSql = sSql & ",J0511"
                            sSql = sSql & ",J0521"
                            sSql = sSql & ",J0531"
                            sSql = sSql & ",J0532"
                            sSql = sSql & ",J0533"
                            sSql = sSql & ",SEL"
                            sSql = sSql & ",CDATE"
                            sSql = sSql & ") Values  ("
                            ' The values must stay in the same order as the column list above.
                            ' Amount rows 8 to 22 map in turn to J0211 through J0533, with the
                            ' same three rows scaled.
                            sSql = sSql & " '" & mDT & "'"              'NENDO
                            sSql = sSql & ", null"                      'TUKI
                            sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                     'TCD
                            sSql = sSql & "," & Val(JISYFDW2(2, jj)).ToString("000") 'HCD
                            sSql = sSql & "," & 3                      'DIV
                            sSql = sSql & ",'" & mCHKKEY.Replace("'", "''") & "'"            'CHKKEY
                            sSql = sSql & "," & Val(JISYFDW2(8, jj))
                            sSql = sSql & "," & Val(JISYFDW2(9, jj))
                            sSql = sSql & "," & Val(JISYFDW2(10, jj))
                            sSql = sSql & "," & Val(JISYFDW2(11, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(12, jj))
                            sSql = sSql & "," & Val(JISYFDW2(13, jj))
                            sSql = sSql & "," & Val(JISYFDW2(14, jj))
                            sSql = sSql & "," & Val(JISYFDW2(15, jj))
                            sSql = sSql & "," & Val(JISYFDW2(16, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(17, jj))
                            sSql = sSql & "," & Val(JISYFDW2(18, jj))
                            sSql = sSql & "," & Val(JISYFDW2(19, jj))
                            sSql = sSql & "," & Val(JISYFDW2(20, jj))
                            sSql = sSql & "," & Val(JISYFDW2(21, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(22, jj))
                            sSql = sSql & "," & "0"     'SEL
                            sSql = sSql & ", '" & DateTime.Today & "'"
                            sSql = sSql & ")"

                            ' Each column is sent as its own statement. An exception here ends the
                            ' loop after the earlier columns' statements have already been
                            ' executed.
                            dbj.ExecuteSql5(sSql)

                        End If

                    End If

                End If

            Next

        Catch ex As Exception
            ' The message is prefixed with the function name and the original error is kept as the
            ' inner exception. The caller receives an exception, never a False result, for
            ' failures inside the loop.
            Throw New Exception("DJIY09004 " & ex.Message, ex)

        End Try

        ' True is reached whenever the loop ends, even if no column matched or was written.
        DJIY09004 = True

    End Function


    '地域集計
    Public Function DJIY09005(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as DJIY09004, but for tag Y09005, table JISY10A, division "00",
        ' and five amount groups read from rows 8 to 32.
        DJIY09005 = False
        Try
            If JISYFDW2 Is Nothing Then
                DJIY09005 = False
                Exit Function
            End If

            Dim sSql As String

            sSql = ""

            Dim jj As Integer
            Dim mDT, mDT1 As String
            Dim mTCD, mDIV, mCHKKEY As String

            For jj = 0 To JISYFDW2.GetLength(1) - 1
                If JISYFDW2(0, jj) Is Nothing OrElse JISYFDW2(0, jj) = "" Then
                    Exit For
                End If

                ' The year is derived exactly as in DJIY09004, so the same bound format applies.
                mDT1 = (Val(JISYFDW2(0, jj)) + 2000).ToString("0000") & "0101"
                mDT = DateTime.Parse(mDT1.Substring(0, 4) & "/" & mDT1.Substring(4, 2) & "/" & mDT1.Substring(6, 2)).ToString

                'キー
                If (JISYFDW2(7, jj) = "Y09005" And mDT >= g開始年度 And mDT <= g終了年度) = True Then
                    '県コード
                    mTCD = gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                    '区分
                    mDIV = "00"
                    ' With division "00" the key ends in "00". Year 2023, prefecture "13" and
                    ' insurer 5 give "20230000001300500".
                    mCHKKEY = DateTime.Parse(mDT).ToString("yyyy") & "000000" & mTCD & Val(JISYFDW2(2, jj)).ToString("000") & Int32.Parse(mDIV).ToString("00")

                    '保険者マスタ（保険者区分）チェック
                    If ワーク有(JISYFDW2(2, jj), "保険者マスタ", "HCD", "TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & "  And  SEL=1") = True Then

                        ' Reached only for Y09005 columns within the bounds whose insurer code
                        ' passes the same ワーク有 check.
                        sSql = ""
                        sSql = sSql & "UPDATE JISY10A"
                        sSql = sSql & "   SET "
                        sSql = sSql & "NENDO = '" & mDT & "'"
                        sSql = sSql & ",TUKI = null"
                        sSql = sSql & ",TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
                        sSql = sSql & ",HCD = " & Val(JISYFDW2(2, jj)).ToString("000")
                        ' DIV is written as an unquoted 00, a numeric literal, while CHKKEY
                        ' carries the two characters "00".
                        sSql = sSql & ",DIV = 00"
                        sSql = sSql & ",CHKKEY = '" & mCHKKEY.Replace("'", "''") & "'"
                        ' Rows 8 to 32 fill J0111 to J0533 in five groups of five, J01 through
                        ' J05. The fourth field of each group (rows 11, 16, 21, 26 and 31) is
                        ' divided by 100,000,000.
                        sSql = sSql & ",J0111 = " & Val(JISYFDW2(8, jj))
                        sSql = sSql & ",J0121 = " & Val(JISYFDW2(9, jj))
                        sSql = sSql & ",J0131 = " & Val(JISYFDW2(10, jj))
                        sSql = sSql & ",J0132 = " & Val(JISYFDW2(11, jj)) / 100000000
                        sSql = sSql & ",J0133 = " & Val(JISYFDW2(12, jj))
                        sSql = sSql & ",J0211 = " & Val(JISYFDW2(13, jj))
                        sSql = sSql & ",J0221 = " & Val(JISYFDW2(14, jj))
                        sSql = sSql & ",J0231 = " & Val(JISYFDW2(15, jj))
                        sSql = sSql & ",J0232 = " & Val(JISYFDW2(16, jj)) / 100000000
                        sSql = sSql & ",J0233 = " & Val(JISYFDW2(17, jj))
                        sSql = sSql & ",J0311 = " & Val(JISYFDW2(18, jj))
                        sSql = sSql & ",J0321 = " & Val(JISYFDW2(19, jj))
                        sSql = sSql & ",J0331 = " & Val(JISYFDW2(20, jj))
                        sSql = sSql & ",J0332 = " & Val(JISYFDW2(21, jj)) / 100000000
                        sSql = sSql & ",J0333 = " & Val(JISYFDW2(22, jj))
                        sSql = sSql & ",J0411 = " & Val(JISYFDW2(23, jj))
                        sSql = sSql & ",J0421 = " & Val(JISYFDW2(24, jj))
                        sSql = sSql & ",J0431 = " & Val(JISYFDW2(25, jj))
                        sSql = sSql & ",J0432 = " & Val(JISYFDW2(26, jj)) / 100000000
                        sSql = sSql & ",J0433 = " & Val(JISYFDW2(27, jj))
                        sSql = sSql & ",J0511 = " & Val(JISYFDW2(28, jj))
                        sSql = sSql & ",J0521 = " & Val(JISYFDW2(29, jj))
                        sSql = sSql & ",J0531 = " & Val(JISYFDW2(30, jj))
                        sSql = sSql & ",J0532 = " & Val(JISYFDW2(31, jj)) / 100000000
                        sSql = sSql & ",J0533 = " & Val(JISYFDW2(32, jj))
                        sSql = sSql & ",SEL = 0"
                        sSql = sSql & ",CDATE = '" & DateTime.Today & "'"

                        sSql = sSql & " WHERE "
                        sSql = sSql & "CHKKEY = '" & mCHKKEY.Replace("'", "''") & "'"

                        ' This is the same update-then-insert pattern: a row count of zero or less
                        ' means no JISY10A row had this key yet.
                        If dbj.ExecuteSql5(sSql) <= 0 Then

                            'データ追加
                            sSql = ""
                            sSql = sSql & "Insert Into JISY10A"
                            sSql = sSql & "  ("
                            sSql = sSql & "NENDO"
                            sSql = sSql & ",TUKI"
                            sSql = sSql & ",TCD"
                            sSql = sSql & ",HCD"
                            sSql = sSql & ",DIV"
                            sSql = sSql & ",CHKKEY"
                            sSql = sSql & ",J0111"
                            sSql = sSql & ",J0121"
                            sSql = sSql & ",J0131"
                            sSql = sSql & ",J0132"
                            sSql = sSql & ",J0133"
                            sSql = sSql & ",J0211"
                            sSql = sSql & ",J0221"
                            sSql = sSql & ",J0231"
                            sSql = sSql & ",J0232"
                            sSql = sSql & ",J0233"
                            sSql = sSql & ",J0311"
                            sSql = sSql & ",J0321"
                            sSql = sSql & ",J0331"
                            sSql = sSql & ",J0332"
                            sSql = sSql & ",J0333"
                            sSql = sSql & ",J0411"
                            sSql = sSql & ",J0421"
                            sSql = sSql & ",J0431"
                            sSql = sSql & ",J0432"
                            sSql = sSql & ",J0433"
                            sSql = sSql & ",J0511"
                            sSql = sSql & ",J0521"
                            sSql = sSql & ",J0531"
                            sSql = sSql & ",J0532"
                            sSql = sSql & ",J0533"
                            sSql = sSql & ",SEL"
                            sSql = sSql & ",CDATE"
                            sSql = sSql & ") Values  ("
                            sSql = sSql & " '" & mDT & "'"              'NENDO
                            sSql = sSql & ", null"                      'TUKI
                            sSql = sSql & "," & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ                     'TCD
                            sSql = sSql & "," & Val(JISYFDW2(2, jj)).ToString("000") 'HCD
                            sSql = sSql & "," & "00"                      'DIV
                            sSql = sSql & ",'" & mCHKKEY.Replace("'", "''") & "'"            'CHKKEY
                            ' The value order mirrors the column list, from row 8 for J0111 up to
                            ' row 32 for J0533, with the same five scaled rows.
                            sSql = sSql & "," & Val(JISYFDW2(8, jj))
                            sSql = sSql & "," & Val(JISYFDW2(9, jj))
                            sSql = sSql & "," & Val(JISYFDW2(10, jj))
                            sSql = sSql & "," & Val(JISYFDW2(11, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(12, jj))
                            sSql = sSql & "," & Val(JISYFDW2(13, jj))
                            sSql = sSql & "," & Val(JISYFDW2(14, jj))
                            sSql = sSql & "," & Val(JISYFDW2(15, jj))
                            sSql = sSql & "," & Val(JISYFDW2(16, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(17, jj))
                            sSql = sSql & "," & Val(JISYFDW2(18, jj))
                            sSql = sSql & "," & Val(JISYFDW2(19, jj))
                            sSql = sSql & "," & Val(JISYFDW2(20, jj))
                            sSql = sSql & "," & Val(JISYFDW2(21, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(22, jj))
                            sSql = sSql & "," & Val(JISYFDW2(23, jj))
                            sSql = sSql & "," & Val(JISYFDW2(24, jj))
                            sSql = sSql & "," & Val(JISYFDW2(25, jj))
                            sSql = sSql & "," & Val(JISYFDW2(26, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(27, jj))
                            sSql = sSql & "," & Val(JISYFDW2(28, jj))
                            sSql = sSql & "," & Val(JISYFDW2(29, jj))
                            sSql = sSql & "," & Val(JISYFDW2(30, jj))
                            sSql = sSql & "," & Val(JISYFDW2(31, jj)) / 100000000
                            sSql = sSql & "," & Val(JISYFDW2(32, jj))
                            sSql = sSql & "," & "0"     'SEL
                            sSql = sSql & ", '" & DateTime.Today & "'"
                            sSql = sSql & ")"

                            ' As in DJIY09004, each insert runs on its own, so an exception leaves
                            ' earlier columns already written.
                            dbj.ExecuteSql5(sSql)

                        End If

                    End If

                End If

            Next


        Catch ex As Exception
            ' The error is wrapped with this function's name and the original is kept as the inner
            ' exception.
            Throw New Exception("DJIY09005 " & ex.Message, ex)

        End Try

        ' True is returned once the loop finishes, whether or not any column qualified.
        DJIY09005 = True

    End Function
End Class
