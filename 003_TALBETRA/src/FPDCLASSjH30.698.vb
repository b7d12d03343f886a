' Builds output records for a form from care-benefit totals. For every summary row of JISY08F41A
' in the requested years and prefecture, it reads the matching detail row of the same table and
' the matching row of JISY08F42A, then appends one record to the JISYFDW array. The reader cn
' walks the summary rows for the whole loop. The reader cn2 is reused for the two per-row lookups
' and is disposed before each reuse and again at the end. OUTCNT counts records and is also the
' second index of JISYFDW, so each call adds to whatever earlier calls left there.
Option Explicit On
Partial Public Class FPDCLASSjH30
    '
    '   概要）介護給付費実績データをメモリに取得する
    '
    '   戻値）True:データ取得OK,False:エラー
    '
    Function DJOY07045F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim cn           As System.Data.Odbc.OdbcDataReader = Nothing    'OdbcDataReaderオブジェクト
        Dim cn2          As System.Data.Odbc.OdbcDataReader = Nothing    'OdbcDataReaderオブジェクト
        Dim sqlWork      As String = ""                    '編集用ワーク
        Dim sqlWork2     As String = ""                    '編集用ワーク
        ' Holds the current summary row's year as a Date so the two lookups can quote it back as
        ' text; VB names are case-insensitive, so X_NENDO below is this same variable.
        Dim x_NENDO      As Date
        ' w_ASY01 collects the detail row's J0001 and J0011 to J0019 in slots 0 to 9, and w_ASY15
        ' collects the child-sheet columns in slots 0 to 7.
        Dim w_ASY01()    As String                           '作業用
        Dim w_ASY15()    As String                           '作業用

        '-----------------------------------------------------------------------------------------------------------------------------------
        sqlWork = "Select "
        sqlWork = sqlWork & " tb1.NENDO As tb1_NENDO"
        sqlWork = sqlWork & ", tb1.TCD As tb1_TCD"
        sqlWork = sqlWork & ", tb1.HCD As tb1_HCD"
        sqlWork = sqlWork & ", tb1.J0001 As tb1_J0001"
        sqlWork = sqlWork & ", tb1.J0011 As tb1_J0011"
        sqlWork = sqlWork & ", tb1.J0012 As tb1_J0012"
        sqlWork = sqlWork & ", tb1.J0013 As tb1_J0013"
        sqlWork = sqlWork & ", tb1.J0014 As tb1_J0014"
        sqlWork = sqlWork & ", tb1.J0015 As tb1_J0015"
        sqlWork = sqlWork & ", tb1.J0016 As tb1_J0016"
        sqlWork = sqlWork & ", tb1.J0017 As tb1_J0017"
        sqlWork = sqlWork & ", tb1.J0018 As tb1_J0018"
        sqlWork = sqlWork & ", tb1.J0019 As tb1_J0019"
        sqlWork = sqlWork & ", tb1.NENDO  As tb1_NENDO "
        sqlWork = sqlWork & ", tb1.TCD  As tb1_TCD "
        sqlWork = sqlWork & ", tb1.HCD  As tb1_HCD "
        sqlWork = sqlWork & " from JISY08F41A As tb1 "

        ' An empty insurer number selects every insurer of the prefecture; otherwise the query is
        ' narrowed to one insurer. Both branches keep only DIV=8 rows whose insurer exists in
        ' 保険者マスタ, whose 報告マスタ J_FPD is 1, and whose HCD is outside 901 to 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Single quotes in the year strings are doubled so they stay inside the SQL literal;
            ' Val turns the prefecture text into a number, e.g. "05" becomes 5 and text with no
            ' leading digits becomes 0, so TCD is compared unquoted.
            sqlWork = sqlWork & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                              & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() _
                              & "  and   tb1.DIV=8" _
                              & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                              & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                              & "  and   HCD=tb1.HCD)=1" _
                              & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' " _
                              & "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' HCD is also compared as a number from Val here, so an insurer number of "012"
            ' matches HCD 12.
            sqlWork = sqlWork & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                              & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " _
                              & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " " _
                              & "  and   tb1.DIV=8" _
                              & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                              & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
                              & "  and   HCD=tb1.HCD)=1" _
                              & " and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' " _
                              & "and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        ' Holds False only until the loop finishes; an error is rethrown by the Catch below rather
        ' than returned as False.
        DJOY07045F02 = False

        Try
            ' cn stays open for the whole loop, because each row's columns are read again when its
            ' record is written.
            cn = dbj.ExecuteSql2(sqlWork)        'SQL文の実行

            ' When there are no matching summary rows, JISYFDW and OUTCNT are left untouched and
            ' the method still ends with True.
            If cn.HasRows Then

                While cn.Read()

                    X_NENDO = cn("tb1_NENDO")             '年度キーセット

                    '-----------------------------------------------------------------------------------------------------------------------------------
                    sqlWork2 = ""
                    ' The detail row is the same table at DIV 9 (written 1+8) for the same year,
                    ' prefecture and insurer.
                    sqlWork2 = sqlWork2 & "SELECT t1.J0001 As t1_J0001"
                    sqlWork2 = sqlWork2 & ",t1.J0011 As t1_J0011"
                    sqlWork2 = sqlWork2 & ",t1.J0012 As t1_J0012"
                    sqlWork2 = sqlWork2 & ",t1.J0013 As t1_J0013"
                    sqlWork2 = sqlWork2 & ",t1.J0014 As t1_J0014"
                    sqlWork2 = sqlWork2 & ",t1.J0015 As t1_J0015"
                    sqlWork2 = sqlWork2 & ",t1.J0016 As t1_J0016"
                    sqlWork2 = sqlWork2 & ",t1.J0017 As t1_J0017"
                    sqlWork2 = sqlWork2 & ",t1.J0018 As t1_J0018"
                    sqlWork2 = sqlWork2 & ",t1.J0019 As t1_J0019"
                    sqlWork2 = sqlWork2 & " FROM JISY08F41A As t1"
                    sqlWork2 = sqlWork2 & " WHERE "
                    ' The year is quoted back as a yyyy/MM/dd string, while TCD and HCD are pasted
                    ' unquoted straight from the summary row.
                    sqlWork2 = sqlWork2 & " t1.NENDO='" & X_NENDO.ToString("yyyy/MM/dd") & "'"
                    sqlWork2 = sqlWork2 & " AND t1.TCD=" & cn("tb1_TCD")
                    sqlWork2 = sqlWork2 & " AND t1.HCD=" & cn("tb1_HCD")
                    sqlWork2 = sqlWork2 & " AND t1.DIV=1+8"

                    ' The reader left from the previous lookup is closed before cn2 is reassigned,
                    ' so only the latest reader remains for the Finally block.
                    If cn2 IsNot Nothing Then cn2.Dispose()
                    cn2 = dbj.ExecuteSql2(sqlWork2)        'SQL文の実行

                    ' A new array for each summary row stops the previous insurer's values from
                    ' carrying over. A slot keeps its start value ("0" for an amount) when the
                    ' detail row is missing or its column is null. Only slots 0 to 9 are used.
                    ReDim w_ASY01(10)
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        w_ASY01(k) = "0"
                    Next

                    ' HasRows is checked before Read, so an empty result leaves the start values
                    ' in place; any second matching row is ignored.
                    If cn2.HasRows AndAlso cn2.Read() Then

                        If Not IsDBNull(cn2("t1_J0001")) = True Then
                            w_ASY01(0) = cn2("t1_J0001")
                        End If

                        If Not IsDBNull(cn2("t1_J0011")) = True Then
                            w_ASY01(1) = cn2("t1_J0011")
                        End If

                        If Not IsDBNull(cn2("t1_J0012")) = True Then
                            w_ASY01(2) = cn2("t1_J0012")
                        End If

                        If Not IsDBNull(cn2("t1_J0013")) = True Then
                            w_ASY01(3) = cn2("t1_J0013")
                        End If

                        If Not IsDBNull(cn2("t1_J0014")) = True Then
                            w_ASY01(4) = cn2("t1_J0014")
                        End If

                        If Not IsDBNull(cn2("t1_J0015")) = True Then
                            w_ASY01(5) = cn2("t1_J0015")
                        End If

                        If Not IsDBNull(cn2("t1_J0016")) = True Then
                            w_ASY01(6) = cn2("t1_J0016")
                        End If

                        If Not IsDBNull(cn2("t1_J0017")) = True Then
                            w_ASY01(7) = cn2("t1_J0017")
                        End If

                        If Not IsDBNull(cn2("t1_J0018")) = True Then
                            w_ASY01(8) = cn2("t1_J0018")
                        End If

                        If Not IsDBNull(cn2("t1_J0019")) = True Then
                            w_ASY01(9) = cn2("t1_J0019")
                        End If
                    End If

                    '-----------------------------------------------------------------------------------------------------------------------------------
                    '           子シートデータ取得
                    '-----------------------------------------------------------------------------------------------------------------------------------
                    sqlWork2 = ""
                    ' The child-sheet values come from JISY08F42A, matched on year, prefecture and
                    ' insurer only, with no DIV filter. J1507 is not selected, so the eight
                    ' columns fill slots 0 to 7 in the listed order.
                    sqlWork2 = sqlWork2 & "SELECT t1.J1501 As t1_J1501"
                    sqlWork2 = sqlWork2 & ",t1.J1502 As t1_J1502"
                    sqlWork2 = sqlWork2 & ",t1.J1503 As t1_J1503"
                    sqlWork2 = sqlWork2 & ",t1.J1504 As t1_J1504"
                    sqlWork2 = sqlWork2 & ",t1.J1505 As t1_J1505"
                    sqlWork2 = sqlWork2 & ",t1.J1506 As t1_J1506"
                    sqlWork2 = sqlWork2 & ",t1.J1508 As t1_J1508"
                    sqlWork2 = sqlWork2 & ",t1.J1509 As t1_J1509"
                    sqlWork2 = sqlWork2 & " FROM JISY08F42A As t1"
                    sqlWork2 = sqlWork2 & " WHERE "
                    sqlWork2 = sqlWork2 & " t1.NENDO='" & X_NENDO.ToString("yyyy/MM/dd") & "'"
                    sqlWork2 = sqlWork2 & " AND t1.TCD=" & cn("tb1_TCD")
                    sqlWork2 = sqlWork2 & " AND t1.HCD=" & cn("tb1_HCD")

                    If cn2 IsNot Nothing Then cn2.Dispose()
                    cn2 = dbj.ExecuteSql2(sqlWork2)        'SQL文の実行

                    ' All eight used slots start at "0", so a missing child row yields zero
                    ' amounts in fields 95 to 102.
                    ReDim w_ASY15(8)
                    For k As Integer = 0 To 7
                        w_ASY15(k) = "0"
                    Next

                    ' As with the detail row, only the first child row is used.
                    If cn2.HasRows AndAlso cn2.Read() Then

                        If Not IsDBNull(cn2("t1_J1501")) = True Then
                            w_ASY15(0) = cn2("t1_J1501")
                        End If

                        If Not IsDBNull(cn2("t1_J1502")) = True Then
                            w_ASY15(1) = cn2("t1_J1502")
                        End If

                        If Not IsDBNull(cn2("t1_J1503")) = True Then
                            w_ASY15(2) = cn2("t1_J1503")
                        End If

                        If Not IsDBNull(cn2("t1_J1504")) = True Then
                            w_ASY15(3) = cn2("t1_J1504")
                        End If

                        If Not IsDBNull(cn2("t1_J1505")) = True Then
                            w_ASY15(4) = cn2("t1_J1505")
                        End If

                        If Not IsDBNull(cn2("t1_J1506")) = True Then
                            w_ASY15(5) = cn2("t1_J1506")
                        End If

                        If Not IsDBNull(cn2("t1_J1508")) = True Then
                            w_ASY15(6) = cn2("t1_J1508")
                        End If

                        If Not IsDBNull(cn2("t1_J1509")) = True Then
                            w_ASY15(7) = cn2("t1_J1509")
                        End If
                    End If

                    ' The array values are copied to locals that feed field 48 and fields 86 to
                    ' 102. string01 to string10 are the detail columns J0001 and J0011 to J0019,
                    ' and string11 to string18 are the child columns J1501 to J1509.
                    Dim string01 As String = w_ASY01(0)
                    Dim string02 As String = w_ASY01(1)
                    Dim string03 As String = w_ASY01(2)
                    Dim string04 As String = w_ASY01(3)
                    Dim string05 As String = w_ASY01(4)
                    Dim string06 As String = w_ASY01(5)
                    Dim string07 As String = w_ASY01(6)
                    Dim string08 As String = w_ASY01(7)
                    Dim string09 As String = w_ASY01(8)
                    Dim string10 As String = w_ASY01(9)

                    Dim string11 As String = w_ASY15(0)
                    Dim string12 As String = w_ASY15(1)
                    Dim string13 As String = w_ASY15(2)
                    Dim string14 As String = w_ASY15(3)
                    Dim string15 As String = w_ASY15(4)
                    Dim string16 As String = w_ASY15(5)
                    Dim string17 As String = w_ASY15(6)
                    Dim string18 As String = w_ASY15(7)

                    ' ReDim Preserve can only grow the last dimension, so each record is a column:
                    ' the first index (0 to 200) is the field and the second is the record number.
                    ' OUTCNT is raised first, so the new record takes the new top index and
                    ' earlier records are kept.
                    OUTCNT = OUTCNT + 1
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' NENDO is cut to a two-digit year, so a year of 2023 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(cn("tb1_NENDO")).ToString("yy")    '年度
                    ' The prefecture and insurer numbers are zero-padded, e.g. TCD 5 gives "05"
                    ' and HCD 7 gives "007".
                    JISYFDW(1, OUTCNT) = Val(cn("tb1_TCD")).ToString("00")          '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(cn("tb1_HCD")).ToString("000")          '保険者番号
                    JISYFDW(3, OUTCNT) = "02"                                         '帳票種類
                    ' The base date is the day the method runs, written as six digits yyMMdd, not
                    ' a value from the data.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                  '基準年月日
                    ' The form division is looked up by insurer number and
                    ' prefecture.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & cn("tb1_HCD") & " and TCD=" & cn("tb1_TCD"))).ToString("0")     '様式区分
                    ' Field 6 is 84 spaces of filler.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    ' The summary row's J0001 is right-padded with spaces until LenB reports 10; a
                    ' value whose LenB is already 10 or more is used as is, not cut.
                    JISYFDW(47, OUTCNT) = If(LenB(cn("tb1_J0001")) < 10, cn("tb1_J0001") & New String(" ", 10 - LenB(cn("tb1_J0001"))), cn("tb1_J0001"))   '事業所番号

                    ' Each amount becomes a 13-character field: "0" or "-" for the sign, then the
                    ' absolute value in 12 digits, with any fraction rounded away by the format.
                    ' For example, 1234 gives "0000000001234" and -56 gives "-000000000056".
                    JISYFDW(77, OUTCNT) = If(cn("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(cn("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(cn("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(cn("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(cn("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(cn("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, so a value of 0.9 is
                    ' written as "0000000090000".
                    JISYFDW(83, OUTCNT) = If(cn("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0017") * 100000)).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(cn("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(cn("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(cn("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(cn("tb1_J0019"))).ToString("000000000000"))
                    ' Field 48 takes J0001 from the DIV 9 detail row and pads it the same way as
                    ' field 47.
                    JISYFDW(48, OUTCNT) = If(LenB(string01) < 10, string01 & New String(" ", 10 - LenB(string01)), string01)                  '主事業所番号

                    ' Fields 86 to 94 use the same amount layout for the detail row; the string is
                    ' compared with 0 as a number, so a defaulted "0" is written as
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(string02 >= 0, "0" & Math.Abs(Decimal.Parse(string02)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string02)).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(string03 >= 0, "0" & Math.Abs(Decimal.Parse(string03)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string03)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(string04 >= 0, "0" & Math.Abs(Decimal.Parse(string04)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string04)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(string05 >= 0, "0" & Math.Abs(Decimal.Parse(string05)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string05)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(string06 >= 0, "0" & Math.Abs(Decimal.Parse(string06)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string06)).ToString("000000000000"))
                    JISYFDW(91, OUTCNT) = If(string07 >= 0, "0" & Math.Abs(Decimal.Parse(string07)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string07)).ToString("000000000000"))
                    ' As in field 83, the detail row's J0017 is scaled by 100000.
                    JISYFDW(92, OUTCNT) = If(string08 >= 0, "0" & Math.Abs(Decimal.Parse(string08 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string08 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(string09 >= 0, "0" & Math.Abs(Decimal.Parse(string09)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string09)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(string10 >= 0, "0" & Math.Abs(Decimal.Parse(string10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string10)).ToString("000000000000"))

                    ' Fields 95 to 102 hold the child-sheet values in the same sign-plus-12-digit
                    ' layout.
                    JISYFDW(95, OUTCNT) = If(string11 >= 0, "0" & Math.Abs(Decimal.Parse(string11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string11)).ToString("000000000000"))                         '件数
                    JISYFDW(96, OUTCNT) = If(string12 >= 0, "0" & Math.Abs(Decimal.Parse(string12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string12)).ToString("000000000000"))                         '単位数（万単位）
                    JISYFDW(97, OUTCNT) = If(string13 >= 0, "0" & Math.Abs(Decimal.Parse(string13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string13)).ToString("000000000000"))                         '単位数（実単位）
                    JISYFDW(98, OUTCNT) = If(string14 >= 0, "0" & Math.Abs(Decimal.Parse(string14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string14)).ToString("000000000000"))                         '給付率
                    JISYFDW(99, OUTCNT) = If(string15 >= 0, "0" & Math.Abs(Decimal.Parse(string15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string15)).ToString("000000000000"))                         '保険給付額合計
                    JISYFDW(100, OUTCNT) = If(string16 >= 0, "0" & Math.Abs(Decimal.Parse(string16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string16)).ToString("000000000000"))                         '費用の合計額
                    JISYFDW(101, OUTCNT) = If(string17 >= 0, "0" & Math.Abs(Decimal.Parse(string17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string17)).ToString("000000000000"))                         '利用者負担額合計額
                    JISYFDW(102, OUTCNT) = If(string18 >= 0, "0" & Math.Abs(Decimal.Parse(string18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(string18)).ToString("000000000000"))                         '保険外利用者負担額

                End While

            End If

        Catch ex As Exception
            ' The error is rethrown with the method name in front of its message and the original
            ' as the inner exception, so failures reach the caller as exceptions, not as a False
            ' result.
            Throw New Exception("DJOY07045F02 " & ex.Message, ex)
        Finally
            ' Disposes whichever reader cn2 last held and then the summary reader, on success or
            ' on error.
            If cn2 IsNot Nothing Then cn2.Dispose()
            If cn IsNot Nothing Then
                cn.Dispose()
            End If
        End Try

        ' Reached only after every summary row has been written to JISYFDW.
        DJOY07045F02 = True

    End Function


End Class
