' Builds the annual fixed-layout records for report type 12 and appends them as columns of the
' shared JISYFDW array, one column per row read. Each annual row comes from JISY08F221, filtered
' by year range, prefecture and an optional insurer. For each row, a second query pulls the
' matching JISY08F222 detail row by year, TCD and HCD. Every appended column increments OUTCNT, so
' a caller can run this after other builders and keep their columns. ToNumericLiteral14 checks the
' prefecture and insurer arguments before they are placed unquoted in the SQL.
Imports Microsoft.VisualBasic.Collection
Imports Microsoft.VisualBasic.ControlChars
Imports System.Math
Partial Public Class FPDCLASSjH30

    '*************************************************************
    '*　処理名：高齢者の医療の確保に関する法律第113条第１項提出情報１：介護状況（年報）作成処理（年報）
    '*　引数　：(I)開始年度
    '*　　　　：(I)終了年度
    '*　　　　：(I)都道府県番号
    '*　　　　：(I)保険者番号（空白時は全保険者）
    '*　返送値：True：正常終了
    '*　機能　：
    '*************************************************************
    Public Function DJOY07021F12(ByVal g開始年度 As String, ByVal g終了年度 As String,
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' SQL holds the single annual query; SQL1 is rebuilt for every annual row to fetch its
        ' detail row.
        Dim SQL As String = ""
        Dim SQL1 As String = ""

        ' dbReader walks the annual rows while dbReader1 is reused for each detail query, so both
        ' stay open at the same time on dbj.
        Dim dbReader As Odbc.OdbcDataReader = Nothing
        Dim dbReader1 As Odbc.OdbcDataReader = Nothing

        'SQL文の設定
        SQL = "Select "
        ' Aliases prefixed tb1_ are the names the loop below reads by, so renaming an alias means
        ' changing the matching dbReader lookup.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"         '年度
        SQL = SQL & ", tb1.TCD As tb1_TCD"            '都道府県番号
        SQL = SQL & ", tb1.HCD As tb1_HCD"            '保険者番号
        SQL = SQL & ", tb1.J0001 As tb1_J0001"        '運営主体
        SQL = SQL & ", tb1.J0011 As tb1_J0011"        '要支援１
        SQL = SQL & ", tb1.J0012 As tb1_J0012"        '要支援２
        SQL = SQL & ", tb1.J0013 As tb1_J0013"        '要介護１　　　２号
        SQL = SQL & ", tb1.J0014 As tb1_J0014"        '要介護２　　　２号
        SQL = SQL & ", tb1.J0015 As tb1_J0015"        '要介護３　　　２号
        SQL = SQL & ", tb1.J0017 As tb1_J0017"        '一人あたりの給付月額（現物給付）
        SQL = SQL & ", tb1.J0018 As tb1_J0018"        '一人あたりの給付月額（償還・移送）
        SQL = SQL & ", tb1.J0019 As tb1_J0019"        '一人あたりの給付月額（予防給付）
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "            '年度
        SQL = SQL & ", tb1.TCD  As tb1_TCD "                '都道府県番号
        SQL = SQL & " from JISY08F221 As tb1 "            '保険給付状況（年報）

        'WHERE文　追加
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Blank insurer number means every insurer in the prefecture. Rows must also exist in
            ' 保険者マスタ, have J_FPD=1 in 報告マスタ and carry an HCD outside '901' to '914'. Year bounds
            ' are quoted with single quotes doubled; TCD goes through ToNumericLiteral14 and is
            ' inserted unquoted.
            SQL = SQL & " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & ToNumericLiteral14(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                 & "  and " _
                 & "  tb1.DIV=60 " _
                 & "and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                 & " tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                 & "  and " _
                 & "  HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as the blank case, narrowed to one insurer whose number must also pass
            ' ToNumericLiteral14, so a non-digit insurer number throws before any query runs.
            SQL = SQL & " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                 & "  and " _
                 & "  tb1.TCD=" & ToNumericLiteral14(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                 & "  and " _
                 & "  tb1.HCD=" & ToNumericLiteral14(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                 & "  and " _
                 & "  tb1.DIV=60 " _
                 & "and " _
                 & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " _
                 & " tb1.HCD and TCD=tb1.TCD) " _
                 & " and " _
                 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                 & "  and " _
                 & "  HCD=tb1.HCD)=1 and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' The Catch always rethrows, so the method either returns True or throws, and callers get
        ' True even when no rows matched.
        DJOY07021F12 = False

        Try

            'SQL文の実行
            dbReader = dbj.ExecuteSql2(SQL)

            ' With no annual rows, nothing is appended and OUTCNT is unchanged.
            If dbReader.HasRows = True Then

                Dim t_ff As Date
                While (dbReader.Read)

                    ' NENDO is read as a Date so it can be reformatted as yyyy/MM/dd to match the
                    ' detail table's year key.
                    t_ff = dbReader("tb1_NENDO")
                    SQL1 = ""
                    SQL1 = SQL1 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL1 = SQL1 & " FROM JISY08F222 As t1"
                    ' TCD and HCD come straight from the annual row, so the detail row is matched
                    ' on the same year, prefecture and insurer.
                    SQL1 = SQL1 & " WHERE " _
                            & " t1.NENDO='" & t_ff.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbReader("tb1_TCD") _
                            & " AND t1.HCD=" & dbReader("tb1_HCD")

                    ' The previous row's detail reader is disposed before the next query replaces
                    ' it; the last one is disposed in Finally.
                    If dbReader1 IsNot Nothing Then dbReader1.Dispose()
                    dbReader1 = dbj.ExecuteSql2(SQL1)

                    ' Indexes 0..6 are used. An entry stays "0" when no detail row exists or its
                    ' column is DBNull, and is written as zero.
                    Dim s12(7) As String
                    ' Defaults of "0" make a missing detail row produce all-zero fields instead of
                    ' failing in Decimal.Parse.
                    For k As Integer = 0 To 6
                        s12(k) = "0"
                    Next
                    ' Only the first detail row is used, even if several match.
                    If dbReader1.HasRows = True Then
                        dbReader1.Read()
                        If IsDBNull(dbReader1("t1_J4501")) = False Then
                            s12(0) = dbReader1("t1_J4501")
                        End If
                        If IsDBNull(dbReader1("t1_J4502")) = False Then
                            s12(1) = dbReader1("t1_J4502")
                        End If
                        If IsDBNull(dbReader1("t1_J4503")) = False Then
                            s12(2) = dbReader1("t1_J4503")
                        End If
                        If IsDBNull(dbReader1("t1_J4504")) = False Then
                            s12(3) = dbReader1("t1_J4504")
                        End If
                        If IsDBNull(dbReader1("t1_J4505")) = False Then
                            s12(4) = dbReader1("t1_J4505")
                        End If
                        If IsDBNull(dbReader1("t1_J4508")) = False Then
                            s12(5) = dbReader1("t1_J4508")
                        End If
                        If IsDBNull(dbReader1("t1_J4509")) = False Then
                            s12(6) = dbReader1("t1_J4509")
                        End If
                    End If

                    Dim t_J4501 As String = s12(0)
                    Dim t_J4502 As String = s12(1)
                    Dim t_J4503 As String = s12(2)
                    Dim t_J4504 As String = s12(3)
                    Dim t_J4505 As String = s12(4)
                    Dim t_J4508 As String = s12(5)
                    Dim t_J4509 As String = s12(6)

                    OUTCNT = OUTCNT + 1
                    ' Preserve can grow only the last dimension, so each record is a column of 201
                    ' slots and earlier columns keep their values.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year taken from NENDO; for example 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")                              'PC年度内部処理開始年度
                    ' Val drops a non-numeric value to 0 and the format pads with zeros, so TCD 1
                    ' becomes "01" and HCD 5 becomes "005".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")                                       '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")                                      '保険者番号
                    JISYFDW(3, OUTCNT) = "12"                                                                           '調査票種別
                    ' The processing date is today's date when the method runs, not anything from
                    ' the data, so reruns on different days change this field.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                  '処理情報項目-処理年月日
                    ' The 区分 lookup filters 保険者マスタ by HCD and TCD. Val turns a
                    ' non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")  '区分
                    ' Fills the reserved area with 84 blanks.
                    JISYFDW(6, OUTCNT) = Space(84)                                                                      '予備

                    ' LenB counts bytes, so a value shorter than 10 bytes is padded with spaces to
                    ' 10. A longer value is kept whole and is not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J0001")) < 10,
                                      dbReader("tb1_J0001") & Space(10 - LenB(dbReader("tb1_J0001"))),
                                      dbReader("tb1_J0001"))                                                          '運営主体(左詰め)
                    ' Each amount becomes 13 characters: a sign character ("0" when not negative,
                    ' "-" when negative) and then the absolute value in 12 zero-padded digits. For
                    ' example, 42 gives "0000000000042" and -42 gives "-000000000042".
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J0011") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J0012") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J0013") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(dbReader("tb1_J0014") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J0015") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0015"))).ToString("000000000000"))
                    ' This field alone is scaled by 100000 before formatting, so 1.23456 becomes
                    ' 123456 and is written as "0000000123456".
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J0017") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(dbReader("tb1_J0018") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J0019") >= 0,
                                      "0" & Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(dbReader("tb1_J0019"))).ToString("000000000000"))
                    ' The detail values are strings, so the >= 0 test converts them to numbers. A
                    ' value left at its default "0" is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(t_J4501 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4501)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4501)).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(t_J4502 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4502)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4502)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(t_J4503 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4503)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4503)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(t_J4504 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4504)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4504)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(t_J4505 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4505)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4505)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(t_J4508 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4508)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4508)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(t_J4509 >= 0,
                                      "0" & Abs(Decimal.Parse(t_J4509)).ToString("000000000000"),
                                      "-" & Abs(Decimal.Parse(t_J4509)).ToString("000000000000"))
                End While
            End If
        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner exception, so the failing builder can be identified.
            Throw New Exception("DJOY07021F12 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so neither reader is left open when the method
            ' exits.
            If dbReader1 IsNot Nothing Then dbReader1.Dispose()
            If Not (dbReader Is Nothing) Then dbReader.Dispose()
        End Try

        DJOY07021F12 = True

    End Function

    ''' <summary>
    ''' Returns the trimmed argument only when it is one or more ASCII digits, so it can be placed
    ''' in SQL without quotes. For example, " 13 " gives "13", while "", Nothing or "1a" throw
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericLiteral14(ByVal value As String) As String
        ' Nothing is treated as an empty string, so it is rejected by the length check instead of
        ' raising a null error.
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then
            Throw New ArgumentException("数値ではありません: " & s)
        End If
        For Each c As Char In s
            ' Only '0' to '9' pass, so signs, decimal points and full-width digits are all
            ' rejected.
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数値ではありません: " & s)
            End If
        Next
        Return s
    End Function

End Class
