' Builds fixed-width output records from a year range of rows in JISY07001B for one prefecture,
' either for every qualifying insurer or for a single one. For each row of the main query, a
' second query reads J2191 from JISY07002B for the same year, prefecture and insurer. Each row
' adds one column to the class-level JISYFDW array and raises the shared OUTCNT counter, so
' records from earlier calls are kept and new ones follow them. Amounts become 13-character signed
' strings and budget codes are padded with spaces. Header fields hold the year, codes, a form type
' and today's date. Any failure is rethrown with the method name added to the message.
Imports System
Imports System.Data.Odbc
Imports System.Linq
Imports System.Web
Imports itextsharp.text
Imports itextsharp.text.pdf

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' 国保組合決算状況（年報）
    ''' </summary>
    Public Function DJOY060062(ByVal g開始年度 As String，ByVal g終了年度 As String，ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String，ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' rtn is returned only after the Try finishes without an exception, because every failure
        ' leaves through the rethrow in the Catch. A call that returns therefore always gives
        ' True.
        Dim rtn As Boolean
        ' dr reads the main query and stays open while dr2 is opened and closed once for each of
        ' its rows.
        Dim dr As Data.Odbc.OdbcDataReader = Nothing
        ' dr2 is reused for every row's lookup. Each one is closed inside the loop, and the
        ' Finally disposes whichever reader was opened last.
        Dim dr2 As Data.Odbc.OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        ' sqlstr2 is rebuilt from an empty string for each row of the main query.
        Dim sqlstr2 As String = ""

        ' Every column below is later read by its alias, so renaming an alias also means changing
        ' the matching dr(...) lookup.
        sqlstr = "Select "
        ' tb1_NENDO must convert both to Date, for the lookup query, and through DateTime.Parse,
        ' for field 0.
        sqlstr &= " tb1.NENDO As tb1_NENDO"                             '調査年度()
        sqlstr &= ", tb1.TCD As tb1_TCD"                                '都道府県番号()
        ' HCD feeds field 2, the JISY07002B lookup and the Refer2 call.
        sqlstr &= ", tb1.HCD As tb1_HCD"                                '保険者番号()
        ' J2021 and J2031 are written to fields 77 and 78.
        sqlstr &= ", tb1.J2021 As tb1_J2021"                            '経常支出の部　経常支出額
        sqlstr &= ", tb1.J2031 As tb1_J2031"                            '経常収入の部　経常収入額
        ' There are nine income groups, suffix 01 to 09, each with a budget code, a current
        ' budget, a collected amount and a written-off amount. Group n goes to field 46+n for the
        ' code and to fields 76+3n, 77+3n and 78+3n for the amounts. For example, group 1 uses 47,
        ' 79, 80 and 81, and group 9 uses 55, 103, 104 and 105.
        sqlstr &= ", tb1.J200101 As tb1_J200101"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204101 As tb1_J204101"                        '収入　予算現額
        sqlstr &= ", tb1.J204401 As tb1_J204401"                        '収入　収入済額
        sqlstr &= ", tb1.J204501 As tb1_J204501"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200102 As tb1_J200102"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204102 As tb1_J204102"                        '収入　予算現額
        sqlstr &= ", tb1.J204402 As tb1_J204402"                        '収入　収入済額
        sqlstr &= ", tb1.J204502 As tb1_J204502"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200103 As tb1_J200103"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204103 As tb1_J204103"                        '収入　予算現額
        sqlstr &= ", tb1.J204403 As tb1_J204403"                        '収入　収入済額
        sqlstr &= ", tb1.J204503 As tb1_J204503"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200104 As tb1_J200104"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204104 As tb1_J204104"                        '収入　予算現額
        sqlstr &= ", tb1.J204404 As tb1_J204404"                        '収入　収入済額
        sqlstr &= ", tb1.J204504 As tb1_J204504"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200105 As tb1_J200105"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204105 As tb1_J204105"                        '収入　予算現額
        sqlstr &= ", tb1.J204405 As tb1_J204405"                        '収入　収入済額
        sqlstr &= ", tb1.J204505 As tb1_J204505"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200106 As tb1_J200106"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204106 As tb1_J204106"                        '収入　予算現額
        sqlstr &= ", tb1.J204406 As tb1_J204406"                        '収入　収入済額
        sqlstr &= ", tb1.J204506 As tb1_J204506"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200107 As tb1_J200107"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204107 As tb1_J204107"                        '収入　予算現額
        sqlstr &= ", tb1.J204407 As tb1_J204407"                        '収入　収入済額
        sqlstr &= ", tb1.J204507 As tb1_J204507"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200108 As tb1_J200108"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204108 As tb1_J204108"                        '収入　予算現額
        sqlstr &= ", tb1.J204408 As tb1_J204408"                        '収入　収入済額
        sqlstr &= ", tb1.J204508 As tb1_J204508"                        '収入　不納欠損額
        sqlstr &= ", tb1.J200109 As tb1_J200109"                        '収入　予算コード(款-項-目)
        sqlstr &= ", tb1.J204109 As tb1_J204109"                        '収入　予算現額
        sqlstr &= ", tb1.J204409 As tb1_J204409"                        '収入　収入済額
        sqlstr &= ", tb1.J204509 As tb1_J204509"                        '収入　不納欠損額
        ' NENDO and TCD are selected a second time under the same aliases. Both copies carry the
        ' same value, so whichever one dr(...) resolves to gives the same output.
        sqlstr &= ", tb1.NENDO  As tb1_NENDO "                          '調査年度()
        sqlstr &= ", tb1.TCD  As tb1_TCD "                              '都道府県番号()
        ' These four totals come after the income groups and go to fields 107 to 110.
        sqlstr &= ", tb1.J2201 As tb1_J2201"                            '形態別　保険給付金
        sqlstr &= ", tb1.J2205 As tb1_J2205"                            '目的別　款が02、項が01 のレコードの額
        sqlstr &= ", tb1.J2211 As tb1_J2211"                            '経費別　人件費
        sqlstr &= ", tb1.J2215 As tb1_J2215"                            '事業　当該年度における被保険者数
        ' The WHERE clause added below keeps a row only if the insurer exists in 保険者マスタ for the
        ' same prefecture and its 報告マスタ row has J_FPD equal to 1. When there is no 報告マスタ row, the
        ' subquery yields NULL and the row is dropped. HCD values '901' to '914' are also
        ' excluded.
        sqlstr &= " from JISY07001B As tb1 "

        ' An empty insurer number selects every qualifying insurer in the prefecture; otherwise
        ' the same filter is narrowed to one HCD, and the two branches match apart from that
        ' condition. Year bounds are quoted with single quotes doubled. The prefecture and insurer
        ' numbers pass through Val, so only a number reaches the SQL text: "13" gives 13, and
        ' non-numeric text gives 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            '全レコード出力の場合
            sqlstr &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" _
                    & ""
        Else
            '単一保険者出力の場合
            sqlstr &= " where " _
                    & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" _
                    & "   and " _
                    & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and " _
                    & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " _
                    & " and " _
                    & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1" _
                    & " and " _
                    & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914') " _
                    & ""
        End If


        ' rtn is set to False before the Try.
        rtn = False
        Try
            ' If this returns no rows, the loop is skipped, OUTCNT and JISYFDW stay unchanged, and
            ' the method still returns True.
            dr = dbj.ExecuteSql2(sqlstr)
            If dr.HasRows = True Then
                ' Each row read here produces exactly one output record.
                Do While dr.Read

                    ' NENDO is converted to Date so it can be reformatted for the lookup. A value
                    ' that cannot convert raises an exception that ends the whole run through the
                    ' Catch.
                    Dim S_NENDO As Date = dr("tb1_NENDO")
                    sqlstr2 = ""
                    ' J2191 is the only value taken from JISY07002B.
                    sqlstr2 &= "SELECT t1.J2191 As t1_J2191"           '施設・居宅介護等車両の数(人)
                    sqlstr2 &= " FROM JISY07002B As t1"

                    ' The lookup matches the current row's year, prefecture and insurer. The year
                    ' is written as yyyy/MM/dd, where "/" is the current culture's date separator,
                    ' and TCD and HCD are taken straight from the current row.
                    sqlstr2 &= " WHERE " _
                            & "" _
                            & " t1.NENDO='" & S_NENDO.ToString("yyyy/MM/dd") & "' AND t1.TCD=" & dr("tb1_TCD") & " AND t1.HCD=" & dr("tb1_HCD")

                    ' The reader returned here is closed within the same iteration, before the
                    ' next row is read.
                    dr2 = dbj.ExecuteSql2(sqlstr2)
                    ' Only tb2(0) is used. It stays Nothing when the lookup finds no row or
                    ' returns NULL.
                    Dim tb2(1) As String
                    ' AndAlso keeps the NULL check from running when Read finds no row.
                    If dr2.Read() AndAlso Not IsDBNull(dr2("t1_J2191")) Then
                        tb2(0) = dr2("t1_J2191")
                    End If
                    ' Closing here lets dr2 be reassigned on the next iteration.
                    dr2.Close()

                    ' If substitutes "0" for Nothing, so a missing or NULL J2191 is written as a
                    ' zero amount in field 106.
                    Dim J2191 As String = If(tb2(0), "0")

                    ' OUTCNT is shared class state, so this row goes into the next free column.
                    ' For example, with OUTCNT at 3 before this line, the row becomes column 4.
                    OUTCNT += 1
                    ' ReDim Preserve can only resize the last dimension, so records are columns
                    ' and the field bound must stay at 200 (indices 0 to 200) on every resize.
                    ' Fields this method never sets stay Nothing in the new column.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Field 0 holds the last two digits of the year parsed from the NENDO text.
                    JISYFDW(0 ，OUTCNT) = DateTime.Parse(dr("tb1_NENDO")).ToString("yy")                                 ' 01  ：年度．．．．．．．．．．．                  Ａ２ 
                    ' Val followed by "00" pads the prefecture to two digits, so 5 becomes "05"; a
                    ' value above 99 keeps all its digits.
                    JISYFDW(1 ，OUTCNT) = Val(dr("tb1_TCD")).ToString("00")                                              ' 02  ：都道府県番号．．．．．．．．               Ｎ２ 
                    ' The insurer number is padded the same way to three digits, so 12 becomes
                    ' "012".
                    JISYFDW(2 ，OUTCNT) = Val(dr("tb1_HCD")).ToString("000")                                             ' 03  ：保険者番号．．．．．．．．．．．           Ｎ３ 
                    ' Every record from this method carries the same form type.
                    JISYFDW(3 ，OUTCNT) = "02"                                                                           ' 04  ：票種．．．．．．．．．．．．．．．．．．   Ｎ２ 
                    ' Today's date is written as six digits. It is evaluated for each row, so rows
                    ' written across midnight carry different dates.
                    JISYFDW(4 ，OUTCNT) = Date.Today.ToString("yyMMdd")                                                  ' 05  ：作成年月日．．．．．．．．．．．


                    ' The lookup filters 保険者マスタ on HCD and TCD. Val then "0" reduces
                    ' the result to a whole number.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & dr("tb1_HCD") & " and TCD=" & dr("tb1_TCD"))).ToString("0")         ' 06  : 国保区分．．．．．．．．．．．             Ｎ 1
                    ' Field 6 is a fixed block of 84 spaces.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)                                                             ' 07 ：（空白）．．．．．．．．．．．．．．．．．

                    '＝＝＝調査票の枠の出力完了＝＝＝

                    JISYFDW(77 ，OUTCNT) = If(dr("tb1_J2021") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2021"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2021"))).ToString("000000000000"))                                    ' 83 : 経常支出額．．．．．．．．．．．．．．．

                    ' This line and field 77 use the signed amount format. A value of zero or more
                    ' gets "0" and a negative value gets "-", followed by the absolute value
                    ' padded to 12 digits, giving 13 characters. For example, 56 gives
                    ' "0000000000056" and -1234 gives "-000000001234". The format has no decimal
                    ' places. A value with more than 12 integer digits is not cut, so the field
                    ' grows longer.
                    JISYFDW(78 ，OUTCNT) = If(dr("tb1_J2031") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2031"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2031"))).ToString("000000000000"))                                    ' 88 : 経常収入額．．．．．．．．．．．．．．．

                    ' The budget code gets spaces on the right until modString.LenB reports 10.
                    ' For example, a LenB of 7 adds 3 spaces. Codes reporting 10 or more are kept
                    ' whole and not cut.
                    JISYFDW(47 ，OUTCNT) = If(modString.LenB(dr("tb1_J200101")) < 10 ，dr("tb1_J200101") & New String(" " ， 10 - modString.LenB(dr("tb1_J200101"))) ，dr("tb1_J200101"))                                ' 128: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(79 ，OUTCNT) = If(dr("tb1_J204101") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204101"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204101"))).ToString("000000000000"))                                    ' 151: 収入　予算現額．．．．．．．．．．．．．．．
                    ' Collected amounts differ from the other amounts. They are multiplied by
                    ' 100000 before formatting and always get a leading "0", so no minus sign is
                    ' written. For example, 1.5 gives "0000000150000" and -2 gives
                    ' "0000000200000".
                    JISYFDW(80 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204401") * 100000)).ToString("000000000000").ToString              ' 174: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(81 ，OUTCNT) = If(dr("tb1_J204501") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204501"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204501"))).ToString("000000000000"))                                    ' 197: 収入　不納欠損額．．．．．．．．．．．．．．．
                    ' Each later group repeats the group-1 lines, with the code field index raised
                    ' by one and the amount indices raised by three.
                    JISYFDW(48 ，OUTCNT) = If(modString.LenB(dr("tb1_J200102")) < 10 ，dr("tb1_J200102") & New String(" " ， 10 - modString.LenB(dr("tb1_J200102"))) ，dr("tb1_J200102"))                                ' 219: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(82 ，OUTCNT) = If(dr("tb1_J204102") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204102"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204102"))).ToString("000000000000"))                                    ' 242: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(83 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204402") * 100000)).ToString("000000000000").ToString              ' 265: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(84 ，OUTCNT) = If(dr("tb1_J204502") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204502"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204502"))).ToString("000000000000"))                                    ' 288: 収入　不納欠損額．．．．．．．．．．．．．．．
                    JISYFDW(49 ，OUTCNT) = If(modString.LenB(dr("tb1_J200103")) < 10 ，dr("tb1_J200103") & New String(" " ， 10 - modString.LenB(dr("tb1_J200103"))) ，dr("tb1_J200103"))                                ' 310: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(85 ，OUTCNT) = If(dr("tb1_J204103") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204103"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204103"))).ToString("000000000000"))                                    ' 333: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(86 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204403") * 100000)).ToString("000000000000").ToString              ' 356: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(87 ，OUTCNT) = If(dr("tb1_J204503") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204503"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204503"))).ToString("000000000000"))                                    ' 379: 収入　不納欠損額．．．．．．．．．．．．．．．
                    JISYFDW(50 ，OUTCNT) = If(modString.LenB(dr("tb1_J200104")) < 10 ，dr("tb1_J200104") & New String(" " ， 10 - modString.LenB(dr("tb1_J200104"))) ，dr("tb1_J200104"))                                ' 401: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(88 ，OUTCNT) = If(dr("tb1_J204104") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204104"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204104"))).ToString("000000000000"))                                    ' 424: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(89 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204404") * 100000)).ToString("000000000000").ToString              ' 447: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(90 ，OUTCNT) = If(dr("tb1_J204504") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204504"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204504"))).ToString("000000000000"))                                    ' 470: 収入　不納欠損額．．．．．．．．．．．．．．．
                    ' Group 5 uses code field 51 and amount fields 91 to 93, following the same
                    ' pattern.
                    JISYFDW(51 ，OUTCNT) = If(modString.LenB(dr("tb1_J200105")) < 10 ，dr("tb1_J200105") & New String(" " ， 10 - modString.LenB(dr("tb1_J200105"))) ，dr("tb1_J200105"))                                ' 492: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(91 ，OUTCNT) = If(dr("tb1_J204105") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204105"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204105"))).ToString("000000000000"))                                    ' 515: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(92 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204405") * 100000)).ToString("000000000000").ToString              ' 538: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(93 ，OUTCNT) = If(dr("tb1_J204505") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204505"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204505"))).ToString("000000000000"))                                    ' 561: 収入　不納欠損額．．．．．．．．．．．．．．．
                    JISYFDW(52 ，OUTCNT) = If(modString.LenB(dr("tb1_J200106")) < 10 ，dr("tb1_J200106") & New String(" " ， 10 - modString.LenB(dr("tb1_J200106"))) ，dr("tb1_J200106"))                                ' 583: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(94 ，OUTCNT) = If(dr("tb1_J204106") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204106"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204106"))).ToString("000000000000"))                                    ' 606: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(95 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204406") * 100000)).ToString("000000000000").ToString              ' 629: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(96 ，OUTCNT) = If(dr("tb1_J204506") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204506"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204506"))).ToString("000000000000"))                                    ' 652: 収入　不納欠損額．．．．．．．．．．．．．．．
                    JISYFDW(53 ，OUTCNT) = If(modString.LenB(dr("tb1_J200107")) < 10 ，dr("tb1_J200107") & New String(" " ， 10 - modString.LenB(dr("tb1_J200107"))) ，dr("tb1_J200107"))                                ' 674: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(97 ，OUTCNT) = If(dr("tb1_J204107") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204107"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204107"))).ToString("000000000000"))                                    ' 697: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(98 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204407") * 100000)).ToString("000000000000").ToString              ' 720: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(99 ，OUTCNT) = If(dr("tb1_J204507") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204507"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204507"))).ToString("000000000000"))                                    ' 743: 収入　不納欠損額．．．．．．．．．．．．．．．
                    JISYFDW(54 ，OUTCNT) = If(modString.LenB(dr("tb1_J200108")) < 10 ，dr("tb1_J200108") & New String(" " ， 10 - modString.LenB(dr("tb1_J200108"))) ，dr("tb1_J200108"))                                ' 765: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(100 ，OUTCNT) = If(dr("tb1_J204108") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204108"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204108"))).ToString("000000000000"))                                    ' 788: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(101 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204408") * 100000)).ToString("000000000000").ToString              ' 811: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(102 ，OUTCNT) = If(dr("tb1_J204508") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204508"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204508"))).ToString("000000000000"))                                    ' 834: 収入　不納欠損額．．．．．．．．．．．．．．．
                    ' Group 9 is the last income group. Its amounts end at field 105, just before
                    ' J2191 in field 106.
                    JISYFDW(55 ，OUTCNT) = If(modString.LenB(dr("tb1_J200109")) < 10 ，dr("tb1_J200109") & New String(" " ， 10 - modString.LenB(dr("tb1_J200109"))) ，dr("tb1_J200109"))                                ' 856: 収入　予算コード(款-項-目)．．．．．．．．．．
                    JISYFDW(103 ，OUTCNT) = If(dr("tb1_J204109") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204109"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204109"))).ToString("000000000000"))                                    ' 879: 収入　予算現額．．．．．．．．．．．．．．．
                    JISYFDW(104 ，OUTCNT) = "0" & Math.Abs(Decimal.Parse(dr("tb1_J204409") * 100000)).ToString("000000000000").ToString              ' 902: 収入　収入済額．．．．．．．．．．．．．．．
                    JISYFDW(105 ，OUTCNT) = If(dr("tb1_J204509") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J204509"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J204509"))).ToString("000000000000"))                                    ' 925: 収入　不納欠損額．．．．．．．．．．．．．．．
                    ' J2191 is a string here, so CDbl decides the sign and Decimal.Parse reads the
                    ' digits. The substituted "0" gives "0000000000000".
                    JISYFDW(106 ，OUTCNT) = If(CDbl(J2191) >= 0 ，"0" & Math.Abs(Decimal.Parse(J2191)).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(J2191)).ToString("000000000000"))                                    ' 493: 施設・居宅介護等車両の数(人)．．．．．．．．
                    ' The four totals from JISY07001B use the same signed 13-character format in
                    ' fields 107 to 110.
                    JISYFDW(107 ，OUTCNT) = If(dr("tb1_J2201") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2201"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2201"))).ToString("000000000000"))                                    ' 497: 形態別　保険給付金．．．．．．．．．．．．．．．

                    JISYFDW(108 ，OUTCNT) = If(dr("tb1_J2205") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2205"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2205"))).ToString("000000000000"))                                    ' 521: 目的別　款が02、項が01 のレコードの額．．．
                    JISYFDW(109 ，OUTCNT) = If(dr("tb1_J2211") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2211"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2211"))).ToString("000000000000"))                                    ' 545: 経費別　人件費．．．．．．．．．．．．．．．．
                    ' Index 110 is the highest field set here and is well within the bound of 200.
                    JISYFDW(110 ，OUTCNT) = If(dr("tb1_J2215") >= 0 ，"0" & Math.Abs(Decimal.Parse(dr("tb1_J2215"))).ToString("000000000000") ，"-" & Math.Abs(Decimal.Parse(dr("tb1_J2215"))).ToString("000000000000"))                                    ' 569: 事業　当該年度における被保険者数

                Loop
            End If

            ' This line is reached only after every row has been written.
            rtn = True
        Catch ex As Exception
            ' The original exception is kept as the inner exception and its message gets the
            ' method name in front. Records appended before the failure stay in JISYFDW, including
            ' a partly filled current column that OUTCNT already counts.
            Throw New Exception("DJOY060062 " & ex.Message，ex)
        Finally
            ' Both readers are disposed here.
            If dr IsNot Nothing Then dr.Dispose()
            ' dr2 may already have been closed by the loop; disposing a closed data reader is
            ' allowed.
            If dr2 IsNot Nothing Then dr2.Dispose()
        End Try
        ' This is reached only with rtn True, because the Catch always throws.
        Return rtn
    End Function

End Class
