' Reads rows of JISKT222 for a span of years and one prefecture number, and optionally one insurer
' number, and turns each row into a fixed-width record. Each record is stored as a new
' second-dimension slot of the shared array JISYFDW, and OUTCNT grows by one per row. Because
' earlier slots are kept, repeated calls add to what is already there. The query runs through
' dbj.ExecuteSql2, and Refer2 supplies one lookup value per row. The method either returns True or
' throws an exception whose message is prefixed with its name.
Imports System.Data.Odbc
Imports System.Math
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The result is True whenever no exception occurs, whether or not any rows matched; callers
    ''' learn how many records were added by comparing OUTCNT before and after the call.
    ''' </summary>
    Public Function DJOK2232(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim myrs As OdbcDataReader = Nothing
        Dim Str As String = ""
        ' The column aliases built here are the keys that the loop below reads back, so renaming
        ' one means changing both places.
        Str = "Select "
        Str &= " tb1.NENDO As tb1_NENDO"
        Str &= ", tb1.TCD As tb1_TCD"
        Str &= ", tb1.HCD As tb1_HCD"
        Str &= ", tb1.J0761 As tb1_J0761"
        Str &= ", tb1.J0762 As tb1_J0762"
        Str &= ", tb1.J0763 As tb1_J0763"
        Str &= ", tb1.J0771 As tb1_J0771"
        Str &= ", tb1.J0772 As tb1_J0772"
        Str &= ", tb1.J0773 As tb1_J0773"
        Str &= ", tb1.J0781 As tb1_J0781"
        Str &= ", tb1.J0782 As tb1_J0782"
        Str &= ", tb1.J0783 As tb1_J0783"
        Str &= ", tb1.J0791 As tb1_J0791"
        Str &= ", tb1.J0792 As tb1_J0792"
        Str &= ", tb1.J0793 As tb1_J0793"
        Str &= ", tb1.J0801 As tb1_J0801"
        Str &= ", tb1.J0802 As tb1_J0802"
        Str &= ", tb1.J0803 As tb1_J0803"
        Str &= ", tb1.J0811 As tb1_J0811"
        Str &= ", tb1.J0812 As tb1_J0812"
        Str &= ", tb1.J0813 As tb1_J0813"
        Str &= ", tb1.J0821 As tb1_J0821"
        Str &= ", tb1.J0822 As tb1_J0822"
        Str &= ", tb1.J0823 As tb1_J0823"
        Str &= ", tb1.J0831 As tb1_J0831"
        Str &= ", tb1.J0832 As tb1_J0832"
        Str &= ", tb1.J0833 As tb1_J0833"
        Str &= " from JISKT222 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture that also appears in
        ' 保険者マスタ, apart from HCD 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted after doubling any single quote. The prefecture number
            ' goes through Val and is compared unquoted, so "07" becomes 7 and text with no
            ' leading digits becomes 0.
            Str &= " where " & " " _
                         & "tb1.NENDO" _
                         & " between '" & Replace(g開始年度, "'", "''") _
                         & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & " " & " and " & "  " _
                         & "tb1.TCD" & "=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                         & "and " & "  " _
                         & "EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)" _
                         & "  " & "and " & " " _
                         & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' This branch adds an unquoted HCD match built the same way, so "012" becomes 12. The
            ' 901 to 914 exclusion still applies, which means asking for 905 returns no rows.
            Str &= " where " & " " _
                         & "tb1.NENDO" _
                         & " between '" & Replace(g開始年度, "'", "''") _
                         & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                         & " " & " and " & "  " _
                         & "tb1.TCD" & "=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                         & "  " & "and " & "  " _
                         & "tb1.HCD" & "=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                         & "and " & "  " _
                         & "EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD =  tb1.HCD)" _
                         & "  " & "and " & " " _
                         & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & " "
        End If
        ' This False is overwritten on the normal exit and is never returned, because every other
        ' path throws.
        DJOK2232 = False
        Try
            myrs = dbj.ExecuteSql2(Str)
            If myrs.HasRows = True Then
                ' The loop runs while Read returns True and stops at the first False.
                Do Until myrs.Read <> True
                    Dim 年度 As Date
                    年度 = myrs("tb1_NENDO")

                    ' OUTCNT is raised before use, so a record goes to the next free index; when
                    ' OUTCNT starts at 0, index 0 stays empty.
                    OUTCNT = OUTCNT + 1
                    ' With Preserve only the last dimension may change, so the field dimension
                    ' stays at 0 to 200 and earlier records are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year is parsed as a date and cut to two digits, so a value read as
                    ' 2023-04-01 becomes "23"; a value that cannot be parsed throws and reaches
                    ' the Catch below.
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(myrs("tb1_NENDO"))).ToString("yy") '処理年度
                    ' The prefecture number is zero-padded to two digits, so 7 becomes "07"; the
                    ' insurer number on the next line is padded to three, so 5 becomes "005".
                    JISYFDW(1, OUTCNT) = Format(Val(myrs("tb1_TCD")), "00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Format(Val(myrs("tb1_HCD")), "000") '保険者番号
                    JISYFDW(3, OUTCNT) = "02"
                    ' The creation date is today's date in yyMMdd form, so two runs on different
                    ' days produce different records from the same data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The division value is looked up by HCD and TCD and reduced to one digit
                    ' through Val, so a non-numeric result becomes "0".
                    JISYFDW(5, OUTCNT) = Format(Val(Refer2("保険者マスタ", "DIV", "HCD=" & myrs("tb1_HCD") & " and TCD=" & myrs("tb1_TCD"))), "0")
                    ' Field 6 is a block of 84 blanks; fields 7 to 76 are not set by this method.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Each amount becomes a sign character followed by a 12-digit absolute value:
                    ' "0" for zero or positive, "-" for negative. For example, 1234 becomes
                    ' "0000000001234" and -56 becomes "-000000000056".
                    JISYFDW(77, OUTCNT) = If(myrs("tb1_J0761") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0761"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0761"))), "000000000000"))
                    JISYFDW(78, OUTCNT) = If(myrs("tb1_J0762") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0762"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0762"))), "000000000000"))
                    JISYFDW(79, OUTCNT) = If(myrs("tb1_J0763") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0763"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0763"))), "000000000000"))
                    ' The 24 amount columns fill fields 77 to 100 in the same order as the SELECT
                    ' list, three J columns per group.
                    JISYFDW(80, OUTCNT) = If(myrs("tb1_J0771") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0771"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0771"))), "000000000000"))
                    JISYFDW(81, OUTCNT) = If(myrs("tb1_J0772") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0772"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0772"))), "000000000000"))
                    JISYFDW(82, OUTCNT) = If(myrs("tb1_J0773") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0773"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0773"))), "000000000000"))
                    JISYFDW(83, OUTCNT) = If(myrs("tb1_J0781") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0781"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0781"))), "000000000000"))
                    JISYFDW(84, OUTCNT) = If(myrs("tb1_J0782") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0782"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0782"))), "000000000000"))
                    JISYFDW(85, OUTCNT) = If(myrs("tb1_J0783") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0783"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0783"))), "000000000000"))
                    JISYFDW(86, OUTCNT) = If(myrs("tb1_J0791") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0791"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0791"))), "000000000000"))
                    JISYFDW(87, OUTCNT) = If(myrs("tb1_J0792") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0792"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0792"))), "000000000000"))
                    JISYFDW(88, OUTCNT) = If(myrs("tb1_J0793") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0793"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0793"))), "000000000000"))
                    JISYFDW(89, OUTCNT) = If(myrs("tb1_J0801") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0801"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0801"))), "000000000000"))
                    JISYFDW(90, OUTCNT) = If(myrs("tb1_J0802") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0802"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0802"))), "000000000000"))
                    JISYFDW(91, OUTCNT) = If(myrs("tb1_J0803") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0803"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0803"))), "000000000000"))
                    JISYFDW(92, OUTCNT) = If(myrs("tb1_J0811") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0811"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0811"))), "000000000000"))
                    JISYFDW(93, OUTCNT) = If(myrs("tb1_J0812") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0812"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0812"))), "000000000000"))
                    JISYFDW(94, OUTCNT) = If(myrs("tb1_J0813") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0813"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0813"))), "000000000000"))
                    JISYFDW(95, OUTCNT) = If(myrs("tb1_J0821") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0821"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0821"))), "000000000000"))
                    JISYFDW(96, OUTCNT) = If(myrs("tb1_J0822") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0822"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0822"))), "000000000000"))
                    JISYFDW(97, OUTCNT) = If(myrs("tb1_J0823") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0823"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0823"))), "000000000000"))
                    JISYFDW(98, OUTCNT) = If(myrs("tb1_J0831") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0831"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0831"))), "000000000000"))
                    JISYFDW(99, OUTCNT) = If(myrs("tb1_J0832") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0832"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0832"))), "000000000000"))
                    JISYFDW(100, OUTCNT) = If(myrs("tb1_J0833") >= 0, "0" & Format(Abs(Decimal.Parse(myrs("tb1_J0833"))), "000000000000"), "-" & Format(Abs(Decimal.Parse(myrs("tb1_J0833"))), "000000000000"))

                Loop
            End If
            ' The jump leaves the Try block, so the Finally block runs before the True assignment.
            GoTo OK_EXIT
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can trace the failing row's error.
            Throw New Exception("DJOK2232 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the exception path; it stays
            ' Nothing only if ExecuteSql2 itself failed.
            If myrs IsNot Nothing Then
                myrs.Dispose()
            End If
        End Try
OK_EXIT:
        DJOK2232 = True
    End Function

End Class
