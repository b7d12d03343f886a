' Exports insurer report records. A main query reads the DIV 46 rows of JISY08F21F for a year
' range and one prefecture code, and can also be limited to one insurer. It keeps only insurers
' listed in 保険者マスタ whose 報告マスタ J_FPD is 1 and whose HCD is outside 901 to 914. For each main row,
' a second query fetches the six rows with DIV 47 to 52 that share its NENDO, TCD and HCD, and buf
' regroups their values. Each main row raises the shared counter OUTCNT and fills one new column
' of the shared array JISYFDW, so callers read the results from these two after the call.
' SqlNumber9 checks each number before it is pasted into SQL text.
Imports System.Data.Odbc
Imports System.Globalization
Partial Public Class FPDCLASSjH30

    '-- 変更引数への対応
    Public Function DJOY07021FZ10(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        ' objReader walks the main rows, and objReader2 is replaced once per main row. Both are
        ' declared outside the Try so the Finally block can dispose them.
        Dim objReader As OdbcDataReader = Nothing
        Dim objReader2 As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strSQL2 As String = ""

        '-- ＳＱＬ文編集
        strSQL = "Select "
        ' Each column gets a tb1_ alias, and the loop below reads the main row only through these
        ' alias names.
        strSQL &= " tb1.NENDO As tb1_NENDO"
        strSQL &= ", tb1.TCD As tb1_TCD"
        strSQL &= ", tb1.HCD As tb1_HCD"
        strSQL &= ", tb1.J0001 As tb1_J0001"
        strSQL &= ", tb1.J0011 As tb1_J0011"
        strSQL &= ", tb1.J0012 As tb1_J0012"
        strSQL &= ", tb1.J0013 As tb1_J0013"
        strSQL &= ", tb1.J0014 As tb1_J0014"
        strSQL &= ", tb1.J0015 As tb1_J0015"
        strSQL &= ", tb1.J0017 As tb1_J0017"
        strSQL &= ", tb1.J0018 As tb1_J0018"
        strSQL &= ", tb1.J0019 As tb1_J0019"

        strSQL &= ", tb1.NENDO  As tb1_NENDO "
        strSQL &= ", tb1.TCD  As tb1_TCD "
        strSQL &= ", tb1.HCD  As tb1_HCD "

        strSQL &= " from JISY08F21F As tb1 "

        '-- 条件指定
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' With no insurer number, every insurer of the prefecture that passes the other tests
            ' is selected. BETWEEN includes both end years. The scalar subquery on 報告マスタ yields
            ' NULL when no row matches, and NULL = 1 is not true, so such insurers drop out.
            ' SqlNumber9 runs here, before the Try, so a non-numeric prefecture code escapes as
            ' its own ArgumentException, without the method-name prefix added below.
            strSQL &= " where " & _
                " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " & _
                "  and " & "  tb1.TCD=" & SqlNumber9(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                " and " & _
                "  tb1.DIV=46 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ " & _
                "WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"

        Else
            ' This is the same filter with one more term that pins HCD to the given insurer. Both
            ' numbers go through SqlNumber9, so " 13 " is pasted as 13, while "13a" throws before
            ' any query runs.
            strSQL &= " where " & _
                " tb1.NENDO between '" & SqlText(g開始年度) & "' and '" & SqlText(g終了年度) & "' " & _
                "  and " & "  tb1.TCD=" & SqlNumber9(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                "  and " & "  tb1.HCD=" & SqlNumber9(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                "  and " & _
                "  tb1.DIV=46 and " & _
                "  EXISTS(SELECT HCD FROM 保険者マスタ " & _
                "WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  and  " & _
                " (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                "  and " & _
                "  HCD=tb1.HCD)=1 and " & _
                " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' The result stays False until the whole loop has run. A failure leaves through the
        ' exception below instead of returning a value.
        DJOY07021FZ10 = False

        Try
            '   SQL文実行
            objReader = CType(dbj, Object).ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped, and the method still reports True having
            ' appended nothing to JISYFDW.
            If objReader.HasRows = True Then                 '-- 対象データ有

                '   読込データループ
                While objReader.Read

                    ' The value is read as a Date so it can be written back into the second query
                    ' in one fixed yyyy/MM/dd form.
                    Dim wNENDO As Date = objReader("tb1_NENDO")

                    strSQL2 = ""

                    ' Each alias is inner-joined on NENDO, TCD and HCD, so a row comes back only
                    ' when all six related DIV rows exist for that year and insurer. If any one is
                    ' missing, no row is returned and every buf element keeps its start value.
                    strSQL2 = strSQL2 & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    strSQL2 = strSQL2 & " FROM JISY08F21F As t1,JISY08F21F As t2,JISY08F21F As t3,JISY08F21F As t4,JISY08F21F As t5,JISY08F21F As t6"
                    ' The first five condition lines tie t2 to t6 to t1 on the three key columns.
                    ' The last line fixes t1 to the current main row's NENDO, TCD and HCD, so all
                    ' six aliases share that key.
                    strSQL2 = strSQL2 & " WHERE " & _
                        "t1.NENDO = t2.NENDO AND t1.TCD   = t2.TCD AND t1.HCD   = t2.HCD AND " & _
                        "t1.NENDO = t3.NENDO AND t1.TCD   = t3.TCD AND t1.HCD   = t3.HCD AND " & _
                        "t1.NENDO = t4.NENDO AND t1.TCD   = t4.TCD AND t1.HCD   = t4.HCD AND " & _
                        "t1.NENDO = t5.NENDO AND t1.TCD   = t5.TCD AND t1.HCD   = t5.HCD AND " & _
                        "t1.NENDO = t6.NENDO AND t1.TCD   = t6.TCD AND t1.HCD   = t6.HCD AND " & _
                        " t1.NENDO='" & wNENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & SqlNumber9(objReader("tb1_TCD")) & " AND t1.HCD=" & SqlNumber9(objReader("tb1_HCD"))

                    ' SQL adds the numbers, so t1 needs DIV 47, t2 DIV 48, and so on up to t6 with
                    ' DIV 52. These are the six codes that follow the main row's 46.
                    strSQL2 = strSQL2 & " AND t1.DIV=01+46 AND t2.DIV=02+46 AND t3.DIV=03+46 AND t4.DIV=04+46 AND t5.DIV=05+46 AND t6.DIV=06+46"

                    '   SQL文実行
                    If objReader2 IsNot Nothing Then objReader2.Dispose()
                    ' Casting dbj to Object makes the ExecuteSql2 call bind late, at run time.
                    objReader2 = CType(dbj, Object).ExecuteSql2(strSQL2)

                    '   項目初期化
                    Dim buf(54) As String
                    ' Indexes 0, 9, 18, 27, 36 and 45 are the J0001 slots of the six rows. They
                    ' are not in this list, so they stay Nothing unless the second query fills
                    ' them.
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8, 10, 11, 12, 13, 14, 16, 17, 19, 20, 21, 22, 23, 25, 26, 28, 29, 30, 31, 32, 34, 35, 37, 38, 39, 40, 41, 43, 44, 46, 47, 48, 49, 50, 52, 53}
                        buf(k) = "0"
                    Next

                    ' buf holds the six related rows back to back, nine values per row in the
                    ' SELECT order J0001, J0011..J0015, J0017..J0019. Row k starts at 9*(k-1); for
                    ' example row 3's J0011 is buf(19). Amount elements not filled stay "0" and
                    ' are written as zero.
                    If objReader2.HasRows AndAlso objReader2.Read() Then          '-- データ有


                        '-- 1行目データ格納
                        If Not IsDBNull(objReader2("t1_J0001")) Then buf(0) = objReader2("t1_J0001")
                        ' Only the first row of the second query is read. Each non-NULL column is
                        ' stored into the String array by implicit conversion, and a NULL column
                        ' leaves the start value in place.
                        If Not IsDBNull(objReader2("t1_J0011")) Then buf(1) = objReader2("t1_J0011")
                        If Not IsDBNull(objReader2("t1_J0012")) Then buf(2) = objReader2("t1_J0012")
                        If Not IsDBNull(objReader2("t1_J0013")) Then buf(3) = objReader2("t1_J0013")
                        If Not IsDBNull(objReader2("t1_J0014")) Then buf(4) = objReader2("t1_J0014")
                        If Not IsDBNull(objReader2("t1_J0015")) Then buf(5) = objReader2("t1_J0015")
                        If Not IsDBNull(objReader2("t1_J0017")) Then buf(6) = objReader2("t1_J0017")
                        If Not IsDBNull(objReader2("t1_J0018")) Then buf(7) = objReader2("t1_J0018")
                        If Not IsDBNull(objReader2("t1_J0019")) Then buf(8) = objReader2("t1_J0019")

                        '-- ２行目データ格納
                        If Not IsDBNull(objReader2("t2_J0001")) Then buf(9) = objReader2("t2_J0001")
                        ' Row 2 starts at 9*(2-1) = 9, so t2_J0011 lands in buf(10).
                        If Not IsDBNull(objReader2("t2_J0011")) Then buf(10) = objReader2("t2_J0011")
                        If Not IsDBNull(objReader2("t2_J0012")) Then buf(11) = objReader2("t2_J0012")
                        If Not IsDBNull(objReader2("t2_J0013")) Then buf(12) = objReader2("t2_J0013")
                        If Not IsDBNull(objReader2("t2_J0014")) Then buf(13) = objReader2("t2_J0014")
                        If Not IsDBNull(objReader2("t2_J0015")) Then buf(14) = objReader2("t2_J0015")
                        If Not IsDBNull(objReader2("t2_J0017")) Then buf(15) = objReader2("t2_J0017")
                        If Not IsDBNull(objReader2("t2_J0018")) Then buf(16) = objReader2("t2_J0018")
                        If Not IsDBNull(objReader2("t2_J0019")) Then buf(17) = objReader2("t2_J0019")

                        '-- ３行目データ格納
                        If Not IsDBNull(objReader2("t3_J0001")) Then buf(18) = objReader2("t3_J0001")
                        If Not IsDBNull(objReader2("t3_J0011")) Then buf(19) = objReader2("t3_J0011")
                        If Not IsDBNull(objReader2("t3_J0012")) Then buf(20) = objReader2("t3_J0012")
                        If Not IsDBNull(objReader2("t3_J0013")) Then buf(21) = objReader2("t3_J0013")
                        If Not IsDBNull(objReader2("t3_J0014")) Then buf(22) = objReader2("t3_J0014")
                        If Not IsDBNull(objReader2("t3_J0015")) Then buf(23) = objReader2("t3_J0015")
                        If Not IsDBNull(objReader2("t3_J0017")) Then buf(24) = objReader2("t3_J0017")
                        If Not IsDBNull(objReader2("t3_J0018")) Then buf(25) = objReader2("t3_J0018")
                        If Not IsDBNull(objReader2("t3_J0019")) Then buf(26) = objReader2("t3_J0019")

                        '-- ４行目データ格納
                        If Not IsDBNull(objReader2("t4_J0001")) Then buf(27) = objReader2("t4_J0001")
                        If Not IsDBNull(objReader2("t4_J0011")) Then buf(28) = objReader2("t4_J0011")
                        If Not IsDBNull(objReader2("t4_J0012")) Then buf(29) = objReader2("t4_J0012")
                        If Not IsDBNull(objReader2("t4_J0013")) Then buf(30) = objReader2("t4_J0013")
                        If Not IsDBNull(objReader2("t4_J0014")) Then buf(31) = objReader2("t4_J0014")
                        If Not IsDBNull(objReader2("t4_J0015")) Then buf(32) = objReader2("t4_J0015")
                        If Not IsDBNull(objReader2("t4_J0017")) Then buf(33) = objReader2("t4_J0017")
                        If Not IsDBNull(objReader2("t4_J0018")) Then buf(34) = objReader2("t4_J0018")
                        If Not IsDBNull(objReader2("t4_J0019")) Then buf(35) = objReader2("t4_J0019")

                        '-- ５行目データ格納
                        If Not IsDBNull(objReader2("t5_J0001")) Then buf(36) = objReader2("t5_J0001")
                        If Not IsDBNull(objReader2("t5_J0011")) Then buf(37) = objReader2("t5_J0011")
                        If Not IsDBNull(objReader2("t5_J0012")) Then buf(38) = objReader2("t5_J0012")
                        If Not IsDBNull(objReader2("t5_J0013")) Then buf(39) = objReader2("t5_J0013")
                        If Not IsDBNull(objReader2("t5_J0014")) Then buf(40) = objReader2("t5_J0014")
                        If Not IsDBNull(objReader2("t5_J0015")) Then buf(41) = objReader2("t5_J0015")
                        If Not IsDBNull(objReader2("t5_J0017")) Then buf(42) = objReader2("t5_J0017")
                        If Not IsDBNull(objReader2("t5_J0018")) Then buf(43) = objReader2("t5_J0018")
                        If Not IsDBNull(objReader2("t5_J0019")) Then buf(44) = objReader2("t5_J0019")

                        '-- ６行目データ格納
                        If Not IsDBNull(objReader2("t6_J0001")) Then buf(45) = objReader2("t6_J0001")
                        ' Row 6 starts at 45 and its J0019 lands in buf(53), the highest index
                        ' this block writes.
                        If Not IsDBNull(objReader2("t6_J0011")) Then buf(46) = objReader2("t6_J0011")
                        If Not IsDBNull(objReader2("t6_J0012")) Then buf(47) = objReader2("t6_J0012")
                        If Not IsDBNull(objReader2("t6_J0013")) Then buf(48) = objReader2("t6_J0013")
                        If Not IsDBNull(objReader2("t6_J0014")) Then buf(49) = objReader2("t6_J0014")
                        If Not IsDBNull(objReader2("t6_J0015")) Then buf(50) = objReader2("t6_J0015")
                        If Not IsDBNull(objReader2("t6_J0017")) Then buf(51) = objReader2("t6_J0017")
                        If Not IsDBNull(objReader2("t6_J0018")) Then buf(52) = objReader2("t6_J0018")
                        If Not IsDBNull(objReader2("t6_J0019")) Then buf(53) = objReader2("t6_J0019")
                    End If

                    '   データ格納
                    Dim buf1 As String = buf(0)
                    ' buf1 to buf54 regroup buf by field instead of by row. bufN, with N = 6*f +
                    ' r, takes buf(9*(r-1) + f) for field f (0 = J0001 through 8 = J0019) and
                    ' related row r. For example, buf20 is f = 3 and r = 2, so it takes buf(12),
                    ' which is row 2's J0013.
                    Dim buf2 As String = buf(9)
                    Dim buf3 As String = buf(18)
                    Dim buf4 As String = buf(27)
                    Dim buf5 As String = buf(36)
                    Dim buf6 As String = buf(45)
                    Dim buf7 As String = buf(1)
                    Dim buf8 As String = buf(10)
                    Dim buf9 As String = buf(19)
                    Dim buf10 As String = buf(28)
                    Dim buf11 As String = buf(37)
                    Dim buf12 As String = buf(46)
                    ' buf13 to buf18 hold J0012 of rows 1 to 6; the later groups continue in
                    ' blocks of six.
                    Dim buf13 As String = buf(2)
                    Dim buf14 As String = buf(11)
                    Dim buf15 As String = buf(20)
                    Dim buf16 As String = buf(29)
                    Dim buf17 As String = buf(38)
                    Dim buf18 As String = buf(47)
                    Dim buf19 As String = buf(3)
                    Dim buf20 As String = buf(12)
                    Dim buf21 As String = buf(21)
                    Dim buf22 As String = buf(30)
                    Dim buf23 As String = buf(39)
                    Dim buf24 As String = buf(48)
                    Dim buf25 As String = buf(4)
                    Dim buf26 As String = buf(13)
                    Dim buf27 As String = buf(22)
                    Dim buf28 As String = buf(31)
                    Dim buf29 As String = buf(40)
                    Dim buf30 As String = buf(49)
                    Dim buf31 As String = buf(5)
                    Dim buf32 As String = buf(14)
                    Dim buf33 As String = buf(23)
                    Dim buf34 As String = buf(32)
                    Dim buf35 As String = buf(41)
                    Dim buf36 As String = buf(50)
                    ' buf37 to buf42 hold J0017 of rows 1 to 6, the field that is scaled by 100000
                    ' when written.
                    Dim buf37 As String = buf(6)
                    Dim buf38 As String = buf(15)
                    Dim buf39 As String = buf(24)
                    Dim buf40 As String = buf(33)
                    Dim buf41 As String = buf(42)
                    Dim buf42 As String = buf(51)
                    Dim buf43 As String = buf(7)
                    Dim buf44 As String = buf(16)
                    Dim buf45 As String = buf(25)
                    Dim buf46 As String = buf(34)
                    Dim buf47 As String = buf(43)
                    Dim buf48 As String = buf(52)
                    Dim buf49 As String = buf(8)
                    Dim buf50 As String = buf(17)
                    Dim buf51 As String = buf(26)
                    Dim buf52 As String = buf(35)
                    Dim buf53 As String = buf(44)
                    Dim buf54 As String = buf(53)

                    '   増加
                    OUTCNT = OUTCNT + 1

                    '   できたデータをセット
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' OUTCNT was just raised and ReDim Preserve widened the last dimension, so
                    ' this record is column OUTCNT, and every column has slots 0 to 200. NENDO is
                    ' parsed again and cut to two year digits, so a NENDO of 2019/04/01 gives
                    ' "19".
                    JISYFDW(0, OUTCNT) = Date.Parse(objReader("tb1_NENDO")).ToString("yy")            '-- 年度
                    ' Val reads the leading number and ToString pads it to two digits. TCD 3 gives
                    ' "03", and text Val cannot read gives "00".
                    JISYFDW(1, OUTCNT) = Val(objReader("tb1_TCD")).ToString("00")       '-- ＣＤ
                    ' HCD 7 gives "007". A value of four digits or more is not cut.
                    JISYFDW(2, OUTCNT) = Val(objReader("tb1_HCD")).ToString("000")      '-- ＣＤ
                    JISYFDW(3, OUTCNT) = "10"                                                                                                  '-- データ識別ｺｰﾄﾞ
                    ' This is the run date, not a value from the data, so two runs on different
                    ' days produce different records.
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                                                      '-- 作成日
                    ' The group code is looked up by HCD and TCD. Val turns a
                    ' non-numeric result into 0, which is written as "0".
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & SqlNumber9(objReader("tb1_HCD")) & " and TCD=" & SqlNumber9(objReader("tb1_TCD")))).ToString("0")  '--グループコード
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                  '-- 空白

                    '-- データ格納
                    JISYFDW(47, OUTCNT) = If(LenB(objReader("tb1_J0001")) < 10, objReader("tb1_J0001") & New String(" ", 10 - LenB(objReader("tb1_J0001"))), objReader("tb1_J0001"))    '-- ﾎﾞｳｻｲﾀﾞｲ
                    ' Each amount becomes a sign character plus twelve zero-padded digits of its
                    ' absolute value. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234", and zero counts as non-negative. The format rounds away any
                    ' fraction, and a value longer than twelve digits is not cut, so the field
                    ' grows. The main row's eight amounts fill slots 77 to 84.
                    JISYFDW(77, OUTCNT) = If(objReader("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0011"))).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(78, OUTCNT) = If(objReader("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0012"))).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(79, OUTCNT) = If(objReader("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0013"))).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(80, OUTCNT) = If(objReader("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0014"))).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(81, OUTCNT) = If(objReader("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0015"))).ToString("000000000000"))    '-- (第１欄)計
                    ' J0017 is multiplied by 100000 before formatting, which keeps five decimal
                    ' places as digits. For example, 1.5 becomes 150000 and is written
                    ' "0000000150000".
                    JISYFDW(82, OUTCNT) = If(objReader("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0017") * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(83, OUTCNT) = If(objReader("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0018"))).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(84, OUTCNT) = If(objReader("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(objReader("tb1_J0019"))).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' The six related rows follow the main row's layout. Row r puts J0001 in slot
                    ' 47 + r and its eight amounts in slots 85 + 8*(r-1) through 92 + 8*(r-1). For
                    ' example, row 1 uses slot 48 and slots 85 to 92.
                    JISYFDW(48, OUTCNT) = If(LenB(buf1) < 10, buf1 & New String(" ", 10 - LenB(buf1)), buf1)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    ' buf values are Strings, so comparing one with 0 converts it to a number at
                    ' run time. The start value "0" is written as "0000000000000".
                    JISYFDW(85, OUTCNT) = If(buf7 >= 0, "0" & Math.Abs(Decimal.Parse(buf7)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf7)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(86, OUTCNT) = If(buf13 >= 0, "0" & Math.Abs(Decimal.Parse(buf13)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf13)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(87, OUTCNT) = If(buf19 >= 0, "0" & Math.Abs(Decimal.Parse(buf19)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf19)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(88, OUTCNT) = If(buf25 >= 0, "0" & Math.Abs(Decimal.Parse(buf25)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf25)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(89, OUTCNT) = If(buf31 >= 0, "0" & Math.Abs(Decimal.Parse(buf31)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf31)).ToString("000000000000"))    '-- (第１欄)計
                    ' As in slot 82, related row 1's J0017 is scaled by 100000 before formatting.
                    JISYFDW(90, OUTCNT) = If(buf37 >= 0, "0" & Math.Abs(Decimal.Parse(buf37 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf37 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(91, OUTCNT) = If(buf43 >= 0, "0" & Math.Abs(Decimal.Parse(buf43)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf43)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(92, OUTCNT) = If(buf49 >= 0, "0" & Math.Abs(Decimal.Parse(buf49)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf49)).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' Related row 2 uses slot 49 and amount slots 93 to 100.
                    JISYFDW(49, OUTCNT) = If(LenB(buf2) < 10, buf2 & New String(" ", 10 - LenB(buf2)), buf2)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    JISYFDW(93, OUTCNT) = If(buf8 >= 0, "0" & Math.Abs(Decimal.Parse(buf8)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf8)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(94, OUTCNT) = If(buf14 >= 0, "0" & Math.Abs(Decimal.Parse(buf14)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf14)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(95, OUTCNT) = If(buf20 >= 0, "0" & Math.Abs(Decimal.Parse(buf20)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf20)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(96, OUTCNT) = If(buf26 >= 0, "0" & Math.Abs(Decimal.Parse(buf26)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf26)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(97, OUTCNT) = If(buf32 >= 0, "0" & Math.Abs(Decimal.Parse(buf32)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf32)).ToString("000000000000"))    '-- (第１欄)計
                    JISYFDW(98, OUTCNT) = If(buf38 >= 0, "0" & Math.Abs(Decimal.Parse(buf38 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf38 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(99, OUTCNT) = If(buf44 >= 0, "0" & Math.Abs(Decimal.Parse(buf44)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf44)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(100, OUTCNT) = If(buf50 >= 0, "0" & Math.Abs(Decimal.Parse(buf50)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf50)).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' Related row 3 uses slot 50 and amount slots 101 to 108.
                    JISYFDW(50, OUTCNT) = If(LenB(buf3) < 10, buf3 & New String(" ", 10 - LenB(buf3)), buf3)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    JISYFDW(101, OUTCNT) = If(buf9 >= 0, "0" & Math.Abs(Decimal.Parse(buf9)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf9)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(102, OUTCNT) = If(buf15 >= 0, "0" & Math.Abs(Decimal.Parse(buf15)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf15)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(103, OUTCNT) = If(buf21 >= 0, "0" & Math.Abs(Decimal.Parse(buf21)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf21)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(104, OUTCNT) = If(buf27 >= 0, "0" & Math.Abs(Decimal.Parse(buf27)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf27)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(105, OUTCNT) = If(buf33 >= 0, "0" & Math.Abs(Decimal.Parse(buf33)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf33)).ToString("000000000000"))    '-- (第１欄)計
                    JISYFDW(106, OUTCNT) = If(buf39 >= 0, "0" & Math.Abs(Decimal.Parse(buf39 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf39 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(107, OUTCNT) = If(buf45 >= 0, "0" & Math.Abs(Decimal.Parse(buf45)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf45)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(108, OUTCNT) = If(buf51 >= 0, "0" & Math.Abs(Decimal.Parse(buf51)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf51)).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' Related row 4 uses slot 51 and amount slots 109 to 116.
                    JISYFDW(51, OUTCNT) = If(LenB(buf4) < 10, buf4 & New String(" ", 10 - LenB(buf4)), buf4)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    JISYFDW(109, OUTCNT) = If(buf10 >= 0, "0" & Math.Abs(Decimal.Parse(buf10)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf10)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(110, OUTCNT) = If(buf16 >= 0, "0" & Math.Abs(Decimal.Parse(buf16)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf16)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(111, OUTCNT) = If(buf22 >= 0, "0" & Math.Abs(Decimal.Parse(buf22)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf22)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(112, OUTCNT) = If(buf28 >= 0, "0" & Math.Abs(Decimal.Parse(buf28)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf28)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(113, OUTCNT) = If(buf34 >= 0, "0" & Math.Abs(Decimal.Parse(buf34)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf34)).ToString("000000000000"))    '-- (第１欄)計
                    JISYFDW(114, OUTCNT) = If(buf40 >= 0, "0" & Math.Abs(Decimal.Parse(buf40 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf40 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(115, OUTCNT) = If(buf46 >= 0, "0" & Math.Abs(Decimal.Parse(buf46)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf46)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(116, OUTCNT) = If(buf52 >= 0, "0" & Math.Abs(Decimal.Parse(buf52)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf52)).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' Related row 5 uses slot 52 and amount slots 117 to 124.
                    JISYFDW(52, OUTCNT) = If(LenB(buf5) < 10, buf5 & New String(" ", 10 - LenB(buf5)), buf5)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    JISYFDW(117, OUTCNT) = If(buf11 >= 0, "0" & Math.Abs(Decimal.Parse(buf11)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf11)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(118, OUTCNT) = If(buf17 >= 0, "0" & Math.Abs(Decimal.Parse(buf17)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf17)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(119, OUTCNT) = If(buf23 >= 0, "0" & Math.Abs(Decimal.Parse(buf23)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf23)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(120, OUTCNT) = If(buf29 >= 0, "0" & Math.Abs(Decimal.Parse(buf29)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf29)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(121, OUTCNT) = If(buf35 >= 0, "0" & Math.Abs(Decimal.Parse(buf35)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf35)).ToString("000000000000"))    '-- (第１欄)計
                    JISYFDW(122, OUTCNT) = If(buf41 >= 0, "0" & Math.Abs(Decimal.Parse(buf41 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf41 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(123, OUTCNT) = If(buf47 >= 0, "0" & Math.Abs(Decimal.Parse(buf47)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf47)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(124, OUTCNT) = If(buf53 >= 0, "0" & Math.Abs(Decimal.Parse(buf53)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf53)).ToString("000000000000"))    '-- (第２欄)支給件数

                    ' Related row 6 uses slot 53 and amount slots 125 to 132, the highest slot
                    ' this method writes.
                    JISYFDW(53, OUTCNT) = If(LenB(buf6) < 10, buf6 & New String(" ", 10 - LenB(buf6)), buf6)    '-- ﾎﾞｳｻｲﾀﾞｲ
                    JISYFDW(125, OUTCNT) = If(buf12 >= 0, "0" & Math.Abs(Decimal.Parse(buf12)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf12)).ToString("000000000000"))    '-- (第１欄)国・都道府県
                    JISYFDW(126, OUTCNT) = If(buf18 >= 0, "0" & Math.Abs(Decimal.Parse(buf18)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf18)).ToString("000000000000"))    '-- (第１欄)市町村
                    JISYFDW(127, OUTCNT) = If(buf24 >= 0, "0" & Math.Abs(Decimal.Parse(buf24)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf24)).ToString("000000000000"))    '-- (第１欄)被保険者
                    JISYFDW(128, OUTCNT) = If(buf30 >= 0, "0" & Math.Abs(Decimal.Parse(buf30)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf30)).ToString("000000000000"))    '-- (第１欄)患者負担
                    JISYFDW(129, OUTCNT) = If(buf36 >= 0, "0" & Math.Abs(Decimal.Parse(buf36)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf36)).ToString("000000000000"))    '-- (第１欄)計
                    JISYFDW(130, OUTCNT) = If(buf42 >= 0, "0" & Math.Abs(Decimal.Parse(buf42 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf42 * 100000)).ToString("000000000000"))    '-- (第２欄)件数
                    JISYFDW(131, OUTCNT) = If(buf48 >= 0, "0" & Math.Abs(Decimal.Parse(buf48)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf48)).ToString("000000000000"))    '-- (第２欄)費用額
                    JISYFDW(132, OUTCNT) = If(buf54 >= 0, "0" & Math.Abs(Decimal.Parse(buf54)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(buf54)).ToString("000000000000"))    '-- (第２欄)支給件数
                End While
            End If

            ' This is reached only after every main row has been appended.
            DJOY07021FZ10 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers see both where the failure happened and its cause.
            Throw New Exception("DJOY07021FZ10 " & ex.Message, ex)
        Finally
            ' This runs on success and failure alike. objReader2 here is the last reader opened in
            ' the loop, because earlier ones were closed at the top of each pass.
            If objReader2 IsNot Nothing Then objReader2.Dispose()
            If objReader IsNot Nothing Then
                objReader.Dispose()
            End If
        End Try

    End Function

    '-- 数値リテラル用（数値以外は受け付けない）
    Private Shared Function SqlNumber9(ByVal value As Object) As String
        ' InvariantCulture makes a Decimal or Double render with a dot, the only decimal separator
        ' the check below accepts. Nothing and DBNull become empty text, which fails the check and
        ' throws.
        Dim text As String = Convert.ToString(value, CultureInfo.InvariantCulture)
        Dim d As Decimal
        ' NumberStyles.Integer allows surrounding spaces and a leading sign, and AllowDecimalPoint
        ' adds the dot. Thousands separators, exponents and currency symbols are rejected, so
        ' "1,000" and "1e3" throw.
        If text Is Nothing OrElse Not Decimal.TryParse(text, NumberStyles.Integer Or NumberStyles.AllowDecimalPoint, CultureInfo.InvariantCulture, d) Then
            Throw New ArgumentException("数値ではありません: " & text)
        End If
        ' The trimmed original text is returned, not the parsed Decimal, so "+7" stays "+7" and
        ' "12.50" keeps its trailing zero. Callers paste this text into SQL without quotes.
        Return text.Trim()
    End Function
End Class
