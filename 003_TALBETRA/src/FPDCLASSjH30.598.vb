' Builds fixed-layout report records from the JISY08KF731 and JISY08KF732 tables and appends them
' to the class array JISYFDW, one per matching summary row. DJOY070311F08 first selects DIV 35
' rows for a year range, one prefecture, one KBN and an optional insurer. For each row it runs two
' detail queries keyed on the same NENDO, TCD, HCD and KBN. It then formats every amount as a sign
' character plus 12 digits. OUTCNT and JISYFDW are class state that this method only grows, so
' records from earlier calls stay ahead of the new ones.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Year bounds and KBN are quoted strings with single quotes doubled, while the prefecture and
    ''' insurer numbers go through Val, so "013" becomes 13 and text that is not numeric becomes 0.
    ''' An empty insurer number selects every insurer that passes the other filters.
    ''' </summary>
    Public Function DJOY070311F08(ByVal g開始年度 As String, ByVal g終了年度 As String, _
                                    ByVal gKBN As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' cmd walks the summary rows while cYM is reopened for each detail query; both are
        ' disposed in Finally.
        Dim cmd As Odbc.OdbcDataReader = Nothing
        Dim cYM As Odbc.OdbcDataReader = Nothing
        Dim mySQL As String = ""
        Dim dmySQL As String = ""

        'JISY08KF731
        mySQL = "Select "
        mySQL &= " tb1.NENDO As tb1_NENDO"
        mySQL &= ", tb1.TCD As tb1_TCD"
        mySQL &= ", tb1.HCD As tb1_HCD"
        mySQL &= ", tb1.J0001 As tb1_J0001"
        mySQL &= ", tb1.J0011 As tb1_J0011"
        mySQL &= ", tb1.J0012 As tb1_J0012"
        mySQL &= ", tb1.J0013 As tb1_J0013"
        mySQL &= ", tb1.J0014 As tb1_J0014"
        mySQL &= ", tb1.J0015 As tb1_J0015"
        mySQL &= ", tb1.J0017 As tb1_J0017"
        mySQL &= ", tb1.J0018 As tb1_J0018"
        mySQL &= ", tb1.J0019 As tb1_J0019"
        mySQL &= ", tb1.NENDO  As tb1_NENDO "
        mySQL &= ", tb1.TCD  As tb1_TCD "
        mySQL &= ", tb1.HCD  As tb1_HCD "
        mySQL &= ", tb1.KBN  As tb1_KBN "
        mySQL &= ", tb1.KBN As tb1_KBN"
        mySQL &= " from JISY08KF731 As tb1 "

        ' Both branches apply the same filters: the insurer must exist in 保険者マスタ, its 報告マスタ J_FPD
        ' must equal 1, and HCD 901 to 914 are excluded. The only difference is that the Else
        ' branch also pins HCD.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            mySQL &= " where " _
             & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
             & "  and " _
             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
             & "  and " _
             & "  tb1.DIV=35" _
             & " and " _
             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
             & " and " _
             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
             & "  and " _
             & "  HCD=tb1.HCD)=1" _
             & " and " _
             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
             & "  and " _
             & "  tb1.KBN='" & gKBN.Replace("'", "''") & "'"
        Else
            mySQL &= " where " _
             & " tb1.NENDO between '" & g開始年度.Replace("'", "''") & "' and '" & g終了年度.Replace("'", "''") & "' " _
             & "  and " _
             & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString _
             & "   and " _
             & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString _
             & "   and " _
             & "  tb1.DIV=35" _
             & " and " _
             & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
             & " and " _
             & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD " _
             & "  and " _
             & "  HCD=tb1.HCD)=1" _
             & " and " _
             & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
             & "  and " _
             & "  tb1.KBN='" & gKBN.Replace("'", "''") & "'"
        End If

        ' The result is True whenever the method returns, because every failure is rethrown
        ' instead of leaving False in place.
        DJOY070311F08 = False
        Try
            cmd = dbj.ExecuteSql2(mySQL)
            If cmd.HasRows Then

                Do While cmd.Read


                    ' NENDO is parsed as a date so that the detail queries can match it in the
                    ' "yyyy/MM/dd" text form.
                    Dim workDate As Date = CDate(cmd("tb1_NENDO"))

                    '****************************'
                    '　５号データレコードの出力　　　　　　'
                    '****************************'
                    'データの読込み
                    dmySQL = ""
                    dmySQL &= "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    dmySQL &= " FROM JISY08KF731 As t1"
                    ' TCD and HCD are spliced in unquoted from the summary row and KBN is quoted,
                    ' which ties each detail row to the summary row that produced it.
                    dmySQL &= " WHERE " _
                        & " t1.NENDO='" & workDate.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & cmd("tb1_TCD") _
            & " AND t1.HCD=" & cmd("tb1_HCD") _
              & " AND t1.KBN   = '" & cmd("tb1_KBN") & "'"

                    ' This query reads the DIV 36 companion of the DIV 35 summary row from the
                    ' same table.
                    dmySQL &= " AND t1.DIV=1+35"

                    ' The previous detail reader is disposed before it is reassigned, so only one
                    ' detail reader is open at a time.
                    If cYM IsNot Nothing Then cYM.Dispose()
                    cYM = dbj.ExecuteSql2(dmySQL)

                    ' W5 holds the nine DIV 36 columns in select order, J0001 through J0019.
                    ' Positions 0 and 6 get no "0" default and stay Nothing unless the row
                    ' supplies them.
                    Dim W5(9) As String
                    For Each k As Integer In {1, 2, 3, 4, 5, 7, 8}
                        W5(k) = "0"
                    Next

                    ' Only the first matching detail row is used, and any further rows are
                    ' ignored.
                    If cYM.HasRows Then
                        cYM.Read()
                        If IsDBNull(cYM("t1_J0001")) = False Then W5(0) = cYM("t1_J0001")
                        If IsDBNull(cYM("t1_J0011")) = False Then W5(1) = cYM("t1_J0011")
                        If IsDBNull(cYM("t1_J0012")) = False Then W5(2) = cYM("t1_J0012")
                        If IsDBNull(cYM("t1_J0013")) = False Then W5(3) = cYM("t1_J0013")
                        If IsDBNull(cYM("t1_J0014")) = False Then W5(4) = cYM("t1_J0014")
                        If IsDBNull(cYM("t1_J0015")) = False Then W5(5) = cYM("t1_J0015")
                        If IsDBNull(cYM("t1_J0017")) = False Then W5(6) = cYM("t1_J0017")
                        If IsDBNull(cYM("t1_J0018")) = False Then W5(7) = cYM("t1_J0018")
                        If IsDBNull(cYM("t1_J0019")) = False Then W5(8) = cYM("t1_J0019")
                    End If
                    '****************************'
                    '　６号データレコードの出力　　　　　　'
                    '****************************'
                    'データの読込み
                    dmySQL = ""
                    ' The second detail query reads seven amounts from JISY08KF732 and, unlike the
                    ' first, has no DIV filter.
                    dmySQL &= "SELECT t1.J4501 As t1_J4501,t1.J4502 As t1_J4502,t1.J4503 As t1_J4503,t1.J4504 As t1_J4504,t1.J4505 As t1_J4505,t1.J4508 As t1_J4508,t1.J4509 As t1_J4509"
                    dmySQL &= " FROM JISY08KF732 As t1"
                    dmySQL &= " WHERE " _
                        & " t1.NENDO='" & workDate.ToString("yyyy/MM/dd") & "'" _
                        & " AND t1.TCD=" & cmd("tb1_TCD") _
            & " AND t1.HCD=" & cmd("tb1_HCD") _
              & " AND t1.KBN   = '" & cmd("tb1_KBN") & "'"

                    ' The reader from the DIV 36 query is disposed here once W5 has copied its
                    ' values.
                    If cYM IsNot Nothing Then cYM.Dispose()
                    cYM = dbj.ExecuteSql2(dmySQL)

                    ' W6 holds the seven JISY08KF732 amounts. Every one of them starts as "0", so
                    ' a missing row yields zeros.
                    Dim W6(7) As String
                    For k As Integer = 0 To 6
                        W6(k) = "0"
                    Next

                    If cYM.HasRows Then
                        cYM.Read()
                        If IsDBNull(cYM("t1_J4501")) = False Then W6(0) = cYM("t1_J4501")
                        If IsDBNull(cYM("t1_J4502")) = False Then W6(1) = cYM("t1_J4502")
                        If IsDBNull(cYM("t1_J4503")) = False Then W6(2) = cYM("t1_J4503")
                        If IsDBNull(cYM("t1_J4504")) = False Then W6(3) = cYM("t1_J4504")
                        If IsDBNull(cYM("t1_J4505")) = False Then W6(4) = cYM("t1_J4505")
                        If IsDBNull(cYM("t1_J4508")) = False Then W6(5) = cYM("t1_J4508")
                        If IsDBNull(cYM("t1_J4509")) = False Then W6(6) = cYM("t1_J4509")
                    End If

                    ' These aliases map the detail values onto output positions: W6_1 to W7_2 come
                    ' from the DIV 36 row and W7_3 to W7_9 come from JISY08KF732.
                    Dim W6_1 As String = W5(0)
                    Dim W6_2 As String = W5(1)
                    Dim W6_3 As String = W5(2)
                    Dim W6_4 As String = W5(3)
                    Dim W6_5 As String = W5(4)
                    Dim W6_6 As String = W5(5)
                    Dim W6_7 As String = W5(6)
                    Dim W7_1 As String = W5(7)
                    Dim W7_2 As String = W5(8)
                    Dim W7_3 As String = W6(0)
                    Dim W7_4 As String = W6(1)
                    Dim W7_5 As String = W6(2)
                    Dim W7_6 As String = W6(3)
                    Dim W7_7 As String = W6(4)
                    Dim W7_8 As String = W6(5)
                    Dim W7_9 As String = W6(6)

                    ' OUTCNT is raised before the resize, so the new record sits at the new
                    ' OUTCNT. It is never reset here, which is why records accumulate across
                    ' calls.
                    OUTCNT = OUTCNT + 1
                    ' ReDim Preserve can only change the last dimension, so each record is a
                    ' column indexed by OUTCNT and the field bound stays 200.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Example: a NENDO of 2020/04/01 gives "20".
                    JISYFDW(0, OUTCNT) = Date.Parse(cmd("tb1_NENDO")).ToString("yy")     'データ年度                     0
                    ' Val drops leading zeros and ToString("00") restores the width, so a TCD of 5
                    ' gives "05". HCD uses the same rule with three digits, so 7 gives "007".
                    JISYFDW(1, OUTCNT) = (Val(cmd("tb1_TCD"))).ToString("00")            '都道府県番号                   1
                    JISYFDW(2, OUTCNT) = (Val(cmd("tb1_HCD"))).ToString("000")           '保険者番号                     2
                    JISYFDW(3, OUTCNT) = ("08")                                          'レコード番号                   3
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                  'レコード作成日               4,5,6
                    ' The insurer class is looked up per record from 保険者マスタ by the row's HCD and
                    ' TCD, and only its first digit-width value is kept.
                    JISYFDW(5, OUTCNT) = (Val(Refer2("保険者マスタ", "DIV", "HCD=" & cmd("tb1_HCD") & " and TCD=" & cmd("tb1_TCD")))).ToString("0")       '保険者区分       7
                    JISYFDW(6, OUTCNT) = New String(" ", 84)
                    '' Byte数 = Asc ''
                    JISYFDW(47, OUTCNT) = If(LenB(cmd("tb1_J0001")) < 10, cmd("tb1_J0001") & New String(" ", 10 - LenB(cmd("tb1_J0001"))), cmd("tb1_J0001"))  ' 氏名                        47
                    ' Each amount becomes a 13-character field made of "0" for zero or positive
                    ' values, or "-" for negative ones, followed by the absolute value padded to
                    ' 12 digits. For example, -1234 gives "-000000001234".
                    JISYFDW(77, OUTCNT) = If(cmd("tb1_J0011") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0011"))).ToString("000000000000")        '法第百二十六条の二　　　　　　　  77
                    JISYFDW(78, OUTCNT) = If(cmd("tb1_J0012") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0012"))).ToString("000000000000")        '法第百二十六条の四第一項　　　　  78
                    JISYFDW(79, OUTCNT) = If(cmd("tb1_J0013") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0013"))).ToString("000000000000")        '法第百二十七条第一項第一号　　　  79
                    JISYFDW(80, OUTCNT) = If(cmd("tb1_J0014") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0014"))).ToString("000000000000")        '法第百二十七条第一項第二号 　　　  80
                    JISYFDW(81, OUTCNT) = If(cmd("tb1_J0015") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0015"))).ToString("000000000000")        '法第百二十七条第一項第三号　　　　81
                    ' J0017 alone is multiplied by 100000 before formatting, so 0.5 is written as
                    ' "0000000050000". Any digits left beyond that scale would still appear in the
                    ' fixed 12-digit format.
                    JISYFDW(82, OUTCNT) = If(cmd("tb1_J0017") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0017") * 100000)).ToString("000000000000")        '生活保護法第十八条第一項　　　　　82
                    JISYFDW(83, OUTCNT) = If(cmd("tb1_J0018") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0018"))).ToString("000000000000")        '介護従事者処遇改善臨時特例交付金　83
                    JISYFDW(84, OUTCNT) = If(cmd("tb1_J0019") >= 0, "0", "-") & Math.Abs(Decimal.Parse(cmd("tb1_J0019"))).ToString("000000000000")        '介護職員処遇改善交付金　　　　　  84
                    '(94)氏名  (10)
                    JISYFDW(48, OUTCNT) = (If(LenB(W6_1) < 10, W6_1 & New String(" ", 10 - LenB(W6_1)), W6_1))
                    ' An amount whose detail query finds no row or a NULL is still "0" and is
                    ' written as zero.
                    JISYFDW(85, OUTCNT) = If(W6_2 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_2)).ToString("000000000000")   '3ページ第61号  85
                    ' Fields 85 to 92 use the same sign-plus-12-digit rule on values taken from
                    ' the DIV 36 row instead of the summary row.
                    JISYFDW(86, OUTCNT) = If(W6_3 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_3)).ToString("000000000000")   '第五十二号　  86
                    JISYFDW(87, OUTCNT) = If(W6_4 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_4)).ToString("000000000000")   '第五十五号　  87
                    JISYFDW(88, OUTCNT) = If(W6_5 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_5)).ToString("000000000000")   '第五十七号　  88
                    JISYFDW(89, OUTCNT) = If(W6_6 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_6)).ToString("000000000000")   '生保第十八条　 89
                    ' W6_7 carries the DIV 36 row's J0017, so it gets the same 100000 scaling as
                    ' field 82.
                    JISYFDW(90, OUTCNT) = If(W6_7 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W6_7 * 100000)).ToString("000000000000")   '四十八条　   90
                    JISYFDW(91, OUTCNT) = If(W7_1 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_1)).ToString("000000000000")   '六十一条現計　 91
                    JISYFDW(92, OUTCNT) = If(W7_2 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_2)).ToString("000000000000")   '四十八条現計　 92
                    ' Fields 93 to 99 come from JISY08KF732, in the order of its select list from
                    ' J4501 to J4509.
                    JISYFDW(93, OUTCNT) = If(W7_3 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_3)).ToString("000000000000")   '51-1.2q 　　 93
                    JISYFDW(94, OUTCNT) = If(W7_4 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_4)).ToString("000000000000")   '51-3q  　　 94
                    JISYFDW(95, OUTCNT) = If(W7_5 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_5)).ToString("000000000000")   '51-4q  　　 95
                    JISYFDW(96, OUTCNT) = If(W7_6 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_6)).ToString("000000000000")   '52-1q  　  　96
                    JISYFDW(97, OUTCNT) = If(W7_7 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_7)).ToString("000000000000")   '52-ロ q  　97
                    JISYFDW(98, OUTCNT) = If(W7_8 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_8)).ToString("000000000000")   '56-1　 　 98
                    JISYFDW(99, OUTCNT) = If(W7_9 >= 0, "0", "-") & Math.Abs(Decimal.Parse(W7_9)).ToString("000000000000")   '特別児童    99
                Loop
            End If
            ' After the loop, control jumps past the handler to the label that sets the True
            ' result. The Finally block still runs first and disposes the readers.
            GoTo LOOPEND1
        Catch ex As Exception
            ' Any failure, including a parse error on a single field, aborts the whole call. The
            ' records appended before the failure stay in JISYFDW and OUTCNT.
            Throw New Exception("DJOY070311F08 " + ex.Message, ex)
        Finally
            ' cYM is checked separately because it is still Nothing when no summary row was read.
            If cYM IsNot Nothing Then cYM.Dispose()
            If cmd IsNot Nothing Then
                cmd.Dispose()
            End If
        End Try
LOOPEND1:
        DJOY070311F08 = True
    End Function
End Class
