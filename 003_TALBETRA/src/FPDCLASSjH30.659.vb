' Builds fixed-layout output records for form code "02" from table JISY08F31B for a range of
' years, a prefecture and optionally one insurer. DJOY07036F02 opens one reader over the matching
' DIV 8 rows. For each row it runs two lookups: the DIV 9 row of the same table and the JISY08F32B
' row for the same year, prefecture and insurer. It then writes numbered fields into one new
' column of JISYFDW, advancing OUTCNT. Option Strict Off lets the code compare reader values and
' strings with numbers and pass them to Date.Parse and Decimal.Parse through implicit conversion.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb
Imports VB = Microsoft.VisualBasic

Partial Public Class FPDCLASSjH30
    '【介護FPD】JISYFDﾃﾞｰﾀ作成(02柔整療費請求明細書F02形式)

    '========================================================================================
    '機能：柔整療養費請求明細書F02
    '
    '引数：G開始年度　-->   StrConv(txt開始年度.Text, VbStrConv.Narrow) @@@180603
    '      G終了年度　-->   StrConv(txt終了年度.Text, VbStrConv.Narrow) @@@180603
    '      Gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ　-->   txt都道府県.Text
    '      Gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ　-->   txt保険者.Text
    '戻値：True      True:作成終了
    '========================================================================================
    Public Function DJOY07036F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The outer reader stays open for the whole loop and supplies the year, prefecture and
        ' insurer keys for each record.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing     'OdbcDataReaderオブジェクト
        ' A single reader variable is reused for both per-row lookups, so each open reader is
        ' disposed before the next query is assigned to it.
        Dim OdbcReader1 As System.Data.Odbc.OdbcDataReader = Nothing     'OdbcDataReaderオブジェクト
        Dim SQL As String = ""
        Dim SQLw As String = ""

        ' The select list includes J0001 and J0011–J0019 so that fields 47 and 77–85 can be
        ' formatted straight from the outer row.
        SQL = "Select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0016 As tb1_J0016"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"
        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "
        SQL = SQL & " from JISY08F31B As tb1 "
        ' An empty insurer number selects every insurer of the prefecture that passes the other
        ' filters. A non-empty one adds an HCD filter.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where "
            ' Single quotes in the year bounds are doubled so the literals stay closed. Val turns
            ' the prefecture text into a number, so "013" gives 13, and non-numeric text gives 0.
            ' The row must also exist in 保険者マスタ and have J_FPD 1 in 報告マスタ, and HCD codes 901 to
            ' 914 are excluded.
            SQL = SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " _
               & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " _
               & "  tb1.DIV=8 and  " _
               & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " _
               & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " _
               & "  HCD=tb1.HCD)=1 and " _
               & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            SQL = SQL & " where "
            ' This matches the branch above except for the extra tb1.HCD condition, which also
            ' uses Val, so leading zeros in the insurer number are dropped.
            SQL = SQL & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and " _
               & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & "  and " _
               & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & "  and " _
               & "  tb1.DIV=8 and  " _
               & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and " _
               & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and " _
               & "  HCD=tb1.HCD)=1 and " _
               & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The result remains False until the Try block completes. Any exception is rethrown, so a
        ' caller only ever receives True.
        DJOY07036F02 = False
        Try
            OdbcReader = dbj.ExecuteSql2(SQL)
            ' When no row matches, nothing is appended and the method still returns True.
            If OdbcReader.HasRows Then

                'DBより取得した値をセットする
                While OdbcReader.Read()
                    ' The year column is read as a Date and then reformatted as yyyy/MM/dd to key
                    ' both follow-up queries on the same year as the outer row.
                    Dim vntJISYFDW01 As Date = OdbcReader("tb1_NENDO")

                    '基本
                    SQLw = ""
                    ' The same ten columns are read again, this time from a different row of the
                    ' same table, to fill fields 48 and 86–94.
                    SQLw = SQLw & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQLw = SQLw & " FROM JISY08F31B As t1"
                    SQLw = SQLw & " WHERE " _
                                & " t1.NENDO='" & vntJISYFDW01.ToString("yyyy/MM/dd") & "'" _
                                & " AND t1.TCD=" & OdbcReader("tb1_TCD") _
                                & " AND t1.HCD=" & OdbcReader("tb1_HCD")
                    ' 1+8 evaluates to 9 in SQL, so this picks the DIV 9 row that shares year,
                    ' prefecture and insurer with the DIV 8 outer row.
                    SQLw = SQLw & " AND t1.DIV=1+8"

                    ' Disposing here releases the reader left over from the previous iteration's
                    ' second lookup before a new one is opened.
                    If OdbcReader1 IsNot Nothing Then OdbcReader1.Dispose()
                    OdbcReader1 = dbj.ExecuteSql2(SQLw)
                    ' An entry keeps its start value when the query returns no row or the column is NULL.
                    ' The formatting of fields 86-94 parses every entry as a number, so each one
                    ' must be present and numeric.
                    Dim ans1(10) As String
                    ' Index 0 receives J0001, a code that is padded later rather than parsed.
                    ' Index 10 is never read.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        ans1(k) = "0"
                    Next
                    ' Only the first returned row is used, and any further rows are ignored.
                    If OdbcReader1.Read() Then
                        If Not IsDBNull(OdbcReader1("t1_J0001")) Then ans1(0) = OdbcReader1("t1_J0001")
                        If Not IsDBNull(OdbcReader1("t1_J0011")) Then ans1(1) = OdbcReader1("t1_J0011")
                        If Not IsDBNull(OdbcReader1("t1_J0012")) Then ans1(2) = OdbcReader1("t1_J0012")
                        If Not IsDBNull(OdbcReader1("t1_J0013")) Then ans1(3) = OdbcReader1("t1_J0013")
                        If Not IsDBNull(OdbcReader1("t1_J0014")) Then ans1(4) = OdbcReader1("t1_J0014")
                        If Not IsDBNull(OdbcReader1("t1_J0015")) Then ans1(5) = OdbcReader1("t1_J0015")
                        If Not IsDBNull(OdbcReader1("t1_J0016")) Then ans1(6) = OdbcReader1("t1_J0016")
                        If Not IsDBNull(OdbcReader1("t1_J0017")) Then ans1(7) = OdbcReader1("t1_J0017")
                        If Not IsDBNull(OdbcReader1("t1_J0018")) Then ans1(8) = OdbcReader1("t1_J0018")
                        If Not IsDBNull(OdbcReader1("t1_J0019")) Then ans1(9) = OdbcReader1("t1_J0019")
                    End If

                    '基本
                    SQLw = ""
                    ' J1507 is not selected, so the eight columns map in order to ans(0) through
                    ' ans(7).
                    SQLw = SQLw & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    ' Unlike the first lookup, JISY08F32B is filtered only by year, prefecture and
                    ' insurer, with no DIV condition.
                    SQLw = SQLw & " FROM JISY08F32B As t1"
                    SQLw = SQLw & " WHERE " _
                                & " t1.NENDO='" & vntJISYFDW01.ToString("yyyy/MM/dd") & "'" _
                                & " AND t1.TCD=" & OdbcReader("tb1_TCD") _
                                & " AND t1.HCD=" & OdbcReader("tb1_HCD")

                    If OdbcReader1 IsNot Nothing Then OdbcReader1.Dispose()
                    OdbcReader1 = dbj.ExecuteSql2(SQLw)
                    ' Nine slots are allocated, but only indices 0 to 7 are filled and read.
                    Dim ans(8) As String
                    For k As Integer = 0 To 7
                        ans(k) = "0"
                    Next
                    ' As above, if no row is found, every entry stays "0", so fields 95–102 come
                    ' out as zero amounts.
                    If OdbcReader1.Read() Then
                        If Not IsDBNull(OdbcReader1("t1_J1501")) Then ans(0) = OdbcReader1("t1_J1501")
                        If Not IsDBNull(OdbcReader1("t1_J1502")) Then ans(1) = OdbcReader1("t1_J1502")
                        If Not IsDBNull(OdbcReader1("t1_J1503")) Then ans(2) = OdbcReader1("t1_J1503")
                        If Not IsDBNull(OdbcReader1("t1_J1504")) Then ans(3) = OdbcReader1("t1_J1504")
                        If Not IsDBNull(OdbcReader1("t1_J1505")) Then ans(4) = OdbcReader1("t1_J1505")
                        If Not IsDBNull(OdbcReader1("t1_J1506")) Then ans(5) = OdbcReader1("t1_J1506")
                        If Not IsDBNull(OdbcReader1("t1_J1508")) Then ans(6) = OdbcReader1("t1_J1508")
                        If Not IsDBNull(OdbcReader1("t1_J1509")) Then ans(7) = OdbcReader1("t1_J1509")
                    End If

                    ' These copies only give the values names. Fields 48 and 86–94 are built from
                    ' them below.
                    Dim vntJISYFDW10 As String = ans1(0)
                    Dim vntJISYFDW11 As String = ans1(1)
                    Dim vntJISYFDW12 As String = ans1(2)
                    Dim vntJISYFDW13 As String = ans1(3)
                    Dim vntJISYFDW14 As String = ans1(4)
                    Dim vntJISYFDW15 As String = ans1(5)
                    Dim vntJISYFDW16 As String = ans1(6)
                    Dim vntJISYFDW17 As String = ans1(7)
                    Dim vntJISYFDW18 As String = ans1(8)
                    Dim vntJISYFDW19 As String = ans1(9)

                    Dim vntJISYFDW20 As String = ans(0)
                    Dim vntJISYFDW21 As String = ans(1)
                    Dim vntJISYFDW22 As String = ans(2)
                    Dim vntJISYFDW23 As String = ans(3)
                    Dim vntJISYFDW24 As String = ans(4)
                    Dim vntJISYFDW25 As String = ans(5)
                    Dim vntJISYFDW26 As String = ans(6)
                    Dim vntJISYFDW27 As String = ans(7)

                    ' The counter is advanced before writing, so this record occupies column
                    ' OUTCNT after the increment. OUTCNT and JISYFDW persist beyond this call, so
                    ' repeated calls keep appending.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve may only resize the last dimension, so the field dimension
                    ' stays fixed at 0–200 while columns grow one per record.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' A year value such as 2019/04/01 becomes "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(OdbcReader!tb1_NENDO).ToString("yy")
                    ' The prefecture code is zero-padded to two digits, for example 7 becomes
                    ' "07".
                    JISYFDW(1, OUTCNT) = (Val(OdbcReader!tb1_TCD)).ToString("00")
                    ' The insurer code is zero-padded to three digits, for example 5 becomes
                    ' "005".
                    JISYFDW(2, OUTCNT) = (Val(OdbcReader!tb1_HCD)).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Each record is stamped with the run date at the moment it is built, as six
                    ' digits yyMMdd.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' This lookup filters on HCD and TCD. A non-numeric result is written
                    ' as "0".
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & OdbcReader!tb1_HCD & " and TCD=" & OdbcReader!tb1_TCD))).ToString("0")
                    ' Field 6 is a filler of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)
                    ' Values whose LenB is below 10 are right-padded with spaces to a LenB of 10.
                    ' Longer values are kept as they are, not truncated.
                    JISYFDW(47, OUTCNT) = If(LenB(OdbcReader!tb1_J0001) < 10, OdbcReader!tb1_J0001 & New String(" "c, 10 - LenB(OdbcReader!tb1_J0001)), OdbcReader!tb1_J0001)
                    ' Each amount becomes a 13-character field: a sign character ("0" for zero or
                    ' positive, "-" for negative) followed by the absolute value in 12 digits. For
                    ' example, 1234 gives "0000000001234" and -50 gives "-000000000050". The
                    ' 12-digit format rounds any fractional part.
                    JISYFDW(77, OUTCNT) = If(OdbcReader!tb1_J0011 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0011)).ToString("000000000000")) '請求金額_一日市町村_助成額
                    JISYFDW(78, OUTCNT) = If(OdbcReader!tb1_J0012 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0012)).ToString("000000000000")) '請求金額_日市町村_助成額_一部負担金等内訳・発生
                    JISYFDW(79, OUTCNT) = If(OdbcReader!tb1_J0013 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0013)).ToString("000000000000")) '請求金額_保険者_助成額_一部負担金等内訳_発生
                    JISYFDW(80, OUTCNT) = If(OdbcReader!tb1_J0014 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0014)).ToString("000000000000")) '請求金額_都道府県_助成額_一部負担金等内訳_発生
                    JISYFDW(81, OUTCNT) = If(OdbcReader!tb1_J0015 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0015)).ToString("000000000000")) '負担区分１（旧五種）発生
                    JISYFDW(82, OUTCNT) = If(OdbcReader!tb1_J0016 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0016)).ToString("000000000000")) '負担区分（他法優先）
                    ' The value is multiplied by 100000 before formatting, which keeps five
                    ' implied decimal places. For example, 2.5 becomes 250000 and is written as
                    ' "0000000250000".
                    JISYFDW(83, OUTCNT) = If(OdbcReader!tb1_J0017 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0017 * 100000)).ToString("000000000000")) '実日数（本家＋入院外）
                    JISYFDW(84, OUTCNT) = If(OdbcReader!tb1_J0018 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0018)).ToString("000000000000")) '実日数（本家以外＋入院外）
                    JISYFDW(85, OUTCNT) = If(OdbcReader!tb1_J0019 >= 0, "0" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(OdbcReader!tb1_J0019)).ToString("000000000000")) '食事

                    ' The J0001 value from the DIV 9 row is padded the same way as field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(vntJISYFDW10) < 10, vntJISYFDW10 + New String(" "c, 10 - LenB(vntJISYFDW10)), vntJISYFDW10) '請求金額_一日市町村_助成額
                    ' The string value is compared numerically with 0 through late binding, so the
                    ' default "0" takes the positive branch and is written as "0000000000000".
                    JISYFDW(86, OUTCNT) = If(vntJISYFDW11 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW11)).ToString("000000000000")) '請求金額_一日市町村_助成額_一部負担金等内訳・発生
                    JISYFDW(87, OUTCNT) = If(vntJISYFDW12 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW12)).ToString("000000000000")) '請求金額_一日市町村_助成額_一部負担金等内訳_再発生
                    JISYFDW(88, OUTCNT) = If(vntJISYFDW13 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW13)).ToString("000000000000")) '請求金額_日市町村_助成額_一部負担金等内訳_発生
                    JISYFDW(89, OUTCNT) = If(vntJISYFDW14 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW14)).ToString("000000000000")) '請求金額_日市町村_助成額_一部負担金等内訳_再発生
                    JISYFDW(90, OUTCNT) = If(vntJISYFDW15 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW15)).ToString("000000000000")) '負担区分１（旧五種）発生
                    JISYFDW(91, OUTCNT) = If(vntJISYFDW16 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW16)).ToString("000000000000")) '負担区分１（旧五種）再発生
                    ' The same ×100000 scaling as field 83 is applied to the DIV 9 row's J0017.
                    JISYFDW(92, OUTCNT) = If(vntJISYFDW17 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW17 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW17 * 100000)).ToString("000000000000")) '実日数（本家＋入院外）
                    JISYFDW(93, OUTCNT) = If(vntJISYFDW18 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW18)).ToString("000000000000")) '実日数（本家以外＋入院外）
                    JISYFDW(94, OUTCNT) = If(vntJISYFDW19 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW19)).ToString("000000000000")) '食事

                    ' Fields 95–102 carry the eight JISY08F32B values in selection order, each in
                    ' the same signed 13-character format.
                    JISYFDW(95, OUTCNT) = If(vntJISYFDW20 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW20)).ToString("000000000000")) '一日市町村　請求金額_一日市町村_施術点数
                    JISYFDW(96, OUTCNT) = If(vntJISYFDW21 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW21)).ToString("000000000000")) '市町村　請求金額_一日市町村_施術点数_一部負担金等内訳_発生
                    JISYFDW(97, OUTCNT) = If(vntJISYFDW22 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW22)).ToString("000000000000")) '請求金額_一日市町村_施術点数_一部負担金等_内訳_再発生
                    JISYFDW(98, OUTCNT) = If(vntJISYFDW23 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW23)).ToString("000000000000")) '請求金額_一日市町村_施術点数_接骨院等_発生
                    JISYFDW(99, OUTCNT) = If(vntJISYFDW24 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW24)).ToString("000000000000")) '請求金額_一日市町村_施術点数_一部負担金_接骨院等_再発生
                    JISYFDW(100, OUTCNT) = If(vntJISYFDW25 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW25)).ToString("000000000000")) '請求金額_全体_施術点数_一部負担金等内訳_発生
                    JISYFDW(101, OUTCNT) = If(vntJISYFDW26 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW26)).ToString("000000000000")) '請求金額_全体_施術点数_一部負担金_内訳_再発生
                    JISYFDW(102, OUTCNT) = If(vntJISYFDW27 >= 0, "0" & Math.Abs(Decimal.Parse(vntJISYFDW27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(vntJISYFDW27)).ToString("000000000000")) '請求金額_全体_施術点数_接骨院等_発生

                End While

            End If

        Catch Excep As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("DJOY07036F02 " & Excep.Message, Excep)

        Finally
            ' This runs on both success and failure, so an open lookup reader is always released,
            ' even when formatting throws partway through a record.
            If OdbcReader1 IsNot Nothing Then OdbcReader1.Dispose()
            ' The readers are disposed here.
            If OdbcReader IsNot Nothing Then
                OdbcReader.Dispose()
            End If

        End Try

        ' This is reached only when every row was formatted without an exception.
        DJOY07036F02 = True

    End Function

End Class
