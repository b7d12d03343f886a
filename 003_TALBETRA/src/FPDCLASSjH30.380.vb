' Builds fixed-width statistics records from the JISY07022 table for a range of years and one
' prefecture code, optionally narrowed to one insurer code, and appends each record as a new
' column of the two-dimensional array JISYFDW. DJOY060213 assembles the SQL text, runs it through
' dbj.ExecuteSql2, and then for each row increments OUTCNT, grows the array with ReDim Preserve
' and fills numbered fields. Those fields are header keys, a DIV value looked up per row through
' Refer2, space-padded text, and 13-character signed numbers. OUTCNT and JISYFDW are not local, so
' each call's records land after any already stored. Option Strict Off is required because the
' code compares and concatenates reader values typed as Object with late binding.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '在宅FAX要求介護統計ファイル作成
    Public Function DJOY060213(ByVal g開始年度 As String, ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim OdbcReader As OdbcDataReader = Nothing
        Dim sql As String = ""

        ' Every column gets a tb1_ alias, and the loop below reads the values by those alias
        ' names, so renaming an alias means changing the matching reader lookup.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J3021 As tb1_J3021"
        sql = sql & ", tb1.J3031 As tb1_J3031"
        sql = sql & ", tb1.J300101 As tb1_J300101"
        sql = sql & ", tb1.J304101 As tb1_J304101"
        sql = sql & ", tb1.J304401 As tb1_J304401"
        sql = sql & ", tb1.J304501 As tb1_J304501"
        sql = sql & ", tb1.J300102 As tb1_J300102"
        sql = sql & ", tb1.J304102 As tb1_J304102"
        sql = sql & ", tb1.J304402 As tb1_J304402"
        sql = sql & ", tb1.J304502 As tb1_J304502"
        sql = sql & ", tb1.J300103 As tb1_J300103"
        sql = sql & ", tb1.J304103 As tb1_J304103"
        sql = sql & ", tb1.J304403 As tb1_J304403"
        sql = sql & ", tb1.J304503 As tb1_J304503"
        sql = sql & ", tb1.J300104 As tb1_J300104"
        sql = sql & ", tb1.J304104 As tb1_J304104"
        sql = sql & ", tb1.J304404 As tb1_J304404"
        sql = sql & ", tb1.J304504 As tb1_J304504"
        sql = sql & ", tb1.J300105 As tb1_J300105"
        sql = sql & ", tb1.J304105 As tb1_J304105"
        sql = sql & ", tb1.J304405 As tb1_J304405"
        sql = sql & ", tb1.J304505 As tb1_J304505"
        sql = sql & ", tb1.J300106 As tb1_J300106"
        sql = sql & ", tb1.J304106 As tb1_J304106"
        sql = sql & ", tb1.J304406 As tb1_J304406"
        sql = sql & ", tb1.J304506 As tb1_J304506"
        sql = sql & ", tb1.J300107 As tb1_J300107"
        sql = sql & ", tb1.J304107 As tb1_J304107"
        sql = sql & ", tb1.J304407 As tb1_J304407"
        sql = sql & ", tb1.J304507 As tb1_J304507"
        sql = sql & ", tb1.J3191 As tb1_J3191"
        sql = sql & ", tb1.J3201 As tb1_J3201"
        sql = sql & ", tb1.J3205 As tb1_J3205"
        sql = sql & ", tb1.J3211 As tb1_J3211"
        sql = sql & ", tb1.J3215 As tb1_J3215"
        sql = sql & " from JISY07022 As tb1 "

        ' With an empty insurer code the query covers every insurer of the prefecture. Otherwise
        ' it adds a single HCD condition, and that is the only difference between the two
        ' branches.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Doubling single quotes keeps the year bounds inside their SQL string literals, so a
            ' value such as O'X becomes 'O''X'.
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val turns the argument into a number before it goes into the SQL, so "07" becomes 7
            ' and text without leading digits becomes 0.
            sql = sql & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            sql = sql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery has to equal 1. If 報告マスタ has no row for the insurer, the
            ' comparison yields null and the row is dropped.
            sql = sql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            ' Insurer codes 901 through 914 are excluded by string comparison with tb1.HCD.
            sql = sql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            sql = sql & "   and   tb1.DIV=00"
        Else
            sql = sql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            sql = sql & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            ' The insurer code also goes through Val, so "012" is sent as 12.
            sql = sql & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            sql = sql & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            sql = sql & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
            sql = sql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
            sql = sql & "   and   tb1.DIV=00 "
        End If

        ' The Catch block rethrows, so the function only returns normally through the final True
        ' assignment. Callers get either True or an exception.
        DJOY060213 = False

        Try
            OdbcReader = dbj.ExecuteSql2(sql)
            ' An empty result leaves OUTCNT and JISYFDW unchanged, and the function still returns
            ' True.
            If OdbcReader.HasRows Then
                While OdbcReader.Read

                    Dim NENDO As Date = OdbcReader("tb1_NENDO")

                    ' The counter is incremented before the resize, so the new record sits at the
                    ' new OUTCNT index. If OUTCNT was 3 before the row, it is written to column 4.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. Every record therefore has
                    ' field slots 0 through 200, and slots this method does not assign keep their
                    ' default value.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The year value is parsed as a date and only its two-digit year is kept, so
                    ' 2019-04-01 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(OdbcReader("tb1_NENDO")).ToString("yy")
                    ' The prefecture code is zero-padded to two digits (1 becomes "01"), and the
                    ' next line pads the insurer code to three digits (5 becomes "005").
                    JISYFDW(1, OUTCNT) = Val(OdbcReader("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(OdbcReader("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"

                    ' The creation date is today's date in yyMMdd form, so two runs on different
                    ' days produce different records for the same data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up by HCD and TCD and written with at least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader("tb1_HCD") & " and TCD=" & OdbcReader("tb1_TCD"))).ToString("0")
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    ' Each signed number field is one sign character followed by 12 digits, with
                    ' "0" for zero or positive values and "-" for negative ones. For example,
                    ' -1234 becomes "-000000001234" and 56 becomes "0000000000056".
                    JISYFDW(77, OUTCNT) = If(OdbcReader("tb1_J3021") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3021"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(OdbcReader("tb1_J3031") >= 0,
                       "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3031"))).ToString("000000000000"),
                       "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3031"))).ToString("000000000000"))
                    ' Text fields 47 to 53 are padded with spaces until LenB reaches 10. A value
                    ' whose LenB is 4 gets six spaces, and a value whose LenB is 10 or more is
                    ' kept as it is, without truncation.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcReader("tb1_J300101")) < 10,
                        OdbcReader("tb1_J300101") & New String(" ", 10 - LenB(OdbcReader("tb1_J300101"))),
                        OdbcReader("tb1_J300101"))
                    JISYFDW(79, OUTCNT) = If(OdbcReader("tb1_J304101") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304101"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304101"))).ToString("000000000000"))
                    ' This value is multiplied by 100000 before formatting, and Math.Abs drops its
                    ' sign, so the prefix is always "0". For example, 0.5 becomes 50000 and is
                    ' written as "0000000050000".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(OdbcReader("tb1_J304501") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304501"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304501"))).ToString("000000000000"))

                    ' The second through seventh groups repeat the first group's layout. Each
                    ' group is one padded text field (48 to 53) followed by three number fields
                    ' that advance by three indexes per group (82 to 84, 85 to 87, and so on up to
                    ' 97 to 99).
                    JISYFDW(48, OUTCNT) = If(LenB(OdbcReader("tb1_J300102")) < 10,
                       OdbcReader("tb1_J300102") & New String(" ", 10 - LenB(OdbcReader("tb1_J300102"))),
                       OdbcReader("tb1_J300102"))
                    JISYFDW(82, OUTCNT) = If(OdbcReader("tb1_J304102") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304102"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304102"))).ToString("000000000000"))
                    ' As with field 80, only the magnitude times 100000 is kept here. The same
                    ' holds for fields 86, 89, 92, 95 and 98.
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(OdbcReader("tb1_J304502") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304502"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(OdbcReader("tb1_J300103")) < 10,
                    OdbcReader("tb1_J300103") & New String(" ", 10 - LenB(OdbcReader("tb1_J300103"))),
                    OdbcReader("tb1_J300103"))
                    JISYFDW(85, OUTCNT) = If(OdbcReader("tb1_J304103") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304103"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(OdbcReader("tb1_J304503") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304503"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(OdbcReader("tb1_J300104")) < 10,
                    OdbcReader("tb1_J300104") & New String(" ", 10 - LenB(OdbcReader("tb1_J300104"))),
                    OdbcReader("tb1_J300104"))
                    JISYFDW(88, OUTCNT) = If(OdbcReader("tb1_J304104") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304104"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(OdbcReader("tb1_J304504") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304504"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(OdbcReader("tb1_J300105")) < 10,
                    OdbcReader("tb1_J300105") & New String(" ", 10 - LenB(OdbcReader("tb1_J300105"))),
                    OdbcReader("tb1_J300105"))
                    JISYFDW(91, OUTCNT) = If(OdbcReader("tb1_J304105") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304105"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(OdbcReader("tb1_J304505") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304505"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(OdbcReader("tb1_J300106")) < 10,
                    OdbcReader("tb1_J300106") & New String(" ", 10 - LenB(OdbcReader("tb1_J300106"))),
                    OdbcReader("tb1_J300106"))
                    JISYFDW(94, OUTCNT) = If(OdbcReader("tb1_J304106") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304106"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(OdbcReader("tb1_J304506") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304506"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(OdbcReader("tb1_J300107")) < 10,
                    OdbcReader("tb1_J300107") & New String(" ", 10 - LenB(OdbcReader("tb1_J300107"))),
                    OdbcReader("tb1_J300107"))
                    JISYFDW(97, OUTCNT) = If(OdbcReader("tb1_J304107") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304107"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(OdbcReader("tb1_J304507") >= 0,
                         "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304507"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J304507"))).ToString("000000000000"))

                    ' Fields 100 to 104 hold the five trailing totals and use the same
                    ' sign-plus-12-digit layout as the other number fields.
                    JISYFDW(100, OUTCNT) = If(OdbcReader("tb1_J3191") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3191"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3191"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(OdbcReader("tb1_J3201") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3201"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3201"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(OdbcReader("tb1_J3205") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3205"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3205"))).ToString("000000000000"))
                    JISYFDW(103, OUTCNT) = If(OdbcReader("tb1_J3211") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3211"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3211"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(OdbcReader("tb1_J3215") >= 0,
                        "0" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3215"))).ToString("000000000000"),
                        "-" & Math.Abs(Decimal.Parse(OdbcReader("tb1_J3215"))).ToString("000000000000"))

                End While
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so a caller can tell which export step failed.
            Throw New Exception("DJOY060213 " & ex.Message, ex)
        Finally
            ' The reader is disposed in Finally, so it is released both after a normal loop and
            ' when an exception is being rethrown.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try

        ' Reaching this line means the query ran and every returned row was appended, including
        ' the case where no rows were returned.
        DJOY060213 = True

    End Function

End Class
