' Reads rows for a year range and one prefecture (and optionally one insurer) from JISNC11 over
' ODBC, and appends one fixed-format row per record to the class-level array JISYFDW, counting
' rows in OUTCNT. DJON0C015 first builds the SELECT text with its filters, runs it through
' dbj.ExecuteSql2, then walks the reader, writing header slots 0–6 and signed, zero-padded amount
' slots 77–99 for each record. The insurer type in slot 5 is looked up per row through Refer2.
' OUTCNT and JISYFDW are not reset here, so rows from successive calls accumulate after any
' already present.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '****************************************************************
    '   事実を抽出 総括表
    'JISYFDW(,)
    '****************************************************************
    Function DJON0C015(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained
        ' before disposing it.
        Dim rs As OdbcDataReader = Nothing
        Dim strSQL As String = ""

        ' Every selected column gets a tb1_ alias, and the loop reads values by these alias names.
        ' Renaming an alias here without changing the matching rs("...") lookup makes that lookup
        ' fail at run time. The 23 amount columns J5011 to J5096 are written to slots 77 to 99 in
        ' the order they appear here.
        strSQL = "Select "
        strSQL += " tb1.NENDO As tb1_NENDO"
        strSQL += ", tb1.TCD As tb1_TCD"
        strSQL += ", tb1.HCD As tb1_HCD"
        strSQL += ", tb1.J5011 As tb1_J5011"
        strSQL += ", tb1.J5012 As tb1_J5012"
        strSQL += ", tb1.J5013 As tb1_J5013"
        strSQL += ", tb1.J5016 As tb1_J5016"
        strSQL += ", tb1.J5021 As tb1_J5021"
        strSQL += ", tb1.J5022 As tb1_J5022"
        strSQL += ", tb1.J5023 As tb1_J5023"
        strSQL += ", tb1.J5026 As tb1_J5026"
        strSQL += ", tb1.J5032 As tb1_J5032"
        strSQL += ", tb1.J5033 As tb1_J5033"
        strSQL += ", tb1.J5036 As tb1_J5036"
        strSQL += ", tb1.J5061 As tb1_J5061"
        strSQL += ", tb1.J5062 As tb1_J5062"
        strSQL += ", tb1.J5063 As tb1_J5063"
        strSQL += ", tb1.J5066 As tb1_J5066"
        strSQL += ", tb1.J5081 As tb1_J5081"
        strSQL += ", tb1.J5082 As tb1_J5082"
        strSQL += ", tb1.J5083 As tb1_J5083"
        strSQL += ", tb1.J5086 As tb1_J5086"
        strSQL += ", tb1.J5091 As tb1_J5091"
        strSQL += ", tb1.J5092 As tb1_J5092"
        strSQL += ", tb1.J5093 As tb1_J5093"
        strSQL += ", tb1.J5096 As tb1_J5096"
        strSQL += " from JISNC11 As tb1 "
        ' An empty insurer number selects every qualifying insurer in the prefecture, and any
        ' other value restricts the query to that one HCD. Both branches otherwise share the same
        ' filters. The years are quoted with embedded single quotes doubled, while TCD and HCD
        ' pass through Val and are inlined as numbers, so text such as "13A" becomes 13 and "abc"
        ' becomes 0.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Rows are kept only when the same TCD/HCD pair exists in 保険者マスタ and its J_FPD in
            ' 報告マスタ equals 1. If that pair has no 報告マスタ row, the subquery yields NULL, the
            ' comparison is not true, and the row is dropped. The scalar subquery expects at most
            ' one 報告マスタ row per pair. HCD values 0, 888 and 999 are always excluded; the literal
            ' 000 compares as the number 0.
            strSQL = strSQL & " where " &
                    " tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                    "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                    "and " & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999)"
        Else
            ' Same filters as the all-insurer branch, plus an equality test on HCD. Any change to
            ' the shared conditions has to be made in both branches.
            strSQL = strSQL & " where " &
                     " tb1.NENDO" & " between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " &
                    "  and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " " &
                     "  and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " " &
                    "and " & "  EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " &
                    " and " & "  (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 " &
                      "and " & " (tb1.HCD<>000 and tb1.HCD<>888 and tb1.HCD<>999) "
        End If

        ' The result starts as False, but the Catch block rethrows, so a failure reaches the
        ' caller as an exception rather than as a False return. Only a completed run reaches the
        ' final assignment to True.
        DJON0C015 = False
        Try
            ' The reader returned here is owned by this method and released in the Finally block.
            rs = dbj.ExecuteSql2(strSQL)
            ' With no matching rows, nothing is appended, OUTCNT is unchanged, and the function
            ' still returns True.
            If rs.HasRows = True Then
                Do While rs.Read()
                    ' The year column must convert to a Date, or the cast throws and the row is
                    ' reported through the Catch block. Slot 0 below parses the same value and
                    ' keeps a two-digit year, so a year of 2023 becomes "23".
                    Dim WK年度 As Date = rs("tb1_NENDO")
                    ' OUTCNT is incremented before the resize, so the new row always sits at index
                    ' OUTCNT, the last column of the array.
                    OUTCNT += 1
                    ' ReDim Preserve may change only the last dimension, so the first bound must
                    ' stay 200 wherever JISYFDW is resized. Slots this method does not write, such
                    ' as 7 to 76 of a new row, keep their element type's default value. Each
                    ' amount slot from 77 to 99 is 13 characters: "0" plus the absolute value
                    ' padded to 12 digits when the value is zero or more, otherwise "-" plus the
                    ' same padding. For example, 1234 gives "0000000001234" and -56 gives
                    ' "-000000000056". Values over 12 digits produce a longer field.
                    ReDim Preserve JISYFDW(200, OUTCNT)

                    '   報告年度
                    JISYFDW(0, OUTCNT) = DateTime.Parse(rs("tb1_NENDO")).ToString("yy")
                    '   都道府県番号
                    JISYFDW(1, OUTCNT) = Val(rs("tb1_TCD")).ToString("00")
                    '   保険者番号
                    JISYFDW(2, OUTCNT) = Val(rs("tb1_HCD")).ToString("000")
                    ' Slot 3 gets the same fixed text for every row. Slot 4 gets today's date as
                    ' yyMMdd, so all rows from one run share that date. Slot 5 takes Refer2's
                    ' result for the row's HCD and TCD through Val, so a non-numeric result is
                    ' written as "0".
                    JISYFDW(3, OUTCNT) = "05"
                    '   作成年月日
                    JISYFDW(4, OUTCNT) = System.DateTime.Today.ToString("yyMMdd")

                    '   保険者種別
                    JISYFDW(5, OUTCNT) = Val(Refer2("保険者マスタ", "DIV", "HCD" & "=" & rs("tb1_HCD") & " and TCD=" & rs("tb1_TCD"))).ToString("0")

                    '   予備
                    JISYFDW(6, OUTCNT) = Space(84)

                    '   計画策定と一体的に作成   保健事業費 計
                    JISYFDW(77, OUTCNT) = If(rs("tb1_J5011") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5011"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5011"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定健診事業費 　計
                    JISYFDW(78, OUTCNT) = If(rs("tb1_J5012") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5012"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5012"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　計
                    JISYFDW(79, OUTCNT) = If(rs("tb1_J5013") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5013"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5013"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計
                    JISYFDW(80, OUTCNT) = If(rs("tb1_J5016") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5016"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5016"))).ToString("000000000000"))


                    '****************************************************************
                    '   市町村 
                    '****************************************************************
                    '   計画策定と一体的に作成   保健事業費  実績額
                    JISYFDW(81, OUTCNT) = If(rs("tb1_J5021") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5021"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5021"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定健診事業費 　実績額
                    JISYFDW(82, OUTCNT) = If(rs("tb1_J5022") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5022"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5022"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　実績額
                    JISYFDW(83, OUTCNT) = If(rs("tb1_J5023") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5023"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5023"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計 　実績額
                    JISYFDW(84, OUTCNT) = If(rs("tb1_J5026") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5026"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5026"))).ToString("000000000000"))


                    '****************************************************************
                    '   国保連合会   特定健診等支払基金 
                    '****************************************************************
                    '   計画策定と一体的に作成   保健事業費  実績額
                    JISYFDW(85, OUTCNT) = If(rs("tb1_J5032") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5032"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5032"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定健診事業費 　実績額
                    JISYFDW(86, OUTCNT) = If(rs("tb1_J5033") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5033"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5033"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　実績額
                    JISYFDW(87, OUTCNT) = If(rs("tb1_J5036") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5036"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5036"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計 　実績額
                    JISYFDW(88, OUTCNT) = If(rs("tb1_J5061") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5061"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5061"))).ToString("000000000000"))

                    '****************************************************************
                    '   各後期高齢者広域連合 
                    '****************************************************************
                    '   計画策定と一体的に作成   保健事業費  実績額
                    JISYFDW(89, OUTCNT) = If(rs("tb1_J5062") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5062"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5062"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定健診事業費 　実績額
                    JISYFDW(90, OUTCNT) = If(rs("tb1_J5063") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5063"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5063"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　実績額
                    JISYFDW(91, OUTCNT) = If(rs("tb1_J5066") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5066"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5066"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計 　実績額
                    JISYFDW(92, OUTCNT) = If(rs("tb1_J5081") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5081"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5081"))).ToString("000000000000"))


                    '****************************************************************
                    '   各国民健康保険団体連合会（国保連）全体のうち後期高齢者保健事業分 
                    '****************************************************************
                    '   計画策定と一体的に作成   保健事業費  実績額
                    JISYFDW(93, OUTCNT) = If(rs("tb1_J5082") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5082"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5082"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定健診事業費 　実績額
                    JISYFDW(94, OUTCNT) = If(rs("tb1_J5083") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5083"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5083"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　実績額
                    JISYFDW(95, OUTCNT) = If(rs("tb1_J5086") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5086"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5086"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計 　実績額
                    JISYFDW(96, OUTCNT) = If(rs("tb1_J5091") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5091"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5091"))).ToString("000000000000"))

                    '****************************************************************
                    '   その他   特定健診事業費 　実績額
                    '****************************************************************
                    '   計画策定と一体的に作成   特定健診事業費 　実績額
                    JISYFDW(97, OUTCNT) = If(rs("tb1_J5092") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5092"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5092"))).ToString("000000000000"))


                    '   計画策定と一体的に作成   特定保健指導事業費 　実績額
                    JISYFDW(98, OUTCNT) = If(rs("tb1_J5093") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5093"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5093"))).ToString("000000000000"))


                    '   保健事業費（国庫補助除き） 計 　実績額
                    JISYFDW(99, OUTCNT) = If(rs("tb1_J5096") >= 0,
                                            "0" & Math.Abs(Decimal.Parse(rs("tb1_J5096"))).ToString("000000000000"),
                                        "-" & Math.Abs(Decimal.Parse(rs("tb1_J5096"))).ToString("000000000000"))

                Loop
            End If

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so a SQL error, a failed cast or a parse error can be traced back
            ' to this extraction. Rows appended before the failure remain in JISYFDW, and OUTCNT
            ' stays advanced.
            Throw New Exception("DJON0C015 " & ex.Message, ex)
        Finally
            ' rs stays Nothing if ExecuteSql2 threw before returning a reader, so this check
            ' avoids disposing a missing reader. When a reader exists, it is released whether the
            ' loop finished or stopped on an exception.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Reached only after every returned row has been appended, including the case where there
        ' were no rows at all.
        DJON0C015 = True
    End Function


End Class
