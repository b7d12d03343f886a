' Builds fixed-width summary-sheet records for a range of fiscal years, one prefecture and
' optionally one insurer, and appends them to the JISYFDW buffer. The single function reads
' qualifying DIV 35 rows from JISY08F41. For each of those rows it runs two follow-up queries on
' the same NENDO, TCD and HCD: one for the DIV 36 row in JISY08F41 and one for the row in
' JISY08F42. Values from all three sources are formatted into numbered field slots of a new
' JISYFDW record, indexed by OUTCNT, which is incremented first. Readers are released in Finally,
' and any error is rethrown with the method name prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' (総括表)
    ''' </summary>
    Public Function DJOY07041F08(ByVal g開始年度 As String,
                                ByVal g終了年度 As String,
                                ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String
                                ) As Boolean

        ' DR walks the main result set for the whole method, while SR is reused for each follow-up
        ' query, so the two readers are open at the same time.
        Dim DR As OdbcDataReader = Nothing
        Dim SR As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim SqlSel As String = ""

        ' The main query gives every selected column a tb1_ alias, and the loop reads the row
        ' through those aliases.
        SQL = "Select "
        SQL += " tb1.NENDO As tb1_NENDO"
        SQL += ", tb1.TCD As tb1_TCD"
        SQL += ", tb1.HCD As tb1_HCD"
        SQL += ", tb1.J0001 As tb1_J0001"
        SQL += ", tb1.J0011 As tb1_J0011"
        SQL += ", tb1.J0012 As tb1_J0012"
        SQL += ", tb1.J0013 As tb1_J0013"
        SQL += ", tb1.J0014 As tb1_J0014"
        SQL += ", tb1.J0015 As tb1_J0015"
        SQL += ", tb1.J0017 As tb1_J0017"
        SQL += ", tb1.J0018 As tb1_J0018"
        SQL += ", tb1.J0019 As tb1_J0019"
        SQL += ", tb1.NENDO  As tb1_NENDO "
        SQL += ", tb1.TCD  As tb1_TCD "
        SQL += ", tb1.HCD  As tb1_HCD "
        SQL += " from JISY08F41 As tb1 "
        ' With no insurer number the query covers every qualifying insurer of the prefecture; the
        ' Else branch adds an equality filter on HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' The year bounds are quoted with embedded apostrophes doubled, while TCD (and HCD in
            ' the other branch) go through Val, which keeps only a leading number: "13" gives 13
            ' and "x" gives 0. Rows must have DIV 35, an insurer-master entry with the same TCD
            ' and HCD, a report-master J_FPD equal to 1, and an HCD outside 901 to 914.
            SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                             & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                             & "  and   tb1.DIV=35" _
                             & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                             & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                             & "   and   HCD=tb1.HCD)=1" _
                             & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            SQL += " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                             & "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
                             & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
                             & "   and   tb1.DIV=35" _
                             & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
                             & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD" _
                             & "   and   HCD=tb1.HCD)=1" _
                             & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Because the Catch rethrows, the function ends either by throwing or by returning True,
        ' including when no row matches.
        DJOY07041F08 = False

        Try

            DR = dbj.ExecuteSql2(SQL)

            ' An empty main result skips the loop, goes straight to Finally and still returns
            ' True.
            If DR.HasRows = True Then
                Do While DR.Read()

                    '****************************************************************
                    '*　(1)総括情報を呼び出す
                    '****************************************************************
                    Dim Work_Date As DateTime = DR("tb1_NENDO")
                    '----＜往療診療報酬＞----
                    SqlSel = ""
                    ' The first follow-up fetches the companion row with DIV 36 (written as 1+35)
                    ' for the same year, prefecture and insurer.
                    SqlSel += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlSel += " FROM JISY08F41 As t1"
                    ' NENDO is compared as text in yyyy/MM/dd form; "/" in a .NET custom format is
                    ' the current culture's date separator, so the literal depends on the culture
                    ' in effect. TCD and HCD are concatenated unquoted from the main row.
                    SqlSel += " WHERE " & " t1.NENDO='" & Work_Date.ToString("yyyy/MM/dd") & "'" _
                                        & " AND t1.TCD=" & DR("tb1_TCD") _
                                        & " AND t1.HCD=" & DR("tb1_HCD")
                    SqlSel += " AND t1.DIV=1+35"

                    ' Disposing the previous reader before each new query keeps at most one
                    ' follow-up reader open next to DR.
                    If SR IsNot Nothing Then SR.Dispose()
                    SR = dbj.ExecuteSql2(SqlSel)
                    ' ORYOU has ten slots (0 to 9), and only 0 to 8 receive the nine J columns, in
                    ' select-list order.
                    Dim ORYOU(9) As String
                    For k As Integer = 0 To 8
                        If k Mod 10 <> 0 Then ORYOU(k) = "0"
                    Next

                    ' Only the first row of a follow-up result is used; any further rows with the
                    ' same key are ignored.
                    If SR.HasRows = True AndAlso SR.Read() Then
                        If IsDBNull(SR("t1_J0001")) = False Then
                            ORYOU(0) = SR("t1_J0001")
                        End If
                        If IsDBNull(SR("t1_J0011")) = False Then
                            ORYOU(1) = SR("t1_J0011")
                        End If
                        If IsDBNull(SR("t1_J0012")) = False Then
                            ORYOU(2) = SR("t1_J0012")
                        End If
                        If IsDBNull(SR("t1_J0013")) = False Then
                            ORYOU(3) = SR("t1_J0013")
                        End If
                        If IsDBNull(SR("t1_J0014")) = False Then
                            ORYOU(4) = SR("t1_J0014")
                        End If
                        If IsDBNull(SR("t1_J0015")) = False Then
                            ORYOU(5) = SR("t1_J0015")
                        End If
                        If IsDBNull(SR("t1_J0017")) = False Then
                            ORYOU(6) = SR("t1_J0017")
                        End If
                        If IsDBNull(SR("t1_J0018")) = False Then
                            ORYOU(7) = SR("t1_J0018")
                        End If
                        If IsDBNull(SR("t1_J0019")) = False Then
                            ORYOU(8) = SR("t1_J0019")
                        End If
                    End If

                    '----＜医師意見書＞----
                    SqlSel = ""
                    ' The second follow-up reads the JISY08F42 row for the same key with no DIV
                    ' filter; its seven J45xx columns map to ISHI(0) through ISHI(6).
                    SqlSel += "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SqlSel += " FROM JISY08F42 As t1"
                    SqlSel += " WHERE " & " t1.NENDO='" & Work_Date.ToString("yyyy/MM/dd") & "'" _
                                        & " AND t1.TCD=" & DR("tb1_TCD") _
                                        & " AND t1.HCD=" & DR("tb1_HCD")

                    If SR IsNot Nothing Then SR.Dispose()
                    SR = dbj.ExecuteSql2(SqlSel)
                    ' ISHI is declared with eight slots but only 0 to 6 are used; presetting those
                    ' seven gives CDbl and Decimal.Parse further down a number even when no data
                    ' was read.
                    Dim ISHI(7) As String
                    For k As Integer = 0 To 6
                        ISHI(k) = "0"
                    Next

                    If SR.HasRows = True AndAlso SR.Read() Then
                        If IsDBNull(SR("t1_J4501")) = False Then
                            ISHI(0) = SR("t1_J4501")
                        End If
                        If IsDBNull(SR("t1_J4502")) = False Then
                            ISHI(1) = SR("t1_J4502")
                        End If
                        If IsDBNull(SR("t1_J4503")) = False Then
                            ISHI(2) = SR("t1_J4503")
                        End If
                        If IsDBNull(SR("t1_J4504")) = False Then
                            ISHI(3) = SR("t1_J4504")
                        End If
                        If IsDBNull(SR("t1_J4505")) = False Then
                            ISHI(4) = SR("t1_J4505")
                        End If
                        If IsDBNull(SR("t1_J4508")) = False Then
                            ISHI(5) = SR("t1_J4508")
                        End If
                        If IsDBNull(SR("t1_J4509")) = False Then
                            ISHI(6) = SR("t1_J4509")
                        End If
                    End If

                    ' A null column or missing row leaves an amount slot at "0", written as zero.
                    Dim sJ0001 As String = ORYOU(0)    '往診料(往診料初診料(A000))算定保険者数
                    Dim sJ0011 As String = ORYOU(1)    '在宅医学総合管理料(A001)　算定患者数
                    Dim sJ0012 As String = ORYOU(2)    '往診料(往診料再診料(A000))算定患者数
                    Dim sJ0013 As String = ORYOU(3)    '往診料(往診料加算)算定患者数
                    Dim sJ0014 As String = ORYOU(4)    '特別訪問看護指示料算定患者数
                    Dim sJ0015 As String = ORYOU(5)    '診療情報提供料(訪問看護)算定件数
                    Dim sJ0017 As String = ORYOU(6)    '在宅医学総合管理料(A001)　点数
                    Dim sJ0018 As String = ORYOU(7)    '往診料(往診料初診料(A000))　点数
                    Dim sJ0019 As String = ORYOU(8)    '往診料(往診料初診料(A000))　日数
                    Dim sJ4501 As String = ISHI(0)     '事業対象者数（他機関で事業の対象とされている者を含む）
                    Dim sJ4502 As String = ISHI(1)     '生活機能アセスメント実施者数
                    Dim sJ4503 As String = ISHI(2)     '通所型サービス計画書提出人数
                    Dim sJ4504 As String = ISHI(3)     '訪問型サービス計画書提出人数
                    Dim sJ4505 As String = ISHI(4)     'その他のサービス計画書提出人数
                    Dim sJ4508 As String = ISHI(5)     '出席回数（通所型）
                    Dim sJ4509 As String = ISHI(6)     '出席回数（訪問型）

                    ' OUTCNT and JISYFDW are not declared here, so they outlast this call, and
                    ' each source row appends one record after whatever earlier calls left. The
                    ' count is bumped before use, so if it starts at 0 the first record lands at
                    ' index 1.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension, so JISYFDW is laid out as
                    ' 201 field slots by record: the first index is the field number, the second
                    ' the record.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' These are the header fields. For example, NENDO 2021-04-01, TCD 5 and HCD 7
                    ' give "21", "05" and "007". Field 4 is today's date as yyMMdd, so reruns on
                    ' different days differ there.
                    JISYFDW(0, OUTCNT) = Date.Parse(DR("tb1_NENDO")).ToString("yy")                                 '0  :処理年度
                    JISYFDW(1, OUTCNT) = Val(DR("tb1_TCD")).ToString("00")                                          '1  :都道府県番号
                    JISYFDW(2, OUTCNT) = Val(DR("tb1_HCD")).ToString("000")                                         '2  :保険者番号
                    JISYFDW(3, OUTCNT) = "08"                                                                       '3  :様式番号
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                              '4  :作成日
                    ' The insurer kind comes from Refer2, given table 保険者マスタ, column DIV and a
                    ' filter on HCD and TCD; Val turns the result into a number, written with
                    ' format "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR("tb1_HCD") & " and TCD=" & DR("tb1_TCD"))).ToString("0")    '5  :種別
                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)                                                       '6  :予備

                    ' Fields 47 and 77 to 84 come from the main DIV 35 row. J0001 is text
                    ' right-padded with spaces to a LenB of 10; a value already at or over 10 is
                    ' kept as is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(DR("tb1_J0001")) < 10, DR("tb1_J0001") & New String(" "c, 10 - LenB(DR("tb1_J0001"))), DR("tb1_J0001"))         'J0001 :往診料(往診料初診料(A000))算定保険者数
                    ' Signed numeric fields are 13 characters long: a sign character ("0" when
                    ' zero or positive, "-" when negative) followed by the absolute value as 12
                    ' digits. For example, 42 becomes "0000000000042" and -42 becomes
                    ' "-000000000042".
                    JISYFDW(77, OUTCNT) = If(DR("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0011"))).ToString("000000000000"))      'J0011 :在宅医学総合管理料(A001)　算定患者数
                    JISYFDW(78, OUTCNT) = If(DR("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0012"))).ToString("000000000000"))      'J0012 :往診料(往診料再診料(A000))算定患者数
                    JISYFDW(79, OUTCNT) = If(DR("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0013"))).ToString("000000000000"))      'J0013 :往診料(往診料加算)算定患者数
                    JISYFDW(80, OUTCNT) = If(DR("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0014"))).ToString("000000000000"))      'J0014 :特別訪問看護指示料算定患者数
                    JISYFDW(81, OUTCNT) = If(DR("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0015"))).ToString("000000000000"))      'J0015 :診療情報提供料(訪問看護)算定件数
                    ' Only J0017 is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as integer digits: 1.25 becomes 125000, written
                    ' "0000000125000".
                    JISYFDW(82, OUTCNT) = If(DR("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0017") * 100000)).ToString("000000000000"))      'J0017 :在宅医学総合管理料(A001)　点数
                    JISYFDW(83, OUTCNT) = If(DR("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0018"))).ToString("000000000000"))      'J0018 :往診料(往診料初診料(A000))　点数
                    JISYFDW(84, OUTCNT) = If(DR("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR("tb1_J0019"))).ToString("000000000000"))      'J0019 :往診料(往診料初診料(A000))　日数

                    ' Fields 48 and 85 to 92 repeat the same layout with the values from the DIV
                    ' 36 follow-up row, so each J column appears twice, once per DIV.
                    JISYFDW(48, OUTCNT) = If(LenB(sJ0001) < 10, sJ0001 & New String(" "c, 10 - LenB(sJ0001)), sJ0001)                                         'J0001 :往診料(往診料初診料(A000))算定保険者数
                    ' CDbl handles the sign test here because these values are strings taken from
                    ' the arrays; a preset "0" comes out as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(CDbl(sJ0011) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0011)).ToString("000000000000"))                 'J0011 :在宅医学総合管理料(A001)　算定患者数
                    JISYFDW(86, OUTCNT) = If(CDbl(sJ0012) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0012)).ToString("000000000000"))                 'J0012 :往診料(往診料再診料(A000))算定患者数
                    JISYFDW(87, OUTCNT) = If(CDbl(sJ0013) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0013)).ToString("000000000000"))                 'J0013 :往診料(往診料加算)算定患者数
                    JISYFDW(88, OUTCNT) = If(CDbl(sJ0014) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0014)).ToString("000000000000"))                 'J0014 :特別訪問看護指示料算定患者数
                    JISYFDW(89, OUTCNT) = If(CDbl(sJ0015) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0015)).ToString("000000000000"))                 'J0015 :診療情報提供料(訪問看護)算定件数
                    ' J0017 gets the same 100000 scaling as in field 82, applied after CDbl
                    ' converts the string.
                    JISYFDW(90, OUTCNT) = If(CDbl(sJ0017) >= 0, "0" & Math.Abs(Decimal.Parse(CDbl(sJ0017) * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CDbl(sJ0017) * 100000)).ToString("000000000000"))  'J0017 :在宅医学総合管理料(A001)　点数
                    JISYFDW(91, OUTCNT) = If(CDbl(sJ0018) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0018)).ToString("000000000000"))                 'J0018 :往診料(往診料初診料(A000))　点数
                    JISYFDW(92, OUTCNT) = If(CDbl(sJ0019) >= 0, "0" & Math.Abs(Decimal.Parse(sJ0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ0019)).ToString("000000000000"))                 'J0019 :往診料(往診料初診料(A000))　日数

                    ' Fields 93 to 99 carry the seven JISY08F42 values in the same signed
                    ' 13-character format, in ISHI order.
                    JISYFDW(93, OUTCNT) = If(CDbl(sJ4501) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4501)).ToString("000000000000"))                 'J4501 :事業対象者数（他機関で事業の対象とされている者を含む）
                    JISYFDW(94, OUTCNT) = If(CDbl(sJ4502) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4502)).ToString("000000000000"))                 'J4502 :生活機能アセスメント実施者数
                    JISYFDW(95, OUTCNT) = If(CDbl(sJ4503) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4503)).ToString("000000000000"))                 'J4503 :通所型サービス計画書提出人数
                    JISYFDW(96, OUTCNT) = If(CDbl(sJ4504) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4504)).ToString("000000000000"))                 'J4504 :訪問型サービス計画書提出人数
                    JISYFDW(97, OUTCNT) = If(CDbl(sJ4505) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4505)).ToString("000000000000"))                 'J4505 :その他のサービス計画書提出人数
                    JISYFDW(98, OUTCNT) = If(CDbl(sJ4508) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4508)).ToString("000000000000"))                 'J4508 :出席回数（通所型）
                    JISYFDW(99, OUTCNT) = If(CDbl(sJ4509) >= 0, "0" & Math.Abs(Decimal.Parse(sJ4509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(sJ4509)).ToString("000000000000"))                 'J4509 :出席回数（訪問型）

                Loop
            End If

        Catch ex As Exception

            ' Any failure, including a bad conversion on a single row, aborts the whole run. The
            ' message gains the method name, and the original exception is kept as InnerException.
            ' Records appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07041F08 " & ex.Message, ex)

        Finally
            ' Both readers are disposed on success and on failure; SR holds whichever follow-up
            ' reader was opened last.
            If SR IsNot Nothing Then SR.Dispose()

            If DR IsNot Nothing Then
                DR.Dispose()
            End If

        End Try


        ' This is reached only when no exception escaped the Try block.
        DJOY07041F08 = True

    End Function


End Class
