' Exports JISY101 rows for a range of years and one prefecture code, optionally narrowed to one
' insurer code, into a fixed-width text file in code page 932 (Japanese Shift-JIS), one
' 1024-character CRLF-terminated record per row. DJOY09011 builds the query, with
' ToNumericLiteral13 checking the codes that are spliced into it unquoted. It then reads rows in
' prefecture and insurer order and writes each one as a header, 28 signed 13-character amounts and
' a space filler. Along the way it relies on class state: dbj runs the query, Refer and Refer2
' look up insurer master values per row, OUTCNT counts this call's records and JISCNT accumulates
' them across calls. A run that writes no records deletes the file.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the file at gPATH for years g開始年度 through g終了年度. An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes all
    ''' qualifying insurers of the prefecture. Failures inside the Try block come back as a wrapped
    ''' exception, not as False.
    ''' </summary>
    Public Function DJOY09011(ByVal g開始年度 As String,
                              ByVal g終了年度 As String,
                              ByVal gPATH As String,
                              ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                              ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim SQL As String
        Dim dataReader As OdbcDataReader = Nothing

        SQL = ""
        ' Each amount column is aliased with a tb1_ prefix and read back by that alias, so adding
        ' a column here also needs a formatting line in the record below, at the matching
        ' position.
        SQL = "select "
        SQL = SQL & " tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.J0051 as tb1_J0051"
        SQL = SQL & ",tb1.J0061 as tb1_J0061"
        SQL = SQL & ",tb1.J0071 as tb1_J0071"
        SQL = SQL & ",tb1.J0111 as tb1_J0111"
        SQL = SQL & ",tb1.J0121 as tb1_J0121"
        SQL = SQL & ",tb1.J0131 as tb1_J0131"
        SQL = SQL & ",tb1.J0132 as tb1_J0132"
        SQL = SQL & ",tb1.J0133 as tb1_J0133"
        SQL = SQL & ",tb1.J0211 as tb1_J0211"
        SQL = SQL & ",tb1.J0221 as tb1_J0221"
        SQL = SQL & ",tb1.J0231 as tb1_J0231"
        SQL = SQL & ",tb1.J0232 as tb1_J0232"
        SQL = SQL & ",tb1.J0233 as tb1_J0233"
        SQL = SQL & ",tb1.J0311 as tb1_J0311"
        SQL = SQL & ",tb1.J0321 as tb1_J0321"
        SQL = SQL & ",tb1.J0331 as tb1_J0331"
        SQL = SQL & ",tb1.J0332 as tb1_J0332"
        SQL = SQL & ",tb1.J0333 as tb1_J0333"
        SQL = SQL & ",tb1.J0411 as tb1_J0411"
        SQL = SQL & ",tb1.J0421 as tb1_J0421"
        SQL = SQL & ",tb1.J0431 as tb1_J0431"
        SQL = SQL & ",tb1.J0432 as tb1_J0432"
        SQL = SQL & ",tb1.J0433 as tb1_J0433"
        SQL = SQL & ",tb1.J0511 as tb1_J0511"
        SQL = SQL & ",tb1.J0521 as tb1_J0521"
        SQL = SQL & ",tb1.J0531 as tb1_J0531"
        SQL = SQL & ",tb1.J0532 as tb1_J0532"
        SQL = SQL & ",tb1.J0533 as tb1_J0533"
        SQL = SQL & " from JISY101 as tb1 "
        ' Besides the optional HCD equality, both branches use the same filters. The insurer must
        ' exist in 保険者マスタ, its 報告マスタ row must have J_FPD=1, HCD 901 to 914 are excluded and DIV
        ' must be 00.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with any apostrophe doubled. The prefecture code goes in
            ' unquoted after ToNumericLiteral13 confirms it is all digits. This runs before the
            ' Try block, so a bad code throws ArgumentException unwrapped and leaves gPATH
            ' untouched.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                                "   and   tb1.TCD=" & ToNumericLiteral13(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                                "   and   tb1.DIV=00"
        Else
            ' Adds the insurer-code equality, checked the same way, so a non-digit insurer code
            ' also fails before the file is opened.
            SQL = SQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                                "   and   tb1.TCD=" & ToNumericLiteral13(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                                "   and   tb1.HCD=" & ToNumericLiteral13(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                                "   and   tb1.DIV=00 "
        End If

        ' Record order in the file follows this ordering: by prefecture, then by insurer.
        SQL = SQL & " ORDER BY TCD ASC , HCD ASC "

        ' Only the assignment after the Try block sets True, and the Catch always rethrows.
        DJOY09011 = False

        Dim sw1 As StreamWriter = Nothing
        Try
            ' Every field is built from digits, minus signs and spaces, so each record's byte
            ' length under this encoding equals its character count.
            Dim enc As Encoding = Encoding.GetEncoding(932)
            ' Reset before opening the file, so the Finally block judges only this call's output.
            ' If opening throws, the count stays 0 and an existing file at gPATH is deleted.
            OUTCNT = 0
            ' Append is False, so an existing file is overwritten, not extended.
            sw1 = New StreamWriter(gPATH, False, enc)

            'クエリー実行
            dataReader = dbj.ExecuteSql2(SQL)

            ' With no rows nothing is written, and the empty file is removed in Finally because
            ' OUTCNT stays 0.
            If dataReader.HasRows = True Then

                Dim OutputData As String = String.Empty

                ' Read returns False after the last row, which ends the loop; each pass writes
                ' exactly one record.
                Do Until dataReader.Read <> True

                    Dim TCD As String
                    Dim HCD As String

                    Dim s月 As Date

                    s月 = dataReader("tb1_NENDO")

                    ' Fetches OLDHCD for this row's HCD and TCD; despite the variable name, the
                    ' value is an insurer code.
                    TCD = Refer("保険者マスタ", "OLDHCD", "HCD=" & dataReader("tb1_HCD") & " and TCD=" & dataReader("tb1_TCD"))
                    ' A stored 0 means there is no older code, so the current HCD is used instead.
                    If TCD = "0" Then
                        TCD = ""
                    End If
                    ' Example: HCD 15 with OLDHCD 0 writes 015, while the same row with OLDHCD 7
                    ' writes 007.
                    HCD = If(TCD <> "", TCD, dataReader("tb1_HCD"))

                    OutputData = ""
                    ' Takes the two-digit year of NENDO; a date in 2023 gives 23.
                    OutputData = OutputData & DateTime.Parse(dataReader("tb1_NENDO")).ToString("yy")
                    ' Prefecture 7 becomes 07. The mask pads but does not truncate, so a wider
                    ' value would lengthen the record and shift every later field.
                    OutputData = OutputData & Val(dataReader("tb1_TCD")).ToString("00")            ' 都道府県番号
                    OutputData = OutputData & Val(HCD).ToString("000")            ' 当該団体コード
                    OutputData = OutputData & "01"
                    ' Uses the current machine date, so identical data exported on different days
                    ' differs in these six characters.
                    OutputData = OutputData & Date.Today.ToString("yyMMdd")                             ' 作成年月日
                    ' The group code from 保険者マスタ is written as one digit.
                    OutputData = OutputData & Val(Refer2("保険者マスタ", "DIV", "HCD=" & dataReader("tb1_HCD") & " and TCD=" & dataReader("tb1_TCD"))).ToString("0")               ' 団体区分
                    ' The header ends here at 100 characters: year 2, prefecture 2, insurer 3,
                    ' "01" 2, date 6, group 1 and 84 spaces.
                    OutputData = OutputData & New String(" ", 84)

                    ' Each amount field is 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, -1234
                    ' becomes -000000001234 and 56 becomes 0000000000056. The mask has no decimal
                    ' places, so any fraction is rounded away.
                    OutputData = OutputData & If(dataReader("tb1_J0051") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0051"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0051"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0061") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0061"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0061"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0071") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0071"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0071"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0111"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0121"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0131"))).ToString("000000000000"))
                    ' The x32 columns are multiplied by 100000000 first, which keeps up to eight
                    ' decimal places as integer digits: 0.25 becomes 25000000, written
                    ' 0000025000000. A value of 10000 or more needs 13 digits and widens the
                    ' record.
                    OutputData = OutputData & If(dataReader("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0132") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0132") * 100000000)).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0133"))).ToString("000000000000"))

                    ' The groups J02 to J05 each add five fields in the order 11, 21, 31, 32, 33,
                    ' matching the SELECT list. That gives 8 + 4×5 = 28 amount fields, or 364
                    ' characters.
                    OutputData = OutputData & If(dataReader("tb1_J0211") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0211"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0221") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0221"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0231") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0231"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0231"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0232") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0232") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0232") * 100000000)).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0233") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0233"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0233"))).ToString("000000000000"))

                    OutputData = OutputData & If(dataReader("tb1_J0311") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0311"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0321") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0321"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0331") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0331"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0332") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0332") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0332") * 100000000)).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0333") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0333"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0333"))).ToString("000000000000"))

                    OutputData = OutputData & If(dataReader("tb1_J0411") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0411"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0411"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0421") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0421"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0421"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0431") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0431"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0431"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0432") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0432") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0432") * 100000000)).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0433") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0433"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0433"))).ToString("000000000000"))

                    OutputData = OutputData & If(dataReader("tb1_J0511") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0511"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0521") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0521"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0521"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0531") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0531"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0531"))).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0532") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0532") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0532") * 100000000)).ToString("000000000000"))
                    OutputData = OutputData & If(dataReader("tb1_J0533") >= 0, "0" & Math.Abs(Decimal.Parse(dataReader("tb1_J0533"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dataReader("tb1_J0533"))).ToString("000000000000"))
                    'FILLER
                    OutputData = OutputData & New String(" ", 560)

                    ' The 560-space filler brings the record to 100 + 364 + 560 = 1024 characters
                    ' before the CRLF.
                    OutputData = OutputData & vbCrLf

                    sw1.Write(OutputData)

                    ' The Finally block uses this count to decide whether to keep the file and how
                    ' much to add to JISCNT.
                    OUTCNT = OUTCNT + 1

                Loop

            End If
            ' Close flushes the buffered records. The Dispose in Finally still releases the file
            ' when an exception skips this line.
            sw1.Close()

        Catch ex As System.Exception
            ' Prefixes the function name and keeps the original as InnerException, so callers can
            ' tell which export failed.
            Throw New Exception("DJOY09011 " & ex.Message, ex)
        Finally
            If sw1 IsNot Nothing Then sw1.Dispose()

            ' Runs whether or not an exception occurred. With nothing written the file is deleted;
            ' otherwise this call's count is added to JISCNT, including records written before a
            ' failure.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) = True Then
                System.IO.File.Delete(gPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, after the file decision.
            If dataReader IsNot Nothing Then
                dataReader.Dispose()
            End If

        End Try

        ' Reached only when the Try block completed, because the Catch always rethrows.
        DJOY09011 = True

    End Function

    ''' <summary>
    ''' Guards values that are spliced into SQL without quotes. NumberStyles.None accepts only the
    ''' digits 0 to 9, so signs, spaces, separators, decimal points and an empty string all raise
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function ToNumericLiteral13(ByVal value As String) As String
        Dim n As Long
        ' The digits must also fit in a Long, so anything above Long.MaxValue fails even when it
        ' is all digits.
        If Not Long.TryParse(value, System.Globalization.NumberStyles.None, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        ' Returns the original text, not n, so leading zeros survive: "07" appears as 07 in the
        ' SQL.
        Return value
    End Function

End Class
