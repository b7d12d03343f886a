' Builds fixed-width report records for one prefecture code over a range of years, optionally
' narrowed to one insurer code, and appends them to the class-level two-dimensional array JISYFDW.
' DJOY060052 first reads the qualifying rows of JISY07001A. For each row it runs a second query on
' JISY07002A for one extra amount, then writes every field into slot (field number, OUTCNT) as a
' padded string. OUTCNT is incremented here and never reset, so repeated calls keep adding columns
' after whatever is already stored. 数字コード2 checks the codes that are placed into the SQL text
' without quotes.
Imports TALBETRA.clsReportHelper

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Accepts only a non-empty string of ASCII digits and returns it trimmed, so the value can be
    ''' placed unquoted in SQL. Nothing becomes an empty string and throws. For example, " 13 "
    ''' returns "13", while "1a", "-1" and "1.0" all throw ArgumentException.
    ''' </summary>
    Private Shared Function 数字コード2(ByVal value As String) As String
        Dim code As String = If(value, "").Trim()
        If code.Length = 0 Then
            Throw New ArgumentException("数字コードが不正です。")
        End If
        ' The comparison is by character code, so full-width digits and any sign or decimal point
        ' fall outside '0'..'9' and are rejected.
        For Each c As Char In code
            If c < "0"c OrElse c > "9"c Then
                Throw New ArgumentException("数字コードが不正です。")
            End If
        Next
        Return code
    End Function

    ''' <summary>
    ''' Appends one JISYFDW column per qualifying JISY07001A row. It returns True when it finishes,
    ''' and any failure reaches the caller as a wrapped exception rather than as False. Both year
    ''' bounds are compared as quoted strings against NENDO, and the prefecture and insurer codes
    ''' must be digit strings.
    ''' </summary>
    Function DJOY060052(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr_jisy01 As Odbc.OdbcDataReader = Nothing ' データリーダーOBJ設定
        Dim dr_jisy02 As Odbc.OdbcDataReader = Nothing ' データリーダーOBJ設定
        Dim StrSql As String = ""
        Dim StrJisy02 As String = ""

        ' The nine numbered groups J2001nn, J2041nn, J2044nn and J2045nn (nn = 01..09) feed fields
        ' 47–55 and 79–105 below, and J2021, J2031 and J2201–J2215 feed the single amount fields.
        StrSql = "Select "
        StrSql &= " tb1.NENDO As tb1_NENDO"
        StrSql &= ", tb1.TCD As tb1_TCD"
        StrSql &= ", tb1.HCD As tb1_HCD"
        StrSql &= ", tb1.J2021 As tb1_J2021"
        StrSql &= ", tb1.J2031 As tb1_J2031"
        StrSql &= ", tb1.J200101 As tb1_J200101"
        StrSql &= ", tb1.J204101 As tb1_J204101"
        StrSql &= ", tb1.J204401 As tb1_J204401"
        StrSql &= ", tb1.J204501 As tb1_J204501"
        StrSql &= ", tb1.J200102 As tb1_J200102"
        StrSql &= ", tb1.J204102 As tb1_J204102"
        StrSql &= ", tb1.J204402 As tb1_J204402"
        StrSql &= ", tb1.J204502 As tb1_J204502"
        StrSql &= ", tb1.J200103 As tb1_J200103"
        StrSql &= ", tb1.J204103 As tb1_J204103"
        StrSql &= ", tb1.J204403 As tb1_J204403"
        StrSql &= ", tb1.J204503 As tb1_J204503"
        StrSql &= ", tb1.J200104 As tb1_J200104"
        StrSql &= ", tb1.J204104 As tb1_J204104"
        StrSql &= ", tb1.J204404 As tb1_J204404"
        StrSql &= ", tb1.J204504 As tb1_J204504"
        StrSql &= ", tb1.J200105 As tb1_J200105"
        StrSql &= ", tb1.J204105 As tb1_J204105"
        StrSql &= ", tb1.J204405 As tb1_J204405"
        StrSql &= ", tb1.J204505 As tb1_J204505"
        StrSql &= ", tb1.J200106 As tb1_J200106"
        StrSql &= ", tb1.J204106 As tb1_J204106"
        StrSql &= ", tb1.J204406 As tb1_J204406"
        StrSql &= ", tb1.J204506 As tb1_J204506"
        StrSql &= ", tb1.J200107 As tb1_J200107"
        StrSql &= ", tb1.J204107 As tb1_J204107"
        StrSql &= ", tb1.J204407 As tb1_J204407"
        StrSql &= ", tb1.J204507 As tb1_J204507"
        StrSql &= ", tb1.J200108 As tb1_J200108"
        StrSql &= ", tb1.J204108 As tb1_J204108"
        StrSql &= ", tb1.J204408 As tb1_J204408"
        StrSql &= ", tb1.J204508 As tb1_J204508"
        StrSql &= ", tb1.J200109 As tb1_J200109"
        StrSql &= ", tb1.J204109 As tb1_J204109"
        StrSql &= ", tb1.J204409 As tb1_J204409"
        StrSql &= ", tb1.J204509 As tb1_J204509"
        StrSql &= ", tb1.NENDO  As tb1_NENDO "
        StrSql &= ", tb1.TCD  As tb1_TCD "
        StrSql &= ", tb1.J2201 As tb1_J2201"
        StrSql &= ", tb1.J2205 As tb1_J2205"
        StrSql &= ", tb1.J2211 As tb1_J2211"
        StrSql &= ", tb1.J2215 As tb1_J2215"
        StrSql &= " from JISY07001A As tb1 "
        ' In VB a Nothing string also equals "", so both an empty and a missing insurer code take
        ' this branch and cover every insurer of the prefecture.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Rows must fall in the year range, belong to the prefecture, have a matching insurer
            ' in 保険者マスタ, and have J_FPD = 1 in 報告マスタ. Insurer codes 901 through 914 are excluded.
            ' Quotes in the year bounds are doubled so they stay inside the string literal.
            StrSql &= " where " _
             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and " _
             & "  tb1.TCD=" & 数字コード2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and " _
            & "  HCD=tb1.HCD)=1" _
            & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
            & ""
        Else
            ' Same filter as the other branch, with an added exact match on the validated insurer
            ' code.
            StrSql &= " where " _
             & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
            & "   and " _
             & "  tb1.TCD=" & 数字コード2(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
            & "   and " _
             & "  tb1.HCD=" & 数字コード2(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
            & " and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
            & " and " _
            & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
            & " and " _
            & "  HCD=tb1.HCD)=1" _
            & " and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
             & ""

        End If
        ' If an exception occurs, the Catch rethrows it, so this False is never what the caller
        ' receives.
        DJOY060052 = False
        Try
            dr_jisy01 = dbj.ExecuteSql2(StrSql)
            ' When no row matches, the loop is skipped, nothing is appended, OUTCNT is unchanged
            ' and the method still returns True.
            If dr_jisy01.HasRows = True Then
                ' Loops while Read returns True, one JISYFDW column per row.
                Do Until dr_jisy01.Read() <> True


                    ' NENDO must be convertible by CDate. It is reformatted as yyyy/MM/dd so the
                    ' second query can match JISY07002A on the same year value.
                    Dim dteJoyDate As Date = CDate(dr_jisy01("tb1_NENDO"))
                    StrJisy02 = ""
                    StrJisy02 &= "SELECT t1.J2191 As t1_J2191"
                    StrJisy02 &= " FROM JISY07002A As t1"
                    ' TCD and HCD come straight from the first reader and are concatenated
                    ' unquoted, so this lookup relies on those columns holding numbers.
                    StrJisy02 &= " WHERE " _
                        & " t1.NENDO='" & dteJoyDate.ToString("yyyy/MM/dd") _
                        & "' AND " _
                        & "t1.TCD=" & dr_jisy01("tb1_TCD") _
                        & " AND " _
                        & "t1.HCD=" & dr_jisy01("tb1_HCD")
                    dr_jisy02 = dbj.ExecuteSql2(StrJisy02)
                    ' Only element 0 is used. It stays Nothing unless the lookup finds a row with
                    ' a non-null J2191.
                    Dim j_1active(0 To 1) As String

                    With dr_jisy02
                        ' Only the first matching row is read, and any further rows are ignored.
                        If .HasRows = True AndAlso .Read() Then
                            If IsDBNull(dr_jisy02("t1_J2191")) = False Then
                                j_1active(0) = dr_jisy02("t1_J2191") '井戸代
                            End If
                        End If
                    End With
                    ' Disposed inside each iteration so a new reader can be opened for the next
                    ' row. The Finally block handles the last reader if an exception occurs.
                    dr_jisy02.Dispose() ' データリーダーオブジェ破棄
                    ' A missing row or a null value becomes "0", which later formats as
                    ' "0000000000000".
                    Dim j_井戸代_2Active As String = If(j_1active(0), "0")
                    'ADD END 2020/04/22 ###

                    OUTCNT = OUTCNT + 1 'ADD 2020/04/22 ###
                    ' ReDim Preserve can only grow the last dimension, so field slots stay 0..200
                    ' and each record gets one more column. Because OUTCNT is incremented first, a
                    ' counter that starts at 0 puts the first record in column 1. Slots that are
                    ' not assigned below remain Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT) 'ADD 2020/04/22 ###
                    '-----2020/04/22 ### MOD START-------------------------------------------------------
                    JISYFDW(0, OUTCNT) = DateTime.Parse(dr_jisy01("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(dr_jisy01("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr_jisy01("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Stamps every record with the run date as yyMMdd, not a date taken from the
                    ' data.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' The insurer's DIV is looked up by HCD and TCD and written as a single digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr_jisy01("tb1_HCD") & " and TCD=" & dr_jisy01("tb1_TCD"))).ToString("0")
                    ' Slot 6 is an 84-space filler. Slots 7–46 and 56–76 are not set by this
                    ' method.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)

                    ' Signed amount format: a sign character followed by a 12-digit absolute
                    ' value, 13 characters in all. For example, 1234 gives "0000000001234" and -56
                    ' gives "-000000000056". Any fraction is rounded by the whole-number format,
                    ' so 12.3 gives "0000000000012".
                    JISYFDW(77, OUTCNT) = If(dr_jisy01("tb1_J2021") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr_jisy01("tb1_J2031") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2031"))).ToString("000000000000"))
                    ' Text field padded on the right with spaces until the LenB measure reaches
                    ' 10. If LenB gives 3, seven spaces are added. Values measuring 10 or more are
                    ' passed through unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(dr_jisy01("tb1_J200101")) < 10, dr_jisy01("tb1_J200101") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200101"))), dr_jisy01("tb1_J200101"))
                    JISYFDW(79, OUTCNT) = If(dr_jisy01("tb1_J204101") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204101"))).ToString("000000000000"))
                    ' The value is scaled by 100000 before formatting, which keeps five decimal
                    ' places as whole digits. For example, 0.12345 gives "0000000012345". The
                    ' prefix is always "0" and the absolute value is used.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(dr_jisy01("tb1_J204501") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204501"))).ToString("000000000000"))

                    ' Each numbered group repeats the pattern for items 02 to 09: the text goes to
                    ' slots 48–55, and the three amounts go to the next triple of slots, from
                    ' 82–84 up to 103–105.
                    JISYFDW(48, OUTCNT) = If(LenB(dr_jisy01("tb1_J200102")) < 10, dr_jisy01("tb1_J200102") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200102"))), dr_jisy01("tb1_J200102"))
                    JISYFDW(82, OUTCNT) = If(dr_jisy01("tb1_J204102") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(dr_jisy01("tb1_J204502") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204502"))).ToString("000000000000"))

                    JISYFDW(49, OUTCNT) = If(LenB(dr_jisy01("tb1_J200103")) < 10, dr_jisy01("tb1_J200103") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200103"))), dr_jisy01("tb1_J200103"))
                    JISYFDW(85, OUTCNT) = If(dr_jisy01("tb1_J204103") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(dr_jisy01("tb1_J204503") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204503"))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(dr_jisy01("tb1_J200104")) < 10, dr_jisy01("tb1_J200104") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200104"))), dr_jisy01("tb1_J200104"))
                    JISYFDW(88, OUTCNT) = If(dr_jisy01("tb1_J204104") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(dr_jisy01("tb1_J204504") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204504"))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(dr_jisy01("tb1_J200105")) < 10, dr_jisy01("tb1_J200105") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200105"))), dr_jisy01("tb1_J200105"))
                    JISYFDW(91, OUTCNT) = If(dr_jisy01("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(dr_jisy01("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(dr_jisy01("tb1_J200106")) < 10, dr_jisy01("tb1_J200106") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200106"))), dr_jisy01("tb1_J200106"))
                    JISYFDW(94, OUTCNT) = If(dr_jisy01("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(dr_jisy01("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204506"))).ToString("000000000000"))

                    JISYFDW(53, OUTCNT) = If(LenB(dr_jisy01("tb1_J200107")) < 10, dr_jisy01("tb1_J200107") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200107"))), dr_jisy01("tb1_J200107"))
                    JISYFDW(97, OUTCNT) = If(dr_jisy01("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(dr_jisy01("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204507"))).ToString("000000000000"))

                    JISYFDW(54, OUTCNT) = If(LenB(dr_jisy01("tb1_J200108")) < 10, dr_jisy01("tb1_J200108") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200108"))), dr_jisy01("tb1_J200108"))
                    JISYFDW(100, OUTCNT) = If(dr_jisy01("tb1_J204108") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(dr_jisy01("tb1_J204508") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204508"))).ToString("000000000000"))

                    JISYFDW(55, OUTCNT) = If(LenB(dr_jisy01("tb1_J200109")) < 10, dr_jisy01("tb1_J200109") & New String(CChar(" "), 10 - LenB(dr_jisy01("tb1_J200109"))), dr_jisy01("tb1_J200109"))
                    JISYFDW(103, OUTCNT) = If(dr_jisy01("tb1_J204109") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(dr_jisy01("tb1_J204509") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J204509"))).ToString("000000000000"))
                    ' The string from the second query is compared with 0 numerically, and it uses
                    ' the same 13-character signed format as the other amounts. The default "0"
                    ' yields "0000000000000".
                    JISYFDW(106, OUTCNT) = If(j_井戸代_2Active >= 0, "0" & Math.Abs(Decimal.Parse(j_井戸代_2Active)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(j_井戸代_2Active)).ToString("000000000000"))
                    'ADD END 2020/04/22 ###
                    JISYFDW(107, OUTCNT) = If(dr_jisy01("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2201"))).ToString("000000000000"))
                    ' Slots 107–110 take J2201, J2205, J2211 and J2215 in the signed format. Slot
                    ' 106 holds the JISY07002A amount between the J2045 group and these four.
                    JISYFDW(108, OUTCNT) = If(dr_jisy01("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dr_jisy01("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dr_jisy01("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr_jisy01("tb1_J2215"))).ToString("000000000000"))
                    '-----2020/04/22 ### MOD END---------------------------------------------------------
                Loop
            End If

        Catch ex As Exception
            ' Prefixes the message with the method name and keeps the original as the inner
            ' exception. Records appended before the failure stay in JISYFDW, and OUTCNT stays
            ' advanced.
            Throw New Exception("DJOY060052 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the first reader is released even when a row
            ' fails to format.
            If dr_jisy01 IsNot Nothing Then
                dr_jisy01.Dispose() ' データリーダーオブジェ破棄 
            End If
            If dr_jisy02 IsNot Nothing Then
                dr_jisy02.Dispose() ' データリーダーオブジェ破棄
            End If
        End Try
        ' Reached only when the Try block completes without an exception.
        DJOY060052 = True
    End Function
End Class
