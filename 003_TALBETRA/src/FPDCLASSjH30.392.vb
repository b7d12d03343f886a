' Exports fiscal-year reporting data for a prefecture, and optionally for a single insurer, into
' the shared record array JISYFDW. One query over JISY07031 drives the process. For each row, a
' second query fetches the A-1 amount from JISY07032, then one fixed-layout record is appended at
' the next OUTCNT slot. Text columns are space-padded and money columns become 13-character signed
' strings. Neither OUTCNT nor JISYFDW is reset here, so successive calls keep appending after
' earlier records, and any error is rethrown with the method name prepended.
Imports Microsoft.AspNet.Identity
Imports Microsoft.VisualBasic.CallType
Imports System.Data.Odbc
Partial Public Class FPDCLASSjH30     '２０２１．０１　チェック


    '2006/03/22
    Function DJOY060322(ByVal g開始年度 As String, _
                        ByVal g終了年度 As String, _
                        ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                        ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' reader holds the outer JISY07031 rows, and readers is reused once per outer row for the
        ' JISY07032 lookup. Both start as Nothing so the Finally block can test them before
        ' disposing.
        Dim reader As OdbcDataReader = Nothing
        Dim readers As OdbcDataReader = Nothing
        ' sql is built once for the outer query, while sqls is rebuilt from scratch for every
        ' outer row.
        Dim sql As String = ""
        Dim sqls As String = ""

        ' Every column is read later through its "tb1_" alias, so renaming an alias here means
        ' changing the matching reader.Item calls below as well.
        sql = "Select "
        '実績年度データ(JISY0301) AS tb1
        '実績項目･円データ(JISY0701) AS tb2
        '基準額(JISY0703) AS tb3

        sql = sql & " tb1.NENDO As tb1_NENDO"
        ' The year, prefecture and insurer columns feed the record header (fields 0 to 2), the key
        ' of the JISY07032 lookup and the Refer2 division lookup.
        sql = sql & ", tb1.TCD As tb1_TCD"
        sql = sql & ", tb1.HCD As tb1_HCD"

        '世帯数(A)
        sql = sql & ", tb1.J200105 As tb1_J200105"   '保健事業実施計画(特定健診等実施計画)
        ' Columns ending in 05 feed report ① (fields 47 and 77 to 82), those ending in 06 feed
        ' report ② (48 and 83 to 88), and those ending in 07 feed report ③ (49 and 89 to 94).
        sql = sql & ", tb1.J204105 As tb1_J204105"   '前期高齢者納付金
        sql = sql & ", tb1.J204205 As tb1_J204205"   '後期高齢者支援金
        sql = sql & ", tb1.J204405 As tb1_J204405"   '退職者給付拠出金
        sql = sql & ", tb1.J204505 As tb1_J204505"   '前期高齢者関係事務事業費納付金
        sql = sql & ", tb1.J204705 As tb1_J204705"   '介護納付金
        sql = sql & ", tb1.J204805 As tb1_J204805"   '療養給付費交付金返還金
        '被保険者数(A1)
        sql = sql & ", tb1.J200106 As tb1_J200106"   '保健事業実施計画(データヘルス計画)
        sql = sql & ", tb1.J204106 As tb1_J204106"   '前期高齢者納付金
        sql = sql & ", tb1.J204206 As tb1_J204206"   '後期高齢者支援金
        sql = sql & ", tb1.J204406 As tb1_J204406"   '退職者給付拠出金
        sql = sql & ", tb1.J204506 As tb1_J204506"   '前期高齢者関係事務事業費納付金
        sql = sql & ", tb1.J204706 As tb1_J204706"   '介護納付金
        sql = sql & ", tb1.J204806 As tb1_J204806"   '療養給付費交付金返還金
        '補助対象経費(B)
        sql = sql & ", tb1.J200107 As tb1_J200107"   '健診データ管理システム標準仕様準拠システム整備(レセプト管理委託分)
        sql = sql & ", tb1.J204107 As tb1_J204107"   '前期高齢者納付金
        sql = sql & ", tb1.J204207 As tb1_J204207"   '後期高齢者支援金
        sql = sql & ", tb1.J204407 As tb1_J204407"   '退職者給付拠出金
        sql = sql & ", tb1.J204507 As tb1_J204507"   '前期高齢者関係事務
        sql = sql & ", tb1.J204707 As tb1_J204707"   '介護納付金
        sql = sql & ", tb1.J204807 As tb1_J204807"   '療養給付費交付金返還金

        '実績項目･円データ
        sql = sql & ", tb1.NENDO  As tb1_NENDO "
        sql = sql & ", tb1.TCD  As tb1_TCD "
        sql = sql & ", tb1.HCD  As tb1_HCD "

        '歳入
        sql = sql & ", tb1.J2201 As tb1_J2201"
        ' The revenue columns map in order to fields 96 to 100.
        sql = sql & ", tb1.J2202 As tb1_J2202"
        sql = sql & ", tb1.J2205 As tb1_J2205"

        '歳入にする。2017/09/20
        '貸付金元利収入は除く。2017/08/14

        sql = sql & ", tb1.J2207 As tb1_J2207"
        sql = sql & ", tb1.J2208 As tb1_J2208"

        '歳出
        sql = sql & ", tb1.J2211 As tb1_J2211"
        ' The expenditure columns map in order to fields 101 to 105.
        sql = sql & ", tb1.J2212 As tb1_J2212"
        sql = sql & ", tb1.J2215 As tb1_J2215"

        '歳出にする。2017/09/20
        '貸付金は除く。2017/08/14

        sql = sql & ", tb1.J2217 As tb1_J2217"
        sql = sql & ", tb1.J2218 As tb1_J2218"

        sql = sql & " from JISY07031 As tb1 "

        ' An empty insurer code selects every qualifying insurer in the prefecture, and any other
        ' value narrows the query to one insurer. Apart from that, both branches apply the same
        ' filters: the insurer exists in 保険者マスタ, its 報告マスタ J_FPD is 1, HCD is outside 901 to 914,
        ' and DIV is 01.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then

            ' The year bounds are quoted with embedded single quotes doubled. The prefecture code
            ' passes through Val, so "13" and "13a" both give 13 and an empty string gives 0.
            sql = sql & " where  tb1.NENDO between " & _
                                 "'" & Replace(g開始年度, "'", "''") & "'" & " and " & _
                                 "'" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                        "   and   tb1.DIV=01"

        Else

            sql = sql & " where  tb1.NENDO between " & _
                                 "'" & Replace(g開始年度, "'", "''") & "'" & " and " & _
                                 "'" & Replace(g終了年度, "'", "''") & "'" & _
                        "   and   tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & _
                        "   and   tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & _
                        " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & _
                        " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " & _
                        "and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')" & _
                        "   and   tb1.DIV=01 "

    End If

        ' On failure the Catch block rethrows, so a caller gets an exception rather than a False
        ' result.
        DJOY060322 = False

        Try

            ' The whole select runs as one statement, and rows are then consumed one at a time in
            ' the loop below.
            reader = dbj.ExecuteSql2(sql)

            ' With no matching rows, nothing is appended and the method still returns True.
            If reader.HasRows = True Then

                Do Until reader.Read = False

                    ' NENDO is read as a Date so that it can be formatted as the key of the inner
                    ' lookup, for example 2020-04-01 becomes '2020/04/01'.
                    Dim wｔb3wNENDO As Date = reader.Item("tb1_NENDO")  '年度

                    sqls = ""
                    '実績項目･円データ(JISY07032) As t1
                    sqls = sqls + "SELECT t1.J2191 As t1_J2191"
                    sqls = sqls + " FROM JISY07032 As t1"
                    '基準額(JISY0703 ) As t3
                    sqls = sqls + " WHERE " + " t1.NENDO='" & wｔb3wNENDO.ToString("yyyy/MM/dd") & "'" & _
                                  " AND t1.TCD=" & reader.Item("tb1_TCD") & _
                                  " AND t1.HCD=" & reader.Item("tb1_HCD")
                    sqls = sqls + " AND t1.DIV=01"

                    ' The previous inner reader is released before the next one is opened, so at
                    ' most one is open at a time; the last one is released in Finally.
                    If readers IsNot Nothing Then readers.Dispose()
                    readers = dbj.ExecuteSql2(sqls)

                    ' o(0) stays "0" when JISY07032 has no matching row or the column is NULL.
                    Dim o(1) As String
                    o(0) = "0"

                    ' Only the first matching JISY07032 row is used, and any further rows are
                    ' ignored.
                    If readers.HasRows = True AndAlso readers.Read() Then
                        If Not IsDBNull(readers.Item("t1_J2191")) Then
                            o(0) = readers.Item("t1_J2191") 'A-1
                        End If
                    End If
                    Dim wA1tmp As String = o(0)

                    ' OUTCNT is incremented before the write, so each new record sits at the new
                    ' count. ReDim Preserve can only grow the last dimension, which is why the
                    ' record index is the second subscript while the 201 field slots (0 to 200)
                    ' stay fixed.
                    OUTCNT += 1
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year becomes two digits, for example 2021-04-01 gives "21".
                    JISYFDW(0, OUTCNT) = Date.Parse(reader.Item("tb1_NENDO")).ToString("yy")     '年度('YY')
                    ' The codes are zero-padded, for example TCD 1 gives "01" and HCD 5 gives
                    ' "005".
                    JISYFDW(1, OUTCNT) = Val(reader.Item("tb1_TCD")).ToString("00")              '都道府県コード NN  '2011/05/17
                    JISYFDW(2, OUTCNT) = Val(reader.Item("tb1_HCD")).ToString("000")             '保険者コード NNN  '2011/05/17
                    JISYFDW(3, OUTCNT) = "02"                                                    '調書区分コード
                    ' The creation date is the run date rather than a value from the data, for
                    ' example 2021-01-05 gives "210105".
                    JISYFDW(4, OUTCNT) = Date.Today.ToString("yyMMdd")                           '作成年月日('YYMMDD')
                    ' The business division is looked up by insurer and prefecture code. A non-numeric
                    ' result becomes "0" through Val.
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD=" & reader.Item("tb1_HCD") & " and TCD=" & reader.Item("tb1_TCD"))).ToString("0")  '事業区分

                    ' The filler is a fixed 84 spaces regardless of row content.
                    JISYFDW(6, OUTCNT) = New String(" ", 84)  '空白(レコード長を200に合わす)

                    '取込みＣＳＶ    調書①

                    JISYFDW(47, OUTCNT) = If(LenB(reader.Item("tb1_J200105")) < 10, reader.Item("tb1_J200105") & New String(" ", 10 - LenB(reader.Item("tb1_J200105"))), reader.Item("tb1_J200105"))                                                                           '保健事業実施計画(特定健診等実施計画)金額 'AAAAAAAAAA   '2017/04/21 CSV摘要欄　桁合わせの追加


                    ' Signed money layout: a "0" sign for zero or positive and "-" for negative,
                    ' followed by the absolute value in 12 digits. For example, 1234 gives
                    ' "0000000001234" and -1234 gives "-000000001234". Values above
                    ' 999,999,999,999 produce more digits and a wider field.
                    JISYFDW(77, OUTCNT) = If(reader.Item("tb1_J204105") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204105"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204105"))).ToString("000000000000")) '前期高齢者納付金’

                    JISYFDW(78, OUTCNT) = If(reader.Item("tb1_J204205") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204205"))).ToString("000000000000")) '後期高齢者支援金’

                    ' This amount is multiplied by 100000 before formatting, and its absolute
                    ' value always carries a "0" sign. For example, 1.5 gives "0000000150000", and
                    ' -2 gives "0000000200000".
                    JISYFDW(79, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204405") * 100000)).ToString("000000000000").ToString      '2020/09 金額（調書①②）×100000

                    JISYFDW(80, OUTCNT) = If(reader.Item("tb1_J204505") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204505"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204505"))).ToString("000000000000")) '前期高齢者関係事務事業費納付金’

                    JISYFDW(81, OUTCNT) = If(reader.Item("tb1_J204705") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204705"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204705"))).ToString("000000000000")) '介護納付金’

                    JISYFDW(82, OUTCNT) = If(reader.Item("tb1_J204805") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204805"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204805"))).ToString("000000000000")) '療養給付費交付金返還金’

                    '取込みＣＳＶ    調書②

                    JISYFDW(48, OUTCNT) = If(LenB(reader.Item("tb1_J200106")) < 10, reader.Item("tb1_J200106") & New String(" ", 10 - LenB(reader.Item("tb1_J200106"))), reader.Item("tb1_J200106"))                                                                  '保健事業実施計画(データヘルス計画)金額 'AAAAAAAAAA

                    ' Report ② repeats the report ① layout in fields 83 to 88, using the 06
                    ' columns.
                    JISYFDW(83, OUTCNT) = If(reader.Item("tb1_J204106") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204106"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204106"))).ToString("000000000000")) '前期高齢者納付金’

                    JISYFDW(84, OUTCNT) = If(reader.Item("tb1_J204206") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204206"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204206"))).ToString("000000000000")) '後期高齢者支援金’

                    ' This uses the same ×100000 absolute-value handling as field 79, here applied
                    ' to the report ② column.
                    JISYFDW(85, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204406") * 100000)).ToString("000000000000").ToString      '2020/09 金額（調書①②）×100000

                    JISYFDW(86, OUTCNT) = If(reader.Item("tb1_J204506") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204506"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204506"))).ToString("000000000000")) '前期高齢者関係事務事業費納付金’

                    JISYFDW(87, OUTCNT) = If(reader.Item("tb1_J204706") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204706"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204706"))).ToString("000000000000")) '介護納付金’

                    JISYFDW(88, OUTCNT) = If(reader.Item("tb1_J204806") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204806"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204806"))).ToString("000000000000")) '療養給付費交付金返還金’

                    '取込みＣＳＶ    調書③

                    JISYFDW(49, OUTCNT) = If(LenB(reader.Item("tb1_J200107")) < 10, reader.Item("tb1_J200107") & New String(" ", 10 - LenB(reader.Item("tb1_J200107"))), reader.Item("tb1_J200107"))                                                                         '健診データ管理システム標準仕様準拠システム整備(レセプト管理委託分)金額 'AAAAAAAAAA

                    ' Report ③ repeats the layout in fields 89 to 94, using the 07 columns.
                    JISYFDW(89, OUTCNT) = If(reader.Item("tb1_J204107") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204107"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204107"))).ToString("000000000000")) '前期高齢者納付金’

                    JISYFDW(90, OUTCNT) = If(reader.Item("tb1_J204207") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204207"))).ToString("000000000000")) '後期高齢者支援金’

                    ' This uses the same ×100000 absolute-value handling as fields 79 and 85, here
                    ' applied to the report ③ column.
                    JISYFDW(91, OUTCNT) = "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204407") * 100000)).ToString("000000000000").ToString      '2020/09 金額（調書①②）×100000

                    JISYFDW(92, OUTCNT) = If(reader.Item("tb1_J204507") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204507"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204507"))).ToString("000000000000")) '前期高齢者関係事務事業費納付金’

                    JISYFDW(93, OUTCNT) = If(reader.Item("tb1_J204707") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204707"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204707"))).ToString("000000000000")) '介護納付金’

                    JISYFDW(94, OUTCNT) = If(reader.Item("tb1_J204807") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204807"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J204807"))).ToString("000000000000")) '療養給付費交付金返還金’

                    ' The A-1 amount from JISY07032 uses the signed layout of field 77. It is zero
                    ' when no value was found.
                    JISYFDW(95, OUTCNT) = If(wA1tmp >= 0, "0" & Math.Abs(Decimal.Parse(wA1tmp)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(wA1tmp)).ToString("000000000000"))

                    '取込みＣＳＶ    収支報告書  '2015/10/26

                    JISYFDW(96, OUTCNT) = If(reader.Item("tb1_J2201") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2201"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2201"))).ToString("000000000000"))                                                       '県等からの補助金

                    ' The revenue fields 96 to 100 and expenditure fields 101 to 105 use the same
                    ' signed 13-character form as field 77, for example -50 gives "-000000000050".
                    JISYFDW(97, OUTCNT) = If(reader.Item("tb1_J2202") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2202"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2202"))).ToString("000000000000"))                                                       '市町村等からの補助金

                    JISYFDW(98, OUTCNT) = If(reader.Item("tb1_J2205") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2205"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2205"))).ToString("000000000000"))                                                       '被保険者からの保健事業にかかる手数料

                    JISYFDW(99, OUTCNT) = If(reader.Item("tb1_J2207") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2207"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2207"))).ToString("000000000000"))                                                       'その他の収入

                    JISYFDW(100, OUTCNT) = If(reader.Item("tb1_J2208") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2208"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2208"))).ToString("000000000000"))                                                     '収入未済額　（－）繰越不可能見込額

                    ' The expenditure block starts here, continuing the field numbering directly
                    ' after the revenue block.
                    JISYFDW(101, OUTCNT) = If(reader.Item("tb1_J2211") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2211"))).ToString("000000000000"))                                                  '総務費

                    JISYFDW(102, OUTCNT) = If(reader.Item("tb1_J2212") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2212"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2212"))).ToString("000000000000"))                                                   '補助金等の交付額

                    JISYFDW(103, OUTCNT) = If(reader.Item("tb1_J2215") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2215"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2215"))).ToString("000000000000"))                                                   'その他の支出

                    JISYFDW(104, OUTCNT) = If(reader.Item("tb1_J2217") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2217"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2217"))).ToString("000000000000"))                                                   '国への返還金

                    ' This is the last field written. Within this method, slots 7 to 46, 50 to 76
                    ' and 106 to 200 of each new record are never assigned.
                    JISYFDW(105, OUTCNT) = If(reader.Item("tb1_J2218") >= 0, "0" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2218"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(reader.Item("tb1_J2218"))).ToString("000000000000"))                                                   '終年度末残額

                Loop

            End If

        Catch ex As Exception
            ' The original exception is kept as InnerException, and the message is prefixed with
            ' the method name so the failing export step can be identified.
            Throw New Exception("DJOY060322 " & ex.Message, ex)
        Finally
            ' The inner reader is released before the outer one, whether the loop finished or
            ' threw.
            If readers IsNot Nothing Then readers.Dispose()
            If reader IsNot Nothing Then reader.Dispose()
        End Try

        ' True is reached only after the loop finishes without an exception, including the case
        ' with no rows.
        DJOY060322 = True

    End Function

End Class
