' Builds table 06 output records for insurer rows of JISY08F31A and appends them to the class's
' shared JISYFDW array. Rows are chosen by a range of years and a prefecture. Each selected DIV 26
' row triggers two more lookups on the same year, prefecture and insurer: the DIV 27 row of
' JISY08F31A and the row of JISY08F32A. OUTCNT goes up by one per selected row and names the
' record column that gets written, so records from earlier calls stay in place and new ones follow
' them. Amounts become 13-character strings: a sign character followed by twelve zero-padded
' digits.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' g開始年度 and g終了年度 bound NENDO inclusively. gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ picks one prefecture. An empty
    ''' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ takes every qualifying insurer of that prefecture; any other value restricts
    ''' the query to that insurer. Returns True once all selected rows are written; a failure
    ''' surfaces as an exception, not as False.
    ''' </summary>
    Public Function DJOY07035F06(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                 ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Outer reader over the selected DIV 26 rows; it stays open while the per-row lookups
        ' below run against the same dbj object.
        Dim jisy08Cn As OdbcDataReader = Nothing
        ' Shared by both per-row lookups; each new query replaces it, so at most one inner reader
        ' is held at a time.
        Dim jisy08Cn2 As OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim SQLtxt2 As String = ""
        ' Main select: J0001 feeds field 47 of each record and J0011 to J0019 feed fields 77 to
        ' 84, while NENDO, TCD and HCD key the inner lookups and the record header.
        SQLtxt = "Select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ", tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ", tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ", tb1.J0001 As tb1_J0001"
        SQLtxt = SQLtxt & ", tb1.J0011 As tb1_J0011"
        SQLtxt = SQLtxt & ", tb1.J0012 As tb1_J0012"
        SQLtxt = SQLtxt & ", tb1.J0013 As tb1_J0013"
        SQLtxt = SQLtxt & ", tb1.J0014 As tb1_J0014"
        SQLtxt = SQLtxt & ", tb1.J0015 As tb1_J0015"
        SQLtxt = SQLtxt & ", tb1.J0017 As tb1_J0017"
        SQLtxt = SQLtxt & ", tb1.J0018 As tb1_J0018"
        SQLtxt = SQLtxt & ", tb1.J0019 As tb1_J0019"
        SQLtxt = SQLtxt & ", tb1.NENDO  As tb1_NENDO "
        SQLtxt = SQLtxt & ", tb1.TCD  As tb1_TCD "
        SQLtxt = SQLtxt & ", tb1.HCD  As tb1_HCD "
        SQLtxt = SQLtxt & " from JISY08F31A As tb1 "
        '都道府県
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Year bounds are quoted with any single quote doubled, but the prefecture and insurer
            ' numbers go in unquoted, so they must be numeric text. Rows must also have an insurer
            ' master entry with the same HCD and TCD, a report master J_FPD of 1, and an HCD
            ' outside 901 to 914.
            SQLtxt = SQLtxt & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " & " tb1.DIV=26" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            '保険者番号指定有の場合
            SQLtxt = SQLtxt & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " tb1.TCD=" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & "  and  " & " tb1.HCD=" & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & "  and  " & " tb1.DIV=26" & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " " & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and  " & " HCD=tb1.HCD)=1" & " and  " & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " & ""
        End If

        ' The Catch below rethrows, so callers receive either the True set at the end or an
        ' exception, never this False.
        DJOY07035F06 = False
        Try

            'SELECT実行
            jisy08Cn = dbj.ExecuteSql2(SQLtxt)
            ' With no matching rows, JISYFDW and OUTCNT are left untouched and the function still
            ' returns True.
            If jisy08Cn.HasRows = True Then
                ' Read returns False after the last row, which ends the loop.
                Do While Not jisy08Cn.Read = False

                    Dim w_NENDO As DateTime
                    ' Held as DateTime so the inner queries can compare NENDO as "yyyy/MM/dd"
                    ' text. In .NET custom formats the "/" is the current culture's date
                    ' separator.
                    w_NENDO = jisy08Cn("tb1_NENDO")
                    'JISY08F31A 共通基本情報
                    SQLtxt2 = ""
                    ' Second lookup in the same table with DIV 27 (1+26) for the same year,
                    ' prefecture and insurer; its values fill fields 48 and 85 to 92.
                    SQLtxt2 = SQLtxt2 & "" _
                            & "SELECT" _
                            & " t1.J0001 As t1_J0001" _
                            & ",t1.J0011 As t1_J0011" _
                            & ",t1.J0012 As t1_J0012" _
                            & ",t1.J0013 As t1_J0013" _
                            & ",t1.J0014 As t1_J0014" _
                            & ",t1.J0015 As t1_J0015" _
                            & ",t1.J0017 As t1_J0017" _
                            & ",t1.J0018 As t1_J0018" _
                            & ",t1.J0019 As t1_J0019" _
                            & ""
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F31A As t1"
                    SQLtxt2 = SQLtxt2 & " WHERE " _
                        & " t1.NENDO='" & w_NENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & jisy08Cn("tb1_TCD") _
                        & " AND t1.HCD=" & jisy08Cn("tb1_HCD")

                    SQLtxt2 = SQLtxt2 & " AND t1.DIV=1+26"

                    ' Disposes the previous row's reader before the next query, so only the newest
                    ' one is left for the Finally block.
                    If jisy08Cn2 IsNot Nothing Then jisy08Cn2.Dispose()
                    jisy08Cn2 = dbj.ExecuteSql2(SQLtxt2)
                    '-------------------------------------------------------------------------------
                    Dim kijyun_0 As String() = New String(9) {}
                    ' Indexes 0 and 6 are not pre-filled, so they stay Nothing when no DIV 27 row
                    ' exists or those columns are null. The other amounts fall back to "0" and end
                    ' up written as zero.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        kijyun_0(k) = "0"
                    Next
                    ' Only the first matching row is read; any further rows are ignored.
                    If jisy08Cn2.HasRows = True Then
                        jisy08Cn2.Read()
                        If IsDBNull(jisy08Cn2("t1_J0001")) = False Then kijyun_0(0) = jisy08Cn2("t1_J0001")
                        If IsDBNull(jisy08Cn2("t1_J0011")) = False Then kijyun_0(1) = jisy08Cn2("t1_J0011")
                        If IsDBNull(jisy08Cn2("t1_J0012")) = False Then kijyun_0(2) = jisy08Cn2("t1_J0012")
                        If IsDBNull(jisy08Cn2("t1_J0013")) = False Then kijyun_0(3) = jisy08Cn2("t1_J0013")
                        If IsDBNull(jisy08Cn2("t1_J0014")) = False Then kijyun_0(4) = jisy08Cn2("t1_J0014")
                        If IsDBNull(jisy08Cn2("t1_J0015")) = False Then kijyun_0(5) = jisy08Cn2("t1_J0015")
                        If IsDBNull(jisy08Cn2("t1_J0017")) = False Then kijyun_0(6) = jisy08Cn2("t1_J0017")
                        If IsDBNull(jisy08Cn2("t1_J0018")) = False Then kijyun_0(7) = jisy08Cn2("t1_J0018")
                        If IsDBNull(jisy08Cn2("t1_J0019")) = False Then kijyun_0(8) = jisy08Cn2("t1_J0019")
                    End If
                    'JISY08F32A 地域区分金額情報_統一様式(第一号第二号被保険者に係る地域区分群Ⅰ)
                    SQLtxt2 = ""
                    ' JISY08F32A is looked up with no DIV condition; the first matching row
                    ' supplies fields 93 to 99.
                    SQLtxt2 = SQLtxt2 & "" _
                            & "SELECT" _
                            & " t1.J3501 As t1_J3501" _
                            & ",t1.J3502 As t1_J3502" _
                            & ",t1.J3503 As t1_J3503" _
                            & ",t1.J3504 As t1_J3504" _
                            & ",t1.J3505 As t1_J3505" _
                            & ",t1.J3508 As t1_J3508" _
                            & ",t1.J3509 As t1_J3509" _
                            & ""
                    SQLtxt2 = SQLtxt2 & " FROM JISY08F32A As t1"
                    SQLtxt2 = SQLtxt2 & " WHERE " _
                        & " t1.NENDO='" & w_NENDO.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & jisy08Cn("tb1_TCD") _
                        & " AND t1.HCD=" & jisy08Cn("tb1_HCD")

                    ' Same disposal as before the first lookup, dropping the DIV 27 reader before
                    ' it is replaced.
                    If jisy08Cn2 IsNot Nothing Then jisy08Cn2.Dispose()
                    jisy08Cn2 = dbj.ExecuteSql2(SQLtxt2)
                    '-------------------------------------------------------------------------------
                    Dim kijyun_1 As String() = New String(7) {}
                    ' Every slot used later starts as "0", so a missing row or null column
                    ' produces a zero amount.
                    For k As Integer = 0 To 6
                        kijyun_1(k) = "0"
                    Next
                    If jisy08Cn2.HasRows = True Then
                        jisy08Cn2.Read()
                        If IsDBNull(jisy08Cn2("t1_J3501")) = False Then kijyun_1(0) = jisy08Cn2("t1_J3501")
                        If IsDBNull(jisy08Cn2("t1_J3502")) = False Then kijyun_1(1) = jisy08Cn2("t1_J3502")
                        If IsDBNull(jisy08Cn2("t1_J3503")) = False Then kijyun_1(2) = jisy08Cn2("t1_J3503")
                        If IsDBNull(jisy08Cn2("t1_J3504")) = False Then kijyun_1(3) = jisy08Cn2("t1_J3504")
                        If IsDBNull(jisy08Cn2("t1_J3505")) = False Then kijyun_1(4) = jisy08Cn2("t1_J3505")
                        If IsDBNull(jisy08Cn2("t1_J3508")) = False Then kijyun_1(5) = jisy08Cn2("t1_J3508")
                        If IsDBNull(jisy08Cn2("t1_J3509")) = False Then kijyun_1(6) = jisy08Cn2("t1_J3509")
                    End If
                    ' Copies of the lookup values. The _2 set comes from the DIV 27 row and the _7
                    ' set from JISY08F32A.
                    Dim Kij00_2 As String = kijyun_0(0)
                    Dim Kij01_2 As String = kijyun_0(1)
                    Dim Kij02_2 As String = kijyun_0(2)
                    Dim Kij03_2 As String = kijyun_0(3)
                    Dim Kij04_2 As String = kijyun_0(4)
                    Dim Kij05_2 As String = kijyun_0(5)
                    Dim Kij06_2 As String = kijyun_0(6)
                    Dim Kij07_2 As String = kijyun_0(7)
                    Dim Kij08_2 As String = kijyun_0(8)
                    Dim Kij00_7 As String = kijyun_1(0)
                    Dim Kij01_7 As String = kijyun_1(1)
                    Dim Kij02_7 As String = kijyun_1(2)
                    Dim Kij03_7 As String = kijyun_1(3)
                    Dim Kij04_7 As String = kijyun_1(4)
                    Dim Kij05_7 As String = kijyun_1(5)
                    Dim Kij06_7 As String = kijyun_1(6)

                    ' ReDim Preserve can only change the last dimension, so the field dimension
                    ' stays 0 to 200. The record dimension grows by one, and OUTCNT names the new
                    ' record.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '見出しデータレイアウト
                    '１．データ年度 2 文字右詰 A(2)   "96"
                    JISYFDW(0, OUTCNT) = DateTime.Parse(jisy08Cn("tb1_NENDO")).ToString("yy")
                    '２．都道府県番号 2 文字右詰 A(2)  "01"～"47"
                    JISYFDW(1, OUTCNT) = Val(jisy08Cn("tb1_TCD")).ToString("00")
                    '２－２．保険者番号 3 文字右詰 A(3)  "001"～
                    JISYFDW(2, OUTCNT) = Val(jisy08Cn("tb1_HCD")).ToString("000")
                    '３．表番号 2 文字右詰 A(2)
                    JISYFDW(3, OUTCNT) = "06"
                    '４．データ作成日 6 文字左詰 A(6)  "960730"
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    '５．保険者区分 1文字 A(1)
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jisy08Cn("tb1_HCD") & " and TCD=" & jisy08Cn("tb1_TCD"))).ToString("0")
                    '６．空白 84 文字 A(84)  空白
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    'ハーフバイトカウント
                    JISYFDW(47, OUTCNT) = If(LenB(jisy08Cn("tb1_J0001")) < 10, jisy08Cn("tb1_J0001") & New String(" ", 10 - LenB(jisy08Cn("tb1_J0001"))), jisy08Cn("tb1_J0001"))

                    ' Sign character plus absolute value, at least twelve digits: 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The comparison with 0
                    ' depends on late binding under Option Strict Off.
                    If jisy08Cn("tb1_J0011") >= 0 Then
                        JISYFDW(77, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0011"))).ToString("000000000000")
                    Else
                        JISYFDW(77, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0011"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0012") >= 0 Then
                        JISYFDW(78, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0012"))).ToString("000000000000")
                    Else
                        JISYFDW(78, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0012"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0013") >= 0 Then
                        JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0013"))).ToString("000000000000")
                    Else
                        JISYFDW(79, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0013"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0014") >= 0 Then
                        JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0014"))).ToString("000000000000")
                    Else
                        JISYFDW(80, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0014"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0015") >= 0 Then
                        JISYFDW(81, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0015"))).ToString("000000000000")
                    Else
                        JISYFDW(81, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0015"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0017") >= 0 Then
                        ' J0017 is scaled by 100000 before formatting, e.g. 1.5 becomes 150000 and
                        ' is written as "0000000150000".
                        JISYFDW(82, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0017") * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(82, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0017") * 100000)).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0018") >= 0 Then
                        JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0018"))).ToString("000000000000")
                    Else
                        JISYFDW(83, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0018"))).ToString("000000000000")
                    End If
                    If jisy08Cn("tb1_J0019") >= 0 Then
                        JISYFDW(84, OUTCNT) = "0" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0019"))).ToString("000000000000")
                    Else
                        JISYFDW(84, OUTCNT) = "-" & Math.Abs(Decimal.Parse(jisy08Cn("tb1_J0019"))).ToString("000000000000")
                    End If

                    '---------------------------------------------------------------------------------------
                    JISYFDW(48, OUTCNT) = If(LenB(Kij00_2) < 10, Kij00_2 & New String(" ", 10 - LenB(Kij00_2)), Kij00_2)

                    ' Fields 85 to 92 repeat the layout of fields 77 to 84, but their values come
                    ' from the DIV 27 row.
                    If Kij01_2 >= 0 Then
                        JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij01_2)).ToString("000000000000")
                    Else
                        JISYFDW(85, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij01_2)).ToString("000000000000")
                    End If
                    If Kij02_2 >= 0 Then
                        JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij02_2)).ToString("000000000000")
                    Else
                        JISYFDW(86, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij02_2)).ToString("000000000000")
                    End If
                    If Kij03_2 >= 0 Then
                        JISYFDW(87, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij03_2)).ToString("000000000000")
                    Else
                        JISYFDW(87, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij03_2)).ToString("000000000000")
                    End If
                    If Kij04_2 >= 0 Then
                        JISYFDW(88, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij04_2)).ToString("000000000000")
                    Else
                        JISYFDW(88, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij04_2)).ToString("000000000000")
                    End If
                    If Kij05_2 >= 0 Then
                        JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij05_2)).ToString("000000000000")
                    Else
                        JISYFDW(89, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij05_2)).ToString("000000000000")
                    End If
                    If Kij06_2 >= 0 Then
                        ' Scaled by 100000 like field 82, since it comes from the same J0017
                        ' column of the DIV 27 row.
                        JISYFDW(90, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij06_2 * 100000)).ToString("000000000000")
                    Else
                        JISYFDW(90, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij06_2 * 100000)).ToString("000000000000")
                    End If
                    If Kij07_2 >= 0 Then
                        JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij07_2)).ToString("000000000000")
                    Else
                        JISYFDW(91, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij07_2)).ToString("000000000000")
                    End If
                    If Kij08_2 >= 0 Then
                        JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij08_2)).ToString("000000000000")
                    Else
                        JISYFDW(92, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij08_2)).ToString("000000000000")
                    End If

                    ' Fields 93 to 99 hold J3501 to J3505, then J3508 and J3509, from JISY08F32A
                    ' in the same signed format, without scaling.
                    If Kij00_7 >= 0 Then
                        JISYFDW(93, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij00_7)).ToString("000000000000")
                    Else
                        JISYFDW(93, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij00_7)).ToString("000000000000")
                    End If
                    If Kij01_7 >= 0 Then
                        JISYFDW(94, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij01_7)).ToString("000000000000")
                    Else
                        JISYFDW(94, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij01_7)).ToString("000000000000")
                    End If
                    If Kij02_7 >= 0 Then
                        JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij02_7)).ToString("000000000000")
                    Else
                        JISYFDW(95, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij02_7)).ToString("000000000000")
                    End If
                    If Kij03_7 >= 0 Then
                        JISYFDW(96, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij03_7)).ToString("000000000000")
                    Else
                        JISYFDW(96, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij03_7)).ToString("000000000000")
                    End If
                    If Kij04_7 >= 0 Then
                        JISYFDW(97, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij04_7)).ToString("000000000000")
                    Else
                        JISYFDW(97, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij04_7)).ToString("000000000000")
                    End If
                    If Kij05_7 >= 0 Then
                        JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij05_7)).ToString("000000000000")
                    Else
                        JISYFDW(98, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij05_7)).ToString("000000000000")
                    End If
                    If Kij06_7 >= 0 Then
                        JISYFDW(99, OUTCNT) = "0" & Math.Abs(Decimal.Parse(Kij06_7)).ToString("000000000000")
                    Else
                        JISYFDW(99, OUTCNT) = "-" & Math.Abs(Decimal.Parse(Kij06_7)).ToString("000000000000")
                    End If

                Loop
            End If
        Catch ex As Exception
            ' Adds the function name to the message and keeps the original exception as the inner
            ' one. Records already appended to JISYFDW and OUTCNT remain.
            Throw New Exception("DJOY07035F06 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, releasing the inner reader and then the outer one.
            If jisy08Cn2 IsNot Nothing Then jisy08Cn2.Dispose()
            If jisy08Cn IsNot Nothing Then jisy08Cn.Dispose()
        End Try

        ' Reached only when every selected row was written without an exception.
        DJOY07035F06 = True

    End Function


End Class
