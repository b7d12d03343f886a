' Turns rows of table JISY08F121Z into fixed-width record fields, with one output row for each
' summary record that passes the filters. A first query picks summary rows (DIV 38) for a year
' range and a prefecture code, and can be narrowed to one insurer. For each summary row, a second
' query self-joins six detail rows (DIV 39 to 44) of the same year, prefecture and insurer. The
' summary values and the six detail groups are formatted into columns of the class-wide array
' JISYFDW, whose last index is the row counter OUTCNT, so each call appends after the rows already
' counted there. Any failure is rethrown with the function name in front, and both readers are
' disposed on every path.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    'H30年度更新（2019/02/20）
    Function DJOY07011FZ08(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Result flag. It becomes True only after the loop finishes, and every failure leaves
        ' through the rethrow in the Catch, so a normal return always yields True.
        Dim Dummy1 As Boolean
        ' ODR1 walks the summary rows, and ODR2 holds the detail join for the current summary row.
        ' Both are declared outside the Try so the Finally can dispose whichever reader is still
        ' open.
        Dim ODR1 As OdbcDataReader = Nothing
        Dim ODR2 As OdbcDataReader = Nothing

        ' pSQLa is built once as the summary query, while pSQLb is rebuilt for each summary row.
        Dim pSQLa As String = ""
        Dim pSQLb As String = ""

        ' The loop reads values by these tb1_ aliases, so a renamed alias must also be renamed in
        ' every ODR1.Item lookup.
        pSQLa = "Select "
        pSQLa = pSQLa & " tb1.NENDO As tb1_NENDO"
        pSQLa = pSQLa & ", tb1.TCD As tb1_TCD"
        pSQLa = pSQLa & ", tb1.HCD As tb1_HCD"
        pSQLa = pSQLa & ", tb1.J0001 As tb1_J0001"
        pSQLa = pSQLa & ", tb1.J0011 As tb1_J0011"
        pSQLa = pSQLa & ", tb1.J0012 As tb1_J0012"
        pSQLa = pSQLa & ", tb1.J0013 As tb1_J0013"
        pSQLa = pSQLa & ", tb1.J0014 As tb1_J0014"
        pSQLa = pSQLa & ", tb1.J0015 As tb1_J0015"
        pSQLa = pSQLa & ", tb1.J0017 As tb1_J0017"
        pSQLa = pSQLa & ", tb1.J0018 As tb1_J0018"
        pSQLa = pSQLa & ", tb1.J0019 As tb1_J0019"
        pSQLa = pSQLa & ", tb1.NENDO  As tb1_NENDO "
        pSQLa = pSQLa & ", tb1.TCD  As tb1_TCD "
        pSQLa = pSQLa & ", tb1.HCD  As tb1_HCD "
        pSQLa = pSQLa & " from JISY08F121Z As tb1 "

        ' An empty insurer number selects every insurer of the prefecture that passes the filters,
        ' and any other value narrows the query to one insurer.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then 'Add Ver1.2.5 2014/07/21

            ' The filters are: year text between the two bounds (single quotes doubled),
            ' prefecture as a number, summary rows only (DIV 38), insurer present in 保険者マスタ for
            ' the same prefecture, J_FPD equal to 1 in 報告マスタ, and insurer codes 901 to 914
            ' excluded. The prefecture passes through Val, so "13" becomes 13 and an empty or
            ' non-numeric value becomes 0. When 報告マスタ has no row for the insurer, the subquery
            ' yields NULL, NULL = 1 is not true, and that insurer drops out.
            pSQLa = pSQLa & " where " _
 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
 & " and '" & Replace(g終了年度, "'", "''") & "' " _
 & "  and   tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) _
 & "  and   tb1.DIV=38" _
 & " and   EXISTS(" _
 & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
 & " tb1.HCD and " _
 & "TCD=tb1.TCD)" _
 & " " _
 & " and   (select J_FPD from 報告マスタ where " _
 & "TCD=tb1.TCD " _
 & "  and   " _
 & "HCD=tb1.HCD)=1 and " _
 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914'" _
 & ")"

        Else

            ' This branch applies the same filters plus an insurer match. The insurer number also
            ' passes through Val, so "001" is sent as HCD=1.
            pSQLa = pSQLa & " where " _
 & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "'" _
 & " and '" & Replace(g終了年度, "'", "''") & "' " _
 & "  and   tb1.TCD=" & CStr(Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & " " _
 & "  and   tb1.HCD=" & CStr(Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & " " _
 & "  and   tb1.DIV=38" _
 & " and   EXISTS(" _
 & "SELECT HCD FROM 保険者マスタ WHERE HCD = " _
 & " tb1.HCD and " _
 & "TCD=tb1.TCD)" _
 & " " _
 & " and   (select J_FPD from 報告マスタ where " _
 & "TCD=tb1.TCD " _
 & "  and   " _
 & "HCD=tb1.HCD)=1 and " _
 & " (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914'" _
 & ") "

        End If

        ' ay holds one detail join as strings, in six blocks of nine. Block n spans indexes
        ' 9*(n-1) to 9*(n-1)+8, in the order J0001, J0011, J0012, J0013, J0014, J0015, J0017,
        ' J0018, J0019. For example, t4's J0015 sits at 27+5 = 32. Index 54 is allocated but never
        ' filled.
        Dim ay() As String

        Dummy1 = False

        Try
            ' dbj.ExecuteSql2 returns an open reader over the summary query, and this reader
            ' drives the whole loop.
            ODR1 = dbj.ExecuteSql2(pSQLa)

            ' With no matching summary rows, nothing is appended and OUTCNT keeps its value.
            If ODR1.HasRows = True Then
                Do While ODR1.Read

                    ' NENDO is read as a Date and written back as yyyy/MM/dd, so the detail join
                    ' matches the year column by that text form.
                    Dim pDate As Date   'AS日付   変更 2018/01/16
                    '年度指定の処理を追加

                    pDate = CType(ODR1("tb1_NENDO"), Date) 'AS日付  変更 2018/01/16
                    pSQLb = ""

                    ' Six aliases of the same table, t1 to t6, each contribute the same nine
                    ' columns, so one result row carries all six detail groups side by side.
                    pSQLb = pSQLb & "SELECT t1.J0001 As t1_J0001,t1.J0011 As t1_J0011,t1.J0012 As t1_J0012,t1.J0013 As t1_J0013,t1.J0014 As t1_J0014,t1.J0015 As t1_J0015,t1.J0017 As t1_J0017,t1.J0018 As t1_J0018,t1.J0019 As t1_J0019,t2.J0001 As t2_J0001,t2.J0011 As t2_J0011,t2.J0012 As t2_J0012,t2.J0013 As t2_J0013,t2.J0014 As t2_J0014,t2.J0015 As t2_J0015,t2.J0017 As t2_J0017,t2.J0018 As t2_J0018,t2.J0019 As t2_J0019,t3.J0001 As t3_J0001,t3.J0011 As t3_J0011,t3.J0012 As t3_J0012,t3.J0013 As t3_J0013,t3.J0014 As t3_J0014,t3.J0015 As t3_J0015,t3.J0017 As t3_J0017,t3.J0018 As t3_J0018,t3.J0019 As t3_J0019,t4.J0001 As t4_J0001,t4.J0011 As t4_J0011,t4.J0012 As t4_J0012,t4.J0013 As t4_J0013,t4.J0014 As t4_J0014,t4.J0015 As t4_J0015,t4.J0017 As t4_J0017,t4.J0018 As t4_J0018,t4.J0019 As t4_J0019,t5.J0001 As t5_J0001,t5.J0011 As t5_J0011,t5.J0012 As t5_J0012,t5.J0013 As t5_J0013,t5.J0014 As t5_J0014,t5.J0015 As t5_J0015,t5.J0017 As t5_J0017,t5.J0018 As t5_J0018,t5.J0019 As t5_J0019,t6.J0001 As t6_J0001,t6.J0011 As t6_J0011,t6.J0012 As t6_J0012,t6.J0013 As t6_J0013,t6.J0014 As t6_J0014,t6.J0015 As t6_J0015,t6.J0017 As t6_J0017,t6.J0018 As t6_J0018,t6.J0019 As t6_J0019"
                    ' The WHERE ties t2 to t6 to t1 on year, prefecture and insurer, and pins t1
                    ' to the current summary row. Each alias gets its own DIV: 01+38 = 39 for t1,
                    ' up to 06+38 = 44 for t6. This is an inner join, so if any one of the six DIV
                    ' rows is missing, no row comes back and every slot keeps its start value. TCD
                    ' and HCD are copied from the summary reader as they are.
                    pSQLb = pSQLb & " FROM JISY08F121Z As t1,JISY08F121Z As t2,JISY08F121Z As t3,JISY08F121Z As t4,JISY08F121Z As t5,JISY08F121Z As t6"

                    '2013.1.23
                    pSQLb = pSQLb & " WHERE " _
 & "t1.NENDO = t2.NENDO" _
 & " AND t1.TCD   = t2.TCD" _
 & " AND t1.HCD   = t2.HCD" _
 & " AND t1.NENDO = t3.NENDO" _
 & " AND t1.TCD   = t3.TCD" _
 & " AND t1.HCD   = t3.HCD" _
 & " AND t1.NENDO = t4.NENDO" _
 & " AND t1.TCD   = t4.TCD" _
 & " AND t1.HCD   = t4.HCD" _
 & " AND t1.NENDO = t5.NENDO" _
 & " AND t1.TCD   = t5.TCD" _
 & " AND t1.HCD   = t5.HCD" _
 & " AND t1.NENDO = t6.NENDO" _
 & " AND t1.TCD   = t6.TCD" _
 & " AND t1.HCD   = t6.HCD" _
 & " AND " _
 & " t1.NENDO='" & pDate.ToString("yyyy/MM/dd") & "'" _
 & " AND t1.TCD=" & ODR1.Item("tb1_TCD") _
 & " AND t1.HCD=" & ODR1.Item("tb1_HCD")

                    '変更
                    pSQLb = pSQLb & " AND t1.DIV=01+38 AND t2.DIV=02+38 AND t3.DIV=03+38 AND t4.DIV=04+38 AND t5.DIV=05+38 AND t6.DIV=06+38"

                    ' The previous iteration's detail reader is disposed before the variable is
                    ' reused. The reader from the last iteration is disposed in the Finally.
                    If ODR2 IsNot Nothing Then ODR2.Dispose()
                    ' Runs the join for this summary row. The reader stays open until the next
                    ' iteration or the Finally.
                    ODR2 = dbj.ExecuteSql2(pSQLb)

                    ' ReDim creates a fresh array for every summary row, so no value carries over
                    ' from the previous summary row.
                    ReDim ay(54)
                    ' Indexes where k Mod 9 is 0 (9, 18, 27, 36, 45) are the J0001 text slots, and
                    ' indexes where it is 6 (6, 15, 24, 33, 42, 51) are the J0017 slots. These
                    ' slots, like index 0, are not preset and stay Nothing unless the detail row
                    ' supplies them. Every other numeric slot starts as "0".
                    For k As Integer = 1 To 53
                        If k Mod 9 <> 0 AndAlso k Mod 9 <> 6 Then ay(k) = "0"
                    Next
                    ' Only the first joined row is read, and any further rows for the same key are
                    ' ignored.
                    If ODR2.HasRows = True AndAlso ODR2.Read() Then
                        ' Each column is copied only when it is not DBNull, so a null keeps the
                        ' slot's start value.
                        If IsDBNull(ODR2.Item("t1_J0001")) = False Then ay(0) = CType(ODR2.Item("t1_J0001"), String)
                        If IsDBNull(ODR2.Item("t1_J0011")) = False Then ay(1) = CType(ODR2.Item("t1_J0011"), String)
                        If IsDBNull(ODR2.Item("t1_J0012")) = False Then ay(2) = CType(ODR2.Item("t1_J0012"), String)
                        If IsDBNull(ODR2.Item("t1_J0013")) = False Then ay(3) = CType(ODR2.Item("t1_J0013"), String)
                        If IsDBNull(ODR2.Item("t1_J0014")) = False Then ay(4) = CType(ODR2.Item("t1_J0014"), String)
                        If IsDBNull(ODR2.Item("t1_J0015")) = False Then ay(5) = CType(ODR2.Item("t1_J0015"), String)
                        If IsDBNull(ODR2.Item("t1_J0017")) = False Then ay(6) = CType(ODR2.Item("t1_J0017"), String)
                        If IsDBNull(ODR2.Item("t1_J0018")) = False Then ay(7) = CType(ODR2.Item("t1_J0018"), String)
                        If IsDBNull(ODR2.Item("t1_J0019")) = False Then ay(8) = CType(ODR2.Item("t1_J0019"), String)

                        ' Alias t2 fills 9 to 17. The pattern repeats with a base of nine per
                        ' alias, ending with t6 at 45 to 53.
                        If IsDBNull(ODR2.Item("t2_J0001")) = False Then ay(9) = CType(ODR2.Item("t2_J0001"), String)
                        If IsDBNull(ODR2.Item("t2_J0011")) = False Then ay(10) = CType(ODR2.Item("t2_J0011"), String)
                        If IsDBNull(ODR2.Item("t2_J0012")) = False Then ay(11) = CType(ODR2.Item("t2_J0012"), String)
                        If IsDBNull(ODR2.Item("t2_J0013")) = False Then ay(12) = CType(ODR2.Item("t2_J0013"), String)
                        If IsDBNull(ODR2.Item("t2_J0014")) = False Then ay(13) = CType(ODR2.Item("t2_J0014"), String)
                        If IsDBNull(ODR2.Item("t2_J0015")) = False Then ay(14) = CType(ODR2.Item("t2_J0015"), String)
                        If IsDBNull(ODR2.Item("t2_J0017")) = False Then ay(15) = CType(ODR2.Item("t2_J0017"), String)
                        If IsDBNull(ODR2.Item("t2_J0018")) = False Then ay(16) = CType(ODR2.Item("t2_J0018"), String)
                        If IsDBNull(ODR2.Item("t2_J0019")) = False Then ay(17) = CType(ODR2.Item("t2_J0019"), String)

                        If IsDBNull(ODR2.Item("t3_J0001")) = False Then ay(18) = CType(ODR2.Item("t3_J0001"), String)
                        If IsDBNull(ODR2.Item("t3_J0011")) = False Then ay(19) = CType(ODR2.Item("t3_J0011"), String)
                        If IsDBNull(ODR2.Item("t3_J0012")) = False Then ay(20) = CType(ODR2.Item("t3_J0012"), String)
                        If IsDBNull(ODR2.Item("t3_J0013")) = False Then ay(21) = CType(ODR2.Item("t3_J0013"), String)
                        If IsDBNull(ODR2.Item("t3_J0014")) = False Then ay(22) = CType(ODR2.Item("t3_J0014"), String)
                        If IsDBNull(ODR2.Item("t3_J0015")) = False Then ay(23) = CType(ODR2.Item("t3_J0015"), String)
                        If IsDBNull(ODR2.Item("t3_J0017")) = False Then ay(24) = CType(ODR2.Item("t3_J0017"), String)
                        If IsDBNull(ODR2.Item("t3_J0018")) = False Then ay(25) = CType(ODR2.Item("t3_J0018"), String)
                        If IsDBNull(ODR2.Item("t3_J0019")) = False Then ay(26) = CType(ODR2.Item("t3_J0019"), String)

                        If IsDBNull(ODR2.Item("t4_J0001")) = False Then ay(27) = CType(ODR2.Item("t4_J0001"), String)
                        If IsDBNull(ODR2.Item("t4_J0011")) = False Then ay(28) = CType(ODR2.Item("t4_J0011"), String)
                        If IsDBNull(ODR2.Item("t4_J0012")) = False Then ay(29) = CType(ODR2.Item("t4_J0012"), String)
                        If IsDBNull(ODR2.Item("t4_J0013")) = False Then ay(30) = CType(ODR2.Item("t4_J0013"), String)
                        If IsDBNull(ODR2.Item("t4_J0014")) = False Then ay(31) = CType(ODR2.Item("t4_J0014"), String)
                        If IsDBNull(ODR2.Item("t4_J0015")) = False Then ay(32) = CType(ODR2.Item("t4_J0015"), String)
                        If IsDBNull(ODR2.Item("t4_J0017")) = False Then ay(33) = CType(ODR2.Item("t4_J0017"), String)
                        If IsDBNull(ODR2.Item("t4_J0018")) = False Then ay(34) = CType(ODR2.Item("t4_J0018"), String)
                        If IsDBNull(ODR2.Item("t4_J0019")) = False Then ay(35) = CType(ODR2.Item("t4_J0019"), String)

                        If IsDBNull(ODR2.Item("t5_J0001")) = False Then ay(36) = CType(ODR2.Item("t5_J0001"), String)
                        If IsDBNull(ODR2.Item("t5_J0011")) = False Then ay(37) = CType(ODR2.Item("t5_J0011"), String)
                        If IsDBNull(ODR2.Item("t5_J0012")) = False Then ay(38) = CType(ODR2.Item("t5_J0012"), String)
                        If IsDBNull(ODR2.Item("t5_J0013")) = False Then ay(39) = CType(ODR2.Item("t5_J0013"), String)
                        If IsDBNull(ODR2.Item("t5_J0014")) = False Then ay(40) = CType(ODR2.Item("t5_J0014"), String)
                        If IsDBNull(ODR2.Item("t5_J0015")) = False Then ay(41) = CType(ODR2.Item("t5_J0015"), String)
                        If IsDBNull(ODR2.Item("t5_J0017")) = False Then ay(42) = CType(ODR2.Item("t5_J0017"), String)
                        If IsDBNull(ODR2.Item("t5_J0018")) = False Then ay(43) = CType(ODR2.Item("t5_J0018"), String)
                        If IsDBNull(ODR2.Item("t5_J0019")) = False Then ay(44) = CType(ODR2.Item("t5_J0019"), String)

                        If IsDBNull(ODR2.Item("t6_J0001")) = False Then ay(45) = CType(ODR2.Item("t6_J0001"), String)
                        If IsDBNull(ODR2.Item("t6_J0011")) = False Then ay(46) = CType(ODR2.Item("t6_J0011"), String)
                        If IsDBNull(ODR2.Item("t6_J0012")) = False Then ay(47) = CType(ODR2.Item("t6_J0012"), String)
                        If IsDBNull(ODR2.Item("t6_J0013")) = False Then ay(48) = CType(ODR2.Item("t6_J0013"), String)
                        If IsDBNull(ODR2.Item("t6_J0014")) = False Then ay(49) = CType(ODR2.Item("t6_J0014"), String)
                        If IsDBNull(ODR2.Item("t6_J0015")) = False Then ay(50) = CType(ODR2.Item("t6_J0015"), String)
                        If IsDBNull(ODR2.Item("t6_J0017")) = False Then ay(51) = CType(ODR2.Item("t6_J0017"), String)
                        If IsDBNull(ODR2.Item("t6_J0018")) = False Then ay(52) = CType(ODR2.Item("t6_J0018"), String)
                        If IsDBNull(ODR2.Item("t6_J0019")) = False Then ay(53) = CType(ODR2.Item("t6_J0019"), String)

                    End If

                    ' The tNk names map alias N and position k to ay(9*(N-1)+k-1). k=1 is J0001
                    ' (the tmpTN1 names), and k=2 to 9 are J0011, J0012, J0013, J0014, J0015,
                    ' J0017, J0018, J0019. For example, t417 = ay(27+6) = ay(33), which is t4's
                    ' J0017.
                    Dim tmpT11 As String
                    Dim tmpT21 As String
                    Dim tmpT31 As String
                    Dim tmpT41 As String
                    Dim tmpT51 As String
                    Dim tmpT61 As String

                    Dim t112 As String
                    Dim t212 As String
                    Dim t312 As String
                    Dim t412 As String
                    Dim t512 As String
                    Dim t612 As String

                    Dim t113 As String
                    Dim t213 As String
                    Dim t313 As String
                    Dim t413 As String
                    Dim t513 As String
                    Dim t613 As String

                    Dim t114 As String
                    Dim t214 As String
                    Dim t314 As String
                    Dim t414 As String
                    Dim t514 As String
                    Dim t614 As String

                    Dim t115 As String
                    Dim t215 As String
                    Dim t315 As String
                    Dim t415 As String
                    Dim t515 As String
                    Dim t615 As String

                    Dim t116 As String
                    Dim t216 As String
                    Dim t316 As String
                    Dim t416 As String
                    Dim t516 As String
                    Dim t616 As String

                    Dim t117 As String
                    Dim t217 As String
                    Dim t317 As String
                    Dim t417 As String
                    Dim t517 As String
                    Dim t617 As String

                    Dim t118 As String
                    Dim t218 As String
                    Dim t318 As String
                    Dim t418 As String
                    Dim t518 As String
                    Dim t618 As String

                    Dim t119 As String
                    Dim t219 As String
                    Dim t319 As String
                    Dim t419 As String
                    Dim t519 As String
                    Dim t619 As String

                    ' These six J0001 values become the text columns 48 to 53, one for each detail
                    ' alias.
                    tmpT11 = ay(0) 'p1_J0001 '総括作成者
                    tmpT21 = ay(9) '療養の給付 サービス提供年月
                    tmpT31 = ay(18) '被観察者 サービス提供年月
                    tmpT41 = ay(27) '訪問・通所化リハビリ サービス提供年月
                    tmpT51 = ay(36) ' 訪問・通所リハビリ　サービス提供年月
                    tmpT61 = ay(45) '短期入所のうち介護老人福祉施設等 サービス提供年月

                    '総括 合計件数
                    t112 = ay(1)
                    '療養の給付
                    t212 = ay(10)
                    '被観察者
                    t312 = ay(19)

                    ' Aliases t4 to t6 take the same offset within their blocks as the labelled t1
                    ' to t3 assignments above: offset 1 here, then 2, 3 and so on in the groups
                    ' below.
                    t412 = ay(28)
                    t512 = ay(37)
                    t612 = ay(46)
                    '要介護３，４，５
                    '総括
                    t113 = ay(2)
                    '療養の給付
                    t213 = ay(11)
                    '被観察者
                    t313 = ay(20)

                    t413 = ay(29)
                    t513 = ay(38)
                    t613 = ay(47)
                    '合計日数　要支援１・２（月１回以上）, 現物

                    '総括
                    t114 = ay(3)


                    '療養の給付
                    t214 = ay(12)
                    '被観察者
                    t314 = ay(21)

                    t414 = ay(30)
                    t514 = ay(39)
                    t614 = ay(48)
                    '要介護１・２・３・４・５ （１月未満）, 現物

                    '総括
                    t115 = ay(4)

                    '療養の給付
                    t215 = ay(13)
                    '被観察者
                    t315 = ay(22)

                    t415 = ay(31)
                    t515 = ay(40)
                    t615 = ay(49)
                    '合計点数　要支援１・２（月１回以上）, 現物

                    '総括
                    t116 = ay(5)


                    '療養の給付
                    t216 = ay(14)
                    '被観察者
                    t316 = ay(23)

                    t416 = ay(32)
                    t516 = ay(41)
                    t616 = ay(50)
                    '要介護１・２・３・４・５（１月未満）, 現物

                    '総括
                    t117 = ay(6)

                    '療養の給付
                    t217 = ay(15)
                    '被観察者
                    t317 = ay(24)

                    t417 = ay(33)
                    t517 = ay(42)
                    t617 = ay(51)
                    '合計日数　要支援１・２（月１回以上）, 現物

                    '総括
                    t118 = ay(7)


                    '療養の給付
                    t218 = ay(16)
                    '被観察者
                    t318 = ay(25)

                    t418 = ay(34)
                    t518 = ay(43)
                    t618 = ay(52)

                    '総括
                    t119 = ay(8)

                    '療養の給付
                    t219 = ay(17)
                    '被観察者
                    t319 = ay(26)

                    t419 = ay(35)
                    t519 = ay(44)
                    t619 = ay(53)


                    '集計する（明細行も）
                    '１行目＝各事業所に必ず１行作成・・・総括

                    OUTCNT = OUTCNT + 1

                    ' ReDim Preserve can only grow the last dimension, which is why the row
                    ' counter is the second index. The first bound must stay 200 on every call,
                    ' giving 201 columns (0 to 200) per row. For example, OUTCNT = 5 gives
                    ' JISYFDW(200, 5), six rows counting row 0.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    ' Two-digit year from the summary row's NENDO, so a NENDO in 2018 becomes
                    ' "18".
                    JISYFDW(0, OUTCNT) = Date.Parse(CStr(ODR1.Item("tb1_NENDO"))).ToString("yy")

                    ' Val makes the code numeric before formatting, so 1 becomes "01" and 13 stays
                    ' "13". A value of 100 or more would give three digits.
                    JISYFDW(1, OUTCNT) = Val(ODR1.Item("tb1_TCD")).ToString("00")

                    ' The insurer code is padded to three digits, so 5 becomes "005".
                    JISYFDW(2, OUTCNT) = Val(ODR1.Item("tb1_HCD")).ToString("000")

                    ' Column 3 is the constant "08". Column 4 below takes today's date as yyMMdd,
                    ' so the same data gives different output on different days. Column 5 takes
                    ' DIV from 保険者マスタ for this insurer and prefecture through Refer2, with no
                    ' padding.
                    JISYFDW(3, OUTCNT) = "08"

                    '介護予防　予防給付　802　福祉用具貸与事業 構成区分3 （1010 福祉用具専門相談員指導事業）

                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")

                    '変更 2012.09.07

                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & ODR1.Item("tb1_HCD") & " and TCD=" & ODR1.Item("tb1_TCD"))).ToString("0")

                    ' Column 6 is 84 blanks. Columns 7 to 46, 54 to 76 and 133 to 200 are not
                    ' assigned here.
                    JISYFDW(6, OUTCNT) = New String(" "c, 84) 'ダミー

                    ' Text shorter than 10 in LenB's units is padded on the right with 10 - LenB
                    ' spaces, and longer text is kept whole, so the field is never shorter than
                    ' 10.
                    JISYFDW(47, OUTCNT) = If(LenB(CType(ODR1.Item("tb1_J0001"), String)) < 10, CType((ODR1.Item("tb1_J0001") & New String(" "c, 10 - LenB(CType(ODR1.Item("tb1_J0001"), String)))), String), CType(ODR1.Item("tb1_J0001"), String)) '作成者(総括票)

                    ' Numeric fields are 13 characters: a sign slot ("0" for zero or more, "-" for
                    ' negative) followed by the absolute value in 12 digits. For example, 1234
                    ' becomes "0000000001234" and -7 becomes "-000000000007". The format has no
                    ' decimal places, so any fraction is rounded off.
                    JISYFDW(77, OUTCNT) = If(ODR1.Item("tb1_J0011") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0011")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0011")))).ToString("000000000000"))) '合計件数(総括票)
                    JISYFDW(78, OUTCNT) = If(ODR1.Item("tb1_J0012") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0012")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0012")))).ToString("000000000000"))) '要支援１・２件数(総括票)
                    JISYFDW(79, OUTCNT) = If(ODR1.Item("tb1_J0013") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0013")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0013")))).ToString("000000000000"))) '要介護1・2・3・4・5件数(総括票)
                    JISYFDW(80, OUTCNT) = If(ODR1.Item("tb1_J0014") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0014")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0014")))).ToString("000000000000"))) '合計日数
                    JISYFDW(81, OUTCNT) = If(ODR1.Item("tb1_J0015") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0015")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0015")))).ToString("000000000000"))) '合計件数(総括票)
                    ' J0017 alone is multiplied by 100000 before formatting, which keeps five
                    ' decimal places as whole digits. For example, 1.25 becomes 125000 and is
                    ' written "0000000125000".
                    JISYFDW(82, OUTCNT) = If(ODR1.Item("tb1_J0017") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0017") * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0017") * 100000))).ToString("000000000000"))) '要支援１・２合計件数(総括票)
                    JISYFDW(83, OUTCNT) = If(ODR1.Item("tb1_J0018") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0018")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0018")))).ToString("000000000000"))) '要介護1・2・3・4・5件数(総括票)
                    JISYFDW(84, OUTCNT) = If(ODR1.Item("tb1_J0019") >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0019")))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(ODR1.Item("tb1_J0019")))).ToString("000000000000"))) '合計日数

                    '明細行１ tmpT11   t112
                    JISYFDW(48, OUTCNT) = If(LenB(tmpT11) < 10, CType((tmpT11 & New String(" "c, 10 - LenB(tmpT11))), String), CType(tmpT11, String))
                    ' Detail values come from ay, where a null column or an absent detail row
                    ' leaves the start value "0", which is written as zero.
                    JISYFDW(85, OUTCNT) = If(CDbl(t112) >= 0, ("0" & Math.Abs(Decimal.Parse(t112)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t112)).ToString("000000000000")))
                    ' Columns 85 to 92 take t1's eight numbers in the same field order as the
                    ' summary's columns 77 to 84.
                    JISYFDW(86, OUTCNT) = If(CDbl(t113) >= 0, ("0" & Math.Abs(Decimal.Parse(t113)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t113)).ToString("000000000000")))
                    JISYFDW(87, OUTCNT) = If(CDbl(t114) >= 0, ("0" & Math.Abs(Decimal.Parse(t114)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t114)).ToString("000000000000")))
                    JISYFDW(88, OUTCNT) = If(CDbl(t115) >= 0, ("0" & Math.Abs(Decimal.Parse(t115)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t115)).ToString("000000000000")))
                    JISYFDW(89, OUTCNT) = If(CDbl(t116) >= 0, ("0" & Math.Abs(Decimal.Parse(t116)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t116)).ToString("000000000000")))
                    ' A detail J0017 goes through CDbl, is scaled by 100000, is turned back into
                    ' text and is then parsed as Decimal, following the same rule as column 82.
                    JISYFDW(90, OUTCNT) = If(CDbl(t117) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t117) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t117) * 100000))).ToString("000000000000")))
                    JISYFDW(91, OUTCNT) = If(CDbl(t118) >= 0, ("0" & Math.Abs(Decimal.Parse(t118)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t118)).ToString("000000000000")))
                    JISYFDW(92, OUTCNT) = If(CDbl(t119) >= 0, ("0" & Math.Abs(Decimal.Parse(t119)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t119)).ToString("000000000000")))

                    '明細行２ tmpT21   t212
                    JISYFDW(49, OUTCNT) = If(LenB(tmpT21) < 10, CType((tmpT21 & New String(" "c, 10 - LenB(tmpT21))), String), CType(tmpT21, String))
                    ' Each later alias moves eight columns on: t2 fills 93–100, t3 101–108, t4
                    ' 109–116, t5 117–124 and t6 125–132, each with its J0017 scaled in the sixth
                    ' place.
                    JISYFDW(93, OUTCNT) = If(CDbl(t212) >= 0, ("0" & Math.Abs(Decimal.Parse(t212)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t212)).ToString("000000000000")))
                    JISYFDW(94, OUTCNT) = If(CDbl(t213) >= 0, ("0" & Math.Abs(Decimal.Parse(t213)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t213)).ToString("000000000000")))
                    JISYFDW(95, OUTCNT) = If(CDbl(t214) >= 0, ("0" & Math.Abs(Decimal.Parse(t214)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t214)).ToString("000000000000")))
                    JISYFDW(96, OUTCNT) = If(CDbl(t215) >= 0, ("0" & Math.Abs(Decimal.Parse(t215)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t215)).ToString("000000000000")))
                    JISYFDW(97, OUTCNT) = If(CDbl(t216) >= 0, ("0" & Math.Abs(Decimal.Parse(t216)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t216)).ToString("000000000000")))
                    JISYFDW(98, OUTCNT) = If(CDbl(t217) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t217) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t217) * 100000))).ToString("000000000000")))
                    JISYFDW(99, OUTCNT) = If(CDbl(t218) >= 0, ("0" & Math.Abs(Decimal.Parse(t218)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t218)).ToString("000000000000")))
                    JISYFDW(100, OUTCNT) = If(CDbl(t219) >= 0, ("0" & Math.Abs(Decimal.Parse(t219)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t219)).ToString("000000000000")))

                    '明細行３ tmpT31   t312
                    JISYFDW(50, OUTCNT) = If(LenB(tmpT31) < 10, CType((tmpT31 & New String(" "c, 10 - LenB(tmpT31))), String), CType(tmpT31, String))
                    JISYFDW(101, OUTCNT) = If(CDbl(t312) >= 0, ("0" & Math.Abs(Decimal.Parse(t312)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t312)).ToString("000000000000")))
                    JISYFDW(102, OUTCNT) = If(CDbl(t313) >= 0, ("0" & Math.Abs(Decimal.Parse(t313)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t313)).ToString("000000000000")))
                    JISYFDW(103, OUTCNT) = If(CDbl(t314) >= 0, ("0" & Math.Abs(Decimal.Parse(t314)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t314)).ToString("000000000000")))
                    JISYFDW(104, OUTCNT) = If(CDbl(t315) >= 0, ("0" & Math.Abs(Decimal.Parse(t315)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t315)).ToString("000000000000")))
                    JISYFDW(105, OUTCNT) = If(CDbl(t316) >= 0, ("0" & Math.Abs(Decimal.Parse(t316)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t316)).ToString("000000000000")))
                    JISYFDW(106, OUTCNT) = If(CDbl(t317) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t317) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t317) * 100000))).ToString("000000000000")))
                    JISYFDW(107, OUTCNT) = If(CDbl(t318) >= 0, ("0" & Math.Abs(Decimal.Parse(t318)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t318)).ToString("000000000000")))
                    JISYFDW(108, OUTCNT) = If(CDbl(t319) >= 0, ("0" & Math.Abs(Decimal.Parse(t319)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t319)).ToString("000000000000")))

                    '明細行４ tmpT41   t412
                    JISYFDW(51, OUTCNT) = If(LenB(tmpT41) < 10, CType((tmpT41 & New String(" "c, 10 - LenB(tmpT41))), String), CType(tmpT41, String))
                    ' CDbl decides the sign and Decimal.Parse supplies the digits, so a slot must
                    ' hold text that both accept. A start value of "0" gives "0000000000000".
                    JISYFDW(109, OUTCNT) = If(CDbl(t412) >= 0, ("0" & Math.Abs(Decimal.Parse(t412)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t412)).ToString("000000000000")))
                    JISYFDW(110, OUTCNT) = If(CDbl(t413) >= 0, ("0" & Math.Abs(Decimal.Parse(t413)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t413)).ToString("000000000000")))
                    JISYFDW(111, OUTCNT) = If(CDbl(t414) >= 0, ("0" & Math.Abs(Decimal.Parse(t414)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t414)).ToString("000000000000")))
                    JISYFDW(112, OUTCNT) = If(CDbl(t415) >= 0, ("0" & Math.Abs(Decimal.Parse(t415)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t415)).ToString("000000000000")))
                    JISYFDW(113, OUTCNT) = If(CDbl(t416) >= 0, ("0" & Math.Abs(Decimal.Parse(t416)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t416)).ToString("000000000000")))
                    JISYFDW(114, OUTCNT) = If(CDbl(t417) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t417) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t417) * 100000))).ToString("000000000000")))
                    JISYFDW(115, OUTCNT) = If(CDbl(t418) >= 0, ("0" & Math.Abs(Decimal.Parse(t418)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t418)).ToString("000000000000")))
                    JISYFDW(116, OUTCNT) = If(CDbl(t419) >= 0, ("0" & Math.Abs(Decimal.Parse(t419)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t419)).ToString("000000000000")))

                    '明細行５ tmpT51   t512
                    JISYFDW(52, OUTCNT) = If(LenB(tmpT51) < 10, CType((tmpT51 & New String(" "c, 10 - LenB(tmpT51))), String), CType(tmpT51, String))
                    JISYFDW(117, OUTCNT) = If(CDbl(t512) >= 0, ("0" & Math.Abs(Decimal.Parse(t512)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t512)).ToString("000000000000")))
                    JISYFDW(118, OUTCNT) = If(CDbl(t513) >= 0, ("0" & Math.Abs(Decimal.Parse(t513)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t513)).ToString("000000000000")))
                    JISYFDW(119, OUTCNT) = If(CDbl(t514) >= 0, ("0" & Math.Abs(Decimal.Parse(t514)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t514)).ToString("000000000000")))
                    JISYFDW(120, OUTCNT) = If(CDbl(t515) >= 0, ("0" & Math.Abs(Decimal.Parse(t515)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t515)).ToString("000000000000")))
                    JISYFDW(121, OUTCNT) = If(CDbl(t516) >= 0, ("0" & Math.Abs(Decimal.Parse(t516)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t516)).ToString("000000000000")))
                    JISYFDW(122, OUTCNT) = If(CDbl(t517) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t517) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t517) * 100000))).ToString("000000000000")))
                    JISYFDW(123, OUTCNT) = If(CDbl(t518) >= 0, ("0" & Math.Abs(Decimal.Parse(t518)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t518)).ToString("000000000000")))
                    JISYFDW(124, OUTCNT) = If(CDbl(t519) >= 0, ("0" & Math.Abs(Decimal.Parse(t519)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t519)).ToString("000000000000")))

                    '明細行６ tmpT61   t612
                    JISYFDW(53, OUTCNT) = If(LenB(tmpT61) < 10, CType((tmpT61 & New String(" "c, 10 - LenB(tmpT61))), String), CType(tmpT61, String))
                    ' The last block: t6 (DIV 44) fills text column 53 and numbers 125 to 132, the
                    ' highest columns this function writes.
                    JISYFDW(125, OUTCNT) = If(CDbl(t612) >= 0, ("0" & Math.Abs(Decimal.Parse(t612)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t612)).ToString("000000000000")))
                    JISYFDW(126, OUTCNT) = If(CDbl(t613) >= 0, ("0" & Math.Abs(Decimal.Parse(t613)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t613)).ToString("000000000000")))
                    JISYFDW(127, OUTCNT) = If(CDbl(t614) >= 0, ("0" & Math.Abs(Decimal.Parse(t614)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t614)).ToString("000000000000")))
                    JISYFDW(128, OUTCNT) = If(CDbl(t615) >= 0, ("0" & Math.Abs(Decimal.Parse(t615)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t615)).ToString("000000000000")))
                    JISYFDW(129, OUTCNT) = If(CDbl(t616) >= 0, ("0" & Math.Abs(Decimal.Parse(t616)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t616)).ToString("000000000000")))
                    JISYFDW(130, OUTCNT) = If(CDbl(t617) >= 0, ("0" & Math.Abs(Decimal.Parse(CStr(CDbl(t617) * 100000))).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(CStr(CDbl(t617) * 100000))).ToString("000000000000")))
                    JISYFDW(131, OUTCNT) = If(CDbl(t618) >= 0, ("0" & Math.Abs(Decimal.Parse(t618)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t618)).ToString("000000000000")))
                    JISYFDW(132, OUTCNT) = If(CDbl(t619) >= 0, ("0" & Math.Abs(Decimal.Parse(t619)).ToString("000000000000")), ("-" & Math.Abs(Decimal.Parse(t619)).ToString("000000000000")))

                Loop
            End If
        Catch ex As Exception
            ' The original exception is kept as InnerException, with the function name put in
            ' front of its message. Rows appended before the failure, including a partly filled
            ' current row, stay in JISYFDW and remain counted in OUTCNT.
            Throw New Exception("DJOY07011FZ08 " & ex.Message, ex)
        Finally
            ' ODR2 is disposed before ODR1, the reverse of the order in which they were opened.
            If ODR2 IsNot Nothing Then ODR2.Dispose()
            If ODR1 IsNot Nothing Then ODR1.Dispose()
        End Try
        ' Reached only when the Try completes without an exception.
        Dummy1 = True

        Return Dummy1

    End Function

End Class
