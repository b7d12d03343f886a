' Builds records for the insurer results listing and appends them to the class-level array
' JISYFDW, counting them in OUTCNT. DJOY07031F04 first reads the DIV=17 rows of JISY08F31 for the
' year range and prefecture, optionally narrowed to one insurer. For each such row it looks up the
' DIV=18 row of JISY08F31 and the row of JISY08F32 with the same NENDO, TCD and HCD. The values
' from these three rows are formatted into fixed-width text fields of one new record. Database
' access goes through dbj.ExecuteSql2 and Refer2, and any failure is rethrown with the method name
' prefixed.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.Globalization

Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '名称        : DJOY07031F04
    '機能（目的）: 実行結果一覧表(保険者)の作成
    '******************************************************************************
    Public Function DJOY07031F04(ByVal g開始年度 As String,
                           ByVal g終了年度 As String,
                           ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                           ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Drives the outer loop over the DIV=17 rows and stays open until the Finally block.
        Dim dbReader1 As OdbcDataReader = Nothing   '結果セット
        ' Reused for the two lookups made per outer row; each new query replaces the previous
        ' reader only after disposing it.
        Dim dbReader2 As OdbcDataReader = Nothing   '結果セット

        'SQL文
        Dim strSQL As String = ""
        ' Holds the per-row lookup queries and is rebuilt from empty before each one.
        Dim strSQLhs As String = ""

        '------------------------------------------------------------------------------
        'データ取得
        '------------------------------------------------------------------------------
        strSQL = "Select "
        ' These J00xx columns feed record fields 47 and 77 to 85, while NENDO, TCD and HCD also
        ' key the lookups and fill fields 0 to 2 and 5.
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0016 As tb1_J0016"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"
        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "
        strSQL &= " from JISY08F31 As tb1 "
        ' An empty insurer number selects every insurer of the prefecture; otherwise the same
        ' filter is used with an extra HCD condition.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Rows must have DIV=17, exist in 保険者マスタ, have J_FPD=1 in 報告マスタ and an HCD outside
            ' '901' to '914'. The years are quoted with single quotes doubled, while the
            ' prefecture number goes through Val, so "13" gives TCD=13, "07" gives TCD=7, and an
            ' empty or non-numeric string gives TCD=0.
            strSQL &= " where " & " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " " & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(CultureInfo.InvariantCulture) & "  and  " & " " & "tb1.DIV=17" & " and  " & " " & _
                      "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " " & "tb1.HCD and TCD=tb1.TCD)" & "  and  " & " " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1" & _
                     " and " & _
                     " (tb1.HCD<>'901' and" & _
                     " tb1.HCD<>'902' and" & _
                     " tb1.HCD<>'903' and" & _
                     " tb1.HCD<>'904' and" & _
                     " tb1.HCD<>'905' and" & _
                     " tb1.HCD<>'906' and" & _
                     " tb1.HCD<>'907' and" & _
                     " tb1.HCD<>'908' and" & _
                     " tb1.HCD<>'909' and" & _
                     " tb1.HCD<>'910' and" & _
                     " tb1.HCD<>'911' and" & _
                     " tb1.HCD<>'912' and" & _
                     " tb1.HCD<>'913' and" & _
                     " tb1.HCD<>'914')"
        Else
            ' Same filter plus HCD=Val(insurer number), so "012" becomes HCD=12.
            strSQL &= " where " & " " & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " & " " & "tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString(CultureInfo.InvariantCulture) & "   and  " & " " & "tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString(CultureInfo.InvariantCulture) & "   and  " & " " & "tb1.DIV=17" & " and  " & " " & _
                      "EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD = " & " " & "tb1.HCD and TCD=tb1.TCD)" & "  and  " & " " & "(select J_FPD from 報告マスタ where TCD=tb1.TCD " & "  and  " & " HCD=tb1.HCD)=1" & _
                      " and " & _
                      " (tb1.HCD<>'901' and" & _
                      " tb1.HCD<>'902' and" & _
                      " tb1.HCD<>'903' and" & _
                      " tb1.HCD<>'904' and" & _
                      " tb1.HCD<>'905' and" & _
                      " tb1.HCD<>'906' and" & _
                      " tb1.HCD<>'907' and" & _
                      " tb1.HCD<>'908' and" & _
                      " tb1.HCD<>'909' and" & _
                      " tb1.HCD<>'910' and" & _
                      " tb1.HCD<>'911' and" & _
                      " tb1.HCD<>'912' and" & _
                      " tb1.HCD<>'913' and" & _
                      " tb1.HCD<>'914') "
        End If

        '戻り値
        DJOY07031F04 = False

        ' The return value was set to False above, but any failure leaves through the rethrow in
        ' the Catch, so callers see either True or an exception.
        Try
            'SQL文の実行
            dbReader1 = dbj.ExecuteSql2(strSQL)

            'データが取得できた場合
            If dbReader1.HasRows = True Then

                ' One record is appended per outer row, in the order the database returns them,
                ' since the query has no ORDER BY.
                While dbReader1.Read

                    ' NENDO is converted to Date by Option Strict Off late conversion and reused
                    ' as the key for both lookups.
                    Dim g年度 As Date = dbReader1("tb1_NENDO")

                    strSQLhs = ""
                    ' Fetches the DIV=18 counterpart of the current row, matched on NENDO, TCD and
                    ' HCD.
                    strSQLhs &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSQLhs &= " FROM JISY08F31 As t1"
                    ' NENDO is written as yyyy/MM/dd, where '/' is the current culture's date
                    ' separator; TCD and HCD are concatenated unquoted from the outer row.
                    strSQLhs &= " WHERE " &
                        " t1." & "NENDO='" & g年度.ToString("yyyy/MM/dd") & "'" & " " &
                        "AND t1." & "TCD=" & dbReader1("tb1_TCD") & " " &
                        "AND t1." & "HCD=" & dbReader1("tb1_HCD")
                    ' 1+17 is evaluated by the database, so this selects DIV=18 rows, not the
                    ' DIV=17 rows of the outer query.
                    strSQLhs &= " AND t1.DIV=1+17"

                    ' Disposes the reader left from the previous outer row before replacing it.
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(strSQLhs)

                    ' Amount elements start as "0" and the others as Nothing. Each keeps its start
                    ' value when the query returns no row or the column is null, and only indexes
                    ' 0 to 9 are filled.
                    Dim 前期及び繰上償還以外(10) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        前期及び繰上償還以外(k) = "0"
                    Next
                    ' Only the first matching row is read; any further rows are ignored.
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If Not IsDBNull(dbReader2("t1_J0001")) Then
                            前期及び繰上償還以外(0) = dbReader2("t1_J0001")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0011")) Then
                            前期及び繰上償還以外(1) = dbReader2("t1_J0011")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0012")) Then
                            前期及び繰上償還以外(2) = dbReader2("t1_J0012")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0013")) Then
                            前期及び繰上償還以外(3) = dbReader2("t1_J0013")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0014")) Then
                            前期及び繰上償還以外(4) = dbReader2("t1_J0014")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0015")) Then
                            前期及び繰上償還以外(5) = dbReader2("t1_J0015")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0016")) Then
                            前期及び繰上償還以外(6) = dbReader2("t1_J0016")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0017")) Then
                            前期及び繰上償還以外(7) = dbReader2("t1_J0017")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0018")) Then
                            前期及び繰上償還以外(8) = dbReader2("t1_J0018")
                        End If
                        If Not IsDBNull(dbReader2("t1_J0019")) Then
                            前期及び繰上償還以外(9) = dbReader2("t1_J0019")
                        End If
                    End If

                    strSQLhs = ""
                    ' Fetches the JISY08F32 row with the same keys. J2507 is not selected, so
                    ' J2508 lands at index 6 and J2509 at index 7 of 後期.
                    strSQLhs &= "SELECT t1.J2501 As t1_J2501,t1.J2502 As t1_J2502,t1.J2503 As t1_J2503,t1.J2504 As t1_J2504,t1.J2505 As t1_J2505,t1.J2506 As t1_J2506,t1.J2508 As t1_J2508,t1.J2509 As t1_J2509"
                    strSQLhs &= " FROM JISY08F32 As t1"
                    strSQLhs &= " WHERE " &
                        " t1." & "NENDO='" & g年度.ToString("yyyy/MM/dd") & "'" & " " &
                        "AND t1." & "TCD=" & dbReader1("tb1_TCD") & " " &
                        "AND t1." & "HCD=" & dbReader1("tb1_HCD")

                    ' Disposes the DIV=18 reader before running the JISY08F32 query.
                    If dbReader2 IsNot Nothing Then dbReader2.Dispose()
                    dbReader2 = dbj.ExecuteSql2(strSQLhs)

                    ' Nine elements are declared; indexes 0 to 7 start at "0" and are overwritten
                    ' by non-null columns, and index 8 is never set or read.
                    Dim 後期(8) As String
                    For k As Integer = 0 To 7
                        後期(k) = "0"
                    Next
                    ' Again only the first row counts; with no row, every JISY08F32 field is
                    ' formatted from "0".
                    If dbReader2.HasRows = True AndAlso dbReader2.Read() Then
                        If Not IsDBNull(dbReader2("t1_J2501")) Then
                            後期(0) = dbReader2("t1_J2501")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2502")) Then
                            後期(1) = dbReader2("t1_J2502")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2503")) Then
                            後期(2) = dbReader2("t1_J2503")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2504")) Then
                            後期(3) = dbReader2("t1_J2504")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2505")) Then
                            後期(4) = dbReader2("t1_J2505")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2506")) Then
                            後期(5) = dbReader2("t1_J2506")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2508")) Then
                            後期(6) = dbReader2("t1_J2508")
                        End If
                        If Not IsDBNull(dbReader2("t1_J2509")) Then
                            後期(7) = dbReader2("t1_J2509")
                        End If
                    End If

                    ' These strings are compared with 0 and parsed as Decimal through Option
                    ' Strict Off conversions. Each amount becomes a 13-character signed field: "0"
                    ' then the absolute value in 12 digits when not negative, "-" then 12 digits
                    ' when negative. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056"; values of 10^12 or more print extra digits and widen the
                    ' field.
                    Dim ___J0001 As String = 前期及び繰上償還以外(0)
                    Dim ___J0011 As String = 前期及び繰上償還以外(1)
                    Dim ___J0012 As String = 前期及び繰上償還以外(2)
                    Dim ___J0013 As String = 前期及び繰上償還以外(3)
                    Dim ___J0014 As String = 前期及び繰上償還以外(4)
                    Dim ___J0015 As String = 前期及び繰上償還以外(5)
                    Dim ___J0016 As String = 前期及び繰上償還以外(6)
                    ' J0017 values are multiplied by 100000 before formatting in fields 83 and 92,
                    ' so 0.12345 is written as "0000000012345"; any remaining fraction is rounded
                    ' away by the integer-only format.
                    Dim ___J0017 As String = 前期及び繰上償還以外(7)
                    Dim ___J0018 As String = 前期及び繰上償還以外(8)
                    Dim ___J0019 As String = 前期及び繰上償還以外(9)

                    ' Fields 95 to 102 take these eight JISY08F32 values in the same signed
                    ' 13-character format.
                    Dim ___J2501 As String = 後期(0)
                    Dim ___J2502 As String = 後期(1)
                    Dim ___J2503 As String = 後期(2)
                    Dim ___J2504 As String = 後期(3)
                    Dim ___J2505 As String = 後期(4)
                    Dim ___J2506 As String = 後期(5)
                    Dim ___J2508 As String = 後期(6)
                    Dim ___J2509 As String = 後期(7)

                    ' OUTCNT and JISYFDW are not reset here, so records from earlier calls are
                    ' kept and the new record goes at column OUTCNT after this increment.
                    OUTCNT += 1
                    ' ReDim Preserve can grow only the last dimension, so each record is a column
                    ' of 201 field slots (0 to 200) and earlier records keep their values. Fields
                    ' hold the following values: 0 holds the two-digit NENDO year (2013-04-01
                    ' gives "13"), 1 holds TCD in two digits (7 gives "07"), and 2 holds HCD in
                    ' three digits (12 gives "012"). 3 holds "04", 4 holds today's yyMMdd, 5 holds
                    ' the Refer2 DIV through Val, and 6 holds 84 spaces. 47 and 48 hold J0001
                    ' padded to 10 by modString.LenB, never truncated. 77 to 85 and 86 to 94 hold
                    ' the DIV=17 and DIV=18 amounts.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '===================================================
                    '18.6　レコードの作成
                    'セット
                    '※帳票処理 '13年9月分の年度は、下2桁を年度としてセットする
                    JISYFDW(0, OUTCNT) = Date.Parse(dbReader1("tb1_NENDO")).ToString("yy")
                    '都道府県番号
                    JISYFDW(1, OUTCNT) = Val(dbReader1("tb1_TCD")).ToString("00")
                    '保険者番号
                    JISYFDW(2, OUTCNT) = Val(dbReader1("tb1_HCD")).ToString("000")
                    '業務区分
                    JISYFDW(3, OUTCNT) = "04"
                    '機能区分
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    'データ特定単位
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader1("tb1_HCD") & " and TCD=" & dbReader1("tb1_TCD"))).ToString("0")
                    '予備
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '
                    JISYFDW(47, OUTCNT) = If(modString.LenB(dbReader1("tb1_J0001")) < 10, dbReader1("tb1_J0001") & New String(" ", (10 - modString.LenB(dbReader1("tb1_J0001")))), dbReader1("tb1_J0001"))
                    '
                    JISYFDW(77, OUTCNT) = If(dbReader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0011"))).ToString("000000000000"))
                    '
                    JISYFDW(78, OUTCNT) = If(dbReader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0012"))).ToString("000000000000"))
                    '
                    JISYFDW(79, OUTCNT) = If(dbReader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0013"))).ToString("000000000000"))
                    '
                    JISYFDW(80, OUTCNT) = If(dbReader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0014"))).ToString("000000000000"))
                    '
                    JISYFDW(81, OUTCNT) = If(dbReader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0015"))).ToString("000000000000"))
                    '
                    JISYFDW(82, OUTCNT) = If(dbReader1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0016"))).ToString("000000000000"))
                    '
                    JISYFDW(83, OUTCNT) = If(dbReader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0017") * 100000)).ToString("000000000000"))
                    '
                    JISYFDW(84, OUTCNT) = If(dbReader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0018"))).ToString("000000000000"))
                    '
                    JISYFDW(85, OUTCNT) = If(dbReader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader1("tb1_J0019"))).ToString("000000000000"))
                    '
                    JISYFDW(48, OUTCNT) = If(modString.LenB(___J0001) < 10, ___J0001 & New String(" ", (10 - modString.LenB(___J0001))), ___J0001)
                    '
                    JISYFDW(86, OUTCNT) = If(___J0011 >= 0, "0" & Math.Abs(Decimal.Parse(___J0011)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0011)).ToString("000000000000"))
                    '
                    JISYFDW(87, OUTCNT) = If(___J0012 >= 0, "0" & Math.Abs(Decimal.Parse(___J0012)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0012)).ToString("000000000000"))
                    '
                    JISYFDW(88, OUTCNT) = If(___J0013 >= 0, "0" & Math.Abs(Decimal.Parse(___J0013)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0013)).ToString("000000000000"))
                    '
                    JISYFDW(89, OUTCNT) = If(___J0014 >= 0, "0" & Math.Abs(Decimal.Parse(___J0014)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0014)).ToString("000000000000"))
                    '
                    JISYFDW(90, OUTCNT) = If(___J0015 >= 0, "0" & Math.Abs(Decimal.Parse(___J0015)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0015)).ToString("000000000000"))
                    '
                    JISYFDW(91, OUTCNT) = If(___J0016 >= 0, "0" & Math.Abs(Decimal.Parse(___J0016)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0016)).ToString("000000000000"))
                    '
                    JISYFDW(92, OUTCNT) = If(___J0017 >= 0, "0" & Math.Abs(Decimal.Parse(___J0017 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0017 * 100000)).ToString("000000000000"))
                    '
                    JISYFDW(93, OUTCNT) = If(___J0018 >= 0, "0" & Math.Abs(Decimal.Parse(___J0018)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0018)).ToString("000000000000"))
                    '
                    JISYFDW(94, OUTCNT) = If(___J0019 >= 0, "0" & Math.Abs(Decimal.Parse(___J0019)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J0019)).ToString("000000000000"))
                    '
                    JISYFDW(95, OUTCNT) = If(___J2501 >= 0, "0" & Math.Abs(Decimal.Parse(___J2501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2501)).ToString("000000000000"))
                    '
                    JISYFDW(96, OUTCNT) = If(___J2502 >= 0, "0" & Math.Abs(Decimal.Parse(___J2502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2502)).ToString("000000000000"))
                    '
                    JISYFDW(97, OUTCNT) = If(___J2503 >= 0, "0" & Math.Abs(Decimal.Parse(___J2503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2503)).ToString("000000000000"))
                    '
                    JISYFDW(98, OUTCNT) = If(___J2504 >= 0, "0" & Math.Abs(Decimal.Parse(___J2504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2504)).ToString("000000000000"))
                    '
                    JISYFDW(99, OUTCNT) = If(___J2505 >= 0, "0" & Math.Abs(Decimal.Parse(___J2505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2505)).ToString("000000000000"))
                    '
                    JISYFDW(100, OUTCNT) = If(___J2506 >= 0, "0" & Math.Abs(Decimal.Parse(___J2506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2506)).ToString("000000000000"))
                    '
                    JISYFDW(101, OUTCNT) = If(___J2508 >= 0, "0" & Math.Abs(Decimal.Parse(___J2508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2508)).ToString("000000000000"))
                    '
                    JISYFDW(102, OUTCNT) = If(___J2509 >= 0, "0" & Math.Abs(Decimal.Parse(___J2509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(___J2509)).ToString("000000000000"))
                    '===================================================

                End While

            End If

        Catch ex As Exception
            ' Keeps the original exception as InnerException. Records appended before the failure
            ' stay in JISYFDW, since OUTCNT and the array are not rolled back.
            Throw New Exception("DJOY07031F04 " & ex.Message, ex)
        Finally
            ' Disposes the last lookup reader; it is still Nothing when the outer query returned
            ' no rows.
            If dbReader2 IsNot Nothing Then dbReader2.Dispose()
            '取得した結果セットを破棄する
            If dbReader1 IsNot Nothing Then
                dbReader1.Dispose()
            End If

        End Try

        '正常終了
        DJOY07031F04 = True

    End Function

End Class
