' Builds fixed-width output records with data category "04", one for each DIV 17 row of
' JISY08F21B. The main query takes rows in a year range for one prefecture, and optionally one
' insurer. Each row needs an entry in 保険者マスタ, a 報告マスタ J_FPD of 1, and an HCD outside 901 to 914.
' For each row it reads the matching DIV 18 row of the same table and the matching JISY08F22B row.
' It then appends a column at OUTCNT to the class-level JISYFDW array and fills it with padded or
' signed fields.
Option Strict Off
Option Explicit On
Imports System.Data.OleDb

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Either returns True after every matching row has been written, or throws. It relies on the
    ''' class's dbj, OUTCNT and JISYFDW, and appends to whatever OUTCNT and JISYFDW already hold.
    ''' </summary>
    Public Function DJOY07026F04(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'fjs2190で使用
        Dim DR1 As Odbc.OdbcDataReader = Nothing
        ' Second reader, reused by the two lookups for each row. It is disposed before each reuse
        ' and again in Finally, so only one lookup reader is open at a time.
        Dim DR2 As Odbc.OdbcDataReader = Nothing
        ' key holds the main query; wkey holds each lookup query for each row in turn.
        Dim key As String = ""
        Dim wkey As String = ""
        ' Values of the DIV 18 row after defaults, feeding fields 48 and 86 to 94.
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

        ' Values of the JISY08F22B row after defaults, feeding fields 95 to 102.
        Dim J2501 As String
        Dim J2502 As String
        Dim J2503 As String
        Dim J2504 As String
        Dim J2505 As String
        Dim J2506 As String
        Dim J2508 As String
        Dim J2509 As String

        ' Each selected column gets a tb1_ alias, and the loop reads DR1 only through those
        ' aliases.
        key = "Select "
        key += " tb1.NENDO As tb1_NENDO"
        key += ", tb1.TCD As tb1_TCD"
        key += ", tb1.HCD As tb1_HCD"
        key += ", tb1.J0001 As tb1_J0001"
        key += ", tb1.J0011 As tb1_J0011"
        key += ", tb1.J0012 As tb1_J0012"
        key += ", tb1.J0013 As tb1_J0013"
        key += ", tb1.J0014 As tb1_J0014"
        key += ", tb1.J0015 As tb1_J0015"
        key += ", tb1.J0016 As tb1_J0016"
        key += ", tb1.J0017 As tb1_J0017"
        key += ", tb1.J0018 As tb1_J0018"
        key += ", tb1.J0019 As tb1_J0019"
        key += ", tb1.NENDO  As tb1_NENDO "
        key += ", tb1.TCD  As tb1_TCD "
        key += ", tb1.HCD  As tb1_HCD "
        key += " from JISY08F21B As tb1 "
        ' An empty insurer number drops the HCD condition, so every qualifying insurer of the
        ' prefecture is returned. Years are quoted with any single quote doubled. TCD and HCD go
        ' in unquoted after keeping only their digits, so "13a" becomes 13.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '被保険者がいる場合、健康診査（特定健診（県単健診含む））０４
            key += " where " &
        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
        "   and   tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.Where(Function(c) Char.IsDigit(c)).ToArray()) &
        "  and   tb1.DIV=17 and " &
        "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
        " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same conditions as the branch above plus an exact HCD match, so J_FPD=1 and the 901
            ' to 914 exclusion still apply.
            key += " where " &
        " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" &
        "   and   tb1.TCD=" & New String(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.Where(Function(c) Char.IsDigit(c)).ToArray()) &
        "   and   tb1.HCD=" & New String(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.Where(Function(c) Char.IsDigit(c)).ToArray()) &
        "   and   tb1.DIV=17 and " &
        "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and " &
            " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Set before the Try; the True at the end replaces it once the loop completes.
        DJOY07026F04 = False
        Try
            DR1 = dbj.ExecuteSql2(key)
            'データがある時の処理
            If DR1.HasRows Then
                ' One output record per DIV 17 row. When there are no rows, OUTCNT and JISYFDW are
                ' left untouched.
                Do Until (DR1.Read() <> True)
                    ' NENDO is read as a Date and rewritten as yyyy/MM/dd in both lookups below,
                    ' so they match the same year value as the outer row.
                    Dim DTMP As Date = DR1("tb1_NENDO")
                    wkey = ""
                    wkey += "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    wkey += " FROM JISY08F21B As t1"
                    wkey += " WHERE " &
                        " t1.NENDO='" & DTMP.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR1("tb1_TCD") & " AND t1.HCD=" & DR1("tb1_HCD")
                    ' 1+17 is 18: the companion DIV 18 row for the same NENDO, TCD and HCD.
                    wkey += " AND t1.DIV=1+17"

                    If DR2 IsNot Nothing Then DR2.Dispose()
                    DR2 = dbj.ExecuteSql2(wkey)

                    ' Entries keep their start values ("0" for the amounts) when no DIV 18 row
                    ' exists or a column is NULL.
                    Dim s1 As String() = New String(10) {}
                    ' Slots 1 to 6, 8 and 9 are the default amounts used when the lookup finds
                    ' nothing.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        s1(k) = "0"
                    Next
                    ' Only the first returned row is read; any further rows for the same key are
                    ' ignored.
                    If DR2.HasRows AndAlso DR2.Read() Then
                        If Not IsDBNull(DR2("t1_J0001")) Then s1(0) = DR2("t1_J0001")
                        If Not IsDBNull(DR2("t1_J0011")) Then s1(1) = DR2("t1_J0011")
                        If Not IsDBNull(DR2("t1_J0012")) Then s1(2) = DR2("t1_J0012")
                        If Not IsDBNull(DR2("t1_J0013")) Then s1(3) = DR2("t1_J0013")
                        If Not IsDBNull(DR2("t1_J0014")) Then s1(4) = DR2("t1_J0014")
                        If Not IsDBNull(DR2("t1_J0015")) Then s1(5) = DR2("t1_J0015")
                        If Not IsDBNull(DR2("t1_J0016")) Then s1(6) = DR2("t1_J0016")
                        If Not IsDBNull(DR2("t1_J0017")) Then s1(7) = DR2("t1_J0017")
                        If Not IsDBNull(DR2("t1_J0018")) Then s1(8) = DR2("t1_J0018")
                        If Not IsDBNull(DR2("t1_J0019")) Then s1(9) = DR2("t1_J0019")
                    End If
                    ' The second lookup has no DIV condition. Its eight columns map to s2 slots 0
                    ' to 7.
                    wkey = ""
                    wkey += "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    wkey += " FROM JISY08F22B As t1"
                    wkey += " WHERE " &
                        " t1.NENDO='" & DTMP.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & DR1("tb1_TCD") & " AND t1.HCD=" & DR1("tb1_HCD")
                    If DR2 IsNot Nothing Then DR2.Dispose()
                    DR2 = dbj.ExecuteSql2(wkey)

                    ' Nine slots are declared, but only 0 to 7 are used, each starting at "0".
                    Dim s2(8) As String
                    For k As Integer = 0 To 7
                        s2(k) = "0"
                    Next
                    ' As above, only the first row counts, and a NULL column keeps its "0".
                    If DR2.HasRows AndAlso DR2.Read() Then
                        If Not IsDBNull(DR2("t1_J2501")) Then s2(0) = DR2("t1_J2501")
                        If Not IsDBNull(DR2("t1_J2502")) Then s2(1) = DR2("t1_J2502")
                        If Not IsDBNull(DR2("t1_J2503")) Then s2(2) = DR2("t1_J2503")
                        If Not IsDBNull(DR2("t1_J2504")) Then s2(3) = DR2("t1_J2504")
                        If Not IsDBNull(DR2("t1_J2505")) Then s2(4) = DR2("t1_J2505")
                        If Not IsDBNull(DR2("t1_J2506")) Then s2(5) = DR2("t1_J2506")
                        If Not IsDBNull(DR2("t1_J2508")) Then s2(6) = DR2("t1_J2508")
                        If Not IsDBNull(DR2("t1_J2509")) Then s2(7) = DR2("t1_J2509")
                    End If
                    ' These must all be numeric. A missing DIV 18 or JISY08F22B row leaves "0"
                    ' here, written as zero.
                    J0001 = s1(0)
                    J0011 = s1(1)
                    J0012 = s1(2)
                    J0013 = s1(3)
                    J0014 = s1(4)
                    J0015 = s1(5)
                    J0016 = s1(6)
                    J0017 = s1(7)
                    J0018 = s1(8)
                    J0019 = s1(9)
                    ' There is no J2507, so s2(6) and s2(7) feed J2508 and J2509.
                    J2501 = s2(0)
                    J2502 = s2(1)
                    J2503 = s2(2)
                    J2504 = s2(3)
                    J2505 = s2(4)
                    J2506 = s2(5)
                    J2508 = s2(6)
                    J2509 = s2(7)

                    ' Incremented before use, so the new record occupies column OUTCNT.
                    OUTCNT += 1
                    ' ReDim Preserve can only grow the last dimension. The field dimension
                    ' therefore stays 0 to 200, and records written earlier are kept.
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' 年度										１人目
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(DR1("tb1_NENDO"))).ToString("yy")
                    ' 都道府県番号								 ＊１～４人目はダミー
                    JISYFDW(1, OUTCNT) = Val(DR1("tb1_TCD")).ToString("00")  '都道府県番号
                    ' 保険者番号								 ＊１人目のみ
                    JISYFDW(2, OUTCNT) = Val(DR1("tb1_HCD")).ToString("000")  '保険者番号
                    ' データ区分								 ＊１人目のみ
                    JISYFDW(3, OUTCNT) = "04"
                    ' データ作成年月日							 ＊１～４人目はダミー
                    JISYFDW(4, OUTCNT) = CDate(Date.Today).ToString("yyMMdd")
                    ' Fields 0 to 4 above follow these rules: 0 is the two-digit year of NENDO
                    ' (2023/04/01 gives "23"), 1 is TCD as two digits (7 gives "07"), 2 is HCD as
                    ' three digits (12 gives "012"), 3 is the fixed "04", and 4 is today as
                    ' yyMMdd. Field 5 is the DIV found in 保険者マスタ for this HCD and TCD, and Val
                    ' turns an empty result into 0, written "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & DR1("tb1_HCD") & " and TCD=" & DR1("tb1_TCD"))).ToString("0") '   保険者区分

                    ' Field 6 is 84 spaces of filler. From here on, each count or rate field is a
                    ' sign character plus the absolute value zero-padded to 12 digits: 42 becomes
                    ' "0000000000042" and -5 becomes "-000000000005". Fields 83 and 92 first
                    ' multiply their rate by 100000, so 0.12345 becomes "0000000012345". The
                    ' 12-digit format rounds away any fraction left over.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84)

                    ' J0001 of the DIV 17 row is padded with spaces to 10 as measured by LenB, so
                    ' a LenB of 6 gains 4 spaces. Values already 10 or longer pass unchanged.
                    ' Field 48 pads the DIV 18 J0001 the same way.
                    JISYFDW(47, OUTCNT) = If(LenB(DR1("tb1_J0001")) < 10, DR1("tb1_J0001") & New String(" "c, 10 - LenB(DR1("tb1_J0001"))), DR1("tb1_J0001"))
                    ' 事業所の所在する都道府県別集計　　　　　有効受診者数
                    JISYFDW(77, OUTCNT) = If(DR1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0011"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　未受診者数
                    JISYFDW(78, OUTCNT) = If(DR1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0012"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　本人有効受診者数
                    JISYFDW(79, OUTCNT) = If(DR1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0013"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　本人未受診者数
                    JISYFDW(80, OUTCNT) = If(DR1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0014"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　家族有効受診者数
                    JISYFDW(81, OUTCNT) = If(DR1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0015"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　家族未受診者数
                    JISYFDW(82, OUTCNT) = If(DR1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0016"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　有効受診率
                    JISYFDW(83, OUTCNT) = If(DR1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0017") * 100000)).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　本人有効受診率
                    JISYFDW(84, OUTCNT) = If(DR1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0018"))).ToString("000000000000"))
                    ' 事業所の所在する都道府県別集計　　　　　家族有効受診率
                    JISYFDW(85, OUTCNT) = If(DR1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(DR1("tb1_J0019"))).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　事業所規模
                    JISYFDW(48, OUTCNT) = If(LenB(J0001) < 10, J0001 & New String(" "c, 10 - LenB(J0001)), J0001)
                    ' 事業所規模別集計　　　　　有効受診者数
                    JISYFDW(86, OUTCNT) = If(J0011 >= 0, "0" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0011)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　未受診者数
                    JISYFDW(87, OUTCNT) = If(J0012 >= 0, "0" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0012)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　本人有効受診者数
                    JISYFDW(88, OUTCNT) = If(J0013 >= 0, "0" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0013)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　本人未受診者数
                    JISYFDW(89, OUTCNT) = If(J0014 >= 0, "0" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0014)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　家族有効受診者数
                    JISYFDW(90, OUTCNT) = If(J0015 >= 0, "0" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0015)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　家族未受診者数
                    JISYFDW(91, OUTCNT) = If(J0016 >= 0, "0" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0016)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　有効受診率
                    JISYFDW(92, OUTCNT) = If(J0017 >= 0, "0" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0017 * 100000)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　本人有効受診率
                    JISYFDW(93, OUTCNT) = If(J0018 >= 0, "0" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0018)).ToString("000000000000"))
                    ' 事業所規模別集計　　　　　家族有効受診率
                    JISYFDW(94, OUTCNT) = If(J0019 >= 0, "0" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J0019)).ToString("000000000000"))

                    ' 市町村国保被保険者計										有効受診者数
                    JISYFDW(95, OUTCNT) = If(J2501 >= 0, "0" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2501)).ToString("000000000000"))
                    ' 市町村国保被保険者計										未受診者数
                    JISYFDW(96, OUTCNT) = If(J2502 >= 0, "0" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2502)).ToString("000000000000"))
                    ' 市町村国保被保険者計										本人有効受診者数
                    JISYFDW(97, OUTCNT) = If(J2503 >= 0, "0" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2503)).ToString("000000000000"))
                    ' 市町村国保被保険者計										本人未受診者数
                    JISYFDW(98, OUTCNT) = If(J2504 >= 0, "0" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2504)).ToString("000000000000"))
                    ' 市町村国保被保険者計										家族有効受診者数
                    JISYFDW(99, OUTCNT) = If(J2505 >= 0, "0" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2505)).ToString("000000000000"))
                    ' 市町村国保被保険者計										家族未受診者数
                    JISYFDW(100, OUTCNT) = If(J2506 >= 0, "0" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2506)).ToString("000000000000"))
                    ' 市町村国保被保険者計										有効受診率
                    JISYFDW(101, OUTCNT) = If(J2508 >= 0, "0" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2508)).ToString("000000000000"))
                    ' 市町村国保被保険者計										本人有効受診率
                    JISYFDW(102, OUTCNT) = If(J2509 >= 0, "0" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(J2509)).ToString("000000000000"))
                Loop
            End If
        Catch ex As Exception
            ' Wraps any failure, such as a non-numeric amount, with the function name prefixed.
            ' Records already appended to JISYFDW and counted in OUTCNT before the failure remain
            ' there.
            Throw New Exception("DJOY07026F04 " + ex.Message, ex)
        Finally
            ' DR2 is disposed before DR1, each only if it was opened, so cleanup also works when
            ' the failure happened before any lookup ran.
            If DR2 IsNot Nothing Then DR2.Dispose()
            If Not DR1 Is Nothing Then DR1.Dispose()
        End Try
        ' Reached only when no exception escaped the Try block.
        DJOY07026F04 = True
    End Function
End Class
