' Builds fixed-width output records of insurers' premium figures. For each JISY08F21C row with DIV
' 17 in a range of fiscal years, it fetches the same year, prefecture and insurer's DIV 18 row and
' its JISY08F22C row, then formats all three into one column of the two-dimensional JISYFDW array.
' Each record is appended by raising OUTCNT and growing the array's last dimension, so the array
' and counter keep earlier records. ToNumericLiteral10 turns the caller's prefecture and insurer
' codes into bare numbers before they are put into the SQL text. Amounts are written as a sign
' character followed by twelve zero-padded digits.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization
Imports Microsoft.VisualBasic
Partial Public Class FPDCLASSjH30


    ''' <summary>
    ''' The year bounds are compared as text with an inclusive BETWEEN. An empty insurer number
    ''' selects every qualifying insurer of the prefecture. Whenever the function returns, it
    ''' returns True, including when no row matches and nothing is appended, because any failure
    ''' inside the Try is rethrown rather than returned.
    ''' </summary>
    Public Function DJOY07022F04(g開始年度 As String,
                                 g終了年度 As String,
                                 gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' odbr walks the outer rows. odbr2 is reused for both lookups of each outer row and is
        ' disposed before each reuse and again in Finally.
        Dim odbr As OdbcDataReader = Nothing
        Dim odbr2 As OdbcDataReader = Nothing

        'SQL文の組み立て Ver6より
        Dim sqlstr As String = ""
        ' Rebuilt from empty twice for each outer row, once for each lookup.
        Dim sqlstro As String = ""

        sqlstr = "Select "
        sqlstr = sqlstr & " tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ", tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ", tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ", tb1.J0001 As tb1_J0001"
        sqlstr = sqlstr & ", tb1.J0011 As tb1_J0011"
        sqlstr = sqlstr & ", tb1.J0012 As tb1_J0012"
        sqlstr = sqlstr & ", tb1.J0013 As tb1_J0013"
        sqlstr = sqlstr & ", tb1.J0014 As tb1_J0014"
        sqlstr = sqlstr & ", tb1.J0015 As tb1_J0015"
        sqlstr = sqlstr & ", tb1.J0016 As tb1_J0016"
        sqlstr = sqlstr & ", tb1.J0017 As tb1_J0017"
        sqlstr = sqlstr & ", tb1.J0018 As tb1_J0018"
        sqlstr = sqlstr & ", tb1.J0019 As tb1_J0019"
        sqlstr = sqlstr & ", tb1.NENDO  As tb1_NENDO "
        sqlstr = sqlstr & ", tb1.TCD  As tb1_TCD "
        sqlstr = sqlstr & ", tb1.HCD  As tb1_HCD "
        sqlstr = sqlstr & " from JISY08F21C As tb1 "
        ' Both branches keep only DIV 17 rows whose insurer exists in 保険者マスタ for the same
        ' prefecture, whose 報告マスタ J_FPD is 1, and whose HCD is not 901 through 914. If 報告マスタ has
        ' no row for the pair, the subquery yields NULL, the comparison is not true, and the row
        ' is dropped.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then 'Add 2023/07/05
            ' Single quotes in the year bounds are doubled so they stay inside the literal, e.g.
            ' O'x becomes 'O''x'. The prefecture code must parse as a number, or
            ' ToNumericLiteral10 throws before the Try, so that error is not wrapped.
            sqlstr = sqlstr & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and   tb1.TCD=" & ToNumericLiteral10(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                              " and   tb1.DIV=17" &
                              " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                              " tb1.HCD and TCD=tb1.TCD) " &
                              " and " &
                              "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                              " and   HCD=tb1.HCD)=1" &
                              " and" &
                              "  " &
                              "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                              "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" &
                              " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                              "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                              "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' The same filter with an added equality on the insurer number, which likewise must
            ' parse as a number.
            sqlstr = sqlstr & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                              "  and   tb1.TCD=" & ToNumericLiteral10(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                              "  and   tb1.HCD=" & ToNumericLiteral10(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                              "  and   tb1.DIV=17" &
                              " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " &
                              " tb1.HCD and TCD=tb1.TCD) " &
                              " and " &
                              "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                              " and   HCD=tb1.HCD)=1" &
                              " and" &
                              "  " &
                              "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and " &
                              "tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and" &
                              " tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and " &
                              "tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " &
                              "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Overwritten with True at the end; on failure an exception leaves the function instead,
        ' so this False is never returned.
        DJOY07022F04 = False

        Try

            odbr = dbj.ExecuteSql2(sqlstr)

            If odbr.HasRows() Then
                '読込データがあった場合
                Do Until odbr.Read = False
                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    Dim ODATE As Date = odbr("tb1_NENDO")
                    ' ODATE, the outer row's NENDO converted to a Date, is rendered as yyyy/MM/dd
                    ' for both lookups. In a .NET custom format the / becomes the current
                    ' culture's date separator.
                    sqlstro = ""
                    sqlstro = sqlstro & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    sqlstro = sqlstro & " FROM JISY08F21C As t1"
                    sqlstro = sqlstro & " WHERE  t1.NENDO='" & ODATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odbr("tb1_TCD") & " AND t1.HCD=" & odbr("tb1_HCD")
                    ' 1+17 selects the DIV 18 row for the same year, prefecture and insurer as the
                    ' DIV 17 row being processed.
                    sqlstro = sqlstro & " AND t1.DIV=1+17"
                    ' The reader from the previous outer row is disposed before a new one is
                    ' taken.
                    If odbr2 IsNot Nothing Then odbr2.Dispose()
                    odbr2 = dbj.ExecuteSql2(sqlstro)

                    ' Eleven slots, 0 to 10, of which 0 to 9 are used. Only the amount slots 1–6,
                    ' 8 and 9 start as "0"; slot 0 (the name) and slot 7 (the rate) are set only
                    ' from a non-NULL column.
                    Dim tb1_DATA(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        tb1_DATA(k) = "0"
                    Next
                    ' Only the first matching row is used. When nothing matches, every entry in
                    ' tb1_DATA keeps its start value ("0" for the amounts).
                    If odbr2.HasRows AndAlso odbr2.Read() Then
                        If Not IsDBNull(odbr2("t1_J0001")) Then tb1_DATA(0) = odbr2("t1_J0001")
                        If Not IsDBNull(odbr2("t1_J0011")) Then tb1_DATA(1) = odbr2("t1_J0011")
                        If Not IsDBNull(odbr2("t1_J0012")) Then tb1_DATA(2) = odbr2("t1_J0012")
                        If Not IsDBNull(odbr2("t1_J0013")) Then tb1_DATA(3) = odbr2("t1_J0013")
                        If Not IsDBNull(odbr2("t1_J0014")) Then tb1_DATA(4) = odbr2("t1_J0014")
                        If Not IsDBNull(odbr2("t1_J0015")) Then tb1_DATA(5) = odbr2("t1_J0015")
                        If Not IsDBNull(odbr2("t1_J0016")) Then tb1_DATA(6) = odbr2("t1_J0016")
                        If Not IsDBNull(odbr2("t1_J0017")) Then tb1_DATA(7) = odbr2("t1_J0017")
                        If Not IsDBNull(odbr2("t1_J0018")) Then tb1_DATA(8) = odbr2("t1_J0018")
                        If Not IsDBNull(odbr2("t1_J0019")) Then tb1_DATA(9) = odbr2("t1_J0019")
                    End If
                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    sqlstro = ""
                    ' Eight columns, J2501 to J2506, J2508 and J2509, filtered by year, prefecture
                    ' and insurer but not by DIV. Only the first returned row is read.
                    sqlstro = sqlstro & "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    sqlstro = sqlstro & " FROM JISY08F22C As t1"
                    sqlstro = sqlstro & " WHERE  t1.NENDO='" & ODATE.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odbr("tb1_TCD") & " AND t1.HCD=" & odbr("tb1_HCD")
                    If odbr2 IsNot Nothing Then odbr2.Dispose()
                    odbr2 = dbj.ExecuteSql2(sqlstro)
                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    Dim tb2_DATA(8) As String
                    ' All eight slots start as "0", so a missing row or a NULL column produces a
                    ' zero amount.
                    For k As Integer = 0 To 7
                        tb2_DATA(k) = "0"
                    Next
                    If odbr2.HasRows AndAlso odbr2.Read() Then
                        If Not IsDBNull(odbr2("t1_J2501")) Then tb2_DATA(0) = odbr2("t1_J2501")
                        If Not IsDBNull(odbr2("t1_J2502")) Then tb2_DATA(1) = odbr2("t1_J2502")
                        If Not IsDBNull(odbr2("t1_J2503")) Then tb2_DATA(2) = odbr2("t1_J2503")
                        If Not IsDBNull(odbr2("t1_J2504")) Then tb2_DATA(3) = odbr2("t1_J2504")
                        If Not IsDBNull(odbr2("t1_J2505")) Then tb2_DATA(4) = odbr2("t1_J2505")
                        If Not IsDBNull(odbr2("t1_J2506")) Then tb2_DATA(5) = odbr2("t1_J2506")
                        If Not IsDBNull(odbr2("t1_J2508")) Then tb2_DATA(6) = odbr2("t1_J2508")
                        If Not IsDBNull(odbr2("t1_J2509")) Then tb2_DATA(7) = odbr2("t1_J2509")
                    End If

                    '-----------------------------------------
                    Dim J0001 As String
                    Dim J0011 As String
                    Dim J0012 As String
                    Dim J0013 As String
                    Dim J0014 As String
                    Dim J0015 As String
                    Dim J0016 As String
                    Dim J0017 As String
                    Dim J0018 As String
                    Dim J0019 As String
                    '-----------------------------------------
                    Dim J2501 As String
                    Dim J2502 As String
                    Dim J2503 As String
                    Dim J2504 As String
                    Dim J2505 As String
                    Dim J2506 As String
                    Dim J2508 As String
                    Dim J2509 As String

                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    J0001 = tb1_DATA(0)
                    J0011 = tb1_DATA(1)
                    J0012 = tb1_DATA(2)
                    J0013 = tb1_DATA(3)
                    J0014 = tb1_DATA(4)
                    J0015 = tb1_DATA(5)
                    J0016 = tb1_DATA(6)
                    J0017 = tb1_DATA(7)
                    J0018 = tb1_DATA(8)
                    J0019 = tb1_DATA(9)
                    J2501 = tb2_DATA(0)
                    J2502 = tb2_DATA(1)
                    J2503 = tb2_DATA(2)
                    J2504 = tb2_DATA(3)
                    J2505 = tb2_DATA(4)
                    J2506 = tb2_DATA(5)
                    J2508 = tb2_DATA(6)
                    J2509 = tb2_DATA(7)

                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can grow only the last dimension, so each record is one
                    ' column of 201 field slots and OUTCNT is that column. Slots this method does
                    ' not write, such as 7–46 and 49–76, keep their default value.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The two-digit year of NENDO, e.g. 2023/04/01 gives "23"; Date.Parse uses the
                    ' current culture.
                    JISYFDW(0, OUTCNT) = Date.Parse(odbr("tb1_NENDO")).ToString("yy") '1:1 【年度】半角2桁➝【下2桁】
                    ' Val reads the leading number and "00" pads it, e.g. "1" gives "01".
                    JISYFDW(1, OUTCNT) = Val(odbr("tb1_TCD")).ToString("00") '2:3 【都道府県コード】半角2桁➝【数値】
                    ' Padded to three digits, e.g. "5" gives "005".
                    JISYFDW(2, OUTCNT) = Val(odbr("tb1_HCD")).ToString("000") '3:4 【保険者番号】半角3桁➝【数値】
                    JISYFDW(3, OUTCNT) = "04" '4:5 【分野】半角2桁➝【04】
                    ' The processing date comes from the system clock, e.g. March 5 2024 gives
                    ' "240305".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd") '5:6 【処理年月日】半角6桁➝【システム日付】
                    ' The looked-up DIV is formatted without padding; Val of an empty or
                    ' non-numeric result is 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odbr("tb1_HCD") & " and TCD=" & odbr("tb1_TCD"))).ToString("0") '6:7 【保険者区分】半角1桁➝（保険者区分１：健保組合　２：共済組合　３：政管金　４：国保組合）【数値】
                    ' Eighty-four spaces fill a reserved field.
                    JISYFDW(6, OUTCNT) = Space(84) '7:8 【保留】半角84桁→Null
                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    JISYFDW(47, OUTCNT) = If(LenB(odbr("tb1_J0001")) < 10,
                                    odbr("tb1_J0001") & Space(10 - LenB(odbr("tb1_J0001"))),
                                    odbr("tb1_J0001")) '48:59 【保険者名】全角5文字（１０バイト）の範囲内で記載する。全角５文字に満たない場合は、右側スペース７Ｆ
                    ' The name above is padded with spaces until LenB reaches 10; a name at or
                    ' over 10 is kept as is, not cut. Each amount becomes "0" when zero or
                    ' positive, or "-" when negative, followed by the absolute value in at least
                    ' twelve digits, e.g. 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". Larger values print all their digits, and fractions are
                    ' rounded by the format. Fields 77–85 come from the outer DIV 17 row.
                    JISYFDW(77, OUTCNT) = If(odbr("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0011"))).ToString("000000000000")) '78:89 【標準報酬月額（百万円）】１円単位
                    JISYFDW(78, OUTCNT) = If(odbr("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0012"))).ToString("000000000000")) '90:101 【標準賞与額（百万円）】１円単位
                    JISYFDW(79, OUTCNT) = If(odbr("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0013"))).ToString("000000000000")) '102:113 【保険料（一般勘定）】１円単位
                    JISYFDW(80, OUTCNT) = If(odbr("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0014"))).ToString("000000000000")) '114:125 【保険料（一般警告―定率分）】１円単位
                    JISYFDW(81, OUTCNT) = If(odbr("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0015"))).ToString("000000000000")) '126:137 【保険料（介護第２号）】１円単位
                    JISYFDW(82, OUTCNT) = If(odbr("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0016"))).ToString("000000000000")) '138:149 【保険料（健保組合・手当て金等）】１円単位
                    ' The rate is scaled by 100000 before formatting, e.g. 0.0982 gives 9820,
                    ' written as "0000000009820".
                    JISYFDW(83, OUTCNT) = If(odbr("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0017") * 100000)).ToString("000000000000")) '150:161 【保険料率（1/100000単位】 【数値】
                    JISYFDW(84, OUTCNT) = If(odbr("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0018"))).ToString("000000000000")) '162:173 【標準報酬月額（千円）】１円単位
                    JISYFDW(85, OUTCNT) = If(odbr("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odbr("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbr("tb1_J0019"))).ToString("000000000000")) '174:185【標準賞与額（千円）】１円単位

                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & Space(10 - LenB(J0001)), J0001) '48:59 【保険者名】全角5文字（１０バイト）の範囲内で記載する。全角５文字に満たない場合は、右側スペース７Ｆ
                    ' If the DIV 18 row or the JISY08F22C row is missing, or a column is NULL,
                    ' that entry stays "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000")) '78:89 【標準報酬月額（百万円）】１円単位
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000")) '90:101 【標準賞与額（百万円）】１円単位
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000")) '102:113 【保険料（一般勘定）】１円単位
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000")) '114:125 【保険料（一般警告―定率分）】１円単位
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000")) '126:137 【保険料（介護第２号）】１円単位
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000")) '138:149 【保険料（健保組合・手当て金等）】１円単位
                    ' Scaled by 100000 as for field 83.
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000")) '150:161 【保険料率（1/100000単位】 【数値】
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000")) '162:173 【標準報酬月額（千円）】１円単位
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000")) '174:185【標準賞与額（千円）】１円単位


                    'XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX 
                    JISYFDW(95, OUTCNT) = If(J2501 >= 0, "0" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000")) '185:200 【施設事務費分（一般勘定及び介護勘定）】１円単位
                    JISYFDW(96, OUTCNT) = If(J2502 >= 0, "0" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000")) '186:197 【保健保険事業費分（一般勘定）】１円単位
                    JISYFDW(97, OUTCNT) = If(J2503 >= 0, "0" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000")) '198:209 【保険費事務費分（国民健康保険組合定率部分）】１円単位
                    JISYFDW(98, OUTCNT) = If(J2504 >= 0, "0" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000")) '210:221 【退職者医療分（一般勘定）】１円単位
                    JISYFDW(99, OUTCNT) = If(J2505 >= 0, "0" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000")) '222:233 【後期高齢者支援金分（一般勘定）】１円単位
                    JISYFDW(100, OUTCNT) = If(J2506 >= 0, "0" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000")) '234:245 【前期高齢者納付金等分（一般勘定）】１円単位
                    JISYFDW(101, OUTCNT) = If(J2508 >= 0, "0" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000")) '246:257 【介護納付金分】１円単位
                    ' The last field written for a record; the loop then moves to the next outer
                    ' row.
                    JISYFDW(102, OUTCNT) = If(J2509 >= 0, "0" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000")) '258:269 【子ども将来世代支援金分】１円単位

                Loop
            End If

        Catch ex As Exception
            ' The method name is added to the message and the original exception is kept as
            ' InnerException. Any records appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY07022F04 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure, disposing the last lookup reader and then the outer
            ' reader.
            If odbr2 IsNot Nothing Then odbr2.Dispose()
            ' The readers are disposed here.
            If odbr IsNot Nothing Then
                odbr.Dispose()
            End If
        End Try

        ' Reached only when no exception was thrown, whether or not any rows were found.
        DJOY07022F04 = True

    End Function

    ''' <summary>
    ''' Trims the text, parses it with NumberStyles.Number in the invariant culture (which allows a
    ''' sign, a decimal point and thousands separators), and prints it back, e.g. " 013 " gives "13"
    ''' and "1,234" gives "1234". The result holds only digits, a minus sign and a decimal point.
    ''' Empty or non-numeric text throws FormatException, and Nothing throws when Trim is called.
    ''' </summary>
    Private Shared Function ToNumericLiteral10(value As String) As String
        Return Decimal.Parse(value.Trim(), NumberStyles.Number, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

End Class
