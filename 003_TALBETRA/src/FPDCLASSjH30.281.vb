' Reads yearly per-insurer totals from four joined tables and writes them as a fixed-width Shift
' JIS text file sorted by prefecture, insurer, form and year. DJOK2222 runs the query and appends
' one column of formatted fields per row to the shared array JISYFDW, advancing the shared counter
' OUTCNT; each call adds to what earlier calls stored. DJOK2225 then walks columns 0 through
' OUTCNT, builds one CRLF-terminated record per column, sorts the records on a composed key and
' writes them. DJOK2222 must run first, and DJOK2225 treats OUTCNT = -1 as nothing read and
' deletes the output file.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports JFC = Microsoft.VisualBasic.CompilerServices

Partial Public Class FPDCLASSjH30

    '
    ''' <summary>
    ''' 条件に合うレコードを読み込み、出力用配列に格納する
    ''' </summary>
    ''' <returns></returns>
    Function DJOK2222(g開始年度 As String, g終了年度 As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays False only until the end; the Catch rethrows, so callers get either True or an
        ' exception.
        DJOK2222 = False
        Dim p As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        '
        strSQL = "Select "
        ' Each column gets a "tbN_" alias so the reader loop can fetch same-named columns from
        ' different tables, such as J4101 and J4161, without ambiguity.
        strSQL += " tb1.NENDO As tb1_NENDO" '年度
        strSQL += ", tb1.TCD As tb1_TCD" '都道府県番号
        strSQL += ", tb1.HCD As tb1_HCD" '保険者番号


        strSQL += ", tb1.J4161 As tb1_J4161" '⑭重複請求 
        strSQL += ", tb1.J4171 As tb1_J4171" '⑮過誤

        strSQL += ", tb2.J4101 As tb2_J4101" '12(1)  
        strSQL += ", tb2.J4102 As tb2_J4102" '12(2)  
        strSQL += ", tb2.J4111 As tb2_J4111" '令和3年3月請求分健診（身体腹囲の∪）積算値 (1)  
        strSQL += ", tb2.J4112 As tb2_J4112" '令和3年3月請求分健診（身体腹囲の∪）積算値 (2)  
        strSQL += ", tb3.J4121 As tb3_J4121" 'Ⅰ.再評価あり_7．歯科重複 
        strSQL += ", tb3.J4122 As tb3_J4122" 'Ⅱ.再評価なし_7．歯科重複 
        strSQL += ", tb3.J4131 As tb3_J4131" 'Ⅰ.再評価あり_8．同一月内 
        strSQL += ", tb3.J4132 As tb3_J4132" 'Ⅱ.再評価なし_8．同一月内 
        strSQL += ", tb4.J4141 As tb4_J4141" 'Ⅰ.再評価あり_9．口腔機能向上 
        strSQL += ", tb4.J4142 As tb4_J4142" 'Ⅱ.再評価なし_9．口腔機能向上
        strSQL += ", tb4.J4151 As tb4_J4151" 'Ⅰ.再評価あり_10．在宅時医学総合 
        strSQL += ", tb4.J4152 As tb4_J4152" 'Ⅱ.再評価なし_10．在宅時医学総合

        strSQL += " from JISKT22 As tb1 "
        ' Inner joins keep a year/prefecture/insurer only when it has a row in all four tables; a
        ' missing row in any one of them drops it from the output.
        strSQL += " inner join JISKT222 As tb2 On " _
                & "tb1.TCD =  tb2.TCD And " _
                & "tb1.HCD =  tb2.HCD And " _
                & "tb1.NENDO =  tb2.NENDO"

        strSQL += " inner join JISKT223 As tb3 On " _
                & "tb1.TCD =  tb3.TCD And " _
                & "tb1.HCD =  tb3.HCD And " _
                & "tb1.NENDO =  tb3.NENDO"

        strSQL += " inner join JISKT224 As tb4 On " _
                & "tb1.TCD =  tb4.TCD And " _
                & "tb1.HCD =  tb4.HCD And " _
                & "tb1.NENDO =  tb4.NENDO"


        ' An empty insurer number selects every insurer in the prefecture. Both branches require a
        ' 保険者マスタ entry and leave out insurer codes 901 through 914.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            strSQL += " where  " _
           & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " _
           & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " and   " _
           & "EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD = " & " tb1.HCD)  and  " _
           & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
                 & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
                 & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
                 & "tb1.HCD<>'913' and tb1.HCD<>'914')"
        Else
            ' Same filter as above plus a numeric insurer match, e.g. "012" becomes tb1.HCD=12.
            strSQL += " where  " _
           & "tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "' " & "  and  " _
           & " tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString() & " " & "  and  " _
           & " tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString() & " and   " _
           & "EXISTS(SELECT HCD FROM  保険者マスタ WHERE HCD = " & " tb1.HCD)  and  " _
           & "(tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and " _
                 & "tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and " _
                 & "tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and " _
                 & "tb1.HCD<>'913' and tb1.HCD<>'914') "
        End If

        Try '条件にあったレコードを順次読む
            p = dbj.ExecuteSql2(strSQL)
            ' With no rows nothing is appended and OUTCNT is left unchanged.
            If p.HasRows = True Then
                Do While p.Read = True

                    Dim y As DateTime = p.Item("tb1_NENDO") '年度

                    ' ReDim Preserve can only grow the last dimension, which is why each row is a
                    ' column (second index) and the 201 fields are the first index. Starting from
                    ' -1, the first row lands in column 0.
                    OUTCNT += 1
                    '要素の数を１増やす
                    ReDim Preserve JISYFDW(200, OUTCNT)
                    ' The year column is parsed as a date and cut to two digits, e.g. 2021-04-01
                    ' gives "21".
                    JISYFDW(0, OUTCNT) = DateTime.Parse(p.Item("tb1_NENDO")).ToString("yy") '    年度
                    ' Fixed widths matter because these fields are later joined into the sort key:
                    ' prefecture 7 gives "07" and insurer 5 gives "005".
                    JISYFDW(1, OUTCNT) = Val(p.Item("tb1_TCD")).ToString("00") '都道府県番号
                    JISYFDW(2, OUTCNT) = Val(p.Item("tb1_HCD")).ToString("000") '保険者番号
                    ' Every row read here gets form "02", which makes DJOK2225 write the shorter
                    ' 14-field body for it.
                    JISYFDW(3, OUTCNT) = "02" '実施形態 
                    ' The processing date is taken from the clock once per row, as yyMMdd.
                    JISYFDW(4, OUTCNT) = DateTime.Today.ToString("yyMMdd")
                    JISYFDW(5, OUTCNT) =
                    Val(Refer2("保険者マスタ", "DIV", "HCD=" & p.Item("tb1_HCD") & " and TCD=" & p.Item("tb1_TCD"))).ToString("0") '保険者種別
                    JISYFDW(6, OUTCNT) = New String(" ", 84) '空白
                    ' Each amount becomes a 13-character signed field: "0" or "-" followed by the
                    ' absolute value in 12 digits, e.g. 1234 gives "0000000001234" and -345 gives
                    ' "-000000000345".
                    JISYFDW(77, OUTCNT) = If(p.Item("tb2_J4101") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb2_J4101"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb2_J4101"))).ToString("000000000000"))
                    JISYFDW(78, OUTCNT) = If(p.Item("tb2_J4102") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb2_J4102"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb2_J4102"))).ToString("000000000000"))
                    JISYFDW(79, OUTCNT) = If(p.Item("tb2_J4111") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb2_J4111"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb2_J4111"))).ToString("000000000000"))
                    JISYFDW(80, OUTCNT) = If(p.Item("tb2_J4112") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb2_J4112"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb2_J4112"))).ToString("000000000000"))
                    JISYFDW(81, OUTCNT) = If(p.Item("tb3_J4121") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb3_J4121"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb3_J4121"))).ToString("000000000000"))
                    JISYFDW(82, OUTCNT) = If(p.Item("tb3_J4122") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb3_J4122"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb3_J4122"))).ToString("000000000000"))
                    JISYFDW(83, OUTCNT) = If(p.Item("tb3_J4131") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb3_J4131"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb3_J4131"))).ToString("000000000000"))
                    JISYFDW(84, OUTCNT) = If(p.Item("tb3_J4132") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb3_J4132"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb3_J4132"))).ToString("000000000000"))
                    JISYFDW(85, OUTCNT) = If(p.Item("tb4_J4141") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb4_J4141"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb4_J4141"))).ToString("000000000000"))
                    JISYFDW(86, OUTCNT) = If(p.Item("tb4_J4142") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb4_J4142"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb4_J4142"))).ToString("000000000000"))
                    JISYFDW(87, OUTCNT) = If(p.Item("tb4_J4151") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb4_J4151"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb4_J4151"))).ToString("000000000000"))
                    JISYFDW(88, OUTCNT) = If(p.Item("tb4_J4152") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb4_J4152"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb4_J4152"))).ToString("000000000000"))


                    JISYFDW(89, OUTCNT) = If(p.Item("tb1_J4161") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb1_J4161"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb1_J4161"))).ToString("000000000000"))
                    JISYFDW(90, OUTCNT) = If(p.Item("tb1_J4171") >= 0, "0" & Math.Abs(Decimal.Parse(p.Item("tb1_J4171"))).ToString("000000000000"),
                         "-" & Math.Abs(Decimal.Parse(p.Item("tb1_J4171"))).ToString("000000000000"))

                Loop '条件にあったレコードループE

            End If
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException.
            Throw New Exception("DJOK2222 " & ex.Message, ex)
        Finally
            ' Runs whether or not reading failed, so the reader is always released.
            If Not p Is Nothing Then p.Dispose()
        End Try

        ' Reached only when no exception occurred, including when zero rows matched.
        DJOK2222 = True 'okなら01を立てる
    End Function
    ''' <summary>
    ''' 令和２年度 任意電算データ交換チェックリスト　提出用のデータを作る
    ''' </summary>
    ''' <returns></returns>
    Public Function DJOK2225(g開始年度 As String, g終了年度 As String, gPATH As String, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        DJOK2225 = False
        Dim p As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        '
        ReDim keys0(0)
        ' These arrays are not declared here, so they keep entries from earlier calls; shrinking
        ' each to one element drops them.
        ReDim keys1(0)
        ReDim keys2(0)
        ReDim keys3(0)
        ReDim keys4(0)
        ReDim keys5(0)
        ReDim ary(0)

        keys0(0) = ""
        keys1(0) = ""
        keys2(0) = ""
        keys3(0) = ""
        keys4(0) = ""
        keys5(0) = ""
        ' This single empty entry is what remains when OUTCNT is -1, and the write loop skips it
        ' because it is "".
        ary(0) = ""

        Try
            Dim sjisEnc As Encoding = Encoding.GetEncoding(932) 'Shift JISを指定

            'ファイル出力する場合はストリームにエンコーダーを渡す
            '書き込むファイルが既に存在している場合は、上書きする
            Dim objWriter As New StreamWriter(gPATH, False, sjisEnc)

            '事業主情報(サイズ 924Byte)
            Dim gyoomusyu As String
            '（保険者あて）個人情報(サイズ 924Byte)
            Dim kojin As String
            ' Columns run from 0 to OUTCNT, the range DJOK2222 filled; with OUTCNT = -1 the loop
            ' does not run.
            For xi As Integer = 0 To OUTCNT
                ' The long body joins fields 77 through 146 and is written only for form "01".
                gyoomusyu =
                            JISYFDW(77, xi) & JISYFDW(78, xi) &
                            JISYFDW(79, xi) & JISYFDW(80, xi) &
                            JISYFDW(81, xi) & JISYFDW(82, xi) &
                            JISYFDW(83, xi) & JISYFDW(84, xi) &
                            JISYFDW(85, xi) & JISYFDW(86, xi) &
                            JISYFDW(87, xi) & JISYFDW(88, xi) &
                            JISYFDW(89, xi) & JISYFDW(90, xi) &
                            JISYFDW(91, xi) & JISYFDW(92, xi) &
                            JISYFDW(93, xi) & JISYFDW(94, xi) &
                            JISYFDW(95, xi) & JISYFDW(96, xi) &
                            JISYFDW(97, xi) & JISYFDW(98, xi) &
                            JISYFDW(99, xi) & JISYFDW(100, xi) &
                            JISYFDW(101, xi) & JISYFDW(102, xi) &
                            JISYFDW(103, xi) & JISYFDW(104, xi) &
                            JISYFDW(105, xi) & JISYFDW(106, xi) &
                            JISYFDW(107, xi) & JISYFDW(108, xi) &
                            JISYFDW(109, xi) & JISYFDW(110, xi) &
                            JISYFDW(111, xi) & JISYFDW(112, xi) &
                            JISYFDW(113, xi) & JISYFDW(114, xi) &
                            JISYFDW(115, xi) & JISYFDW(116, xi) &
                            JISYFDW(117, xi) & JISYFDW(118, xi) &
                            JISYFDW(119, xi) & JISYFDW(120, xi) &
                            JISYFDW(121, xi) & JISYFDW(122, xi) &
                            JISYFDW(123, xi) & JISYFDW(124, xi) &
                            JISYFDW(125, xi) & JISYFDW(126, xi) &
                            JISYFDW(127, xi) & JISYFDW(128, xi) &
                            JISYFDW(129, xi) & JISYFDW(130, xi) &
                            JISYFDW(131, xi) & JISYFDW(132, xi) &
                            JISYFDW(133, xi) & JISYFDW(134, xi) &
                            JISYFDW(135, xi) & JISYFDW(136, xi) &
                            JISYFDW(137, xi) & JISYFDW(138, xi) &
                            JISYFDW(139, xi) & JISYFDW(140, xi) &
                            JISYFDW(141, xi) & JISYFDW(142, xi) &
                            JISYFDW(143, xi) & JISYFDW(144, xi) &
                            JISYFDW(145, xi) & JISYFDW(146, xi)
                ' The short body joins the 14 fields 77 through 90. At 13 characters each that is
                ' 182 characters, padded with 742 spaces to 924. Padding only extends a body; a
                ' longer one is kept as is.
                kojin =
                            JISYFDW(77, xi) & JISYFDW(78, xi) &
                            JISYFDW(79, xi) & JISYFDW(80, xi) &
                            JISYFDW(81, xi) & JISYFDW(82, xi) &
                            JISYFDW(83, xi) & JISYFDW(84, xi) &
                            JISYFDW(85, xi) & JISYFDW(86, xi) &
                            JISYFDW(87, xi) & JISYFDW(88, xi) &
                            JISYFDW(89, xi) & JISYFDW(90, xi)
                ' 事業主情報のサイズ
                If gyoomusyu.Length < 924 Then gyoomusyu = gyoomusyu & New String(" ", 924 - gyoomusyu.Length)

                '（保険者あて）個人情報のサイズ
                If kojin.Length < 924 Then kojin = kojin & New String(" ", 924 - kojin.Length)

                ' strSQL is reused here as a record buffer, not as a query.
                strSQL = ""
                strSQL &= JISYFDW(0, xi) '    年度
                strSQL &= JISYFDW(1, xi) '都道府県番号
                strSQL &= JISYFDW(2, xi) '保険者番号
                strSQL &= JISYFDW(3, xi) '実施形態 
                strSQL &= JISYFDW(4, xi) '処理年月日
                strSQL &= JISYFDW(5, xi) '保険者種別
                ' The header blank is written here directly, so field 6 of JISYFDW is not used in
                ' the record.
                strSQL &= New String(" ", 84) '空白
                ' Form "01" takes the long body and "02" the short one; any other code gives a
                ' header-only record.
                strSQL &= If(JISYFDW(3, xi) = "01", gyoomusyu, If(JISYFDW(3, xi) = "02", kojin, ""))
                strSQL &= vbCrLf '改行
                'データをソートする為にキー項目を登録する
                ReDim Preserve keys0(xi)
                ReDim Preserve keys1(xi)
                ReDim Preserve keys2(xi)
                ReDim Preserve keys3(xi)
                ReDim Preserve keys4(xi)
                ReDim Preserve keys5(xi)
                ReDim Preserve ary(xi)
                ' keys1 through keys4 hold prefecture, insurer, form and year; keys0 is built from
                ' them in the next loop.
                keys1(xi) = JISYFDW(1, xi)
                keys2(xi) = JISYFDW(2, xi)
                keys3(xi) = JISYFDW(3, xi)
                keys4(xi) = JISYFDW(0, xi)
                ary(xi) = strSQL

            Next

            For xi As Integer = 0 To OUTCNT
                ' New keys0 elements start as Nothing, and keys5 is never set, so both
                ' concatenate as empty. The key is prefecture, insurer, form and year, e.g. "13" &
                ' "101" & "02" & "21" = "131010221". The fixed widths make the string order match
                ' numeric order.
                keys0(xi) = keys0(xi) & keys1(xi)
                keys0(xi) = keys0(xi) & keys2(xi)
                keys0(xi) = keys0(xi) & keys3(xi)
                keys0(xi) = keys0(xi) & keys4(xi)
                keys0(xi) = keys0(xi) & keys5(xi)
            Next

            '実行
            Array.Sort(keys0, ary) 'キー項目順に整列

            ' Array.Sort above moved each record in ary together with its key, so the records are
            ' written in key order.
            For xi As Integer = 0 To OUTCNT
                ' Skips the empty placeholder left by the reset.
                If ary(xi) <> "" Then
                    objWriter.Write(ary(xi))
                End If
            Next
            ' Closing flushes the buffered Shift JIS text to gPATH.
            objWriter.Close()


        Catch ex As Exception
            Throw New Exception("DJOK2225 " & ex.Message, ex)
        Finally

            'なければDeleteしない csvを消す
            If OUTCNT = -1 And System.IO.File.Exists(gPATH) Then
                ' Runs in Finally, so the file is removed when no rows were read, even if writing
                ' had failed.
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT adds OUTCNT + 1, the number of records in this file, to the total from
                ' earlier calls; e.g. OUTCNT = 4 adds 5.
                JISCNT = JISCNT + OUTCNT + 1
            End If

            If Not p Is Nothing Then p.Dispose()
        End Try

        ' Reached only when no exception occurred; otherwise the Catch rethrows with the method
        ' name prefixed.
        DJOK2225 = True 'okなら01を立てる
    End Function

End Class
