' Builds type "06" output records for a range of years, one prefecture and optionally one insurer,
' and appends them to the two-dimensional string array JISYFDW. DJOY07023F06 selects the DIV 26
' rows of JISY08F21D. For each row it fetches the DIV 27 row of the same table and the JISY08F22D
' row, both keyed by NENDO, TCD and HCD. Each record takes a new column of JISYFDW indexed by the
' running counter OUTCNT, with header fields 0 to 6 and data fields 47, 48 and 77 to 99.
' SqlNumber3 checks that the numeric arguments pasted into the SQL text parse as whole numbers.
Option Strict Off
Option Explicit On

Partial Public Class FPDCLASSjH30
    '自己負担額情報
    Public Function DJOY07023F06(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim SqlSTRw As String
        Dim SqlSTRw2 As String = ""
        Dim SqlResr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SqlResr2 As System.Data.Odbc.OdbcDataReader = Nothing

        SqlSTRw = ""
        ''データセット
        SqlSTRw = "Select "
        SqlSTRw = SqlSTRw & " tb1.NENDO As tb1_NENDO"
        SqlSTRw = SqlSTRw & ", tb1.TCD As tb1_TCD"
        SqlSTRw = SqlSTRw & ", tb1.HCD As tb1_HCD"
        SqlSTRw = SqlSTRw & ", tb1.J0001 As tb1_J0001"
        SqlSTRw = SqlSTRw & ", tb1.J0011 As tb1_J0011"
        SqlSTRw = SqlSTRw & ", tb1.J0012 As tb1_J0012"
        SqlSTRw = SqlSTRw & ", tb1.J0013 As tb1_J0013"
        SqlSTRw = SqlSTRw & ", tb1.J0014 As tb1_J0014"
        SqlSTRw = SqlSTRw & ", tb1.J0015 As tb1_J0015"
        SqlSTRw = SqlSTRw & ", tb1.J0017 As tb1_J0017"
        SqlSTRw = SqlSTRw & ", tb1.J0018 As tb1_J0018"
        SqlSTRw = SqlSTRw & ", tb1.J0019 As tb1_J0019"
        SqlSTRw = SqlSTRw & ", tb1.NENDO  As tb1_NENDO "
        SqlSTRw = SqlSTRw & ", tb1.TCD  As tb1_TCD "
        SqlSTRw = SqlSTRw & ", tb1.HCD  As tb1_HCD "
        ' The tb1_ aliases are read back below, and tb1_NENDO, tb1_TCD and tb1_HCD also key both
        ' follow-up queries.
        SqlSTRw = SqlSTRw & " from JISY08F21D As tb1 "
        'ﾃﾞｰﾀ指定
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer of the prefecture qualifies if it exists in
            ' 保険者マスタ for the same TCD, its 報告マスタ J_FPD is 1, and its HCD is not one of the strings
            ' '901' to '914'. BETWEEN includes both year bounds. TCD goes in unquoted after
            ' SqlNumber3, so a non-integer prefecture number throws ArgumentException before any
            ' query runs.
            SqlSTRw = SqlSTRw & " where  tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "'   and   tb1.TCD=" & SqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
       & "  and   tb1.DIV=26 and " _
       & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
       & "  and " _
       & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
       & "  and   HCD=tb1.HCD)=1 and" _
       & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter with tb1.HCD pinned to the given insurer number, which SqlNumber3 also
            ' checks. The 901 to 914 exclusion still applies, so asking for 905 yields no rows.
            SqlSTRw = SqlSTRw & " where  tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "'   and   tb1.TCD=" & SqlNumber3(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
       & "   and   tb1.HCD=" & SqlNumber3(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
       & "   and   tb1.DIV=26 and " _
       & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)" _
       & "  and " _
       & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
       & "  and   HCD=tb1.HCD)=1 and" _
       & "  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        DJOY07023F06 = False
        Try
            ''データセット
            SqlResr = dbj.ExecuteSql2(SqlSTRw)
            ' An empty result appends nothing, and the method still returns True.
            If SqlResr.HasRows Then
                Dim wC_NENDO As Date
                Dim T_J0001 As String
                Dim T_J0011 As String
                Dim T_J0012 As String
                Dim T_J0013 As String
                Dim T_J0014 As String
                Dim T_J0015 As String
                Dim T_J0017 As String
                Dim T_J0018 As String
                Dim T_J0019 As String
                Dim T_J3501 As String
                Dim T_J3502 As String
                Dim T_J3503 As String
                Dim T_J3504 As String
                Dim T_J3505 As String
                Dim T_J3508 As String
                Dim T_J3509 As String
                ' Each DIV 26 row produces exactly one output record, appended in the reader's
                ' order.
                Do Until SqlResr.Read = False

                    ' Held as a Date so it can be written back as a yyyy/MM/dd literal in the two
                    ' follow-up queries.
                    wC_NENDO = SqlResr.Item("tb1_NENDO")
                    ''条件データセット
                    SqlSTRw2 = ""
                    SqlSTRw2 = SqlSTRw2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    SqlSTRw2 = SqlSTRw2 & " FROM JISY08F21D As t1"
                    SqlSTRw2 = SqlSTRw2 & " WHERE  t1.NENDO='" & wC_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SqlResr("tb1_TCD") & " AND t1.HCD=" & SqlResr("tb1_HCD")
                    ' DIV 27 (1+26) selects the companion row of the same table for the same year,
                    ' prefecture and insurer.
                    SqlSTRw2 = SqlSTRw2 & " AND t1.DIV=1+26"
                    ' The previous reader is disposed before the variable takes the next query's
                    ' reader, and the Finally disposes the last one.
                    If SqlResr2 IsNot Nothing Then SqlResr2.Dispose()
                    SqlResr2 = dbj.ExecuteSql2(SqlSTRw2)
                    ' Slots 1 to 5, 7 and 8 start as "0", so a missing row still formats as a zero
                    ' amount. Slots 0 and 6 start as Nothing, and slot 9 is not used.
                    Dim wGD(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        wGD(k) = "0"
                    Next
                    With SqlResr2
                        ' Only the first row is read. If there is no row or a column is NULL, the
                        ' matching wGD entry keeps its start value.
                        If SqlResr2.HasRows Then
                            SqlResr2.Read()
                            If Not IsDBNull(SqlResr2.Item("t1_J0001")) Then
                                wGD(0) = SqlResr2.Item("t1_J0001")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0011")) Then
                                wGD(1) = SqlResr2.Item("t1_J0011")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0012")) Then
                                wGD(2) = SqlResr2.Item("t1_J0012")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0013")) Then
                                wGD(3) = SqlResr2.Item("t1_J0013")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0014")) Then
                                wGD(4) = SqlResr2.Item("t1_J0014")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0015")) Then
                                wGD(5) = SqlResr2.Item("t1_J0015")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0017")) Then
                                wGD(6) = SqlResr2.Item("t1_J0017")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0018")) Then
                                wGD(7) = SqlResr2.Item("t1_J0018")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J0019")) Then
                                wGD(8) = SqlResr2.Item("t1_J0019")
                            End If
                        End If
                    End With
                    '②調整額
                    ''データセット
                    SqlSTRw2 = ""
                    ' Second lookup: the JISY08F22D row with the same NENDO, TCD and HCD, with no
                    ' DIV condition. Only its first row is read.
                    SqlSTRw2 = SqlSTRw2 & "SELECT t1.J3501 As t1_J3501,t1.J3502 As t1_J3502,t1.J3503 As t1_J3503,t1.J3504 As t1_J3504,t1.J3505 As t1_J3505,t1.J3508 As t1_J3508,t1.J3509 As t1_J3509"
                    SqlSTRw2 = SqlSTRw2 & " FROM JISY08F22D As t1"
                    SqlSTRw2 = SqlSTRw2 & " WHERE  t1.NENDO='" & wC_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SqlResr("tb1_TCD") & " AND t1.HCD=" & SqlResr("tb1_HCD")
                    If SqlResr2 IsNot Nothing Then SqlResr2.Dispose()
                    SqlResr2 = dbj.ExecuteSql2(SqlSTRw2)
                    ' Slots 0 to 6 start as "0", so an absent row or NULL column gives zero-amount
                    ' fields 93 to 99. Slot 7 is not used.
                    Dim wG22(7) As String
                    For k As Integer = 0 To 6
                        wG22(k) = "0"
                    Next
                    With SqlResr2
                        If SqlResr2.HasRows Then
                            SqlResr2.Read()
                            If Not IsDBNull(SqlResr2.Item("t1_J3501")) Then
                                wG22(0) = SqlResr2.Item("t1_J3501")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3502")) Then
                                wG22(1) = SqlResr2.Item("t1_J3502")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3503")) Then
                                wG22(2) = SqlResr2.Item("t1_J3503")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3504")) Then
                                wG22(3) = SqlResr2.Item("t1_J3504")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3505")) Then
                                wG22(4) = SqlResr2.Item("t1_J3505")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3508")) Then
                                wG22(5) = SqlResr2.Item("t1_J3508")
                            End If
                            If Not IsDBNull(SqlResr2.Item("t1_J3509")) Then
                                wG22(6) = SqlResr2.Item("t1_J3509")
                            End If
                        End If
                    End With

                    ' Fields 48 and 85 to 92 come from these DIV 27 values, and fields 93 to 99
                    ' come from the JISY08F22D values below.
                    T_J0001 = wGD(0)
                    T_J0011 = wGD(1)
                    T_J0012 = wGD(2)
                    T_J0013 = wGD(3)
                    T_J0014 = wGD(4)
                    T_J0015 = wGD(5)
                    T_J0017 = wGD(6)
                    T_J0018 = wGD(7)
                    T_J0019 = wGD(8)

                    T_J3501 = wG22(0)
                    T_J3502 = wG22(1)
                    T_J3503 = wG22(2)
                    T_J3504 = wG22(3)
                    T_J3505 = wG22(4)
                    T_J3508 = wG22(5)
                    T_J3509 = wG22(6)
                    ' OUTCNT is not reset here, so records accumulate after those JISYFDW already
                    ' holds. The first record of a call lands in column OUTCNT+1.
                    OUTCNT = OUTCNT + 1
                    ' Preserve lets only the last bound change, so the 201 field slots stay fixed
                    ' and earlier columns keep their values while one column is added.
                    ReDim Preserve JISYFDW(0 To 200, 0 To OUTCNT)
                    ' Two-digit year of NENDO, for example a NENDO of 2019/04/01 gives "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(SqlResr.Item("tb1_NENDO")).ToString("yy")  '年度
                    ' Val followed by a zero-padded format: TCD 5 gives "05", and HCD 7 on the
                    ' next line gives "007".
                    JISYFDW(1, OUTCNT) = Val(SqlResr.Item("tb1_TCD")).ToString("00")         '都道府県コード
                    JISYFDW(2, OUTCNT) = Val(SqlResr.Item("tb1_HCD")).ToString("000")        '保険者番号
                    JISYFDW(3, OUTCNT) = "06"  'データタイプ
                    ' Uses the machine's current date, so the same data produces a different field
                    ' 4 on another day.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")  'ファイル作成日付
                    ' The lookup key is HCD and TCD. The format "0" gives one digit for
                    ' values under 10.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SqlResr.Item("tb1_HCD") & " and TCD=" & SqlResr.Item("tb1_TCD"))).ToString("0")
                    ' Field 6 is 84 spaces. This method does not set fields 7 to 46 or 49 to 76.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)   '空白
                    'レコードデータ
                    JISYFDW(47, OUTCNT) = If(LenB(SqlResr.Item("tb1_J0001")) < 10, SqlResr.Item("tb1_J0001") & New String(" ", 10 - LenB(SqlResr.Item("tb1_J0001"))), SqlResr.Item("tb1_J0001"))
                    ' Each amount becomes a sign character plus 12 digits: 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". The comparison with 0 is
                    ' late-bound under Option Strict Off.
                    JISYFDW(77, OUTCNT) = If(SqlResr.Item("tb1_J0011") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0011"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0011"))).ToString("000000000000")))
                    JISYFDW(78, OUTCNT) = If(SqlResr.Item("tb1_J0012") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0012"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0012"))).ToString("000000000000")))
                    JISYFDW(79, OUTCNT) = If(SqlResr.Item("tb1_J0013") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0013"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0013"))).ToString("000000000000")))
                    JISYFDW(80, OUTCNT) = If(SqlResr.Item("tb1_J0014") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0014"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0014"))).ToString("000000000000")))
                    JISYFDW(81, OUTCNT) = If(SqlResr.Item("tb1_J0015") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0015"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0015"))).ToString("000000000000")))
                    ' J0017 is multiplied by 100000 before formatting, so five decimal places
                    ' become integer digits: 0.12345 gives "0000000012345".
                    JISYFDW(82, OUTCNT) = If(SqlResr.Item("tb1_J0017") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0017") * 100000)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0017") * 100000)).ToString("000000000000")))
                    JISYFDW(83, OUTCNT) = If(SqlResr.Item("tb1_J0018") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0018"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0018"))).ToString("000000000000")))
                    JISYFDW(84, OUTCNT) = If(SqlResr.Item("tb1_J0019") >= 0, "0" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0019"))).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(SqlResr.Item("tb1_J0019"))).ToString("000000000000")))
                    ''
                    JISYFDW(48, OUTCNT) = If(LenB(T_J0001) < 10, T_J0001 & New String(" ", 10 - LenB(T_J0001)), T_J0001)
                    JISYFDW(85, OUTCNT) = If(T_J0011 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0011)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0011)).ToString("000000000000")))
                    JISYFDW(86, OUTCNT) = If(T_J0012 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0012)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0012)).ToString("000000000000")))
                    JISYFDW(87, OUTCNT) = If(T_J0013 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0013)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0013)).ToString("000000000000")))
                    JISYFDW(88, OUTCNT) = If(T_J0014 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0014)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0014)).ToString("000000000000")))
                    JISYFDW(89, OUTCNT) = If(T_J0015 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0015)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0015)).ToString("000000000000")))
                    ' Same ×100000 scaling as field 82.
                    JISYFDW(90, OUTCNT) = If(T_J0017 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0017 * 100000)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0017 * 100000)).ToString("000000000000")))
                    JISYFDW(91, OUTCNT) = If(T_J0018 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0018)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0018)).ToString("000000000000")))
                    JISYFDW(92, OUTCNT) = If(T_J0019 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J0019)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J0019)).ToString("000000000000")))
                    ' Fields 93 to 99 carry J3501 to J3505, J3508 and J3509 in the same signed
                    ' 13-character format.
                    JISYFDW(93, OUTCNT) = If(T_J3501 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3501)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3501)).ToString("000000000000")))
                    JISYFDW(94, OUTCNT) = If(T_J3502 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3502)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3502)).ToString("000000000000")))
                    JISYFDW(95, OUTCNT) = If(T_J3503 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3503)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3503)).ToString("000000000000")))
                    JISYFDW(96, OUTCNT) = If(T_J3504 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3504)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3504)).ToString("000000000000")))
                    JISYFDW(97, OUTCNT) = If(T_J3505 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3505)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3505)).ToString("000000000000")))
                    JISYFDW(98, OUTCNT) = If(T_J3508 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3508)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3508)).ToString("000000000000")))
                    JISYFDW(99, OUTCNT) = If(T_J3509 >= 0, "0" + CStr(Math.Abs(Decimal.Parse(T_J3509)).ToString("000000000000")), "-" + CStr(Math.Abs(Decimal.Parse(T_J3509)).ToString("000000000000")))

                Loop
            End If
            ''テーブルセット終わり

        Catch ex As Exception
            ' A failure in the queries or the formatting is rethrown with the method name prefixed
            ' and the original kept as InnerException. Exceptions from SqlNumber3 while the SQL is
            ' built occur before the Try and pass through unwrapped.
            Throw New Exception("DJOY07023F06 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finishes or throws.
            If SqlResr2 IsNot Nothing Then SqlResr2.Dispose()
            If SqlResr IsNot Nothing Then
                SqlResr.Dispose()
            End If
        End Try

        ' This line is reached only without an exception, so callers get either True or an
        ' exception. Columns already appended to JISYFDW before a failure stay there, and so does
        ' the raised OUTCNT.
        DJOY07023F06 = True
    End Function

    ''' <summary>
    ''' Checks a value that is pasted into SQL without quotes, and returns it unchanged.
    ''' </summary>
    Private Shared Function SqlNumber3(ByVal value As String) As String
        Dim n As Long
        ' NumberStyles.Integer allows leading and trailing white space and a leading sign. So "
        ' 13" and "-5" pass, while an empty string, "1.5" and "1 3" throw.
        If Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("Invalid numeric value: " & value)
        End If
        ' The original text is returned, not n, so "013" stays "013" and any surrounding white
        ' space is kept.
        Return value
    End Function

End Class
