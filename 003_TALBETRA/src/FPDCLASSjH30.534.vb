' Builds output rows from JISY08KF721 rows with DIV=8 that match a year range, a prefecture
' number, a KBN value and, optionally, one insurer number. For each such row it runs two more
' lookups on the same NENDO, TCD, HCD and KBN: the DIV=9 row of the same table, and the row of
' JISY08KF722. The values are turned into fixed-width strings and stored in JISYFDW, one array
' column per output row. OUTCNT is not declared here, so it keeps its count between calls. Values
' from a lookup that finds no row fall back to the start values of the work arrays.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30


    '************************** DJOY070221F02 保険者後期財政状況 *******************************
    '* 処理概要   : JISY08KF721の内容を出力                            
    '* 返り値     : 正常終了時 True                                                   
    '* 機能説明   : 月報用テーブルより抽出編集し配列を作成する 
    '************************************************************************
    Public Function DJOY070221F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' Holds the outer query text. It is built from fragments before any reader is opened.
        Dim SQLSTR As String = ""
        ' Reused for each per-row lookup query. It is cleared before each one is built.
        Dim vntWK As String = ""

        ' ＳＱＬ編集

        SQLSTR = "Select "
        ' Every column gets a tb1_ alias, and the loop below reads values only by these alias
        ' names.
        SQLSTR = SQLSTR & " tb1.NENDO As tb1_NENDO"
        SQLSTR = SQLSTR & ", tb1.TCD As tb1_TCD"
        SQLSTR = SQLSTR & ", tb1.HCD As tb1_HCD"
        SQLSTR = SQLSTR & ", tb1.J0001 As tb1_J0001"
        SQLSTR = SQLSTR & ", tb1.J0011 As tb1_J0011"
        SQLSTR = SQLSTR & ", tb1.J0012 As tb1_J0012"
        SQLSTR = SQLSTR & ", tb1.J0013 As tb1_J0013"
        SQLSTR = SQLSTR & ", tb1.J0014 As tb1_J0014"
        SQLSTR = SQLSTR & ", tb1.J0015 As tb1_J0015"
        SQLSTR = SQLSTR & ", tb1.J0016 As tb1_J0016"
        SQLSTR = SQLSTR & ", tb1.J0017 As tb1_J0017"
        SQLSTR = SQLSTR & ", tb1.J0018 As tb1_J0018"
        SQLSTR = SQLSTR & ", tb1.J0019 As tb1_J0019"
        SQLSTR = SQLSTR & ", tb1.NENDO  As tb1_NENDO "
        SQLSTR = SQLSTR & ", tb1.TCD  As tb1_TCD "
        SQLSTR = SQLSTR & ", tb1.HCD  As tb1_HCD "
        SQLSTR = SQLSTR & ", tb1.KBN  As tb1_KBN "
        SQLSTR = SQLSTR & ", tb1.KBN As tb1_KBN"
        SQLSTR = SQLSTR & " from JISY08KF721 As tb1 "
        ' With an empty insurer number, every insurer of the prefecture that passes the other
        ' filters is returned. Otherwise the query is limited to the one HCD given.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR = SQLSTR & " where "
            ' Single quotes in the year bounds are doubled, so a value such as 2020'x stays inside
            ' its SQL string literal.
            SQLSTR = SQLSTR & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            ' Val keeps only the leading number, so "07" is written as 7 and text with no leading
            ' digits becomes 0.
            SQLSTR = SQLSTR & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & ""
            SQLSTR = SQLSTR & "  and  " & " tb1.DIV=8" & ""
            ' Keeps only HCD and TCD pairs that also have a row in 保険者マスタ.
            SQLSTR = SQLSTR & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            ' The scalar subquery must return exactly 1. A pair with no 報告マスタ row yields NULL, and
            ' that row is dropped.
            SQLSTR = SQLSTR & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & ""
            ' Excludes the fourteen HCD codes 901 to 914, compared as text.
            SQLSTR = SQLSTR & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQLSTR = SQLSTR & "  and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        Else
            SQLSTR = SQLSTR & " where "
            SQLSTR = SQLSTR & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' "
            SQLSTR = SQLSTR & "  and  " & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " "
            ' In this branch the insurer number goes through Val like the prefecture number, so
            ' "005" is written as 5.
            SQLSTR = SQLSTR & "  and  " & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " "
            SQLSTR = SQLSTR & "  and  " & " tb1.DIV=8" & ""
            SQLSTR = SQLSTR & " and  " & " EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) "
            SQLSTR = SQLSTR & " and  " & " (select J_FPD from 報告マスタ where TCD=tb1.TCD  " & " and   HCD=tb1.HCD)=1" & ""
            SQLSTR = SQLSTR & " and " & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "
            SQLSTR = SQLSTR & "  and  " & " tb1.KBN='" & Replace(gKBN, "'", "''") & "'"
        End If

        ' Set before the query runs. Any failure leaves through the Throw in the Catch block, so a
        ' caller that gets a value back always gets True.
        DJOY070221F02 = False

        ' The outer reader stays open for the whole loop. The second reader is replaced for each
        ' lookup.
        Dim odbc_reader1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim odbc_reader2 As System.Data.Odbc.OdbcDataReader = Nothing

        ' Any failure while querying or formatting is rethrown with the method name as a prefix.
        ' Both readers are closed in Finally.
        Try
            ' SELECT実行
            odbc_reader1 = dbj.ExecuteSql2(SQLSTR)

            '取得出来たか？
            If odbc_reader1.HasRows = True Then
                ' Each outer row gives one output row. Nothing is added when the query returns no
                ' rows.
                Do While odbc_reader1.Read()


                    Dim NENDO As Date
                    ' Converted to a date so it can be reformatted as yyyy/MM/dd in the lookup
                    ' queries.
                    NENDO = CDate(odbc_reader1("tb1_NENDO"))


                    '*****************************************************************
                    '　集約情報取得(JISY08KF721)
                    '***************************************************************** 

                    vntWK = ""
                    vntWK = vntWK & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    vntWK = vntWK & " FROM JISY08KF721 As t1"
                    ' The key values from the outer row are inserted as text. TCD and HCD are
                    ' written without quotes, and KBN is written in quotes.
                    vntWK = vntWK & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odbc_reader1("tb1_TCD") & " AND t1.HCD=" & odbc_reader1("tb1_HCD") & " AND t1.KBN   = '" & odbc_reader1("tb1_KBN") & "'"
                    ' 1+8 evaluates to 9 in SQL, so this reads the DIV=9 companion of the outer
                    ' DIV=8 row.
                    vntWK = vntWK & " AND t1.DIV=1+8"

                    ' The previous lookup reader is disposed before a new one is opened, so at
                    ' most one lookup reader is open next to the outer reader.
                    If odbc_reader2 IsNot Nothing Then odbc_reader2.Dispose()
                    odbc_reader2 = dbj.ExecuteSql2(vntWK)


                    ' Eleven slots are allocated but only 0 to 9 are filled. A slot keeps its start value
                    ' when no summary row is found or the column is null.
                    Dim WK0(10) As String
                    ' Slots 0 and 7 are not in this list, so they stay Nothing unless the DIV=9
                    ' row supplies them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        WK0(k) = "0"
                    Next
                    '取得出来たか？
                    If odbc_reader2.HasRows AndAlso odbc_reader2.Read() Then
                        ' Only the first row returned is read. Any further rows with the same key
                        ' are ignored.
                        If Not IsDBNull(odbc_reader2("t1_J0001")) Then
                            WK0(0) = odbc_reader2("t1_J0001")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0011")) Then
                            WK0(1) = odbc_reader2("t1_J0011")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0012")) Then
                            WK0(2) = odbc_reader2("t1_J0012")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0013")) Then
                            WK0(3) = odbc_reader2("t1_J0013")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0014")) Then
                            WK0(4) = odbc_reader2("t1_J0014")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0015")) Then
                            WK0(5) = odbc_reader2("t1_J0015")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0016")) Then
                            WK0(6) = odbc_reader2("t1_J0016")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0017")) Then
                            WK0(7) = odbc_reader2("t1_J0017")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0018")) Then
                            WK0(8) = odbc_reader2("t1_J0018")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J0019")) Then
                            WK0(9) = odbc_reader2("t1_J0019")
                        End If
                    End If



                    '*****************************************************************
                    '　集約情報取得(JISY08KF722)
                    '***************************************************************** 

                    vntWK = ""
                    ' J1507 is not selected, so WK1 slot 6 holds J1508 and slot 7 holds J1509.
                    vntWK = vntWK & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    vntWK = vntWK & " FROM JISY08KF722 As t1"
                    ' Uses the same NENDO, TCD, HCD and KBN key as the DIV=9 lookup, but has no
                    ' DIV filter.
                    vntWK = vntWK & " WHERE " & " t1.NENDO='" & NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & odbc_reader1("tb1_TCD") & " AND t1.HCD=" & odbc_reader1("tb1_HCD") & " AND t1.KBN   = '" & odbc_reader1("tb1_KBN") & "'"

                    If odbc_reader2 IsNot Nothing Then odbc_reader2.Dispose()
                    odbc_reader2 = dbj.ExecuteSql2(vntWK)


                    ' Nine slots are allocated, and slots 0 to 7 start at "0". A missing
                    ' JISY08KF722 row therefore writes zero fields at positions 95 to 102.
                    Dim WK1(8) As String
                    For k As Integer = 0 To 7
                        WK1(k) = "0"
                    Next
                    '取得出来たか？
                    If odbc_reader2.HasRows AndAlso odbc_reader2.Read() Then
                        If Not IsDBNull(odbc_reader2("t1_J1501")) Then
                            WK1(0) = odbc_reader2("t1_J1501")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1502")) Then
                            WK1(1) = odbc_reader2("t1_J1502")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1503")) Then
                            WK1(2) = odbc_reader2("t1_J1503")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1504")) Then
                            WK1(3) = odbc_reader2("t1_J1504")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1505")) Then
                            WK1(4) = odbc_reader2("t1_J1505")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1506")) Then
                            WK1(5) = odbc_reader2("t1_J1506")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1508")) Then
                            WK1(6) = odbc_reader2("t1_J1508")
                        End If
                        If Not IsDBNull(odbc_reader2("t1_J1509")) Then
                            WK1(7) = odbc_reader2("t1_J1509")
                        End If
                    End If

                    ' These names give WK0 and WK1 values to the output positions below: WK0 fills
                    ' 48 and 86 to 94, and WK1 fills 95 to 102.
                    Dim FY26008 As String = WK0(0)
                    Dim FY26111 As String = WK0(1)
                    Dim FY26112 As String = WK0(2)
                    Dim FY26113 As String = WK0(3)
                    Dim FY26114 As String = WK0(4)

                    Dim FY26115 As String = WK0(5)
                    Dim FY26116 As String = WK0(6)
                    Dim FY26117 As String = WK0(7)
                    Dim FY26118 As String = WK0(8)
                    Dim FY26119 As String = WK0(9)

                    Dim FY26501 As String = WK1(0)
                    Dim FY26502 As String = WK1(1)
                    Dim FY26503 As String = WK1(2)
                    Dim FY26504 As String = WK1(3)
                    Dim FY26505 As String = WK1(4)
                    Dim FY26506 As String = WK1(5)
                    Dim FY26508 As String = WK1(6)
                    Dim FY26509 As String = WK1(7)

                    ' データ件数分配列追加
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only grow the last dimension. The first index, 0 to 200,
                    ' is the field position, and the second index is the output row. Positions not
                    ' assigned below stay Nothing.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year of NENDO. For example, 2023/04/01 gives "23".
                    JISYFDW(0, OUTCNT) = Date.Parse(odbc_reader1("tb1_NENDO")).ToString("yy")
                    ' TCD padded to two digits and HCD padded to three. For example, 7 and 5 give
                    ' "07" and "005".
                    JISYFDW(1, OUTCNT) = Val(odbc_reader1("tb1_TCD")).ToString("00")
                    JISYFDW(2, OUTCNT) = Val(odbc_reader1("tb1_HCD")).ToString("000")
                    JISYFDW(3, OUTCNT) = "02"
                    ' Today's date as yyMMdd, so rebuilding the same data on another day gives a
                    ' different value here.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")
                    ' The DIV that Refer2 returns from 保険者マスタ for this HCD and TCD. Val turns a
                    ' result with no leading number into "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & odbc_reader1("tb1_HCD") & " and TCD=" & odbc_reader1("tb1_TCD"))).ToString("0")

                    ' A block of 84 spaces held at position 6.
                    JISYFDW(6, OUTCNT) = Space(84)
                    ' J0001 is padded on the right with spaces until LenB reports 10. Values
                    ' already at 10 or longer are kept as they are.
                    JISYFDW(47, OUTCNT) = If(LenB(odbc_reader1("tb1_J0001")) < 10, odbc_reader1("tb1_J0001") & Space(10 - LenB(odbc_reader1("tb1_J0001"))), odbc_reader1("tb1_J0001"))
                    ' Each number becomes a sign character plus twelve zero-padded digits: "0" for
                    ' zero or more, "-" for less than zero. For example, -1234 gives
                    ' "-000000001234" and 56 gives "0000000000056". The format rounds away any
                    ' fraction.
                    JISYFDW(77, OUTCNT) = If(odbc_reader1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0011"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(odbc_reader1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0012"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(odbc_reader1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0013"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(odbc_reader1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0014"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(odbc_reader1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0015"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(odbc_reader1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0016"))).ToString("000000000000"))
                    ' J0017 is multiplied by 100000 before formatting, which moves five decimal
                    ' places into the integer digits. For example, 0.5 gives 50000, written
                    ' "0000000050000".
                    JISYFDW(83, OUTCNT) = If(odbc_reader1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse((odbc_reader1("tb1_J0017") * 100000))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse((odbc_reader1("tb1_J0017") * 100000))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(odbc_reader1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0018"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(odbc_reader1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(odbc_reader1("tb1_J0019"))).ToString("000000000000"))

                    ' The DIV=9 row's J0001 is padded the same way as position 47.
                    JISYFDW(48, OUTCNT) = If(LenB(FY26008) < 10, FY26008 & Space(10 - LenB(FY26008)), FY26008)  '区分
                    ' Under Option Strict Off, the string is compared to 0 as a number. For
                    ' example, "-250" gives "-000000000250" and the default "0" gives
                    ' "0000000000000".
                    JISYFDW(86, OUTCNT) = If(FY26111 >= 0, "0" & Math.Abs(Decimal.Parse(FY26111)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26111)).ToString("000000000000"))  '保険者数_被保険者数
                    JISYFDW(87, OUTCNT) = If(FY26112 >= 0, "0" & Math.Abs(Decimal.Parse(FY26112)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26112)).ToString("000000000000"))  '保険者数_被扶養者数
                    JISYFDW(88, OUTCNT) = If(FY26113 >= 0, "0" & Math.Abs(Decimal.Parse(FY26113)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26113)).ToString("000000000000"))  '加入者数27106
                    JISYFDW(89, OUTCNT) = If(FY26114 >= 0, "0" & Math.Abs(Decimal.Parse(FY26114)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26114)).ToString("000000000000"))  '加入者所得
                    JISYFDW(90, OUTCNT) = If(FY26115 >= 0, "0" & Math.Abs(Decimal.Parse(FY26115)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26115)).ToString("000000000000"))  '被保険者調定額
                    JISYFDW(91, OUTCNT) = If(FY26116 >= 0, "0" & Math.Abs(Decimal.Parse(FY26116)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26116)).ToString("000000000000"))  '被保険者収入額
                    ' As with J0017 at position 83, the rate from the DIV=9 row is multiplied by
                    ' 100000 before formatting.
                    JISYFDW(92, OUTCNT) = If(FY26117 >= 0, "0" & Math.Abs(Decimal.Parse(FY26117 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26117 * 100000)).ToString("000000000000"))  '納付率 
                    JISYFDW(93, OUTCNT) = If(FY26118 >= 0, "0" & Math.Abs(Decimal.Parse(FY26118)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26118)).ToString("000000000000"))  '交付金等
                    JISYFDW(94, OUTCNT) = If(FY26119 >= 0, "0" & Math.Abs(Decimal.Parse(FY26119)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26119)).ToString("000000000000"))  '公費等

                    ' The JISY08KF722 values follow on directly at positions 95 to 102, in the
                    ' order of the WK1 slots.
                    JISYFDW(95, OUTCNT) = If(FY26501 >= 0, "0" & Math.Abs(Decimal.Parse(FY26501)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26501)).ToString("000000000000"))  '収_一般・退職被保険者療養給付費負担金 
                    JISYFDW(96, OUTCNT) = If(FY26502 >= 0, "0" & Math.Abs(Decimal.Parse(FY26502)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26502)).ToString("000000000000"))  '収_老人保健拠出金 
                    JISYFDW(97, OUTCNT) = If(FY26503 >= 0, "0" & Math.Abs(Decimal.Parse(FY26503)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26503)).ToString("000000000000"))  '収_精神・結核医療負担金
                    JISYFDW(98, OUTCNT) = If(FY26504 >= 0, "0" & Math.Abs(Decimal.Parse(FY26504)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26504)).ToString("000000000000"))  '収_高額医療費拠出金 
                    JISYFDW(99, OUTCNT) = If(FY26505 >= 0, "0" & Math.Abs(Decimal.Parse(FY26505)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26505)).ToString("000000000000"))  '収_退職被保険者等拠出金 
                    JISYFDW(100, OUTCNT) = If(FY26506 >= 0, "0" & Math.Abs(Decimal.Parse(FY26506)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26506)).ToString("000000000000"))  '収_前期高齢者納付金等 
                    JISYFDW(101, OUTCNT) = If(FY26508 >= 0, "0" & Math.Abs(Decimal.Parse(FY26508)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26508)).ToString("000000000000"))  '収_その他 
                    JISYFDW(102, OUTCNT) = If(FY26509 >= 0, "0" & Math.Abs(Decimal.Parse(FY26509)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(FY26509)).ToString("000000000000"))  '支出合計 

                Loop
            End If

        Catch ex As Exception
            ' The original exception is kept as the inner exception, so its stack trace stays
            ' available to the caller.
            Throw New Exception("DJOY070221F02 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. It closes the last lookup reader and then the
            ' outer reader.
            If odbc_reader2 IsNot Nothing Then odbc_reader2.Dispose()
            If Not odbc_reader1 Is Nothing Then
                odbc_reader1.Dispose()
            End If
        End Try


        ' Reached only when every row was processed without an exception. This includes the case
        ' where the query found no rows.
        DJOY070221F02 = True

    End Function


End Class
