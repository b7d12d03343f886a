' Builds fixed-format report records from the JISY08F31D and JISY08F32D tables for a range of
' years, one prefecture and either one insurer or every insurer that passes the filters. A summary
' query selects the DIV=8 rows that pass the insurer-master and report-master checks. For each of
' those rows, two detail queries fetch the DIV=9 row of JISY08F31D and the JISY08F32D row with the
' same NENDO, TCD and HCD. The values are formatted as strings and appended as a new column of the
' two-dimensional JISYFDW array, with OUTCNT as the running column index; both are kept outside
' this function, so records build up across calls.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Returns True once every matching row has been appended. Any failure is raised as an
    ''' exception rather than returned as False.
    ''' </summary>
    Public Function DJOY07034F02(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' stSQL holds the single summary query; st2SQL is rebuilt twice for each summary row, once
        ' per detail query.
        Dim stSQL = ""
        Dim st2SQL = ""
        ' jdr1 walks the summary rows and stays open for the whole loop, while jdr is reopened for
        ' each detail query.
        Dim jdr1 As OdbcDataReader
        Dim jdr As OdbcDataReader      '06.05.16

        ' The summary row supplies NENDO, TCD and HCD as keys for the detail queries, and J0001 to
        ' J0019 for output fields 47 and 77 to 85.
        stSQL = "Select "
        stSQL = stSQL + " tb1.NENDO As tb1_NENDO"       '介護年度
        stSQL = stSQL + ", tb1.TCD As tb1_TCD"          '⇒都道府県番号
        stSQL = stSQL + ", tb1.HCD As tb1_HCD"          '⇒保険者番号
        stSQL = stSQL + ", tb1.J0001 As tb1_J0001"      '再掲　前期  当月事業対象者
        stSQL = stSQL + ", tb1.J0011 As tb1_J0011"      '介護予防　子の費用額
        stSQL = stSQL + ", tb1.J0012 As tb1_J0012"      '介護予防　子の給付額
        stSQL = stSQL + ", tb1.J0013 As tb1_J0013"      '介護予防　費用　合計　子
        stSQL = stSQL + ", tb1.J0014 As tb1_J0014"      '介護予防　孫の費用額
        stSQL = stSQL + ", tb1.J0015 As tb1_J0015"      '介護予防　孫の給付額
        stSQL = stSQL + ", tb1.J0016 As tb1_J0016"      '介護予防　費用　合計　孫
        stSQL = stSQL + ", tb1.J0017 As tb1_J0017"      '介護予防　１件当たり
        stSQL = stSQL + ", tb1.J0018 As tb1_J0018"      '総合事業　子の給付額
        stSQL = stSQL + ", tb1.J0019 As tb1_J0019"      '総合事業　孫の給付額

        stSQL = stSQL + ", tb1.NENDO  As tb1_NENDO "
        stSQL = stSQL + ", tb1.TCD  As tb1_TCD "
        stSQL = stSQL + ", tb1.HCD  As tb1_HCD "


        stSQL = stSQL + " from JISY08F31D As tb1 "


        ' With an empty insurer number, every insurer in the prefecture that passes the filters is
        ' included. Otherwise the same filter gains an HCD condition and returns only that
        ' insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' BETWEEN includes both year bounds, and quotes in them are doubled before they are
            ' embedded. A row is kept only if its HCD/TCD pair exists in 保険者マスタ and 報告マスタ gives
            ' J_FPD=1 for it. HCD values 901 through 914 are excluded by string comparison.
            stSQL = stSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                               "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                               " and   tb1.DIV=8 " & _
                               "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " & _
                               "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                               "  and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            stSQL = stSQL & " where  tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & _
                               "  and   tb1.TCD=" & ToSqlNumber(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                               "  and   tb1.HCD=" & ToSqlNumber(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
                               "  and   tb1.DIV=8 " & _
                               "and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD)  " & _
                               "and   (select J_FPD from 報告マスタ where TCD=tb1.TCD " & _
                               "  and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') "

        End If

        ' Preset to False, but the Catch below rethrows, so the function never returns this value.
        DJOY07034F02 = False

        Try

            ' dbj.ExecuteSql2 returns a general result that is cast to an ODBC reader. If the cast
            ' fails, the exception is wrapped by the Catch below.
            jdr1 = DirectCast(dbj.ExecuteSql2(stSQL), OdbcDataReader)

            ' With no summary rows nothing is appended, OUTCNT is unchanged, and the function
            ' still returns True.
            If jdr1.HasRows = True Then

                While jdr1.Read
                    ' NENDO is converted to Date implicitly, which Option Strict Off allows. A
                    ' value that cannot be converted throws.
                    Dim Ck年度 As Date = jdr1("tb1_NENDO")


                    '--------------------------------------------------------------------------------------------------
                    '詳細項目の取り出し
                    '--------------------------------------------------------------------------------------------------

                    st2SQL = ""
                    ' Same table as the summary query but a different DIV, so this fetches the
                    ' companion row for the same year, prefecture and insurer.
                    st2SQL = st2SQL & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0016 As t1_J0016,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019"
                    st2SQL = st2SQL & " FROM JISY08F31D As t1"
                    ' The year is re-rendered as yyyy/MM/dd for the comparison. TCD and HCD are
                    ' inserted unquoted, exactly as the reader returns them.
                    st2SQL = st2SQL & " WHERE  t1.NENDO='" & Ck年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jdr1("tb1_TCD") & " AND t1.HCD=" & jdr1("tb1_HCD")
                    ' 1+8 is evaluated by the database as 9, so the detail row is DIV=9 while the
                    ' summary row is DIV=8.
                    st2SQL = st2SQL & " AND t1.DIV=1+8"

                    ' Releases the reader from the previous query before the variable is replaced.
                    If jdr IsNot Nothing Then jdr.Dispose()
                    jdr = DirectCast(dbj.ExecuteSql2(st2SQL), OdbcDataReader)

                    ' Eleven slots, 0 to 10; only indexes 0 to 9 are filled below.
                    Dim JH1(10) As String
                    ' Presets the slots that later go through the signed 13-character amount
                    ' formatting. Slots 0 and 7 are not preset here.
                    For Each k As Integer In {1, 2, 3, 4, 5, 6, 8, 9}
                        JH1(k) = "0"
                    Next

                    If jdr.HasRows = True Then
                        ' Only the first matching detail row is used; any further rows are
                        ' ignored.
                        jdr.Read()

                        ' Each non-NULL column replaces its slot, converted implicitly to String.
                        ' A NULL column keeps the slot's current value.
                        If IsDBNull(jdr("t1_J0001")) = False Then JH1(0) = jdr("t1_J0001")
                        If IsDBNull(jdr("t1_J0011")) = False Then JH1(1) = jdr("t1_J0011")
                        If IsDBNull(jdr("t1_J0012")) = False Then JH1(2) = jdr("t1_J0012")
                        If IsDBNull(jdr("t1_J0013")) = False Then JH1(3) = jdr("t1_J0013")
                        If IsDBNull(jdr("t1_J0014")) = False Then JH1(4) = jdr("t1_J0014")
                        If IsDBNull(jdr("t1_J0015")) = False Then JH1(5) = jdr("t1_J0015")
                        If IsDBNull(jdr("t1_J0016")) = False Then JH1(6) = jdr("t1_J0016")
                        If IsDBNull(jdr("t1_J0017")) = False Then JH1(7) = jdr("t1_J0017")
                        If IsDBNull(jdr("t1_J0018")) = False Then JH1(8) = jdr("t1_J0018")
                        If IsDBNull(jdr("t1_J0019")) = False Then JH1(9) = jdr("t1_J0019")

                    End If


                    ' The second detail query reads JISY08F32D for the same key. It has no DIV
                    ' condition and skips column J1507.
                    st2SQL = ""

                    st2SQL = st2SQL & "SELECT t1.J1501 As t1_J1501,t1.J1502 As t1_J1502,t1.J1503 As t1_J1503,t1.J1504 As t1_J1504,t1.J1505 As t1_J1505,t1.J1506 As t1_J1506,t1.J1508 As t1_J1508,t1.J1509 As t1_J1509"
                    st2SQL = st2SQL & " FROM JISY08F32D As t1"
                    ' Same year, prefecture and insurer key as the DIV=9 query above.
                    st2SQL = st2SQL & " WHERE  t1.NENDO='" & Ck年度.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & jdr1("tb1_TCD") & " AND t1.HCD=" & jdr1("tb1_HCD")

                    ' Disposes the DIV=9 reader before opening the JISY08F32D reader.
                    If jdr IsNot Nothing Then jdr.Dispose()
                    jdr = DirectCast(dbj.ExecuteSql2(st2SQL), OdbcDataReader)


                    ' Nine slots are allocated, but only 0 to 7 are used. All eight start as "0",
                    ' so a missing row or NULL column is output as zero.
                    Dim JH2(8) As String
                    For k As Integer = 0 To 7
                        JH2(k) = "0"
                    Next
                    If jdr.HasRows = True Then
                        ' As above, only the first JISY08F32D row is read.
                        jdr.Read()
                        If IsDBNull(jdr("t1_J1501")) = False Then JH2(0) = jdr("t1_J1501")
                        If IsDBNull(jdr("t1_J1502")) = False Then JH2(1) = jdr("t1_J1502")
                        If IsDBNull(jdr("t1_J1503")) = False Then JH2(2) = jdr("t1_J1503")
                        If IsDBNull(jdr("t1_J1504")) = False Then JH2(3) = jdr("t1_J1504")
                        If IsDBNull(jdr("t1_J1505")) = False Then JH2(4) = jdr("t1_J1505")
                        If IsDBNull(jdr("t1_J1506")) = False Then JH2(5) = jdr("t1_J1506")
                        ' J1508 and J1509 go to slots 6 and 7, because J1507 is not selected.
                        If IsDBNull(jdr("t1_J1508")) = False Then JH2(6) = jdr("t1_J1508")
                        If IsDBNull(jdr("t1_J1509")) = False Then JH2(7) = jdr("t1_J1509")
                    End If

                    ' The JISY08F31D DIV=9 values in slot order: wc1 is J0001, used for field 48,
                    ' and wc2 to wcA are J0011 to J0019, used for fields 86 to 94.
                    Dim wc1_J3002 As String = JH1(0)
                    Dim wc2_J3002 As String = JH1(1)
                    Dim wc3_J3002 As String = JH1(2)
                    Dim wc4_J3002 As String = JH1(3)
                    Dim wc5_J3002 As String = JH1(4)
                    Dim wc6_J3002 As String = JH1(5)
                    Dim wc7_J3002 As String = JH1(6)
                    Dim wc8_J3002 As String = JH1(7)
                    Dim wc9_J3002 As String = JH1(8)
                    Dim wcA_J3002 As String = JH1(9)

                    ' The JISY08F32D values in slot order, used for fields 95 to 102.
                    Dim wc1_J3004 As String = JH2(0)
                    Dim wc2_J3004 As String = JH2(1)
                    Dim wc3_J3004 As String = JH2(2)
                    Dim wc4_J3004 As String = JH2(3)
                    Dim wc5_J3004 As String = JH2(4)
                    Dim wc6_J3004 As String = JH2(5)
                    Dim wc7_J3004 As String = JH2(6)
                    Dim wc8_J3004 As String = JH2(7)


                    ' Each summary row becomes the next column. The first one written in a call is
                    ' the value OUTCNT had on entry plus one.
                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can change only the last dimension, so the field axis stays
                    ' fixed at 0 to 200 while the record axis grows. Existing columns are kept,
                    ' and fields this function does not set stay Nothing. Field 0 just above is
                    ' the two-digit year from NENDO.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '--------------------------------------------------------------------------------------------------

                    JISYFDW(0, OUTCNT) = Date.Parse(jdr1("tb1_NENDO")).ToString("yy") '介護年度
                    ' Val makes the prefecture number numeric before padding, so 1 becomes "01"
                    ' and 13 stays "13".
                    JISYFDW(1, OUTCNT) = Val(jdr1("tb1_TCD")).ToString("00")          '⇒都道府県番号
                    ' The insurer number is padded to three digits the same way, so 5 becomes
                    ' "005".
                    JISYFDW(2, OUTCNT) = Val(jdr1("tb1_HCD")).ToString("000")         '⇒保険者番号
                    ' A fixed report-type code, the same for every record.
                    JISYFDW(3, OUTCNT) = "02"                                     '報告書種別('02'=事業状況及び保険料)

                    Dim sysdate As Date
                    ' Today's date is read for each record, so a run that crosses midnight can
                    ' stamp records with different dates.
                    sysdate = System.DateTime.Today
                    ' Rendered as two-digit year, month and day with no separators.
                    JISYFDW(4, OUTCNT) = sysdate.ToString("yyMMdd")               '作成年月日

                    ' Looked up by HCD and TCD; Val turns an empty or non-numeric result into 0.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & jdr1("tb1_HCD") & " and TCD=" & jdr1("tb1_TCD"))).ToString("0")   '保険者種別コード

                    ' Field 6 is filled with 84 blanks.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)


                    '-----------------------------------------------------------------------
                    '当月の事業対象者
                    '前期
                    JISYFDW(47, OUTCNT) = If(LenB(jdr1("tb1_J0001")) < 10, jdr1("tb1_J0001") & New String(" ", 10 - LenB(jdr1("tb1_J0001"))), jdr1("tb1_J0001"))                                      '事業対象者

                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
                    '前期、合計
                    '⇒子　費用額
                    JISYFDW(77, OUTCNT) = If(jdr1("tb1_J0011") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0011"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0011"))).ToString("000000000000"))
                    '⇒子　給付額
                    JISYFDW(78, OUTCNT) = If(jdr1("tb1_J0012") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0012"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0012"))).ToString("000000000000"))
                    '⇒子　費用合計
                    JISYFDW(79, OUTCNT) = If(jdr1("tb1_J0013") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0013"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0013"))).ToString("000000000000"))
                    '孫
                    '⇒孫　費用額
                    JISYFDW(80, OUTCNT) = If(jdr1("tb1_J0014") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0014"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0014"))).ToString("000000000000"))
                    '⇒孫　給付額
                    JISYFDW(81, OUTCNT) = If(jdr1("tb1_J0015") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0015"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0015"))).ToString("000000000000"))
                    '⇒孫　費用合計
                    JISYFDW(82, OUTCNT) = If(jdr1("tb1_J0016") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0016"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0016"))).ToString("000000000000"))
                    '⇒１件当たり金額
                    JISYFDW(83, OUTCNT) = If(jdr1("tb1_J0017") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0017") * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0017") * 100000)).ToString("000000000000"))

                    '⇒総合事業　子の給付額
                    JISYFDW(84, OUTCNT) = If(jdr1("tb1_J0018") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0018"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0018"))).ToString("000000000000"))
                    '⇒総合事業　孫の給付額
                    JISYFDW(85, OUTCNT) = If(jdr1("tb1_J0019") >= 0, "0" & Math.Abs(Decimal.Parse(jdr1("tb1_J0019"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(jdr1("tb1_J0019"))).ToString("000000000000"))

                    '前期　ここまで
                    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''


                    JISYFDW(48, OUTCNT) = If(LenB(wc1_J3002) < 10, wc1_J3002 & New String(" ", 10 - LenB(wc1_J3002)), wc1_J3002)

                    ' Each amount field is 13 characters: "0" for zero or positive, "-" for
                    ' negative, then the absolute value as 12 zero-padded digits rounded to a
                    ' whole number. For example, 1234 gives "0000000001234" and -1234 gives
                    ' "-000000001234". Values of 13 or more digits lengthen the field rather than
                    ' being cut. If the detail row is missing or a column is NULL, the value stays
                    ' "0" and is written as zero.
                    JISYFDW(86, OUTCNT) = If(wc2_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc2_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc2_J3002)).ToString("000000000000"))
                    ' Fields 86 to 94 take the DIV=9 values in the same order that fields 77 to 85
                    ' take the summary values. Comparing a String with 0 converts it to a number
                    ' under Option Strict Off, so non-numeric text throws.
                    JISYFDW(87, OUTCNT) = If(wc3_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc3_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc3_J3002)).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(wc4_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc4_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc4_J3002)).ToString("000000000000"))
                    JISYFDW(89, OUTCNT) = If(wc5_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc5_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc5_J3002)).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(wc6_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc6_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc6_J3002)).ToString("000000000000"))

                    JISYFDW(91, OUTCNT) = If(wc7_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc7_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc7_J3002)).ToString("000000000000"))
                    ' Like field 83, the per-case value is scaled by 100000 before rounding. For
                    ' example, 1.5 becomes 150000 and is written as "0000000150000".
                    JISYFDW(92, OUTCNT) = If(wc8_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc8_J3002 * 100000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc8_J3002 * 100000)).ToString("000000000000"))
                    JISYFDW(93, OUTCNT) = If(wc9_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wc9_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc9_J3002)).ToString("000000000000"))
                    JISYFDW(94, OUTCNT) = If(wcA_J3002 >= 0, "0" & Math.Abs(Decimal.Parse(wcA_J3002)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wcA_J3002)).ToString("000000000000"))

                    ' Fields 95 to 102 take J1501 to J1506, J1508 and J1509 in that order, in the
                    ' same signed 13-character form.
                    JISYFDW(95, OUTCNT) = If(wc1_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc1_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc1_J3004)).ToString("000000000000"))
                    JISYFDW(96, OUTCNT) = If(wc2_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc2_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc2_J3004)).ToString("000000000000"))
                    JISYFDW(97, OUTCNT) = If(wc3_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc3_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc3_J3004)).ToString("000000000000"))
                    JISYFDW(98, OUTCNT) = If(wc4_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc4_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc4_J3004)).ToString("000000000000"))
                    JISYFDW(99, OUTCNT) = If(wc5_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc5_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc5_J3004)).ToString("000000000000"))
                    JISYFDW(100, OUTCNT) = If(wc6_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc6_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc6_J3004)).ToString("000000000000"))
                    JISYFDW(101, OUTCNT) = If(wc7_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc7_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc7_J3004)).ToString("000000000000"))
                    JISYFDW(102, OUTCNT) = If(wc8_J3004 >= 0, "0" & Math.Abs(Decimal.Parse(wc8_J3004)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wc8_J3004)).ToString("000000000000"))

                End While

            End If

        Catch ex As Exception
            ' The message is prefixed with the function name and the original exception is kept as
            ' the inner exception, so callers learn of any failure only through this exception.
            Throw New Exception("DJOY07034F02 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. A reader that was never opened is still
            ' Nothing and is skipped.
            If jdr IsNot Nothing Then jdr.Dispose()
            If jdr1 IsNot Nothing Then
                jdr1.Dispose()
            End If
        End Try
        ' Reached only when no exception was raised, whether or not any rows were appended.
        DJOY07034F02 = True


    End Function

End Class
