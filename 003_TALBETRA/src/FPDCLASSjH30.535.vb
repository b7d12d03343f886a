' Collects yearly rows for one prefecture number, and optionally one insurer number, from
' JISY08KF721, and turns each row into a fixed-width record appended to the two-dimensional array
' JISYFDW, counted by OUTCNT. A single driving query picks the DIV=17 rows. For each of them, two
' follow-up queries fetch the matching DIV=18 row of the same table and the matching JISY08KF722
' row, keyed on the same NENDO, TCD, HCD and KBN. Values from all three sources go into fixed
' slots of the record as header codes, padded names and signed 13-character amounts. JISYFDW and
' OUTCNT are not declared in this method, so records from repeated calls accumulate in them.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports System.Security.Cryptography

Partial Public Class FPDCLASSjH30
    '
    Public Function DJOY070221F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' READDR1 walks the driving rows and stays open for the whole loop, while READDR2 is
        ' reused for every follow-up query; both start as Nothing so the Finally block can tell
        ' which ones were opened.
        Dim READDR1 As OdbcDataReader = Nothing
        Dim READDR2 As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim sqlstr2 As String = ""
        ' The select list returns the keys, the name J0001 and the amounts J0011 to J0019 under
        ' tb1_ aliases, and the loop reads each value back by those aliases.
        sql = "Select "
        sql = sql & " tb1.NENDO As tb1_NENDO"
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"
        sql = sql & ", tb1.J0001 As tb1_J0001"
        sql = sql & ", tb1.J0011 As tb1_J0011"
        sql = sql & ", tb1.J0012 As tb1_J0012"
        sql = sql & ", tb1.J0013 As tb1_J0013"
        sql = sql & ", tb1.J0014 As tb1_J0014"
        sql = sql & ", tb1.J0015 As tb1_J0015"
        sql = sql & ", tb1.J0016 As tb1_J0016"
        sql = sql & ", tb1.J0017 As tb1_J0017"
        sql = sql & ", tb1.J0018 As tb1_J0018"
        sql = sql & ", tb1.J0019 As tb1_J0019"
        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "
        sql = sql & ", tb1.KBN  As tb1_KBN "
        sql = sql & ", tb1.KBN As tb1_KBN"

        sql = sql & " from JISY08KF721 As tb1 "

        ' An empty insurer number selects every insurer of the prefecture, while a given one adds
        ' an HCD condition; both branches otherwise share the same filters: DIV=17, a matching
        ' 保険者マスタ row, J_FPD=1 in 報告マスタ, HCD outside the strings '901' to '914', and the given KBN.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year values and KBN go inside quotes with each single quote doubled, so a value like
            ' a'b is sent as 'a''b'; the prefecture number goes in unquoted through Val, so "13"
            ' becomes 13 and text with no leading digits becomes 0.
            sql = sql & " where " _
                & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                & "  and " _
                & "  tb1.DIV=17 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and   HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            ' Val also turns the insurer number into a plain number, so "012" gives HCD=12 with
            ' its leading zero dropped.
            sql = sql & " where " _
            & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                & "  and " _
                & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and " _
                & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " _
                & "  and " _
                & "  tb1.DIV=17 and " _
                & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                & "  and " _
                & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                & "  and   HCD=tb1.HCD)=1 and " _
                & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                & "  and " _
                & "  tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' The result starts False and is set True only after the Try block ends without an
        ' exception; a failure surfaces as the wrapped exception instead, so a normal return
        ' always yields True.
        DJOY070221F04 = False
        Try
            '
            READDR1 = dbj.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped, nothing is added to JISYFDW or OUTCNT,
            ' and the function still returns True.
            If READDR1.HasRows = True Then
                Do Until READDR1.Read = False
                    ' NENDO is read as a date and written back as yyyy/MM/dd to key the follow-up
                    ' queries; the "/" in that format takes the current culture's date separator.
                    Dim NNDO_Buf As Date = CDate(READDR1("tb1_NENDO")) ''年度
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    sqlstr2 = sqlstr2 & " FROM JISY08KF721 As t1"
                    sqlstr2 = sqlstr2 & " WHERE " _
                              & " t1.NENDO='" & NNDO_Buf.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READDR1("tb1_TCD") & " AND t1.HCD=" & READDR1("tb1_HCD") & " AND t1.KBN   = '" & READDR1("tb1_KBN") & "'"
                    ' The database evaluates 1+17 as 18, so this picks the companion DIV=18 row of
                    ' the same table for the same four keys.
                    sqlstr2 = sqlstr2 & " AND t1.DIV=1+17"
                    ' The reader from the previous query or the previous loop pass is disposed
                    ' before the variable is reassigned, so only one follow-up reader is held at a
                    ' time.
                    If READDR2 IsNot Nothing Then READDR2.Dispose()
                    READDR2 = dbj.ExecuteSql2(sqlstr2)
                    ' The name and J0017 start as Nothing rather than "0", unlike the other
                    ' amounts.
                    Dim t_J0001 As String = Nothing
                    Dim t_J0011 As String = "0"
                    Dim t_J0012 As String = "0"
                    Dim t_J0013 As String = "0"
                    Dim t_J0014 As String = "0"
                    Dim t_J0015 As String = "0"
                    Dim t_J0016 As String = "0"
                    Dim t_J0017 As String = Nothing
                    Dim t_J0018 As String = "0"
                    Dim t_J0019 As String = "0"
                    ' Only the first follow-up row is used. If no row exists, or a column is null,
                    ' the matching value keeps its start value ("0" for the amounts).
                    If READDR2.HasRows AndAlso READDR2.Read() Then
                        ' Each column is copied only when it is not DBNull, converted to text with
                        ' CStr.
                        If IsDBNull(READDR2("t1_J0001")) = False Then
                            t_J0001 = CStr(READDR2("t1_J0001"))
                        End If
                        If IsDBNull(READDR2("t1_J0011")) = False Then
                            t_J0011 = CStr(READDR2("t1_J0011"))
                        End If
                        If IsDBNull(READDR2("t1_J0012")) = False Then
                            t_J0012 = CStr(READDR2("t1_J0012"))
                        End If
                        If IsDBNull(READDR2("t1_J0013")) = False Then
                            t_J0013 = CStr(READDR2("t1_J0013"))
                        End If
                        If IsDBNull(READDR2("t1_J0014")) = False Then
                            t_J0014 = CStr(READDR2("t1_J0014"))
                        End If
                        If IsDBNull(READDR2("t1_J0015")) = False Then
                            t_J0015 = CStr(READDR2("t1_J0015"))
                        End If
                        If IsDBNull(READDR2("t1_J0016")) = False Then
                            t_J0016 = CStr(READDR2("t1_J0016"))
                        End If
                        If IsDBNull(READDR2("t1_J0017")) = False Then
                            t_J0017 = CStr(READDR2("t1_J0017"))
                        End If
                        If IsDBNull(READDR2("t1_J0018")) = False Then
                            t_J0018 = CStr(READDR2("t1_J0018"))
                        End If
                        If IsDBNull(READDR2("t1_J0019")) = False Then
                            t_J0019 = CStr(READDR2("t1_J0019"))
                        End If
                    End If
                    ' The second follow-up reads JISY08KF722 on the same four keys but with no DIV
                    ' condition; J2507 is not selected, so the eight values fill slots 95 to 102
                    ' with no gap.
                    sqlstr2 = ""
                    sqlstr2 = sqlstr2 & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    sqlstr2 = sqlstr2 & " FROM JISY08KF722 As t1"
                    sqlstr2 = sqlstr2 & " WHERE " _
                              & " t1.NENDO='" & NNDO_Buf.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & READDR1("tb1_TCD") & " AND t1.HCD=" & READDR1("tb1_HCD") & " AND t1.KBN   = '" & READDR1("tb1_KBN") & "'"
                    If READDR2 IsNot Nothing Then READDR2.Dispose()
                    READDR2 = dbj.ExecuteSql2(sqlstr2)
                    Dim t_J2501 As String = "0"
                    Dim t_J2502 As String = "0"
                    Dim t_J2503 As String = "0"
                    Dim t_J2504 As String = "0"
                    Dim t_J2505 As String = "0"
                    Dim t_J2506 As String = "0"
                    Dim t_J2508 As String = "0"
                    Dim t_J2509 As String = "0"
                    ' Same rule for JISY08KF722: first row only, and the start value where there is
                    ' no row or the column is null.
                    If READDR2.HasRows AndAlso READDR2.Read() Then
                        If IsDBNull(READDR2("t1_J2501")) = False Then
                            t_J2501 = CStr(READDR2("t1_J2501"))
                        End If
                        If IsDBNull(READDR2("t1_J2502")) = False Then
                            t_J2502 = CStr(READDR2("t1_J2502"))
                        End If
                        If IsDBNull(READDR2("t1_J2503")) = False Then
                            t_J2503 = CStr(READDR2("t1_J2503"))
                        End If
                        If IsDBNull(READDR2("t1_J2504")) = False Then
                            t_J2504 = CStr(READDR2("t1_J2504"))
                        End If
                        If IsDBNull(READDR2("t1_J2505")) = False Then
                            t_J2505 = CStr(READDR2("t1_J2505"))
                        End If
                        If IsDBNull(READDR2("t1_J2506")) = False Then
                            t_J2506 = CStr(READDR2("t1_J2506"))
                        End If
                        If IsDBNull(READDR2("t1_J2508")) = False Then
                            t_J2508 = CStr(READDR2("t1_J2508"))
                        End If
                        If IsDBNull(READDR2("t1_J2509")) = False Then
                            t_J2509 = CStr(READDR2("t1_J2509"))
                        End If
                    End If
                    Dim WT0001 As String = t_J0001
                    Dim WT0011 As String = t_J0011
                    Dim WT0012 As String = t_J0012
                    Dim WT0013 As String = t_J0013
                    Dim WT0014 As String = t_J0014
                    Dim WT0015 As String = t_J0015
                    Dim WT0016 As String = t_J0016
                    Dim WT0017 As String = t_J0017
                    Dim WT0018 As String = t_J0018
                    Dim WT0019 As String = t_J0019
                    Dim WT2501 As String = t_J2501
                    Dim WT2502 As String = t_J2502
                    Dim WT2503 As String = t_J2503
                    Dim WT2504 As String = t_J2504
                    Dim WT2505 As String = t_J2505
                    Dim WT2506 As String = t_J2506
                    Dim WT2508 As String = t_J2508
                    Dim WT2509 As String = t_J2509
                    ' Each driving row increments OUTCNT first, so the record goes at the new
                    ' count; for example, a count of 5 on entry puts the first record of this call
                    ' at column 6.
                    OUTCNT += 1
                    ' ReDim Preserve can resize only the last dimension, which is why the record
                    ' number is the second index; the first dimension keeps 201 slots, 0 to 200,
                    ' of which this method fills 0 to 6, 47, 48 and 77 to 102.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year is reduced to two digits, so a NENDO of 2021/03/31 gives "21"; TCD
                    ' and HCD below are zero-padded numbers, so 1 gives "01" and 7 gives "007".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(CStr(READDR1("tb1_NENDO"))).ToString("yy")   '年度終了
                    JISYFDW(1, OUTCNT) = Val(READDR1("tb1_TCD")).ToString("00")        '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(READDR1("tb1_HCD")).ToString("000")        '保険者番号
                    JISYFDW(3, OUTCNT) = "04"                                    '帳票種類
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")     '集計日付
                    ' The lookup filters 保険者マスタ by HCD and TCD.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & READDR1("tb1_HCD") & " and TCD=" & READDR1("tb1_TCD"))).ToString("0")         'データ識別
                    ' Slot 6 is filled with 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                     '空白
                    ' Names are padded with spaces up to a LenB of 10: a value whose LenB is 6
                    ' gets four spaces, while one of 10 or more is kept unchanged and not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(READDR1("tb1_J0001")) < 10, READDR1("tb1_J0001") & New String(" "c, 10 - LenB(READDR1("tb1_J0001"))), READDR1("tb1_J0001"))                '機関名称
                    ' Each amount becomes a sign character followed by twelve digits of its
                    ' absolute value, so 1234 gives "0000000001234" and -45 gives "-000000000045",
                    ' and every such field is 13 characters long; slots 77 to 85 hold the DIV=17
                    ' row's values.
                    JISYFDW(77, OUTCNT) = If(READDR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0011")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0011")))).ToString("000000000000"))             '0011A実施数
                    JISYFDW(78, OUTCNT) = If(READDR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0012")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0012")))).ToString("000000000000"))             '0012B実施数
                    JISYFDW(79, OUTCNT) = If(READDR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0013")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0013")))).ToString("000000000000"))             '0013C実施数
                    JISYFDW(80, OUTCNT) = If(READDR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0014")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0014")))).ToString("000000000000"))             '0014D実施数
                    JISYFDW(81, OUTCNT) = If(READDR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0015")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0015")))).ToString("000000000000"))             '0015E実施数
                    JISYFDW(82, OUTCNT) = If(READDR1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0016")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0016")))).ToString("000000000000"))             '0016F実施数
                    ' J0017 is scaled by 100000 before formatting, and the format rounds any
                    ' fraction left over, so 0.12345 gives "0000000012345" and 0.123456 gives
                    ' "0000000012346".
                    JISYFDW(83, OUTCNT) = If(READDR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0017") * 100000))).ToString("000000000000"))             '0017G実施数
                    JISYFDW(84, OUTCNT) = If(READDR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0018")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0018")))).ToString("000000000000"))             '0018H実施数
                    JISYFDW(85, OUTCNT) = If(READDR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0019")))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(READDR1("tb1_J0019")))).ToString("000000000000"))             '0019受診率
                    ' Slots 48 and 86 to 94 repeat the same layout for the DIV=18 row, so each
                    ' main-row amount in 77 to 85 has its companion nine slots later; where no
                    ' companion row exists, those amounts come out as "0000000000000".
                    JISYFDW(48, OUTCNT) = If(LenB(WT0001) < 10, WT0001 & New String(" "c, 10 - LenB(WT0001)), WT0001)                '機関名称
                    JISYFDW(86, OUTCNT) = If(WT0011 >= 0, "0" & Math.Abs(Decimal.Parse(WT0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0011)).ToString("000000000000"))             '0011A実施数
                    JISYFDW(87, OUTCNT) = If(WT0012 >= 0, "0" & Math.Abs(Decimal.Parse(WT0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0012)).ToString("000000000000"))             '0012B実施数
                    JISYFDW(88, OUTCNT) = If(WT0013 >= 0, "0" & Math.Abs(Decimal.Parse(WT0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0013)).ToString("000000000000"))             '0013C実施数
                    JISYFDW(89, OUTCNT) = If(WT0014 >= 0, "0" & Math.Abs(Decimal.Parse(WT0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0014)).ToString("000000000000"))             '0014D実施数
                    JISYFDW(90, OUTCNT) = If(WT0015 >= 0, "0" & Math.Abs(Decimal.Parse(WT0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0015)).ToString("000000000000"))             '0015E実施数
                    JISYFDW(91, OUTCNT) = If(WT0016 >= 0, "0" & Math.Abs(Decimal.Parse(WT0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0016)).ToString("000000000000"))             '0016F実施数
                    ' The companion J0017 gets the same scaling by 100000 as the main-row value in
                    ' slot 83, so the two fields stay comparable.
                    JISYFDW(92, OUTCNT) = If(WT0017 >= 0, "0" & Math.Abs(Decimal.Parse(WT0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0017 * 100000)).ToString("000000000000"))             '0017G実施数
                    JISYFDW(93, OUTCNT) = If(WT0018 >= 0, "0" & Math.Abs(Decimal.Parse(WT0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0018)).ToString("000000000000"))             '0018H実施数
                    JISYFDW(94, OUTCNT) = If(WT0019 >= 0, "0" & Math.Abs(Decimal.Parse(WT0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT0019)).ToString("000000000000"))             '0019受診率
                    ' Slots 95 to 102 hold JISY08KF722's J2501 to J2506, J2508 and J2509 in that
                    ' order, each with the same sign-and-twelve-digit layout.
                    JISYFDW(95, OUTCNT) = If(WT2501 >= 0, "0" & Math.Abs(Decimal.Parse(WT2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2501)).ToString("000000000000"))             '0021A対象者数
                    JISYFDW(96, OUTCNT) = If(WT2502 >= 0, "0" & Math.Abs(Decimal.Parse(WT2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2502)).ToString("000000000000"))             '0022B対象者数
                    JISYFDW(97, OUTCNT) = If(WT2503 >= 0, "0" & Math.Abs(Decimal.Parse(WT2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2503)).ToString("000000000000"))             '0023C対象者数
                    JISYFDW(98, OUTCNT) = If(WT2504 >= 0, "0" & Math.Abs(Decimal.Parse(WT2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2504)).ToString("000000000000"))             '0024D対象者数
                    JISYFDW(99, OUTCNT) = If(WT2505 >= 0, "0" & Math.Abs(Decimal.Parse(WT2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2505)).ToString("000000000000"))             '0025E対象者数
                    JISYFDW(100, OUTCNT) = If(WT2506 >= 0, "0" & Math.Abs(Decimal.Parse(WT2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2506)).ToString("000000000000"))             '0026F対象者数
                    JISYFDW(101, OUTCNT) = If(WT2508 >= 0, "0" & Math.Abs(Decimal.Parse(WT2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2508)).ToString("000000000000"))             '0028H対象者数
                    JISYFDW(102, OUTCNT) = If(WT2509 >= 0, "0" & Math.Abs(Decimal.Parse(WT2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WT2509)).ToString("000000000000"))             '0029_人間ドック_受診率
                Loop
            End If
            '
        Catch ex As Exception
            ' Any failure in the queries or the formatting is rethrown with the method name in
            ' front of the message and the original exception kept as the inner exception.
            Throw New Exception("DJOY070221F04 " + ex.Message, ex)
        Finally
            ' Finally runs on success and on failure alike, releasing whichever readers were
            ' opened, the follow-up reader first.
            If READDR2 IsNot Nothing Then READDR2.Dispose()
            If READDR1 IsNot Nothing Then
                READDR1.Dispose()
            End If
        End Try
        DJOY070221F04 = True
    End Function
End Class
