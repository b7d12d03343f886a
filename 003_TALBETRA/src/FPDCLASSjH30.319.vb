' Reads JISY07002 rows for a range of years and one prefecture code, optionally narrowed to one
' insurer code, and turns each row into one fixed-width record appended to the shared
' two-dimensional array JISYFDW. Rows are kept only when the insurer exists in 保険者マスタ, its 報告マスタ
' J_FPD flag equals 1, HCD is none of 901 through 914, and DIV is 0. For every row the shared
' counter OUTCNT is raised first and then used as the record's slot. The row fills header cells
' 0–6, ten-character text cells 47–54 and thirteen-character signed numeric cells 77–138. The
' caller owns OUTCNT and JISYFDW and reads them after the call, so records from earlier calls stay
' in place and new ones follow them.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' The two year bounds are quoted into the SQL as strings with single quotes doubled. The
    ''' prefecture and insurer codes go through Val and are inserted as bare numbers, so "013"
    ''' becomes 13 and a non-numeric code becomes 0.
    ''' </summary>
    Function DJOY060016(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so that the Finally block can tell whether a reader was ever obtained.
        Dim dr As OdbcDataReader = Nothing

        Dim buf As String = ""

        ' Every selected column gets a tb1_ alias, and the loop below reads fields only by these
        ' aliases, so a renamed alias must be renamed in the matching dr("tb1_...") read as well.
        buf = "Select "

        buf += " tb1.NENDO As tb1_NENDO"
        buf += ", tb1.TCD As tb1_TCD"
        buf += ", tb1.HCD As tb1_HCD"
        buf += ", tb1.J300109 As tb1_J300109"
        buf += ", tb1.J304109 As tb1_J304109"
        buf += ", tb1.J304209 As tb1_J304209"
        buf += ", tb1.J304409 As tb1_J304409"
        buf += ", tb1.J304509 As tb1_J304509"
        buf += ", tb1.J304709 As tb1_J304709"
        buf += ", tb1.J304809 As tb1_J304809"
        ' These fourteen columns, J3191 through J4031, are copied in this order into numeric cells
        ' 83–96.
        buf += ", tb1.J3191 As tb1_J3191"
        buf += ", tb1.J3201 As tb1_J3201"
        buf += ", tb1.J3202 As tb1_J3202"
        buf += ", tb1.J3205 As tb1_J3205"
        buf += ", tb1.J3207 As tb1_J3207"
        buf += ", tb1.J3208 As tb1_J3208"
        buf += ", tb1.J3211 As tb1_J3211"
        buf += ", tb1.J3212 As tb1_J3212"
        buf += ", tb1.J3215 As tb1_J3215"
        buf += ", tb1.J3217 As tb1_J3217"
        buf += ", tb1.J3218 As tb1_J3218"
        buf += ", tb1.J3221 As tb1_J3221"
        buf += ", tb1.J4021 As tb1_J4021"
        buf += ", tb1.J4031 As tb1_J4031"
        ' From here the columns repeat in seven groups with suffixes 01 to 07. Group k feeds text
        ' cell 47+k and numeric cells 97+6(k−1) through 102+6(k−1), so group 01 maps to 48 and
        ' 97–102, and group 07 maps to 54 and 133–138.
        buf += ", tb1.J400101 As tb1_J400101"
        buf += ", tb1.J404101 As tb1_J404101"
        buf += ", tb1.J404201 As tb1_J404201"
        buf += ", tb1.J404401 As tb1_J404401"
        buf += ", tb1.J404501 As tb1_J404501"
        buf += ", tb1.J404701 As tb1_J404701"
        buf += ", tb1.J404801 As tb1_J404801"

        buf += ", tb1.J400102 As tb1_J400102"
        buf += ", tb1.J404102 As tb1_J404102"
        buf += ", tb1.J404202 As tb1_J404202"
        buf += ", tb1.J404402 As tb1_J404402"
        buf += ", tb1.J404502 As tb1_J404502"
        buf += ", tb1.J404702 As tb1_J404702"
        buf += ", tb1.J404802 As tb1_J404802"

        buf += ", tb1.J400103 As tb1_J400103"
        buf += ", tb1.J404103 As tb1_J404103"
        buf += ", tb1.J404203 As tb1_J404203"
        buf += ", tb1.J404403 As tb1_J404403"
        buf += ", tb1.J404503 As tb1_J404503"
        buf += ", tb1.J404703 As tb1_J404703"
        buf += ", tb1.J404803 As tb1_J404803"

        buf += ", tb1.J400104 As tb1_J400104"
        buf += ", tb1.J404104 As tb1_J404104"
        buf += ", tb1.J404204 As tb1_J404204"
        buf += ", tb1.J404404 As tb1_J404404"
        buf += ", tb1.J404504 As tb1_J404504"
        buf += ", tb1.J404704 As tb1_J404704"
        buf += ", tb1.J404804 As tb1_J404804"

        buf += ", tb1.J400105 As tb1_J400105"
        buf += ", tb1.J404105 As tb1_J404105"
        buf += ", tb1.J404205 As tb1_J404205"
        buf += ", tb1.J404405 As tb1_J404405"
        buf += ", tb1.J404505 As tb1_J404505"
        buf += ", tb1.J404705 As tb1_J404705"
        buf += ", tb1.J404805 As tb1_J404805"

        buf += ", tb1.J400106 As tb1_J400106"
        buf += ", tb1.J404106 As tb1_J404106"
        buf += ", tb1.J404206 As tb1_J404206"
        buf += ", tb1.J404406 As tb1_J404406"
        buf += ", tb1.J404506 As tb1_J404506"
        buf += ", tb1.J404706 As tb1_J404706"
        buf += ", tb1.J404806 As tb1_J404806"

        buf += ", tb1.J400107 As tb1_J400107"
        buf += ", tb1.J404107 As tb1_J404107"
        buf += ", tb1.J404207 As tb1_J404207"
        buf += ", tb1.J404407 As tb1_J404407"
        buf += ", tb1.J404507 As tb1_J404507"
        buf += ", tb1.J404707 As tb1_J404707"
        buf += ", tb1.J404807 As tb1_J404807"

        ' Only tb1 is read directly. The master tables appear only inside the WHERE subqueries, so
        ' each result row stands for exactly one JISY07002 row.
        buf += " from JISY07002 As tb1 "

        ' An empty insurer code selects every qualifying insurer of the prefecture. Any other
        ' value adds an HCD filter. The two branches otherwise carry the same conditions, so a
        ' change to one must be copied to the other.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' If 報告マスタ has no row for the pair, the scalar subquery yields NULL, NULL=1 is not
            ' true, and the row is dropped. The EXISTS test likewise drops rows whose insurer is
            ' absent from 保険者マスタ. DIV=00 is a numeric literal equal to 0.
            buf += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                 & "   and  " _
                 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                 & " and  " _
                 & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and  " _
                 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                 & " and " _
                 & "  HCD=tb1.HCD)=1" _
                 & " and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                 & "   and  " _
                 & " tb1.DIV=00"

        Else
            ' This branch is the same as the one above plus tb1.HCD equal to Val of the insurer
            ' code. An insurer code of "5" therefore matches HCD 5, and a non-numeric insurer code
            ' matches HCD 0.
            buf += " where " _
                 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                 & "   and  " _
                 & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                 & "   and  " _
                 & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                 & " and  " _
                 & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                 & " and  " _
                 & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " _
                 & " and " _
                 & "  HCD=tb1.HCD)=1" _
                 & " and " _
                 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                 & "   and  " _
                 & " tb1.DIV=00 "
        End If



        ' Errors are rethrown from the Catch rather than returned, so a normal completion always
        ' ends in True, including when no row matched.
        DJOY060016 = False
        Try
            ' The reader returned here is disposed in Finally whether or not the loop finishes.
            dr = dbj.ExecuteSql2(buf)
            ' With no rows, nothing is appended and OUTCNT keeps its incoming value.
            If dr.HasRows = True Then
                Do Until dr.Read = False

                    Dim wNENDO As Date = dr("tb1_NENDO")

                    ' ReDim Preserve can only grow the last dimension, which is why records sit
                    ' along the second index while the 201 cells 0..200 sit along the first. Each
                    ' row reallocates and copies the whole array. With OUTCNT at 0 on entry, the
                    ' first record lands in slot 1, and this function never writes slot 0.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Cell 0 holds the two-digit year of NENDO, so a year ending in 19 gives "19".
                    ' Date.Parse reads the field's string form under the current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(dr("tb1_NENDO")).ToString("yy")
                    ' Cell 1 is TCD padded to two digits, so 7 gives "07". Cell 2 is HCD padded to
                    ' three digits, so 5 gives "005". Wider values are not cut, so an HCD of 1234
                    ' stays "1234".
                    JISYFDW(1, OUTCNT) = Val(dr("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dr("tb1_HCD")).ToString("000")
                    ' Every record written by this function gets the same constant "06" in cell 3.
                    ' Cell 4 gets the run day, not a value from the row.
                    JISYFDW(3, OUTCNT) = "06"
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is looked up in 保険者マスタ by HCD and TCD. Val turns a missing or
                    ' non-numeric result into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")
                    ' Cell 6 is 84 spaces. Cells 7–46, 55–76 and 139–200 are not assigned here and
                    ' keep whatever the array holds.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' Text cells are padded with spaces up to a length of 10 as measured by LenB.
                    ' If LenB reports 6, four spaces are appended. A value LenB measures at 10 or
                    ' more is stored unchanged and is not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(dr("tb1_J300109")) < 10, dr("tb1_J300109") & New String(" ", 10 - LenB(dr("tb1_J300109"))), dr("tb1_J300109"))
                    ' Numeric cells are a sign character followed by twelve digits of the absolute
                    ' value. "0" marks zero or positive and "-" marks negative, so -1234 gives
                    ' "-000000001234" and 56 gives "0000000000056". The format has no decimal
                    ' places, so any fraction is rounded away. A magnitude of 10^12 or more prints
                    ' more than twelve digits and widens the field.
                    JISYFDW(77, OUTCNT) = If(dr("tb1_J304109") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J304109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J304109"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dr("tb1_J304209") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J304209"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J304209"))).ToString("000000000000"))
                    ' This column is multiplied by 100000 before formatting and always gets a
                    ' leading "0", so its sign is dropped. A value of 0.12345 becomes 12345 and is
                    ' written as "0000000012345", and 1.5 is written as "0000000150000".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J304409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(80, OUTCNT) = If(dr("tb1_J304509") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J304509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J304509"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(dr("tb1_J304709") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J304709"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J304709"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(dr("tb1_J304809") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J304809"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J304809"))).ToString("000000000000"))
                    ' Cells 83 to 96 repeat the sign-and-twelve-digit layout described above for
                    ' the fourteen J3191–J4031 columns, one cell each, in the order they were
                    ' selected.
                    JISYFDW(83, OUTCNT) = If(dr("tb1_J3191") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3191"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(dr("tb1_J3201") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3201"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(dr("tb1_J3202") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3202"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(dr("tb1_J3205") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3205"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(dr("tb1_J3207") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3207"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(dr("tb1_J3208") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3208"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(dr("tb1_J3211") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3211"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(dr("tb1_J3212") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3212"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(dr("tb1_J3215") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3215"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(dr("tb1_J3217") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3217"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(dr("tb1_J3218") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3218"))).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(dr("tb1_J3221") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J3221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J3221"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(dr("tb1_J4021") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J4021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(dr("tb1_J4031") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J4031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J4031"))).ToString("000000000000"))
                    ' Group 01 starts here. Its text column goes to cell 48, and its six numeric
                    ' columns go to 97–102 in the same order as the J30 block at 77–82. The 4044
                    ' column is again scaled by 100000 without a sign.
                    JISYFDW(48, OUTCNT) = If(LenB(dr("tb1_J400101")) < 10, dr("tb1_J400101") & New String(" ", 10 - LenB(dr("tb1_J400101"))), dr("tb1_J400101"))
                    JISYFDW(97, OUTCNT) = If(dr("tb1_J404101") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404101"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(dr("tb1_J404201") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404201"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(100, OUTCNT) = If(dr("tb1_J404501") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404501"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(dr("tb1_J404701") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404701"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404701"))).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(dr("tb1_J404801") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404801"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404801"))).ToString("000000000000"))

                    ' Group 02 follows the same layout, shifted to text cell 49 and numeric cells
                    ' 103–108.
                    JISYFDW(49, OUTCNT) = If(LenB(dr("tb1_J400102")) < 10, dr("tb1_J400102") & New String(" ", 10 - LenB(dr("tb1_J400102"))), dr("tb1_J400102"))
                    JISYFDW(103, OUTCNT) = If(dr("tb1_J404102") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404102"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = If(dr("tb1_J404202") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404202"))).ToString("000000000000"))
                    JISYFDW(105, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(106, OUTCNT) = If(dr("tb1_J404502") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404502"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dr("tb1_J404702") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404702"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404702"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dr("tb1_J404802") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404802"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404802"))).ToString("000000000000"))

                    ' Group 03 uses text cell 50 and numeric cells 109–114.
                    JISYFDW(50, OUTCNT) = If(LenB(dr("tb1_J400103")) < 10, dr("tb1_J400103") & New String(" ", 10 - LenB(dr("tb1_J400103"))), dr("tb1_J400103"))
                    JISYFDW(109, OUTCNT) = If(dr("tb1_J404103") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404103"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dr("tb1_J404203") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404203"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404203"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(112, OUTCNT) = If(dr("tb1_J404503") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404503"))).ToString("000000000000"))
                    JISYFDW(113, OUTCNT) = If(dr("tb1_J404703") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404703"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404703"))).ToString("000000000000"))
                    JISYFDW(114, OUTCNT) = If(dr("tb1_J404803") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404803"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404803"))).ToString("000000000000"))

                    ' Group 04 uses text cell 51 and numeric cells 115–120.
                    JISYFDW(51, OUTCNT) = If(LenB(dr("tb1_J400104")) < 10, dr("tb1_J400104") & New String(" ", 10 - LenB(dr("tb1_J400104"))), dr("tb1_J400104"))
                    JISYFDW(115, OUTCNT) = If(dr("tb1_J404104") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404104"))).ToString("000000000000"))
                    JISYFDW(116, OUTCNT) = If(dr("tb1_J404204") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404204"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404204"))).ToString("000000000000"))
                    JISYFDW(117, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(118, OUTCNT) = If(dr("tb1_J404504") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404504"))).ToString("000000000000"))
                    JISYFDW(119, OUTCNT) = If(dr("tb1_J404704") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404704"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404704"))).ToString("000000000000"))
                    JISYFDW(120, OUTCNT) = If(dr("tb1_J404804") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404804"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404804"))).ToString("000000000000"))

                    ' Group 05 uses text cell 52 and numeric cells 121–126.
                    JISYFDW(52, OUTCNT) = If(LenB(dr("tb1_J400105")) < 10, dr("tb1_J400105") & New String(" ", 10 - LenB(dr("tb1_J400105"))), dr("tb1_J400105"))
                    JISYFDW(121, OUTCNT) = If(dr("tb1_J404105") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404105"))).ToString("000000000000"))
                    JISYFDW(122, OUTCNT) = If(dr("tb1_J404205") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404205"))).ToString("000000000000"))
                    JISYFDW(123, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(124, OUTCNT) = If(dr("tb1_J404505") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404505"))).ToString("000000000000"))
                    JISYFDW(125, OUTCNT) = If(dr("tb1_J404705") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404705"))).ToString("000000000000"))
                    JISYFDW(126, OUTCNT) = If(dr("tb1_J404805") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404805"))).ToString("000000000000"))

                    ' Group 06 uses text cell 53 and numeric cells 127–132.
                    JISYFDW(53, OUTCNT) = If(LenB(dr("tb1_J400106")) < 10, dr("tb1_J400106") & New String(" ", 10 - LenB(dr("tb1_J400106"))), dr("tb1_J400106"))
                    JISYFDW(127, OUTCNT) = If(dr("tb1_J404106") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404106"))).ToString("000000000000"))
                    JISYFDW(128, OUTCNT) = If(dr("tb1_J404206") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404206"))).ToString("000000000000"))
                    JISYFDW(129, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(130, OUTCNT) = If(dr("tb1_J404506") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404506"))).ToString("000000000000"))
                    JISYFDW(131, OUTCNT) = If(dr("tb1_J404706") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404706"))).ToString("000000000000"))
                    JISYFDW(132, OUTCNT) = If(dr("tb1_J404806") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404806"))).ToString("000000000000"))

                    ' Group 07 is the last block. It uses text cell 54 and numeric cells 133–138,
                    ' which makes 138 the highest cell this function writes.
                    JISYFDW(54, OUTCNT) = If(LenB(dr("tb1_J400107")) < 10, dr("tb1_J400107") & New String(" ", 10 - LenB(dr("tb1_J400107"))), dr("tb1_J400107"))
                    JISYFDW(133, OUTCNT) = If(dr("tb1_J404107") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404107"))).ToString("000000000000"))
                    JISYFDW(134, OUTCNT) = If(dr("tb1_J404207") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404207"))).ToString("000000000000"))
                    JISYFDW(135, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J404407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(136, OUTCNT) = If(dr("tb1_J404507") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404507"))).ToString("000000000000"))
                    JISYFDW(137, OUTCNT) = If(dr("tb1_J404707") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404707"))).ToString("000000000000"))
                    JISYFDW(138, OUTCNT) = If(dr("tb1_J404807") >= 0, "0" & Math.Abs(Decimal.Parse(dr("tb1_J404807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dr("tb1_J404807"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' InnerException. Records appended before the failure remain in JISYFDW, and OUTCNT
            ' stays raised.
            Throw New Exception("DJOY060016 " & ex.Message, ex)

        Finally
            ' The check is needed because dr is still Nothing when ExecuteSql2 throws before
            ' returning a reader.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped, after the reader has already been disposed in
        ' Finally.
        DJOY060016 = True

    End Function

End Class
