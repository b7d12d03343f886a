' Reads per-year rows from JISY07022 for one TCD and a range of NENDO values, optionally narrowed
' to one HCD, and turns each row into fixed-width text fields. The fields are appended as new
' columns of the shared two-dimensional array JISYFDW, whose column counter OUTCNT is also shared.
' Rows already in the array are kept, so repeated calls keep adding to it. Each field is either a
' code padded with zeros, a header value, a text padded to ten bytes, or a 13-character signed
' number.
Imports TALBETRA.modJCOM
Imports TALBETRA.modFile
Imports TALBETRA.modString
Imports System.Data.Odbc


Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been appended; any failure is rethrown instead of
    ''' returning False.
    ''' </summary>
    Function DJOY060222(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbReader As OdbcDataReader = Nothing
        Dim SQLSTR As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads values only by these alias
        ' names.
        SQLSTR = "Select "
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J3021 As tb1_J3021"
        SQLSTR &= ", tb1.J3031 As tb1_J3031"
        SQLSTR &= ", tb1.J300101 As tb1_J300101"
        SQLSTR &= ", tb1.J304101 As tb1_J304101"
        SQLSTR &= ", tb1.J304401 As tb1_J304401"
        SQLSTR &= ", tb1.J304501 As tb1_J304501"
        SQLSTR &= ", tb1.J300102 As tb1_J300102"
        SQLSTR &= ", tb1.J304102 As tb1_J304102"
        SQLSTR &= ", tb1.J304402 As tb1_J304402"
        SQLSTR &= ", tb1.J304502 As tb1_J304502"
        SQLSTR &= ", tb1.J300103 As tb1_J300103"
        SQLSTR &= ", tb1.J304103 As tb1_J304103"
        SQLSTR &= ", tb1.J304403 As tb1_J304403"
        SQLSTR &= ", tb1.J304503 As tb1_J304503"
        SQLSTR &= ", tb1.J300104 As tb1_J300104"
        SQLSTR &= ", tb1.J304104 As tb1_J304104"
        SQLSTR &= ", tb1.J304404 As tb1_J304404"
        SQLSTR &= ", tb1.J304504 As tb1_J304504"
        SQLSTR &= ", tb1.J300105 As tb1_J300105"
        SQLSTR &= ", tb1.J304105 As tb1_J304105"
        SQLSTR &= ", tb1.J304405 As tb1_J304405"
        SQLSTR &= ", tb1.J304505 As tb1_J304505"
        SQLSTR &= ", tb1.J300106 As tb1_J300106"
        SQLSTR &= ", tb1.J304106 As tb1_J304106"
        SQLSTR &= ", tb1.J304406 As tb1_J304406"
        SQLSTR &= ", tb1.J304506 As tb1_J304506"
        SQLSTR &= ", tb1.J300107 As tb1_J300107"
        SQLSTR &= ", tb1.J304107 As tb1_J304107"
        SQLSTR &= ", tb1.J304407 As tb1_J304407"
        SQLSTR &= ", tb1.J304507 As tb1_J304507"
        SQLSTR &= ", tb1.J3191 As tb1_J3191"
        SQLSTR &= ", tb1.J3201 As tb1_J3201"
        SQLSTR &= ", tb1.J3205 As tb1_J3205"
        SQLSTR &= ", tb1.J3211 As tb1_J3211"
        SQLSTR &= ", tb1.J3215 As tb1_J3215"
        SQLSTR &= ", tb1.J5191 As tb1_J5191"
        SQLSTR &= ", tb1.J5211 As tb1_J5211"
        SQLSTR &= ", tb1.J5215 As tb1_J5215"
        SQLSTR &= " from JISY07022 As tb1 "
        ' An empty gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ selects every HCD for the TCD; otherwise a filter for that one HCD
        ' is added. In both branches apostrophes in the year bounds are doubled, and the codes
        ' pass through Val, so "13abc" becomes 13 and non-numeric text becomes 0. Rows must also
        ' exist in 保険者マスタ and have J_FPD = 1 in 報告マスタ, and HCD values 901 to 914 are left out.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and   tb1.DIV=01"
        Else
            SQLSTR &= " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and   tb1.DIV=01 "
        End If
        ' The result stays False unless the Try block finishes without an exception.
        DJOY060222 = False
        Try

            ' The reader returned by dbj.ExecuteSql2 is held open through the loop and disposed in
            ' Finally.
            dbReader = dbj.ExecuteSql2(SQLSTR)

            ' With no rows, nothing is appended and the method still returns True.
            If dbReader.HasRows Then

                Do Until Not dbReader.Read

                    ' Assigning to a Date forces a conversion, so a NENDO value that cannot become
                    ' a date raises an exception here, before OUTCNT changes.
                    Dim NENDO As Date = dbReader("tb1_NENDO")

                    ' OUTCNT is incremented before it is used, so each row goes one column after
                    ' the last filled one.
                    OUTCNT += 1

                    ' ReDim Preserve can only grow the last dimension, so rows become columns and
                    ' the field dimension stays fixed at 0 to 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Keeps only the two-digit year, so a NENDO of 2019-04-01 gives "19".
                    JISYFDW(0, OUTCNT) = System.DateTime.Parse(dbReader("tb1_NENDO")).ToString("yy")

                    ' The TCD is padded to two digits, so 7 becomes "07".
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    ' The HCD is padded to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")

                    ' This field is the constant "02" for every row this method writes.
                    JISYFDW(3, OUTCNT) = "02"

                    ' The run date is stamped as yyMMdd, so the same data gives different output
                    ' on different days.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")

                    ' Refer2 is called with the current row's HCD and TCD in its condition, and
                    ' the result is passed through Val and written as one digit, so an empty
                    ' result gives "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")

                    ' Field 6 is 84 spaces of padding.
                    JISYFDW(6, OUTCNT) = Space(84)

                    '②FシートよりD,I～P項目
                    '③DシートよりE～P項目


                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J3021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3021"))).ToString("000000000000")) '76 


                    ' Signed numbers use a sign character followed by twelve zero-padded digits of
                    ' the absolute value: 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234", 13 characters in both cases.
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J3031") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3031"))).ToString("000000000000")) '77 



                    ' Text shorter than ten bytes, as counted by LenB, is padded with spaces, so
                    ' "ABC" gets seven spaces. Text of ten bytes or more is kept as it is.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J300101")) < 10, dbReader("tb1_J300101") & Space(10 - LenB(dbReader("tb1_J300101"))), dbReader("tb1_J300101")) '78　

                    ' The signed 13-character format is the same as for the J3021 and J3031 fields
                    ' above.
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J304101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304101"))).ToString("000000000000")) '79 

                    ' The value is scaled by 100000 and written as a whole number, so 0.12345
                    ' gives "0000000012345". Because of Math.Abs, the leading character is always
                    ' "0".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304401") * 100000)).ToString("000000000000").ToString '80 

                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J304501") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304501"))).ToString("000000000000")) '81 

                    ' Entries 47 to 53 hold the text fields J300101 to J300107. Each is followed
                    ' by its J3041, J3044 and J3045 values, which fill three entries from 79
                    ' onward.
                    JISYFDW(48, OUTCNT) = If(LenB(dbReader("tb1_J300102")) < 10, dbReader("tb1_J300102") & Space(10 - LenB(dbReader("tb1_J300102"))), dbReader("tb1_J300102")) '83 


                    ' The same pattern as the first group repeats for suffixes 02 to 07: signed
                    ' number, scaled ratio, signed number, each group three entries further on.
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J304102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304102"))).ToString("000000000000")) '84 
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304402") * 100000)).ToString("000000000000").ToString '85 
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J304502") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304502"))).ToString("000000000000"))  '86 
                    ' Text for suffix 03, padded to ten bytes by the same rule.
                    JISYFDW(49, OUTCNT) = If(LenB(dbReader("tb1_J300103")) < 10, dbReader("tb1_J300103") & Space(10 - LenB(dbReader("tb1_J300103"))), dbReader("tb1_J300103")) '87 

                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J304103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304103"))).ToString("000000000000")) '88 
                    ' Scaled ratio for suffix 03, with no sign kept.
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304403") * 100000)).ToString("000000000000").ToString '89 
                    JISYFDW(87, OUTCNT) = If(dbReader("tb1_J304503") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304503"))).ToString("000000000000")) '90 
                    JISYFDW(50, OUTCNT) = If(LenB(dbReader("tb1_J300104")) < 10, dbReader("tb1_J300104") & Space(10 - LenB(dbReader("tb1_J300104"))), dbReader("tb1_J300104")) '91 
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J304104") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304104"))).ToString("000000000000")) '92 
                    ' Scaled ratio for suffix 04, with no sign kept.
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304404") * 100000)).ToString("000000000000").ToString '93 
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J304504") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304504"))).ToString("000000000000")) '94 
                    JISYFDW(51, OUTCNT) = If(LenB(dbReader("tb1_J300105")) < 10, dbReader("tb1_J300105") & Space(10 - LenB(dbReader("tb1_J300105"))), dbReader("tb1_J300105")) '95 
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J304105") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304105"))).ToString("000000000000")) '96 
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304405") * 100000)).ToString("000000000000").ToString '97 
                    JISYFDW(93, OUTCNT) = If(dbReader("tb1_J304505") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304505"))).ToString("000000000000")) '98 
                    JISYFDW(52, OUTCNT) = If(LenB(dbReader("tb1_J300106")) < 10, dbReader("tb1_J300106") & Space(10 - LenB(dbReader("tb1_J300106"))), dbReader("tb1_J300106")) '99 
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J304106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304106"))).ToString("000000000000")) '100 
                    ' Scaled ratio for suffix 06, with no sign kept.
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304406") * 100000)).ToString("000000000000").ToString '101 
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J304506") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304506"))).ToString("000000000000")) '102 
                    JISYFDW(53, OUTCNT) = If(LenB(dbReader("tb1_J300107")) < 10, dbReader("tb1_J300107") & Space(10 - LenB(dbReader("tb1_J300107"))), dbReader("tb1_J300107")) '103 
                    JISYFDW(97, OUTCNT) = If(dbReader("tb1_J304107") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304107"))).ToString("000000000000")) '104 
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304407") * 100000)).ToString("000000000000").ToString '105 
                    ' This closes the last group: suffix 07 ends at entry 99, and entry 100 begins
                    ' the single fields.
                    JISYFDW(99, OUTCNT) = If(dbReader("tb1_J304507") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J304507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J304507"))).ToString("000000000000")) '106 

                    ' Entries 100 to 107 take eight single totals, each in the signed 13-character
                    ' format.
                    JISYFDW(100, OUTCNT) = If(dbReader("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3191"))).ToString("000000000000")) '107 
                    JISYFDW(101, OUTCNT) = If(dbReader("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3201"))).ToString("000000000000")) '108 
                    JISYFDW(102, OUTCNT) = If(dbReader("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3205"))).ToString("000000000000")) '109 
                    JISYFDW(103, OUTCNT) = If(dbReader("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3211"))).ToString("000000000000")) '110 
                    JISYFDW(104, OUTCNT) = If(dbReader("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J3215"))).ToString("000000000000")) '111 
                    JISYFDW(105, OUTCNT) = If(dbReader("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000")) '112 
                    JISYFDW(106, OUTCNT) = If(dbReader("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000")) '113 
                    ' Entry 107 is the last one written. Entries between 7 and 46, 54 to 76, and
                    ' above 107 are not set by this method.
                    JISYFDW(107, OUTCNT) = If(dbReader("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000")) '114 


                Loop
            End If

        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as the
            ' inner exception for callers.
            Throw New Exception("DJOY060222 " & ex.Message, ex)
        Finally

            ' The reader is disposed on success and on failure, so the connection is released even
            ' when a row fails to convert.
            If dbReader IsNot Nothing Then dbReader.Dispose()

        End Try

        ' Reached only when no exception escaped, including the case where no rows matched.
        DJOY060222 = True

    End Function


End Class
