' Reads the DIV 35 rows of JISY08F31B for a range of years and one TCD, optionally narrowed to one
' HCD, and turns each row into one record of string fields appended to the shared two-dimensional
' array JISYFDW. For every main row, two more queries fetch the DIV 36 row of the same table and
' the JISY08F32B row with the same NENDO, TCD and HCD, and their columns fill later fields of the
' same record. The shared counter OUTCNT gives each record its column in JISYFDW. The caller must
' therefore set up OUTCNT and JISYFDW before the call and read them afterwards, and records from
' earlier calls are kept.
Option Explicit On

Imports System
Imports System.Web.UI.WebControls
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' The year bounds go into BETWEEN as quoted literals, so both ends are inclusive. When the HCD
    ''' argument is empty, every HCD that passes the other filters is taken. The function returns
    ''' True when it completes; any failure is rethrown instead, so False is never handed back.
    ''' </summary>
    Public Function DJOY07036F08(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' rs walks the main rows. rs2 is reused for every companion query.
        Dim rs As System.Data.Odbc.OdbcDataReader = Nothing
        Dim rs2 As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQL As String = ""
        Dim SQL2 As String = ""
        'SQL作成
        SQL = "Select "
        ' These aliases are read back by name, such as tb1_TCD and tb1_J0011, when the record is
        ' built. NENDO, TCD and HCD also key the companion queries.
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ", tb1.TCD As tb1_TCD"
        SQL = SQL & ", tb1.HCD As tb1_HCD"
        SQL = SQL & ", tb1.J0001 As tb1_J0001"
        SQL = SQL & ", tb1.J0011 As tb1_J0011"
        SQL = SQL & ", tb1.J0012 As tb1_J0012"
        SQL = SQL & ", tb1.J0013 As tb1_J0013"
        SQL = SQL & ", tb1.J0014 As tb1_J0014"
        SQL = SQL & ", tb1.J0015 As tb1_J0015"
        SQL = SQL & ", tb1.J0017 As tb1_J0017"
        SQL = SQL & ", tb1.J0018 As tb1_J0018"
        SQL = SQL & ", tb1.J0019 As tb1_J0019"

        SQL = SQL & ", tb1.NENDO  As tb1_NENDO "
        SQL = SQL & ", tb1.TCD  As tb1_TCD "
        SQL = SQL & ", tb1.HCD  As tb1_HCD "

        ' Both branches share these filters: DIV 35, an HCD and TCD pair present in 保険者マスタ, J_FPD
        ' = 1 in 報告マスタ, and an HCD outside '901' to '914'. If 報告マスタ has no row for the pair, the
        ' subquery yields NULL, the comparison is not true, and the row is dropped.
        SQL = SQL & " from JISY08F31B As tb1 "
        ' Single quotes in the year strings are doubled so that each value stays within its quoted
        ' literal. TCD and HCD go through ToNumericLiteral and are not quoted.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQL = SQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                    "  and " &
                    "  tb1.DIV=35" &
                    " and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " &
                    "HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                    " and " &
                    "  HCD=tb1.HCD)=1 and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' Same filters as the other branch, plus an exact HCD match on the insurer argument.
            SQL = SQL & " where " &
                    " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " &
                    "  tb1.TCD=" & ToNumericLiteral(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) &
                    "   and " &
                    "  tb1.HCD=" & ToNumericLiteral(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) &
                    "   and " &
                    "  tb1.DIV=35" &
                    " and " &
                    "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE " &
                    "HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " &
                    "  (select J_FPD from 報告マスタ where TCD=tb1.TCD  " &
                    " and " &
                    "  HCD=tb1.HCD)=1 and " &
                    " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        DJOY07036F08 = False

        Try

            ' Only rows that pass every filter come back. With none, the loop never runs, and the
            ' function still returns True with JISYFDW and OUTCNT untouched.
            rs = dbj.ExecuteSql2(SQL)
            If rs.HasRows = True Then
                Do While rs.Read = True
                    ' NENDO is held as a DateTime so the companion queries can match it with a
                    ' yyyy/MM/dd literal, for example 2023/04/01.
                    Dim wkNENDO As DateTime = rs("tb1_NENDO")

                    SQL2 = ""
                    SQL2 = SQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SQL2 = SQL2 & " FROM JISY08F31B As t1"
                    ' The TCD and HCD values are concatenated as read, without quotes, so the
                    ' companion row is matched on the same key as the main row.
                    SQL2 = SQL2 & " WHERE " &
                          " t1.NENDO='" & wkNENDO.ToString("yyyy/MM/dd") &
                          "' AND " &
                          "t1.TCD=" & rs("tb1_TCD") &
                          " AND " &
                          "t1.HCD=" & rs("tb1_HCD")
                    ' The companion row of the same table is the one with DIV 36, one above the
                    ' main row's 35.
                    SQL2 = SQL2 & " AND t1.DIV=1+35"

                    ' Disposing the previous reader before each new query keeps at most one
                    ' companion reader open at a time.
                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SQL2)

                    ' This array has slots 0 to 9, but only 0 to 8 are filled. When the companion
                    ' row is missing or a column is null, an amount slot stays "0" and is
                    ' written as zero.
                    Dim w保険者負担割合等(9) As String
                    ' Slots 0 and 6 get no default here. They hold a value only when the companion
                    ' row supplies a non-null one.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        w保険者負担割合等(k) = "0"
                    Next
                    ' Only the first companion row is read, and any further rows with the same key
                    ' are ignored. A null column leaves its slot as preset.
                    If rs2.HasRows = True AndAlso rs2.Read = True Then
                        If IsDBNull(rs2("t1_J0001")) = False Then
                            w保険者負担割合等(0) = rs2("t1_J0001")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0011")) = False Then
                            w保険者負担割合等(1) = rs2("t1_J0011")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0012")) = False Then
                            w保険者負担割合等(2) = rs2("t1_J0012")

                        Else
                        End If
                        If IsDBNull(rs2("t1_J0013")) = False Then
                            w保険者負担割合等(3) = rs2("t1_J0013")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0014")) = False Then
                            w保険者負担割合等(4) = rs2("t1_J0014")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0015")) = False Then
                            w保険者負担割合等(5) = rs2("t1_J0015")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0017")) = False Then
                            w保険者負担割合等(6) = rs2("t1_J0017")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0018")) = False Then
                            w保険者負担割合等(7) = rs2("t1_J0018")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J0019")) = False Then
                            w保険者負担割合等(8) = rs2("t1_J0019")
                        Else
                        End If
                    End If

                    SQL2 = ""
                    SQL2 = SQL2 & "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    SQL2 = SQL2 & " FROM JISY08F32B As t1"
                    ' JISY08F32B is matched on NENDO, TCD and HCD only, with no DIV filter.
                    SQL2 = SQL2 & " WHERE " &
                          " t1.NENDO='" & wkNENDO.ToString("yyyy/MM/dd") &
                          "' AND " &
                          "t1.TCD=" & rs("tb1_TCD") &
                          " AND " &
                          "t1.HCD=" & rs("tb1_HCD")

                    If rs2 IsNot Nothing Then rs2.Dispose()
                    rs2 = dbj.ExecuteSql2(SQL2)

                    ' Slots 0 to 6 are used and all start at "0", so a missing row or a null
                    ' column gives a zero amount. Slot 7 is never used.
                    Dim w保険者負担割合等2(7) As String
                    For k As Integer = 0 To 6
                        w保険者負担割合等2(k) = "0"
                    Next
                    If rs2.HasRows = True AndAlso rs2.Read = True Then
                        If IsDBNull(rs2("t1_J4501")) = False Then
                            w保険者負担割合等2(0) = rs2("t1_J4501")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4502")) = False Then
                            w保険者負担割合等2(1) = rs2("t1_J4502")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4503")) = False Then
                            w保険者負担割合等2(2) = rs2("t1_J4503")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4504")) = False Then
                            w保険者負担割合等2(3) = rs2("t1_J4504")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4505")) = False Then
                            w保険者負担割合等2(4) = rs2("t1_J4505")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4508")) = False Then
                            w保険者負担割合等2(5) = rs2("t1_J4508")
                        Else
                        End If
                        If IsDBNull(rs2("t1_J4509")) = False Then
                            w保険者負担割合等2(6) = rs2("t1_J4509")
                        Else
                        End If
                    End If

                    ' These locals only rename the slots for the assignments below. Slots 0 to 8
                    ' of the first array feed fields 48 and 85 to 92, and slots 0 to 6 of the
                    ' second feed fields 93 to 99.
                    Dim w入院外保険者負担率 As String = w保険者負担割合等(0)
                    Dim w入院食事療養随日数 As String = w保険者負担割合等(1)
                    Dim wその他の療養費等日数 As String = w保険者負担割合等(2)
                    Dim w入院時生活療養 As String = w保険者負担割合等(3)
                    Dim w訪問看護療養 As String = w保険者負担割合等(4)
                    Dim w第1項医療等 As String = w保険者負担割合等(5)
                    Dim w数回にわたり支給の諸費算定結果 As String = w保険者負担割合等(6)
                    Dim w療担指導管理料等 As String = w保険者負担割合等(7)
                    Dim w訪問看護療養費 As String = w保険者負担割合等(8)

                    Dim w食事標準負担額 As String = w保険者負担割合等2(0)
                    Dim w生活標準負担額 As String = w保険者負担割合等2(1)
                    Dim w食事自己負担額 As String = w保険者負担割合等2(2)
                    Dim w生活自己負担額 As String = w保険者負担割合等2(3)
                    Dim w特定療養費自己負担額 As String = w保険者負担割合等2(4)
                    Dim w指導管理料等自己負担額 As String = w保険者負担割合等2(5)
                    Dim w訪問看護療養自己負担額 As String = w保険者負担割合等2(6)

                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve grows only the last dimension, so each record is a column and
                    ' its fields are rows 0 to 200. Earlier records survive the resize. Fields not
                    ' set below (7 to 46, 49 to 76 and 100 to 200) stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' The two-digit year comes from NENDO, so 2023/04/01 gives "23". TCD and HCD
                    ' are zero-padded, so TCD 1 gives "01" and HCD 42 gives "042".
                    JISYFDW(0, OUTCNT) = Date.Parse(rs("tb1_NENDO")).ToString("yy")
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")            '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")           '保険者番号
                    JISYFDW(3, OUTCNT) = "08"                                         '種別区分
                    ' The processing date is read from the clock as each record is built and
                    ' written as yyMMdd.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                '処理年月日
                    ' This field is the DIV of the matching 保険者マスタ row, looked up through Refer2
                    ' and written as digits without padding.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")   '教示保険者番号
                    ' Field 6 is a block of 84 spaces.
                    JISYFDW(6, OUTCNT) = Space(84)

                    ' Text fields get trailing spaces up to a width of 10 as counted by LenB. A
                    ' value that is already 10 or longer is passed through unchanged, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(rs("tb1_J0001")) < 10, rs("tb1_J0001") & Space(10 - LenB(rs("tb1_J0001"))), rs("tb1_J0001"))           '診療区分
                    ' Each count is written as a sign character plus a 12-digit zero-padded
                    ' absolute value, 13 characters in all. For example, 123 gives "0000000000123"
                    ' and -45 gives "-000000000045".
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0011"))).ToString("000000000000")           '医科入院件数
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0012"))).ToString("000000000000")           '医科入院日数
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0013"))).ToString("000000000000")           '食事療養回数
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0014"))).ToString("000000000000")           '生活療養回数
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0015"))).ToString("000000000000")           '訪問看護療養
                    ' This value is multiplied by 100000 before formatting, which moves five
                    ' decimal places into the integer digits. For example, 0.5 becomes 50000 and
                    ' is written "0000000050000".
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0017") * 100000)).ToString("000000000000")           '数回にわたり支給の諸費算定結果
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0018"))).ToString("000000000000")           '療担指導管理料等
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(rs("tb1_J0019"))).ToString("000000000000")           '訪問看護療養費

                    ' Fields 48 and 85 to 92 repeat the layout of fields 47 and 77 to 84, but take
                    ' their values from the DIV 36 companion row. Field 90 is scaled by 100000
                    ' like field 82.
                    JISYFDW(48, OUTCNT) = If(LenB(w入院外保険者負担率) < 10, w入院外保険者負担率 & Space(10 - LenB(w入院外保険者負担率)), w入院外保険者負担率)
                    JISYFDW(85, OUTCNT) = If(w入院食事療養随日数 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w入院食事療養随日数)).ToString("000000000000")
                    JISYFDW(86, OUTCNT) = If(wその他の療養費等日数 >= 0, "0", "-") & Math.Abs(Decimal.Parse(wその他の療養費等日数)).ToString("000000000000")
                    JISYFDW(87, OUTCNT) = If(w入院時生活療養 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w入院時生活療養)).ToString("000000000000")
                    JISYFDW(88, OUTCNT) = If(w訪問看護療養 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w訪問看護療養)).ToString("000000000000")
                    JISYFDW(89, OUTCNT) = If(w第1項医療等 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w第1項医療等)).ToString("000000000000")
                    JISYFDW(90, OUTCNT) = If(w数回にわたり支給の諸費算定結果 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w数回にわたり支給の諸費算定結果 * 100000)).ToString("000000000000")           '数回にわたり支給の諸費算定結果
                    JISYFDW(91, OUTCNT) = If(w療担指導管理料等 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w療担指導管理料等)).ToString("000000000000")           '療担指導管理料等
                    JISYFDW(92, OUTCNT) = If(w訪問看護療養費 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w訪問看護療養費)).ToString("000000000000")           '訪問看護療養費

                    ' Fields 93 to 99 come from the JISY08F32B row in the same sign-plus-12-digit
                    ' layout. A missing row gives "0000000000000" in each of them.
                    JISYFDW(93, OUTCNT) = If(w食事標準負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w食事標準負担額)).ToString("000000000000")
                    JISYFDW(94, OUTCNT) = If(w生活標準負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w生活標準負担額)).ToString("000000000000")
                    JISYFDW(95, OUTCNT) = If(w食事自己負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w食事自己負担額)).ToString("000000000000")
                    JISYFDW(96, OUTCNT) = If(w生活自己負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w生活自己負担額)).ToString("000000000000")
                    JISYFDW(97, OUTCNT) = If(w特定療養費自己負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w特定療養費自己負担額)).ToString("000000000000")
                    JISYFDW(98, OUTCNT) = If(w指導管理料等自己負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w指導管理料等自己負担額)).ToString("000000000000")
                    JISYFDW(99, OUTCNT) = If(w訪問看護療養自己負担額 >= 0, "0", "-") & Math.Abs(Decimal.Parse(w訪問看護療養自己負担額)).ToString("000000000000")

                Loop
            End If

        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as the inner exception. The caller therefore sees both where the failure arose and
            ' its cause.
            Throw New Exception("DJOY07036F08 " & ex.Message, ex)
        Finally
            ' The Finally block runs on both success and failure, so the last companion reader and
            ' the main reader are released either way.
            If rs2 IsNot Nothing Then rs2.Dispose()
            ' The readers are disposed here.
            If rs Is Nothing = False Then
                rs.Dispose()
            End If
        End Try

        ' This line is reached only when the loop finishes without an exception.
        DJOY07036F08 = True
    End Function


End Class
