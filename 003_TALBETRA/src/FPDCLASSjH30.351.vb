' Fills the class-level two-dimensional string array JISYFDW with one fixed-format record per
' JISY07011 row that matches the year range, TCD, optional HCD and DIV. OUTCNT holds the index of
' the last record written. For each outer row the function runs a second query against JISY07012
' for J1191, and it looks up DIV in 保険者マスタ through Refer2, so dbj and Refer2 must both be usable
' before the call. Numbers become 13-character strings and text values are space-padded, each at a
' fixed first-dimension index. Callers read JISYFDW columns 0 through OUTCNT after a True result;
' failures arrive as exceptions, not as False.
Option Strict Off
Imports Microsoft.VisualBasic


Partial Public Class FPDCLASSjH30
    '=============================================================================
    ' JISYFD作成
    '=============================================================================
    Function DJOY06011101(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String, ByVal gDIV As Integer) As Boolean
        Dim SQLSTR As String
        Dim SQL As String
        Dim rc As Boolean
        ' tb1 is the outer reader over JISY07011 rows. t1 is reused for the per-row JISY07012
        ' lookup; it is disposed before each reuse and again in Finally.
        Dim tb1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim t1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim WW_DIV As String

        SQLSTR = ""
        SQL = ""

        ' OUTCNT starts at -1 so the first record lands at index 0. If no row matches, it stays -1
        ' and JISYFDW keeps only its single empty column, so callers should loop on OUTCNT rather
        ' than on the array bound.
        OUTCNT = -1
        ' Records run along the second dimension because ReDim Preserve can only grow the last
        ' dimension; the first dimension holds slots 0 to 200 of one record.
        ReDim JISYFDW(200, 0)



        SQLSTR = "Select "

        '  *** 実績情報集計(事業延人員数・実人員数)
        SQLSTR &= " tb1.NENDO As tb1_NENDO"
        SQLSTR &= ", tb1.TCD As tb1_TCD"
        SQLSTR &= ", tb1.HCD As tb1_HCD"
        SQLSTR &= ", tb1.J1021 As tb1_J1021"
        SQLSTR &= ", tb1.J1031 As tb1_J1031"
        SQLSTR &= ", tb1.J100101 As tb1_J100101"
        SQLSTR &= ", tb1.J104101 As tb1_J104101"
        SQLSTR &= ", tb1.J104401 As tb1_J104401"
        SQLSTR &= ", tb1.J104501 As tb1_J104501"
        SQLSTR &= ", tb1.J100102 As tb1_J100102"
        SQLSTR &= ", tb1.J104102 As tb1_J104102"
        SQLSTR &= ", tb1.J104402 As tb1_J104402"
        SQLSTR &= ", tb1.J104502 As tb1_J104502"
        SQLSTR &= ", tb1.J100103 As tb1_J100103"
        SQLSTR &= ", tb1.J104103 As tb1_J104103"
        SQLSTR &= ", tb1.J104403 As tb1_J104403"
        SQLSTR &= ", tb1.J104503 As tb1_J104503"
        SQLSTR &= ", tb1.J100104 As tb1_J100104"
        SQLSTR &= ", tb1.J104104 As tb1_J104104"
        SQLSTR &= ", tb1.J104404 As tb1_J104404"
        SQLSTR &= ", tb1.J104504 As tb1_J104504"
        SQLSTR &= ", tb1.J100105 As tb1_J100105"
        SQLSTR &= ", tb1.J104105 As tb1_J104105"
        SQLSTR &= ", tb1.J104405 As tb1_J104405"
        SQLSTR &= ", tb1.J104505 As tb1_J104505"
        SQLSTR &= ", tb1.J100106 As tb1_J100106"
        SQLSTR &= ", tb1.J104106 As tb1_J104106"  '行政連絡JISY
        SQLSTR &= ", tb1.J104406 As tb1_J104406"
        SQLSTR &= ", tb1.J104506 As tb1_J104506"
        SQLSTR &= ", tb1.J100107 As tb1_J100107"
        SQLSTR &= ", tb1.J104107 As tb1_J104107"
        SQLSTR &= ", tb1.J104407 As tb1_J104407"
        SQLSTR &= ", tb1.J104507 As tb1_J104507"
        SQLSTR &= ", tb1.J100108 As tb1_J100108"
        SQLSTR &= ", tb1.J104108 As tb1_J104108"
        SQLSTR &= ", tb1.J104408 As tb1_J104408"
        SQLSTR &= ", tb1.J104508 As tb1_J104508"
        SQLSTR &= ", tb1.J100109 As tb1_J100109"
        SQLSTR &= ", tb1.J104109 As tb1_J104109"
        SQLSTR &= ", tb1.J104409 As tb1_J104409"
        SQLSTR &= ", tb1.J104509 As tb1_J104509"  '行政連絡JISY終わり
        SQLSTR &= ", tb1.NENDO  As tb1_NENDO "
        SQLSTR &= ", tb1.TCD  As tb1_TCD "
        SQLSTR &= ", tb1.HCD  As tb1_HCD "
        SQLSTR &= ", tb1.J1201 As tb1_J1201"
        SQLSTR &= ", tb1.J1205 As tb1_J1205"
        SQLSTR &= ", tb1.J1211 As tb1_J1211"
        SQLSTR &= ", tb1.J1215 As tb1_J1215"

        SQLSTR &= " from JISY07011 As tb1 "


        ' An empty insurer number takes every HCD for the TCD; otherwise HCD is narrowed too.
        ' Years are quoted with any single quotes doubled, while TCD and HCD pass through Val, so
        ' non-numeric input becomes 0 (an empty TCD gives TCD=0). Both branches also require a
        ' matching 保険者マスタ row, J_FPD=1 in 報告マスタ, HCD outside '901' to '914', and the given DIV.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            SQLSTR &= " where " _
                        & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                        & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                        & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                        & "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                        & " and   tb1.DIV=" & gDIV
        Else
            SQLSTR &= " where " _
                               & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " _
                               & "  and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                               & "  and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                               & "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " _
                               & "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " _
                               & " and   tb1.DIV=" & gDIV
        End If

        rc = False

        Try

            tb1 = dbj.ExecuteSql2(SQLSTR)
            If tb1.HasRows = True Then

                ' Rows are read in one forward pass: each Read advances to the next row, and the
                ' loop ends when Read finds none left.
                Do Until tb1.Read = False

                    ' NENDO is held as a Date so it can be written back in yyyy/MM/dd form as the
                    ' lookup key. The key matches the outer row's NENDO, TCD and HCD, plus the
                    ' same DIV.
                    Dim WW_NENDO As Date = tb1("tb1_NENDO")

                    ''区分情報の取得 t1_1 ："01:介護ＪＩＳ"
                    SQL = ""
                    SQL &= "SELECT t1.J1191 As t1_J1191"
                    SQL &= " FROM JISY07012 As t1"
                    SQL &= " WHERE " _
                                & " t1.NENDO='" & WW_NENDO.ToString("yyyy/MM/dd") & "' " _
                                & "AND t1.TCD=" & tb1("tb1_TCD") _
                                & " AND t1.HCD=" & tb1("tb1_HCD")

                    SQL &= " AND t1.DIV=" & gDIV

                    ' Disposing the previous lookup reader before running the next query keeps at
                    ' most one JISY07012 reader open beside tb1.
                    If t1 IsNot Nothing Then t1.Dispose()
                    t1 = dbj.ExecuteSql2(SQL)
                    WW_DIV = ""
                    Dim JIGYO(1) As String
                    ' Only JIGYO(0) is used. It defaults to "0" and takes J1191 from the first
                    ' lookup row when that value is not null.
                    JIGYO(0) = "0"
                    If t1.HasRows = True AndAlso t1.Read() Then
                        If IsDBNull(t1("t1_J1191")) = False Then
                            JIGYO(0) = t1("t1_J1191")
                        End If
                    End If
                    ' WW_DIV keeps whatever JIGYO(0) holds, which is "0" when no category row or
                    ' a null value is found.
                    WW_DIV = JIGYO(0)

                    ' Each matched row adds one column: OUTCNT is incremented, then ReDim Preserve
                    ' widens the array to OUTCNT while keeping earlier records. Slots this method
                    ' does not assign stay Nothing in the new column.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' Header slots hold the year as two digits (NENDO 2019-04-01 gives "19"), TCD
                    ' padded to two digits (7 gives "07"), HCD padded to three (5 gives "005"),
                    ' the constant "01", and today's date as yyMMdd. Slot 5 holds the DIV from
                    ' 保険者マスタ for the same HCD and TCD, as one digit.
                    JISYFDW(0, OUTCNT) = Date.Parse(tb1("tb1_NENDO")).ToString("yy")              '年度     
                    JISYFDW(1, OUTCNT) = Val(tb1("tb1_TCD")).ToString("00")                'データ区分      
                    JISYFDW(2, OUTCNT) = Val(tb1("tb1_HCD")).ToString("000")               '保険者番号    
                    JISYFDW(3, OUTCNT) = "01"            '様式種類
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                '作成日付
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & tb1("tb1_HCD") & " and TCD=" & tb1("tb1_TCD"))).ToString("0")
                    ' Slot 6 is 84 spaces of fixed filler.
                    JISYFDW(6, OUTCNT) = Space(84)              '予備    

                    ' Signed amounts share one pattern: a non-negative value becomes "0" plus 12
                    ' zero-padded digits, and a negative one becomes "-" plus its 12-digit
                    ' absolute value. Each slot is therefore 13 characters while the value stays
                    ' below 10^12. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056"; the format rounds away any fractional digits.
                    JISYFDW(77, OUTCNT) = If(tb1("tb1_J1021") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1021"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1021"))).ToString("000000000000"))     ' 第1号被保険者数（介護）                                          
                    JISYFDW(78, OUTCNT) = If(tb1("tb1_J1031") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1031"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1031"))).ToString("000000000000"))     '第1号被保険者数（予防）                                          

                    ' Each of the nine groups that follow writes four slots: a text value at 47 to
                    ' 55 and three numbers starting at 79, advancing by three per group (79-81,
                    ' 82-84, up to 103-105). Text is padded with spaces to 10 as counted by LenB,
                    ' so a LenB of 6 gets four trailing spaces and a value of 10 or more is left
                    ' unchanged.
                    JISYFDW(47, OUTCNT) = If(LenB(tb1("tb1_J100101")) < 10, tb1("tb1_J100101") & Space(10 - LenB(tb1("tb1_J100101"))), tb1("tb1_J100101"))
                    JISYFDW(79, OUTCNT) = If(tb1("tb1_J104101") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104101"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104101"))).ToString("000000000000"))
                    ' This slot multiplies the value by 100000 before formatting and has no sign
                    ' branch, so the absolute value follows a fixed "0". For example, 1.23456
                    ' becomes 123456 and is written "0000000123456". Slots 83, 86, 89, 92, 95, 98,
                    ' 101 and 104 follow the same rule.
                    JISYFDW(80, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104401") * 100000)).ToString("000000000000").ToString
                    JISYFDW(81, OUTCNT) = If(tb1("tb1_J104501") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104501"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104501"))).ToString("000000000000"))

                    JISYFDW(48, OUTCNT) = If(LenB(tb1("tb1_J100102")) < 10, tb1("tb1_J100102") & Space(10 - LenB(tb1("tb1_J100102"))), tb1("tb1_J100102"))
                    JISYFDW(82, OUTCNT) = If(tb1("tb1_J104102") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104102"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104102"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104402") * 100000)).ToString("000000000000").ToString
                    JISYFDW(84, OUTCNT) = If(tb1("tb1_J104502") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104502"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104502"))).ToString("000000000000"))

                    JISYFDW(49, OUTCNT) = If(LenB(tb1("tb1_J100103")) < 10, tb1("tb1_J100103") & Space(10 - LenB(tb1("tb1_J100103"))), tb1("tb1_J100103"))
                    JISYFDW(85, OUTCNT) = If(tb1("tb1_J104103") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104103"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104103"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104403") * 100000)).ToString("000000000000").ToString
                    JISYFDW(87, OUTCNT) = If(tb1("tb1_J104503") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104503"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104503"))).ToString("000000000000"))

                    JISYFDW(50, OUTCNT) = If(LenB(tb1("tb1_J100104")) < 10, tb1("tb1_J100104") & Space(10 - LenB(tb1("tb1_J100104"))), tb1("tb1_J100104"))
                    JISYFDW(88, OUTCNT) = If(tb1("tb1_J104104") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104104"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104104"))).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104404") * 100000)).ToString("000000000000").ToString
                    JISYFDW(90, OUTCNT) = If(tb1("tb1_J104504") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104504"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104504"))).ToString("000000000000"))

                    JISYFDW(51, OUTCNT) = If(LenB(tb1("tb1_J100105")) < 10, tb1("tb1_J100105") & Space(10 - LenB(tb1("tb1_J100105"))), tb1("tb1_J100105"))
                    JISYFDW(91, OUTCNT) = If(tb1("tb1_J104105") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104105"))).ToString("000000000000"))
                    JISYFDW(92, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104405") * 100000)).ToString("000000000000").ToString
                    JISYFDW(93, OUTCNT) = If(tb1("tb1_J104505") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104505"))).ToString("000000000000"))

                    JISYFDW(52, OUTCNT) = If(LenB(tb1("tb1_J100106")) < 10, tb1("tb1_J100106") & Space(10 - LenB(tb1("tb1_J100106"))), tb1("tb1_J100106"))
                    JISYFDW(94, OUTCNT) = If(tb1("tb1_J104106") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104106"))).ToString("000000000000"))
                    JISYFDW(95, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104406") * 100000)).ToString("000000000000").ToString
                    JISYFDW(96, OUTCNT) = If(tb1("tb1_J104506") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104506"))).ToString("000000000000"))


                    JISYFDW(53, OUTCNT) = If(LenB(tb1("tb1_J100107")) < 10, tb1("tb1_J100107") & Space(10 - LenB(tb1("tb1_J100107"))), tb1("tb1_J100107"))
                    JISYFDW(97, OUTCNT) = If(tb1("tb1_J104107") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104107"))).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104407") * 100000)).ToString("000000000000").ToString
                    JISYFDW(99, OUTCNT) = If(tb1("tb1_J104507") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104507"))).ToString("000000000000"))

                    JISYFDW(54, OUTCNT) = If(LenB(tb1("tb1_J100108")) < 10, tb1("tb1_J100108") & Space(10 - LenB(tb1("tb1_J100108"))), tb1("tb1_J100108"))
                    JISYFDW(100, OUTCNT) = If(tb1("tb1_J104108") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104108"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104108"))).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104408") * 100000)).ToString("000000000000").ToString
                    JISYFDW(102, OUTCNT) = If(tb1("tb1_J104508") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104508"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104508"))).ToString("000000000000"))


                    JISYFDW(55, OUTCNT) = If(LenB(tb1("tb1_J100109")) < 10, tb1("tb1_J100109") & Space(10 - LenB(tb1("tb1_J100109"))), tb1("tb1_J100109"))
                    JISYFDW(103, OUTCNT) = If(tb1("tb1_J104109") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104109"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104109"))).ToString("000000000000"))
                    JISYFDW(104, OUTCNT) = "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104409") * 100000)).ToString("000000000000").ToString
                    JISYFDW(105, OUTCNT) = If(tb1("tb1_J104509") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J104509"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J104509"))).ToString("000000000000"))

                    ' WW_DIV is a string compared with 0 under Option Strict Off, so it is
                    ' converted to a number first; the default "0" is written as "0000000000000".
                    JISYFDW(106, OUTCNT) = If(WW_DIV >= 0, "0" & Math.Abs(Decimal.Parse(WW_DIV)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(WW_DIV)).ToString("000000000000"))

                    ' Slots 107 to 110 carry J1201, J1205, J1211 and J1215 in the same signed
                    ' 13-character pattern.
                    JISYFDW(107, OUTCNT) = If(tb1("tb1_J1201") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1201"))).ToString("000000000000"))
                    JISYFDW(108, OUTCNT) = If(tb1("tb1_J1205") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1205"))).ToString("000000000000"))
                    JISYFDW(109, OUTCNT) = If(tb1("tb1_J1211") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1211"))).ToString("000000000000"))
                    JISYFDW(110, OUTCNT) = If(tb1("tb1_J1215") >= 0, "0" & Math.Abs(Decimal.Parse(tb1("tb1_J1215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(tb1("tb1_J1215"))).ToString("000000000000"))

                Loop
            End If
        Catch ex As Exception
            ' A failure in either query or in any conversion is rethrown with the method name
            ' prepended and the original kept as the inner exception. Records already added to
            ' JISYFDW, and OUTCNT, stay as they were at the point of failure.
            Throw New Exception("DJOY06011101 " & ex.Message, ex)
        Finally
            ' Both readers are disposed whether the loop finished or threw.
            If t1 IsNot Nothing Then t1.Dispose()
            If tb1 IsNot Nothing Then
                tb1.Dispose()
            End If
        End Try

        ' Reaching this line means every matched row was written; the method has no path that
        ' returns False.
        rc = True

        Return rc
    End Function
End Class
