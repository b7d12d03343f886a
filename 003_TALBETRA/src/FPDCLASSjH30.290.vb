' Reads yearly amounts from JISNC11 for a span of years and one prefecture code, optionally
' narrowed to one insurer code, and appends each row to the class-level array JISYFDW as
' fixed-width text fields. The query keeps only rows whose HCD/TCD pair exists in 保険者マスタ, whose
' 報告マスタ J_FPD is 1, and whose HCD is not 0, 888 or 999. Each row fills slots 0 to 6 with header
' fields and slots 77 to 99 with 13-character signed amounts. The other slots are left untouched
' here. OUTCNT and JISYFDW are shared state, so rows pile up across calls until something else
' resets them.
Option Strict Off
Option Explicit On

Imports System.IO.Compression

Partial Public Class FPDCLASSjH30
    '要素数


    '事業所別負担金データ
    Function DJON0C013(ByVal g開始年度 As String,
                       ByVal g終了年度 As String,
                       ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                       ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                       ) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strDB As String = ""

        ' The SQL is built by concatenation. Single quotes in the year strings are doubled, and
        ' the numeric codes go through Val, so non-numeric text such as "abc" becomes 0 and "13a"
        ' becomes 13.
        strDB = "Select "

        strDB = strDB & " tb1.NENDO As tb1_NENDO"

        strDB = strDB & ", tb1.TCD As tb1_TCD"

        strDB = strDB & ", tb1.HCD As tb1_HCD"

        ' Each alias with the tb1_ prefix is read back by that exact name below, so a renamed or
        ' added column needs the matching rs(...) read and JISYFDW slot.
        strDB = strDB & ", tb1.J3011 As tb1_J3011"
        strDB = strDB & ", tb1.J3012 As tb1_J3012"
        strDB = strDB & ", tb1.J3013 As tb1_J3013"
        strDB = strDB & ", tb1.J3016 As tb1_J3016"
        strDB = strDB & ", tb1.J3021 As tb1_J3021"
        strDB = strDB & ", tb1.J3022 As tb1_J3022"
        strDB = strDB & ", tb1.J3023 As tb1_J3023"
        strDB = strDB & ", tb1.J3026 As tb1_J3026"
        strDB = strDB & ", tb1.J3032 As tb1_J3032"
        strDB = strDB & ", tb1.J3033 As tb1_J3033"
        strDB = strDB & ", tb1.J3036 As tb1_J3036"
        strDB = strDB & ", tb1.J3061 As tb1_J3061"
        strDB = strDB & ", tb1.J3062 As tb1_J3062"
        strDB = strDB & ", tb1.J3063 As tb1_J3063"
        strDB = strDB & ", tb1.J3066 As tb1_J3066"
        strDB = strDB & ", tb1.J3081 As tb1_J3081"
        strDB = strDB & ", tb1.J3082 As tb1_J3082"
        strDB = strDB & ", tb1.J3083 As tb1_J3083"
        strDB = strDB & ", tb1.J3086 As tb1_J3086"
        strDB = strDB & ", tb1.J3091 As tb1_J3091"
        strDB = strDB & ", tb1.J3092 As tb1_J3092"
        strDB = strDB & ", tb1.J3093 As tb1_J3093"
        strDB = strDB & ", tb1.J3096 As tb1_J3096"


        strDB = strDB & " from JISNC11 As tb1 "
        ' An empty insurer code selects every insurer in the prefecture; otherwise HCD is also
        ' pinned to Val of the code.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' A pair with no 報告マスタ row makes the subquery NULL, and NULL=1 is not true, so such
            ' rows are dropped.
            strDB += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
          "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
          " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
          " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
          " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            strDB += " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                     "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString &
                     "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString &
                     " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                     " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" &
                     " and  (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "

        End If

        ' Any failure below throws instead of returning, so callers see either True or an
        ' exception.
        DJON0C013 = False

        Try
            rs = dbj.ExecuteSql2(strDB)

            If rs.HasRows Then

                While rs.Read()

                    Dim work_Spl As Date = rs("tb1_NENDO")

                    ' The counter is raised before the row is written, so the first row goes to
                    ' column 1 when OUTCNT starts at 0.
                    OUTCNT += 1

                    ' ReDim Preserve can only change the last bound, so the first bound must stay
                    ' 200 wherever else JISYFDW is sized.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' NENDO is parsed as a date and cut to a two-digit year, for example
                    ' 2019-04-01 gives "19".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded, for example TCD 3 becomes "03" and HCD 45 becomes
                    ' "045".
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "03"
                    ' Uses the run date, not the data, so output differs by the day it runs.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    ' DIV is fetched per row from 保険者マスタ through Refer2 and written with format
                    ' "0", so 2 gives "2" and 12 still gives "12".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")

                    ' Fixed filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)
                    ' Sign-and-magnitude encoding: a leading "0" for zero or positive, "-" for
                    ' negative, then the absolute value padded to 12 digits. For example, 1234
                    ' gives "0000000001234" and -56 gives "-000000000056". A value of 10^12 or
                    ' more gives more than 12 digits and widens the field.
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J3011") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3011"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J3012") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3012"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J3013") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3013"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3013"))).ToString("000000000000"))

                    ' The columns map in select order, J3011 through J3096, onto consecutive slots
                    ' 77 through 99, 23 fields in all.
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J3016") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3016"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3016"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J3021") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3021"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3021"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J3022") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3022"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3022"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J3023") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3023"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3023"))).ToString("000000000000"))

                    JISYFDW(84, OUTCNT) = If(rs("tb1_J3026") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3026"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3026"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J3032") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3032"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3032"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(rs("tb1_J3033") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3033"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3033"))).ToString("000000000000"))

                    ' Same encoding as slot 77. The slot index and column must move together if
                    ' either list changes.
                    JISYFDW(87, OUTCNT) = If(rs("tb1_J3036") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3036"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3036"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(rs("tb1_J3061") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3061"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3061"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(rs("tb1_J3062") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3062"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3062"))).ToString("000000000000"))

                    JISYFDW(90, OUTCNT) = If(rs("tb1_J3063") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3063"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3063"))).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(rs("tb1_J3066") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3066"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3066"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = If(rs("tb1_J3081") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3081"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3081"))).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(rs("tb1_J3082") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3082"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3082"))).ToString("000000000000"))

                    JISYFDW(94, OUTCNT) = If(rs("tb1_J3083") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3083"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3083"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = If(rs("tb1_J3086") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3086"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3086"))).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(rs("tb1_J3091") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3091"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3091"))).ToString("000000000000"))

                    ' Last three amount slots. Nothing past slot 99 is written for this record.
                    JISYFDW(97, OUTCNT) = If(rs("tb1_J3092") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3092"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3092"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(rs("tb1_J3093") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3093"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3093"))).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(rs("tb1_J3096") >= 0, "0" + Math.Abs(Decimal.Parse(rs("tb1_J3096"))).ToString("000000000000"), "-" + Math.Abs(Decimal.Parse(rs("tb1_J3096"))).ToString("000000000000"))


                End While

            End If

        Catch ex As Exception
            ' The method name is prefixed and the original exception kept as inner. Rows read
            ' before the failure stay in JISYFDW with OUTCNT already advanced.
            Throw New Exception("DJON0C013 " & ex.Message, ex)
        Finally
            ' Runs on both the success and exception paths, so the reader is released even when a
            ' row conversion throws.
            If rs IsNot Nothing Then          '使い終わったら、リソースの解放
                rs.Dispose()
            End If
        End Try

        ' Reached only when every row was read and written without an exception.
        DJON0C013 = True
    End Function

End Class
