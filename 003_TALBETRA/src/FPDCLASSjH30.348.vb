' Reads yearly records from JISY07002B for an inclusive year range and one prefecture code, and
' optionally one insurer code, and appends each row as a new column of the shared two-dimensional
' array JISYFDW. Rows are kept only if the insurer exists in 保険者マスタ, its 報告マスタ J_FPD value is 1,
' and its code is not 901 through 914. Each kept row becomes fixed-width text: a two-digit year,
' zero-padded codes, 13-character signed amounts and space-padded labels. OUTCNT counts the filled
' columns and carries over between calls, so repeated calls keep appending. A failure is rethrown
' with the method name in front of the message.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Math
Imports System.DateTime
Partial Public Class FPDCLASSjH30
    '事業主単位支払総括票　(削除なし)
    Public Function DJOY060064(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try block so the Finally clause can reach the reader and dispose
        ' it, even when the query itself fails.
        Dim dbReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Every column gets a tb1_ alias, and the read loop looks fields up by those aliases.
        ' Renaming an alias here means changing the matching dbReader(...) lookup below.
        strSQL = "Select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ", tb1.TCD As tb1_TCD"
        strSQL = strSQL & ", tb1.HCD As tb1_HCD"
        strSQL = strSQL & ", tb1.J4021 As tb1_J4021"
        strSQL = strSQL & ", tb1.J4031 As tb1_J4031"
        strSQL = strSQL & ", tb1.J400101 As tb1_J400101"
        strSQL = strSQL & ", tb1.J404101 As tb1_J404101"
        strSQL = strSQL & ", tb1.J404401 As tb1_J404401"
        strSQL = strSQL & ", tb1.J404501 As tb1_J404501"
        strSQL = strSQL & ", tb1.J400102 As tb1_J400102"
        strSQL = strSQL & ", tb1.J404102 As tb1_J404102"
        strSQL = strSQL & ", tb1.J404402 As tb1_J404402"
        strSQL = strSQL & ", tb1.J404502 As tb1_J404502"
        strSQL = strSQL & ", tb1.J400103 As tb1_J400103"
        strSQL = strSQL & ", tb1.J404103 As tb1_J404103"
        strSQL = strSQL & ", tb1.J404403 As tb1_J404403"
        strSQL = strSQL & ", tb1.J404503 As tb1_J404503"
        strSQL = strSQL & ", tb1.J400104 As tb1_J400104"
        strSQL = strSQL & ", tb1.J404104 As tb1_J404104"
        strSQL = strSQL & ", tb1.J404404 As tb1_J404404"
        strSQL = strSQL & ", tb1.J404504 As tb1_J404504"
        strSQL = strSQL & ", tb1.J400105 As tb1_J400105"
        strSQL = strSQL & ", tb1.J404105 As tb1_J404105"
        strSQL = strSQL & ", tb1.J404405 As tb1_J404405"
        strSQL = strSQL & ", tb1.J404505 As tb1_J404505"
        strSQL = strSQL & ", tb1.J400106 As tb1_J400106"
        strSQL = strSQL & ", tb1.J404106 As tb1_J404106"
        strSQL = strSQL & ", tb1.J404406 As tb1_J404406"
        strSQL = strSQL & ", tb1.J404506 As tb1_J404506"
        strSQL = strSQL & ", tb1.J400107 As tb1_J400107"
        strSQL = strSQL & ", tb1.J404107 As tb1_J404107"
        strSQL = strSQL & ", tb1.J404407 As tb1_J404407"
        strSQL = strSQL & ", tb1.J404507 As tb1_J404507"
        strSQL = strSQL & ", tb1.J400108 As tb1_J400108"
        strSQL = strSQL & ", tb1.J404108 As tb1_J404108"
        strSQL = strSQL & ", tb1.J404408 As tb1_J404408"
        strSQL = strSQL & ", tb1.J404508 As tb1_J404508"
        strSQL = strSQL & ", tb1.J400109 As tb1_J400109"
        strSQL = strSQL & ", tb1.J404109 As tb1_J404109"
        strSQL = strSQL & ", tb1.J404409 As tb1_J404409"
        strSQL = strSQL & ", tb1.J404509 As tb1_J404509"
        strSQL = strSQL & ", tb1.J4191 As tb1_J4191"
        strSQL = strSQL & ", tb1.J4201 As tb1_J4201"
        strSQL = strSQL & ", tb1.J4205 As tb1_J4205"
        strSQL = strSQL & ", tb1.J4211 As tb1_J4211"
        strSQL = strSQL & ", tb1.J4215 As tb1_J4215"
        strSQL = strSQL & ", tb1.J5191 As tb1_J5191"
        strSQL = strSQL & ", tb1.J5211 As tb1_J5211"
        strSQL = strSQL & ", tb1.J5215 As tb1_J5215"
        strSQL = strSQL & " from JISY07002B As tb1 "

        ' The two branches differ only in the extra HCD condition, so an empty insurer number
        ' selects every insurer in the prefecture. Single quotes in the year strings are doubled,
        ' so they cannot end the SQL literal early. The prefecture and insurer numbers go through
        ' Val, so only their leading numeric part reaches the SQL and a non-numeric value becomes
        ' 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The 報告マスタ subquery is compared as a single value. If an insurer has no 報告マスタ row,
            ' the subquery yields NULL and the row is dropped, the same as when J_FPD is not 1.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "" & "" & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Val drops leading zeros before the code is written into the SQL: an insurer number
            ' "012" becomes 12, giving "tb1.HCD=12".
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "  " & " and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & "" & " and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1 and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If
        ' The result only becomes True at SUB_EXIT. A failure leaves the method through the
        ' rethrown exception, not through a False return.
        DJOY060064 = False
        Try

            dbReader = dbj.ExecuteSql2(strSQL)
            ' With no matching rows nothing is appended, OUTCNT is unchanged and the method still
            ' returns True.
            If dbReader.HasRows() Then
                While dbReader.Read
                    ' Converting NENDO to a date here, before OUTCNT grows, means a row whose year
                    ' cannot be read fails before a new column is added.
                    Dim z = CDate(dbReader("tb1_NENDO"))
                    ' Each row takes the column after the current OUTCNT, so any columns already
                    ' filled by earlier calls stay in place.
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, which is why rows are
                    ' columns and the 0 to 200 field index comes first. Slots this method does not
                    ' assign stay Nothing in a new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    'ｾｯﾄ年度
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dbReader("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(dbReader("tb1_HCD")).ToString("000")

                    JISYFDW(3, OUTCNT) = "04"
                    '作成年月日
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The 保険者マスタ lookup condition puts the raw HCD and TCD values in without
                    ' quotes. Val turns a non-numeric or empty result into 0, so this slot is then
                    ' "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")
                    ' Slot 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(CChar(" "), 84)
                    ' Signed amount format used throughout: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by 12 zero-padded digits of the
                    ' absolute value. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". Values with more than 12 digits come out wider, and any
                    ' fractional part is rounded by the format.
                    JISYFDW(77, OUTCNT) = If(dbReader("tb1_J4021") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4021"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(dbReader("tb1_J4031") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4031"))).ToString("000000000000"))
                    ' Label format: if LenB reports fewer than 10, spaces are added to reach 10 by
                    ' that measure. For example, a length of 6 adds 4 spaces. Longer values are
                    ' kept whole, not cut. Label n of the nine (suffix 01 to 09) goes to slot
                    ' 46+n, and its three amounts go to slots 79+3(n-1), 80+3(n-1) and 81+3(n-1).
                    ' For example, n=9 uses 55, 103, 104 and 105.
                    JISYFDW(47, OUTCNT) = If(LenB(dbReader("tb1_J400101")) < 10, dbReader("tb1_J400101") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400101"))), dbReader("tb1_J400101"))
                    JISYFDW(79, OUTCNT) = If(dbReader("tb1_J404101") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404101"))).ToString("000000000000"))
                    ' The J4044 values are scaled by 100000 and then made absolute, and the "0"
                    ' prefix is fixed, so a negative source is written as positive. For example,
                    ' 1.23456 becomes 123456, written "0000000123456".
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(dbReader("tb1_J404501") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404501"))).ToString("000000000000"))
                    JISYFDW(48, OUTCNT) = If(LenB(dbReader("tb1_J400102")) < 10, dbReader("tb1_J400102") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400102"))), dbReader("tb1_J400102"))
                    JISYFDW(82, OUTCNT) = If(dbReader("tb1_J404102") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404102"))).ToString("000000000000"))
                    ' Same scaled, unsigned format as slot 80, for group 2.
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(dbReader("tb1_J404502") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404502"))).ToString("000000000000"))
                    JISYFDW(49, OUTCNT) = If(LenB(dbReader("tb1_J400103")) < 10, dbReader("tb1_J400103") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400103"))), dbReader("tb1_J400103"))
                    JISYFDW(85, OUTCNT) = If(dbReader("tb1_J404103") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404103"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 3.
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(dbReader("tb1_J404503") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404503"))).ToString("000000000000"))
                    JISYFDW(50, OUTCNT) = If(LenB(dbReader("tb1_J400104")) < 10, dbReader("tb1_J400104") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400104"))), dbReader("tb1_J400104"))
                    JISYFDW(88, OUTCNT) = If(dbReader("tb1_J404104") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404104"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 4.
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(dbReader("tb1_J404504") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404504"))).ToString("000000000000"))
                    JISYFDW(51, OUTCNT) = If(LenB(dbReader("tb1_J400105")) < 10, dbReader("tb1_J400105") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400105"))), dbReader("tb1_J400105"))
                    JISYFDW(91, OUTCNT) = If(dbReader("tb1_J404105") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404105"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 5.
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(dbReader("tb1_J404505") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404505"))).ToString("000000000000"))
                    JISYFDW(52, OUTCNT) = If(LenB(dbReader("tb1_J400106")) < 10, dbReader("tb1_J400106") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400106"))), dbReader("tb1_J400106"))
                    JISYFDW(94, OUTCNT) = If(dbReader("tb1_J404106") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404106"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 6.
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(dbReader("tb1_J404506") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404506"))).ToString("000000000000"))
                    JISYFDW(53, OUTCNT) = If(LenB(dbReader("tb1_J400107")) < 10, dbReader("tb1_J400107") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400107"))), dbReader("tb1_J400107"))
                    JISYFDW(97, OUTCNT) = If(dbReader("tb1_J404107") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404107"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 7.
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(dbReader("tb1_J404507") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404507"))).ToString("000000000000"))
                    JISYFDW(54, OUTCNT) = If(LenB(dbReader("tb1_J400108")) < 10, dbReader("tb1_J400108") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400108"))), dbReader("tb1_J400108"))
                    JISYFDW(100, OUTCNT) = If(dbReader("tb1_J404108") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404108"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 8.
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(dbReader("tb1_J404508") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404508"))).ToString("000000000000"))
                    JISYFDW(55, OUTCNT) = If(LenB(dbReader("tb1_J400109")) < 10, dbReader("tb1_J400109") & New String(CChar(" "), 10 - LenB(dbReader("tb1_J400109"))), dbReader("tb1_J400109"))
                    JISYFDW(103, OUTCNT) = If(dbReader("tb1_J404109") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404109"))).ToString("000000000000"))
                    ' Same scaled, unsigned format for group 9, the last of the nine groups.
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(dbReader("tb1_J404509") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J404509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J404509"))).ToString("000000000000"))
                    ' Slots 106 to 113 hold the eight remaining single amounts, in the order they
                    ' were selected, all in the signed 13-character format.
                    JISYFDW(106, OUTCNT) = If(dbReader("tb1_J4191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4191"))).ToString("000000000000"))
                    JISYFDW(107, OUTCNT) = If(dbReader("tb1_J4201") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4201"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(dbReader("tb1_J4205") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(dbReader("tb1_J4211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(dbReader("tb1_J4215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J4215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J4215"))).ToString("000000000000"))
                    JISYFDW(111, OUTCNT) = If(dbReader("tb1_J5191") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5191"))).ToString("000000000000"))
                    JISYFDW(112, OUTCNT) = If(dbReader("tb1_J5211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5211"))).ToString("000000000000"))
                    ' Slot 113 is the highest index written, so slots 114 to 200 of each column
                    ' are left unassigned by this method.
                    JISYFDW(113, OUTCNT) = If(dbReader("tb1_J5215") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J5215"))).ToString("000000000000"))
                End While
            End If
            ' Jumping out of the Try block runs the Finally clause first, so the reader is
            ' disposed before the result is set to True.
            GoTo SUB_EXIT
        Catch ex As Exception
            ' If the failure happens partway through a row, OUTCNT has already grown and that
            ' column is only partly filled. The original exception is kept as the inner exception.
            Throw New Exception("DJOY060064 " & ex.Message, ex)
        Finally
            ' Runs on success, on failure and on the GoTo, so the reader never outlives the call.
            If dbReader IsNot Nothing Then dbReader.Dispose()
        End Try
SUB_EXIT:
        ' Reached only after every row has been processed without an exception.
        DJOY060064 = True
    End Function
End Class
