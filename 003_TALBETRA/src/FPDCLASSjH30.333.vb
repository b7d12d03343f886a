' Turns yearly report rows into fixed-width text fields. One query selects the summary rows of
' JISY07001 for a range of years and one prefecture, optionally narrowed to a single insurer. For
' each of those rows, a second query fetches the J2191 detail value from JISY07002. Each row
' becomes one record in the two-dimensional JISYFDW array: the first index is the field number (0
' to 200) and the second is the running count OUTCNT. The class owns both the array and the
' counter, and this method only appends to them, so records from earlier calls stay in place.
' Amounts are written as a sign character followed by twelve zero-padded digits, and text values
' whose LenB is below ten are right-padded with spaces to ten.
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Web
Imports System.Web.UI
Imports Microsoft.Reporting.WebForms

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' Returns True once every matching row has been appended, and an empty result set appends
    ''' nothing but still returns True. Any failure while querying or formatting is rethrown with
    ''' the method name prefixed, so a failed run surfaces as an exception rather than as False.
    ''' </summary>
    Public Function DJOY060032(ByVal g開始年度 As String, ByVal g終了年度 As String,
                               ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Reader over the summary rows, disposed in Finally.
        Dim joy06 As OdbcDataReader = Nothing
        ' Detail reader, reopened once per summary row; each earlier one is disposed before the
        ' reopen, and Finally disposes the last one.
        Dim ichi As OdbcDataReader = Nothing

        Dim SQL As String = ""
        Dim zSQL As String = ""
        ' The J2001xx, J2041xx, J2044xx and J2045xx columns come in nine groups with suffixes 01
        ' to 09, and each suffix feeds one block of four output fields below; for example suffix
        ' 01 fills fields 47, 79, 80 and 81, and suffix 09 fills 55, 103, 104 and 105.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J2021 As tb1_J2021"
        SQL += ", tb1.J2031 As tb1_J2031"
        SQL += ", tb1.J200101 As tb1_J200101"
        SQL += ", tb1.J204101 As tb1_J204101"
        SQL += ", tb1.J204401 As tb1_J204401"
        SQL += ", tb1.J204501 As tb1_J204501"
        SQL += ", tb1.J200102 As tb1_J200102"
        SQL += ", tb1.J204102 As tb1_J204102"
        SQL += ", tb1.J204402 As tb1_J204402"
        SQL += ", tb1.J204502 As tb1_J204502"
        SQL += ", tb1.J200103 As tb1_J200103"
        SQL += ", tb1.J204103 As tb1_J204103"
        SQL += ", tb1.J204403 As tb1_J204403"
        SQL += ", tb1.J204503 As tb1_J204503"
        SQL += ", tb1.J200104 As tb1_J200104"
        SQL += ", tb1.J204104 As tb1_J204104"
        SQL += ", tb1.J204404 As tb1_J204404"
        SQL += ", tb1.J204504 As tb1_J204504"
        SQL += ", tb1.J200105 As tb1_J200105"
        SQL += ", tb1.J204105 As tb1_J204105"
        SQL += ", tb1.J204405 As tb1_J204405"
        SQL += ", tb1.J204505 As tb1_J204505"
        SQL += ", tb1.J200106 As tb1_J200106"
        SQL += ", tb1.J204106 As tb1_J204106"
        SQL += ", tb1.J204406 As tb1_J204406"
        SQL += ", tb1.J204506 As tb1_J204506"
        SQL += ", tb1.J200107 As tb1_J200107"
        SQL += ", tb1.J204107 As tb1_J204107"
        SQL += ", tb1.J204407 As tb1_J204407"
        SQL += ", tb1.J204507 As tb1_J204507"
        SQL += ", tb1.J200108 As tb1_J200108"
        SQL += ", tb1.J204108 As tb1_J204108"
        SQL += ", tb1.J204408 As tb1_J204408"
        SQL += ", tb1.J204508 As tb1_J204508"
        SQL += ", tb1.J200109 As tb1_J200109"
        SQL += ", tb1.J204109 As tb1_J204109"
        SQL += ", tb1.J204409 As tb1_J204409"
        SQL += ", tb1.J204509 As tb1_J204509"

        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += ", tb1.J2201 As tb1_J2201"
        SQL += ", tb1.J2205 As tb1_J2205"
        SQL += ", tb1.J2211 As tb1_J2211"
        SQL += ", tb1.J2215 As tb1_J2215"
        SQL += " from JISY07001 As tb1 "

        ' Without an insurer number, the filter covers every insurer of the prefecture that is
        ' listed in 保険者マスタ, has J_FPD = 1 in 報告マスタ, has an HCD other than the codes '901' to
        ' '914', and has DIV 02. The year bounds are quoted with embedded single quotes doubled,
        ' while the prefecture number goes through Val, so only a number reaches the SQL text:
        ' "13" gives 13 and "abc" gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                "   and   tb1.DIV=02"
        Else
            ' Same filter with the insurer fixed as well; the insurer number also passes through
            ' Val, so "012" is written into the SQL as 12.
            SQL += " where " &
                " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
                "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" &
                "   and   tb1.DIV=02 "
        End If

        ' Set before the query runs and replaced by True only after the Try block finishes without
        ' an exception.
        DJOY060032 = False
        Try
            ' The assembled statement is run through dbj, and its rows are read forward-only
            ' through the returned OdbcDataReader.
            joy06 = dbj.ExecuteSql2(SQL)


            If joy06.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop.
                Do Until joy06.Read = False

                    ' NENDO is turned into a date so it can be rewritten as yyyy/MM/dd for the
                    ' detail lookup; for example, 2021-04-01 becomes '2021/04/01'.
                    Dim W西暦 As Date = CDate(joy06("tb1_NENDO"))
                    zSQL = ""
                    zSQL += "SELECT t1.J2191 As t1_J2191"
                    zSQL += " FROM JISY07002 As t1"
                    ' The detail row is matched on the same year, prefecture and insurer as the
                    ' summary row, with TCD and HCD concatenated unquoted straight from the reader
                    ' values.
                    zSQL += " WHERE  t1.NENDO='" & W西暦.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & joy06("tb1_TCD") & " AND t1.HCD=" & joy06("tb1_HCD")
                    zSQL += " AND t1.DIV=02"

                    ' Every pass opens a new reader into the same variable, so the previous one is
                    ' disposed first rather than leaving one open per summary row.
                    If Not ichi Is Nothing Then
                        ichi.Dispose()
                    End If
                    ichi = dbj.ExecuteSql2(zSQL)

                    Dim w(1) As String
                    ' If there is no detail row or J2191 is NULL, w(0) stays Nothing and field
                    ' 106 is written as zero.
                    If ichi.Read() = True AndAlso IsDBNull(ichi("t1_J2191")) = False Then
                        w(0) = ichi("t1_J2191")
                    End If
                    '差引過不足（当期償還金）
                    Dim W700 As String = If(w(0), "0")

                    ' OUTCNT is advanced before the array grows, so the new record occupies column
                    ' OUTCNT; if OUTCNT was 4, this record is written to column 5.
                    OUTCNT += 1
                    ' ReDim Preserve can only change the last dimension, so the field dimension
                    ' has to stay at 200 here for earlier records to be kept. Fields this method
                    ' never sets, such as 7 to 46, stay Nothing in the new record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO, so 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(joy06("tb1_NENDO")).ToString("yy") '処理年度

                    ' Val reads the leading number and the format pads it to two digits, so "7"
                    ' becomes "07".
                    JISYFDW(1, OUTCNT) = Val(joy06("tb1_TCD")).ToString("00") ' 都道府県番号

                    ' Same idea with three digits, so an HCD of 12 becomes "012".
                    JISYFDW(2, OUTCNT) = Val(joy06("tb1_HCD")).ToString("000") ' 保険者番号

                    ' Fixed form type, matching the DIV=02 filter used in both queries.
                    JISYFDW(3, OUTCNT) = "02" '帳票種類

                    ' Taken from the current date when the method runs, so a rerun on another day
                    ' changes this field.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")  '作成年月日

                    ' Refer2 looks up DIV in 保険者マスタ for this insurer and prefecture; because the
                    ' result passes through Val, empty or non-numeric text ends up as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & joy06("tb1_HCD") & " and TCD=" & joy06("tb1_TCD"))).ToString("0")  '事業区分
                    ' Eighty-four spaces fill field 6 so the record keeps its fixed width.
                    JISYFDW(6, OUTCNT) = Space(84) '余白

                    ' Signed layout used for amounts throughout: values of zero or more get "0"
                    ' before the twelve-digit absolute value and negatives get "-". So 1234
                    ' becomes "0000000001234" and -1234 becomes "-000000001234", 13 characters
                    ' either way. The format pads but does not cut, so a value with more than
                    ' twelve digits makes the field longer.
                    JISYFDW(77, OUTCNT) = If(joy06("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(joy06("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2031"))).ToString("000000000000"))
                    '交付税：普通調整交付金
                    JISYFDW(47, OUTCNT) = If(LenB(joy06("tb1_J200101")) < 10, joy06("tb1_J200101") & Space(10 - LenB(joy06("tb1_J200101"))), joy06("tb1_J200101"))
                    ' In each suffix block, the J2041xx value follows the padded J2001xx text
                    ' (fields 47 to 55) and uses the signed layout.
                    JISYFDW(79, OUTCNT) = If(joy06("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204101"))).ToString("000000000000"))
                    ' The J2044xx value is multiplied by 100000 before formatting and always gets
                    ' a leading "0", because only its absolute value is written. For example,
                    ' 0.12345 becomes 12345 and is written as "0000000012345"; any fraction left
                    ' after scaling is rounded by the format.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    ' The J2045xx value closes the block in the signed layout, with its sign kept,
                    ' unlike the scaled field before it.
                    JISYFDW(81, OUTCNT) = If(joy06("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204501"))).ToString("000000000000"))
                    '交付税：特別調整交付金
                    JISYFDW(48, OUTCNT) = If(LenB(joy06("tb1_J200102")) < 10, joy06("tb1_J200102") & Space(10 - LenB(joy06("tb1_J200102"))), joy06("tb1_J200102")) '消防交付金
                    JISYFDW(82, OUTCNT) = If(joy06("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(joy06("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204502"))).ToString("000000000000"))
                    '分担金
                    JISYFDW(49, OUTCNT) = If(LenB(joy06("tb1_J200103")) < 10, joy06("tb1_J200103") & Space(10 - LenB(joy06("tb1_J200103"))), joy06("tb1_J200103")) '災害復旧費
                    JISYFDW(85, OUTCNT) = If(joy06("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(joy06("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204503"))).ToString("000000000000"))
                    '負担金
                    JISYFDW(50, OUTCNT) = If(LenB(joy06("tb1_J200104")) < 10, joy06("tb1_J200104") & Space(10 - LenB(joy06("tb1_J200104"))), joy06("tb1_J200104")) '国有資産等所在市町村交付金
                    JISYFDW(88, OUTCNT) = If(joy06("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(joy06("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204504"))).ToString("000000000000"))
                    '寄附金
                    JISYFDW(51, OUTCNT) = If(LenB(joy06("tb1_J200105")) < 10, joy06("tb1_J200105") & Space(10 - LenB(joy06("tb1_J200105"))), joy06("tb1_J200105")) '寄附金（ふるさと納税分）
                    JISYFDW(91, OUTCNT) = If(joy06("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(joy06("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204505"))).ToString("000000000000"))
                    '繰入金
                    JISYFDW(52, OUTCNT) = If(LenB(joy06("tb1_J200106")) < 10, joy06("tb1_J200106") & Space(10 - LenB(joy06("tb1_J200106"))), joy06("tb1_J200106")) '国民健康保険保険者固有業務助成分　※
                    JISYFDW(94, OUTCNT) = If(joy06("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(joy06("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204506"))).ToString("000000000000"))
                    '繰越金
                    JISYFDW(53, OUTCNT) = If(LenB(joy06("tb1_J200107")) < 10, joy06("tb1_J200107") & Space(10 - LenB(joy06("tb1_J200107"))), joy06("tb1_J200107")) '基金繰入

                    JISYFDW(97, OUTCNT) = If(joy06("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(joy06("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204507"))).ToString("000000000000"))
                    '交付金
                    JISYFDW(54, OUTCNT) = If(LenB(joy06("tb1_J200108")) < 10, joy06("tb1_J200108") & Space(10 - LenB(joy06("tb1_J200108"))), joy06("tb1_J200108")) '国民健康保険保険者努力支援制度

                    JISYFDW(100, OUTCNT) = If(joy06("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(joy06("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204508"))).ToString("000000000000"))
                    '保険者努力支援制度に係る交付額
                    JISYFDW(55, OUTCNT) = If(LenB(joy06("tb1_J200109")) < 10, joy06("tb1_J200109") & Space(10 - LenB(joy06("tb1_J200109"))), joy06("tb1_J200109")) '国民健康保険広域化等支援基金

                    JISYFDW(103, OUTCNT) = If(joy06("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(joy06("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J204509"))).ToString("000000000000"))
                    '国民健康保険広域化等支援基金による交付額
                    JISYFDW(106, OUTCNT) = If(W700 >= 0, "0" & Math.Abs(Decimal.Parse(W700)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(W700)).ToString("000000000000")) '療養給付費等負担金（10月概算）

                    ' Fields 107 to 110 take the four J22xx summary columns in the same signed
                    ' layout.
                    JISYFDW(107, OUTCNT) = If(joy06("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2201"))).ToString("000000000000")) '合計

                    JISYFDW(108, OUTCNT) = If(joy06("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2205"))).ToString("000000000000")) '　合計

                    JISYFDW(109, OUTCNT) = If(joy06("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2211"))).ToString("000000000000")) '繰越金

                    JISYFDW(110, OUTCNT) = If(joy06("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(joy06("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(joy06("tb1_J2215"))).ToString("000000000000")) '　　　合計

                Loop
            End If

        Catch ex As Exception

            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException; Finally still runs before the exception leaves the method.
            Throw New Exception("DJOY060032 " + ex.Message, ex)

        Finally
            ' Runs on success and failure alike, so neither reader stays open once the method
            ' ends.
            If Not joy06 Is Nothing Then
                joy06.Dispose()
            End If
            If Not ichi Is Nothing Then
                ichi.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY060032 = True
    End Function

End Class
