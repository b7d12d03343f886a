' Builds fixed-width output rows from insurer data. One query on JISY08F41B (DIV 8) picks the
' year, prefecture and insurer rows to export. For each of those rows, two follow-up queries fetch
' the matching DIV 9 row of the same table and the matching JISY08F42B row. All three sets of
' values are formatted into text fields in the shared two-dimensional array JISYFDW, one output
' row per source row, indexed by the shared counter OUTCNT. OUTCNT is only ever increased here, so
' rows append after whatever earlier calls stored, and any reset must happen before calling.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True when every selected row was written; any failure is rethrown as an exception,
    ''' so a normal return is always True. The year arguments bound NENDO inclusively as text, while
    ''' the prefecture and insurer codes pass through Val, so "13" becomes 13 and non-numeric text
    ''' becomes 0.
    ''' </summary>
    Function DJOY07046F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim dbreader As Odbc.OdbcDataReader = Nothing
        ' dbreader2 is reused for both follow-up queries on every outer row and is disposed in
        ' Finally.
        Dim dbreader2 As Odbc.OdbcDataReader = Nothing
        Dim strSql As String = ""
        Dim strSql2 As String = ""

        ' The outer query lists the rows to export, and its J columns fill the first block of
        ' output fields (47 and 77 to 85).
        strSql = "Select "
        strSql = strSql & " tb1.NENDO As tb1_NENDO"
        strSql = strSql & ", tb1.TCD As tb1_TCD"
        strSql = strSql & ", tb1.HCD As tb1_HCD"
        strSql = strSql & ", tb1.J0001 As tb1_J0001"
        strSql = strSql & ", tb1.J0011 As tb1_J0011"
        strSql = strSql & ", tb1.J0012 As tb1_J0012"
        strSql = strSql & ", tb1.J0013 As tb1_J0013"
        strSql = strSql & ", tb1.J0014 As tb1_J0014"
        strSql = strSql & ", tb1.J0015 As tb1_J0015"
        strSql = strSql & ", tb1.J0016 As tb1_J0016"
        strSql = strSql & ", tb1.J0017 As tb1_J0017"
        strSql = strSql & ", tb1.J0018 As tb1_J0018"
        strSql = strSql & ", tb1.J0019 As tb1_J0019"
        strSql = strSql & ", tb1.NENDO  As tb1_NENDO "
        strSql = strSql & ", tb1.TCD  As tb1_TCD "
        strSql = strSql & ", tb1.HCD  As tb1_HCD "
        strSql = strSql & " from JISY08F41B As tb1 "
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '保険者名が無い場合、保険者一覧を作る。
            strSql = strSql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            ' Val turns the argument into a number before it is concatenated, so "07" is written
            ' as TCD=7.
            strSql = strSql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            strSql = strSql & "  and   tb1.DIV=8"
            strSql = strSql & "  and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
        Else
            '保険者コードが有る場合、個別保険者を作る。
            strSql = strSql & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'"
            strSql = strSql & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString
            strSql = strSql & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString
            strSql = strSql & "  and   tb1.DIV=8"
            strSql = strSql & "  and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
        End If

        ' Only insurers whose 報告マスタ row has J_FPD equal to 1 are exported; the subquery is
        ' compared as a single value, so it expects at most one 報告マスタ row per TCD and HCD.
        strSql = strSql & "  and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1"
        ' Insurer codes 901 through 914 are excluded in both branches.
        strSql = strSql & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "



        DJOY07046F02 = False

        Try
            ' The outer reader stays open while the inner queries below run for each of its rows.
            dbreader = dbj.ExecuteSql2(strSql)
            If dbreader.HasRows = True Then
                While dbreader.Read

                    ' NENDO is converted to Date so it can be written back in a fixed yyyy/MM/dd
                    ' text form for the follow-up lookups; the "/" in that format is the current
                    ' culture's date separator.
                    Dim wyymm As Date
                    wyymm = dbreader.Item("tb1_NENDO")

                    strSql2 = ""
                    strSql2 = strSql2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    strSql2 = strSql2 & " FROM JISY08F41B As t1"
                    ' The follow-up row must match the outer row exactly on NENDO, TCD and HCD;
                    ' TCD and HCD are inserted as the outer reader returned them, without quoting.
                    strSql2 = strSql2 & " WHERE  t1.NENDO='" & wyymm.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbreader.Item("tb1_TCD") & " AND t1.HCD=" & dbreader.Item("tb1_HCD")
                    ' DIV 1+8, that is 9, selects the companion row whose ten values fill the
                    ' second block of output fields (48 and 86 to 94); only its first row is read.
                    strSql2 = strSql2 & " AND t1.DIV=1+8"
                    ' The previous inner reader is disposed before the next query replaces it, so
                    ' at most one inner reader is open at a time.
                    If dbreader2 IsNot Nothing Then dbreader2.Dispose()
                    dbreader2 = dbj.ExecuteSql2(strSql2)
                    ' Slots 0 to 9 follow the column order and slot 10 is unused. A slot keeps its
                    ' start value ("0" for an amount) when no row comes back or its column is NULL.
                    Dim J01_1(10) As String
                    ' Slots 0 (J0001) and 7 (J0017) are not in this list, so they stay Nothing
                    ' unless the companion row supplies a value.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        J01_1(k) = "0"
                    Next
                    If dbreader2.HasRows = True Then
                        dbreader2.Read()
                        If IsDBNull(dbreader2.Item("t1_J0001")) = False Then J01_1(0) = dbreader2.Item("t1_J0001")
                        If IsDBNull(dbreader2.Item("t1_J0011")) = False Then J01_1(1) = dbreader2.Item("t1_J0011")
                        If IsDBNull(dbreader2.Item("t1_J0012")) = False Then J01_1(2) = dbreader2.Item("t1_J0012")
                        If IsDBNull(dbreader2.Item("t1_J0013")) = False Then J01_1(3) = dbreader2.Item("t1_J0013")
                        If IsDBNull(dbreader2.Item("t1_J0014")) = False Then J01_1(4) = dbreader2.Item("t1_J0014")
                        If IsDBNull(dbreader2.Item("t1_J0015")) = False Then J01_1(5) = dbreader2.Item("t1_J0015")
                        If IsDBNull(dbreader2.Item("t1_J0016")) = False Then J01_1(6) = dbreader2.Item("t1_J0016")
                        If IsDBNull(dbreader2.Item("t1_J0017")) = False Then J01_1(7) = dbreader2.Item("t1_J0017")
                        If IsDBNull(dbreader2.Item("t1_J0018")) = False Then J01_1(8) = dbreader2.Item("t1_J0018")
                        If IsDBNull(dbreader2.Item("t1_J0019")) = False Then J01_1(9) = dbreader2.Item("t1_J0019")
                    End If

                    strSql2 = ""
                    ' JISY08F42B is matched on NENDO, TCD and HCD only, with no DIV filter; its
                    ' eight values, J1501 to J1506 then J1508 and J1509, land in slots 0 to 7 and
                    ' later fill fields 95 to 102.
                    strSql2 = strSql2 & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    strSql2 = strSql2 & " FROM JISY08F42B As t1"
                    strSql2 = strSql2 & " WHERE  t1.NENDO='" & wyymm.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dbreader.Item("tb1_TCD") & " AND t1.HCD=" & dbreader.Item("tb1_HCD")
                    If dbreader2 IsNot Nothing Then dbreader2.Dispose()
                    dbreader2 = dbj.ExecuteSql2(strSql2)
                    ' Slot 8 is never set or read; the eight used slots start as "0", so a missing
                    ' row or a NULL column gives a zero field.
                    Dim J15_1(8) As String
                    For k As Integer = 0 To 7
                        J15_1(k) = "0"
                    Next
                    If dbreader2.HasRows = True Then
                        dbreader2.Read()
                        If IsDBNull(dbreader2.Item("t1_J1501")) = False Then J15_1(0) = dbreader2.Item("t1_J1501")
                        If IsDBNull(dbreader2.Item("t1_J1502")) = False Then J15_1(1) = dbreader2.Item("t1_J1502")
                        If IsDBNull(dbreader2.Item("t1_J1503")) = False Then J15_1(2) = dbreader2.Item("t1_J1503")
                        If IsDBNull(dbreader2.Item("t1_J1504")) = False Then J15_1(3) = dbreader2.Item("t1_J1504")
                        If IsDBNull(dbreader2.Item("t1_J1505")) = False Then J15_1(4) = dbreader2.Item("t1_J1505")
                        If IsDBNull(dbreader2.Item("t1_J1506")) = False Then J15_1(5) = dbreader2.Item("t1_J1506")

                        If IsDBNull(dbreader2.Item("t1_J1508")) = False Then J15_1(6) = dbreader2.Item("t1_J1508")
                        If IsDBNull(dbreader2.Item("t1_J1509")) = False Then J15_1(7) = dbreader2.Item("t1_J1509")

                    End If

                    ' WJ150 to WJ159 come from the DIV 9 row and WJ15100 to WJ15107 from
                    ' JISY08F42B, in the same slot order.
                    Dim WJ150 As String = J01_1(0)
                    Dim WJ151 As String = J01_1(1)
                    Dim WJ152 As String = J01_1(2)
                    Dim WJ153 As String = J01_1(3)
                    Dim WJ154 As String = J01_1(4)
                    Dim WJ155 As String = J01_1(5)
                    Dim WJ156 As String = J01_1(6)
                    Dim WJ157 As String = J01_1(7)
                    Dim WJ158 As String = J01_1(8)
                    Dim WJ159 As String = J01_1(9)
                    Dim WJ15100 As String = J15_1(0)
                    Dim WJ15101 As String = J15_1(1)
                    Dim WJ15102 As String = J15_1(2)
                    Dim WJ15103 As String = J15_1(3)
                    Dim WJ15104 As String = J15_1(4)
                    Dim WJ15105 As String = J15_1(5)
                    Dim WJ15106 As String = J15_1(6)
                    Dim WJ15107 As String = J15_1(7)

                    ' OUTCNT is incremented before use, so row 0 of JISYFDW is never filled here;
                    ' when the counter starts at 0 the first row written is 1.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve may only change the last dimension, which is why the row
                    ' number is the second index. Each pass grows the array by one row of 201
                    ' fields (0 to 200), and this function sets only fields 0 to 6, 47, 48 and 77
                    ' to 102.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Only the last two digits of the year are kept, so a NENDO of 2023/04/01
                    ' gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(dbreader.Item("tb1_NENDO")).ToString("yy")
                    ' Codes are zero-padded: TCD 7 gives "07", and in the next line HCD 45 gives
                    ' "045"; longer values are not cut.
                    JISYFDW(1, OUTCNT) = Val(dbreader.Item("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(dbreader.Item("tb1_HCD")).ToString("000")
                    ' Field 3 is the constant "02" on every row this function writes.
                    JISYFDW(3, OUTCNT) = "02"
                    ' Field 4 holds the day the row is built as six-digit yyMMdd, not the data
                    ' year.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The division is looked up by HCD and TCD, and is written with at
                    ' least one digit.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbreader.Item("tb1_HCD") & " and TCD=" & dbreader.Item("tb1_TCD"))).ToString("0")

                    '項目名設定
                    JISYFDW(6, OUTCNT) = New String(" ", 84)

                    '-----------------------------
                    'すべて全件数
                    JISYFDW(47, OUTCNT) = If(LenB(dbreader.Item("tb1_J0001")) < 10, dbreader.Item("tb1_J0001") & New String(" ", 10 - LenB(dbreader.Item("tb1_J0001"))), dbreader.Item("tb1_J0001"))                            '---J0001
                    '---J0011　値
                    JISYFDW(77, OUTCNT) = If(dbreader.Item("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0011"))).ToString("000000000000"))
                    '---J0012　件数
                    JISYFDW(78, OUTCNT) = If(dbreader.Item("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0012"))).ToString("000000000000"))

                    '---J0013　値
                    JISYFDW(79, OUTCNT) = If(dbreader.Item("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0013"))).ToString("000000000000"))
                    '---J0014　件数
                    JISYFDW(80, OUTCNT) = If(dbreader.Item("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0014"))).ToString("000000000000"))

                    '---J0015　値
                    JISYFDW(81, OUTCNT) = If(dbreader.Item("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0015"))).ToString("000000000000"))
                    '---J0016　件数
                    JISYFDW(82, OUTCNT) = If(dbreader.Item("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0016"))).ToString("000000000000"))

                    '---J0017　値
                    JISYFDW(83, OUTCNT) = If(dbreader.Item("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(CStr(dbreader.Item("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(dbreader.Item("tb1_J0017") * 100000))).ToString("000000000000"))
                    '---J0018　件数
                    JISYFDW(84, OUTCNT) = If(dbreader.Item("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0018"))).ToString("000000000000"))

                    '---J0019　値
                    JISYFDW(85, OUTCNT) = If(dbreader.Item("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbreader.Item("tb1_J0019"))).ToString("000000000000"))

                    ' Numeric fields share one layout. It is a sign character, "0" for zero or
                    ' positive and "-" for negative, followed by the absolute value padded to at
                    ' least 12 digits, so 1234 becomes "0000000001234" and -345 becomes
                    ' "-000000000345". A value needing more digits makes the field longer. J0017
                    ' values are multiplied by 100000 first, so 0.12345 is written as
                    ' "0000000012345". Text fields 47 and 48 get spaces appended up to a LenB of
                    ' 10 and are kept as is when already 10 or more.
                    JISYFDW(48, OUTCNT) = If(LenB(WJ150) < 10, WJ150 & New String(" ", 10 - LenB(WJ150)), WJ150)                            '---J01
                    '---J0011　値
                    JISYFDW(86, OUTCNT) = If(WJ151 >= 0, "0" & Math.Abs(Decimal.Parse(WJ151)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ151)).ToString("000000000000"))                            '---J01
                    '---J0012　件数
                    JISYFDW(87, OUTCNT) = If(WJ152 >= 0, "0" & Math.Abs(Decimal.Parse(WJ152)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ152)).ToString("000000000000"))

                    '---J0013　値
                    JISYFDW(88, OUTCNT) = If(WJ153 >= 0, "0" & Math.Abs(Decimal.Parse(WJ153)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ153)).ToString("000000000000"))
                    '---J0014　件数
                    JISYFDW(89, OUTCNT) = If(WJ154 >= 0, "0" & Math.Abs(Decimal.Parse(WJ154)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ154)).ToString("000000000000"))

                    '---J0015　値
                    JISYFDW(90, OUTCNT) = If(WJ155 >= 0, "0" & Math.Abs(Decimal.Parse(WJ155)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ155)).ToString("000000000000"))
                    '---J0016　件数
                    JISYFDW(91, OUTCNT) = If(WJ156 >= 0, "0" & Math.Abs(Decimal.Parse(WJ156)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ156)).ToString("000000000000"))

                    '---J0017　値
                    JISYFDW(92, OUTCNT) = If(WJ157 >= 0, "0" & Math.Abs(Decimal.Parse(CStr(WJ157 * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(CStr(WJ157 * 100000))).ToString("000000000000"))
                    '---J0018　件数
                    JISYFDW(93, OUTCNT) = If(WJ158 >= 0, "0" & Math.Abs(Decimal.Parse(WJ158)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ158)).ToString("000000000000"))

                    '---J0019　値
                    JISYFDW(94, OUTCNT) = If(WJ159 >= 0, "0" & Math.Abs(Decimal.Parse(WJ159)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ159)).ToString("000000000000"))
                    '-----------------------------
                    '後発品
                    '分子
                    JISYFDW(95, OUTCNT) = If(WJ15100 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15100)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15100)).ToString("000000000000"))
                    '分母
                    JISYFDW(96, OUTCNT) = If(WJ15101 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15101)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15101)).ToString("000000000000"))
                    'コード
                    JISYFDW(97, OUTCNT) = If(WJ15102 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15102)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15102)).ToString("000000000000"))

                    '-----------------------------
                    'ﾘﾌｧｰﾄﾞﾙ希望
                    '分子
                    JISYFDW(98, OUTCNT) = If(WJ15103 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15103)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15103)).ToString("000000000000"))
                    '分母
                    JISYFDW(99, OUTCNT) = If(WJ15104 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15104)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15104)).ToString("000000000000"))
                    'コード
                    JISYFDW(100, OUTCNT) = If(WJ15105 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15105)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15105)).ToString("000000000000"))


                    '後発品
                    JISYFDW(101, OUTCNT) = If(WJ15106 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15106)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15106)).ToString("000000000000"))
                    '後発品
                    JISYFDW(102, OUTCNT) = If(WJ15107 >= 0, "0" & Math.Abs(Decimal.Parse(WJ15107)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WJ15107)).ToString("000000000000"))


                End While
            End If

        Catch ex As Exception
            ' Every error, whether from SQL, conversion or formatting, is rethrown with the
            ' function name prefixed and the original kept as the inner exception.
            Throw New Exception("DJOY07046F02 " & ex.Message, ex)
        Finally
            ' Both readers are disposed on success and failure alike, the inner one first.
            If dbreader2 IsNot Nothing Then dbreader2.Dispose()
            '後処理
            If dbreader IsNot Nothing Then dbreader.Dispose()
        End Try
        ' Reached only when the Try block completed, because the Catch always throws.
        DJOY07046F02 = True

    End Function


End Class
