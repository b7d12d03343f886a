' Exports rows of JISY10A for a year range and a prefecture code, optionally narrowed to one
' insurer code, as a fixed-width Shift_JIS text file with one CRLF-terminated record per row.
' DJOY09005 builds the SELECT, using DigitsOnlyCode to check the numeric codes, and reads the rows
' through dbj.ExecuteSql2. For each row it looks up OLDHCD and DIV in 保険者マスタ and writes one
' formatted line. Two class-level counters carry state: OUTCNT is reset on each call and counts
' the lines written, and JISCNT adds up those counts across calls. A run that writes no lines
' leaves no file behind.
Imports System.Web
Imports System.Math
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Windows.Forms
Imports System.IO.Compression
Imports System.Web.UI
Partial Public Class FPDCLASSjH30
    '============================================================================
    '   モジュール名    :   DJOY09005（第１-１号データ）
    '
    '   機能            :   第１-１号データ作成
    '
    '   返り値          :   True - 正常終了
    '
    '   機能説明        :   データテーブルを読み込み、ファイルを作成する
    '
    '   備考            :
    '============================================================================
    Public Function DJOY09005(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gPATH As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                              ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DJOY09005_rs As OdbcDataReader = Nothing
        Dim torikomi As String = ""
        Dim STR As String = ""

        ' The select list is the year, prefecture and insurer keys followed by 25 amount columns,
        ' J0111 through J0533, in five groups of five; the record layout below depends on this
        ' order.
        torikomi = "select "
        torikomi = torikomi & " tb1.NENDO as tb1_NENDO"
        torikomi = torikomi & ",tb1.TCD as tb1_TCD"
        torikomi = torikomi & ",tb1.HCD as tb1_HCD"
        torikomi = torikomi & ",tb1.J0111 as tb1_J0111"
        torikomi = torikomi & ",tb1.J0121 as tb1_J0121"
        torikomi = torikomi & ",tb1.J0131 as tb1_J0131"
        torikomi = torikomi & ",tb1.J0132 as tb1_J0132"
        torikomi = torikomi & ",tb1.J0133 as tb1_J0133"
        torikomi = torikomi & ",tb1.J0211 as tb1_J0211"
        torikomi = torikomi & ",tb1.J0221 as tb1_J0221"
        torikomi = torikomi & ",tb1.J0231 as tb1_J0231"
        torikomi = torikomi & ",tb1.J0232 as tb1_J0232"
        torikomi = torikomi & ",tb1.J0233 as tb1_J0233"
        torikomi = torikomi & ",tb1.J0311 as tb1_J0311"
        torikomi = torikomi & ",tb1.J0321 as tb1_J0321"
        torikomi = torikomi & ",tb1.J0331 as tb1_J0331"
        torikomi = torikomi & ",tb1.J0332 as tb1_J0332"
        torikomi = torikomi & ",tb1.J0333 as tb1_J0333"
        torikomi = torikomi & ",tb1.J0411 as tb1_J0411"
        torikomi = torikomi & ",tb1.J0421 as tb1_J0421"
        torikomi = torikomi & ",tb1.J0431 as tb1_J0431"
        torikomi = torikomi & ",tb1.J0432 as tb1_J0432"
        torikomi = torikomi & ",tb1.J0433 as tb1_J0433"
        torikomi = torikomi & ",tb1.J0511 as tb1_J0511"
        torikomi = torikomi & ",tb1.J0521 as tb1_J0521"
        torikomi = torikomi & ",tb1.J0531 as tb1_J0531"
        torikomi = torikomi & ",tb1.J0532 as tb1_J0532"
        torikomi = torikomi & ",tb1.J0533 as tb1_J0533"
        torikomi = torikomi & " from JISY10A as tb1 "

        ' An empty insurer code exports every qualifying insurer of the prefecture; otherwise only
        ' that insurer's rows are exported.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Years go in as quoted literals with apostrophes doubled, while TCD goes in unquoted
            ' after the digit check. EXISTS keeps only insurers present in 保険者マスタ for the same
            ' TCD. The scalar subquery keeps a row only when 報告マスタ has J_FPD equal to 1; with no
            ' matching row it yields NULL, so the row is dropped. HCD values '901' through '914'
            ' are excluded as string comparisons.
            torikomi = torikomi & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                                          " and  " & " tb1.TCD=" & DigitsOnlyCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & "" &
                                          " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                          " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                                                                  " and  " & " HCD=tb1.HCD)=1" &
                                          " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filter as the other branch, with HCD additionally pinned to the checked insurer
            ' code.
            torikomi = torikomi & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'  " &
                                          " and  " & " tb1.TCD=" & DigitsOnlyCode(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, "gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ") & "  " &
                                          " and  " & " tb1.HCD=" & DigitsOnlyCode(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, "gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ") &
                                          " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                          " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                                                                                  " and  " & " HCD=tb1.HCD)=1" &
                                                              " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "


            '新JISコードでコード管理　20131218

        End If
        ' The sort order fixes the order of lines in the output file.
        torikomi = torikomi & " ORDER BY TCD ASC , HCD ASC "

        ' The catch below rethrows, so a caller sees either True or an exception.
        DJOY09005 = False
        Dim DJOY09005_sw As StreamWriter = Nothing
        Try
            ' Code page 932 is Shift_JIS; every character written is ASCII, so each character
            ' takes one byte.
            Dim fileEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
            OUTCNT = 0
            ' Passing False overwrites any existing file. The file is created before the query
            ' runs, and the Finally block removes it if nothing gets written.
            DJOY09005_sw = New StreamWriter(gPATH, False, fileEncoding)

            DJOY09005_rs = dbj.ExecuteSql2(torikomi)
            If DJOY09005_rs.HasRows = True Then
                While DJOY09005_rs.Read = True
                    Dim nendoDate As Date = CDate(DJOY09005_rs.Item("tb1_NENDO"))
                    ' A lookup result of "0" is treated as no old code. For example, OLDHCD 0
                    ' keeps tb1_HCD, while OLDHCD 123 puts "123" in the insurer field.
                    Dim findstring As String = Refer("保険者マスタ", "OLDHCD", "HCD=" & DJOY09005_rs.Item("tb1_HCD") & " and TCD=" & DJOY09005_rs.Item("tb1_TCD"))
                    If findstring = "0" Then findstring = ""
                    Dim yHCD As String = If(findstring <> "", findstring, DJOY09005_rs.Item("tb1_HCD"))
                    STR = ""
                    ' The header takes 100 characters: year as yy (2), prefecture (2), insurer
                    ' (3), "01" (2), today as yyMMdd (6), result kind (1), then 84 spaces. For
                    ' example, TCD 1 and HCD 5 become "01" and "005".
                    STR = STR & Date.Parse(DJOY09005_rs.Item("tb1_NENDO")).ToString("yy")               '年度(下2桁)
                    STR = STR & Val(DJOY09005_rs.Item("tb1_TCD")).ToString("00")                        '都道府県番号
                    STR = STR & Val(yHCD).ToString("000")                                                                                         '保険者番号
                    STR = STR & "01"                                                                    '編集単位
                    ' The date comes from Date.Today, so exporting the same data on different days
                    ' changes these six characters.
                    STR = STR & Date.Today.ToString("yyMMdd") '処理年月日

                    ' Val turns a non-numeric DIV into 0, and format "0" pads to at least one
                    ' digit.
                    STR = STR & Val(Refer2("保険者マスタ", "DIV", "HCD=" & DJOY09005_rs.Item("tb1_HCD") & " and TCD=" & DJOY09005_rs.Item("tb1_TCD"))).ToString("0") '結果の種類
                    STR = STR & Space(84)

                    ' Each amount takes 13 characters: a sign position holding "0" for zero or
                    ' positive values and "-" for negative ones, then the absolute value padded to
                    ' at least 12 digits. Any fraction is rounded away by the format. For example,
                    ' -123 becomes "-000000000123". A value over 12 digits makes the field, and so
                    ' the record, longer.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0111"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0121"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0131"))).ToString("000000000000"))

                    ' The *_32 columns are multiplied by 100000000 before formatting, so eight
                    ' decimal places become integer digits. For example, 0.12345678 becomes
                    ' "0000012345678". The sign test uses the unscaled value, which has the same
                    ' sign.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0132") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0132") * 100000000)).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0133"))).ToString("000000000000"))

                    STR = STR & If(DJOY09005_rs.Item("tb1_J0211") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0211"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0221") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0221"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0231") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0231"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0231"))).ToString("000000000000"))

                    ' Scaled the same way as J0132.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0232") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0232") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0232") * 100000000)).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0233") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0233"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0233"))).ToString("000000000000"))

                    STR = STR & If(DJOY09005_rs.Item("tb1_J0311") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0311"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0321") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0321"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0331") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0331"))).ToString("000000000000"))
                    ' Scaled the same way as J0132.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0332") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0332") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0332") * 100000000)).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0333") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0333"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0333"))).ToString("000000000000"))

                    STR = STR & If(DJOY09005_rs.Item("tb1_J0411") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0411"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0411"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0421") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0421"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0421"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0431") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0431"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0431"))).ToString("000000000000"))
                    ' Scaled the same way as J0132.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0432") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0432") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0432") * 100000000)).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0433") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0433"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0433"))).ToString("000000000000"))

                    STR = STR & If(DJOY09005_rs.Item("tb1_J0511") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0511"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0521") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0521"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0521"))).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0531") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0531"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0531"))).ToString("000000000000"))
                    ' Scaled the same way as J0132.
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0532") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0532") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0532") * 100000000)).ToString("000000000000"))
                    STR = STR & If(DJOY09005_rs.Item("tb1_J0533") >= 0, "0" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0533"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DJOY09005_rs.Item("tb1_J0533"))).ToString("000000000000"))

                    '空き項目
                    STR = STR & Space(599)
                    ' The 100 header characters, 25×13 = 325 amount characters and 599 filler
                    ' spaces make 1024 characters before this CRLF. Write is used instead of
                    ' WriteLine because the line ending is already in STR.
                    STR = STR & vbCrLf
                    DJOY09005_sw.Write(STR)
                    ' OUTCNT counts written lines; the Finally block uses it to decide whether to
                    ' keep the file.
                    OUTCNT = OUTCNT + 1

                End While
            End If
            ' Close flushes the output on the normal path; the Dispose in Finally covers the path
            ' where an exception is thrown.
            DJOY09005_sw.Close()

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOY09005 " & ex.Message, ex)
        Finally
            If DJOY09005_sw IsNot Nothing Then DJOY09005_sw.Dispose()
            ' This runs whether or not an exception occurred. With zero lines written, the file is
            ' deleted so that only non-empty exports remain. Otherwise the line count is added to
            ' the running total in JISCNT.
            If OUTCNT = 0 And IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DJOY09005_rs IsNot Nothing Then DJOY09005_rs.Dispose()
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY09005 = True
    End Function

    ''' <summary>
    ''' Returns the trimmed code when it is a non-empty run of ASCII digits, and otherwise throws
    ''' ArgumentException naming the parameter. The callers above insert the result into the SQL
    ''' without quotes.
    ''' </summary>
    Private Shared Function DigitsOnlyCode(ByVal value As String, ByVal paramName As String) As String
        ' Nothing is treated as an empty string, and surrounding whitespace is removed, so " 13 "
        ' returns "13".
        Dim s As String = If(value, "").Trim()
        If s.Length = 0 Then Throw New ArgumentException("数値コードが指定されていません。", paramName)
        For Each c As Char In s
            ' Characters are compared by UTF-16 code unit, so full-width digits, signs, decimal
            ' points and inner spaces are all rejected; leading zeros are kept.
            If c < "0"c OrElse c > "9"c Then Throw New ArgumentException("数値コードが不正です。", paramName)
        Next
        Return s
    End Function

End Class
