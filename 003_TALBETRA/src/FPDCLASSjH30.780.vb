' Writes a fixed-width cp932 text file with one record per JISY10 row, for one prefecture, an
' optional single insurer and a year range. The SELECT fixes the 25 amount columns, and rows come
' back in TCD/HCD order. Each row becomes a 100-character header, 25 signed 13-character fields
' and 599 spaces. Insurer code and DIV come from per-row lookups into 保険者マスタ. OUTCNT holds this
' call's record count and is added to JISCNT when anything was written; an empty result deletes
' the file.
Imports System.Text

Partial Public Class FPDCLASSjH30
    ''' <summary>
    ''' Callers see either True or an exception. The False set before the Try is never returned,
    ''' because every failure leaves through the rethrow.
    ''' </summary>
    Public Function DJOY09003(ByVal g開始年度 As String, ByVal g終了年度 As String, ByVal gPATH As String, ByVal gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' 報告マスタ出力
        Dim dbReader As Odbc.OdbcDataReader = Nothing      'DB Reader
        Dim strSQL As String = ""
        Dim outl As String = ""

        ' The 25 J columns form five groups (xx11, xx21, xx31, xx32, xx33). The record fields
        ' below follow this same order, and each field's meaning is only its position.
        strSQL = "select "                                              'SQL 文字列
        strSQL += " tb1.NENDO as tb1_NENDO"                           '年度
        strSQL += ",tb1.TCD as tb1_TCD"                           '都道府県区分
        strSQL += ",tb1.HCD as tb1_HCD"                           '保険者区分
        strSQL += ",tb1.J0111 as tb1_J0111"                           '合計再掲
        strSQL += ",tb1.J0121 as tb1_J0121"                           '合計再掲
        strSQL += ",tb1.J0131 as tb1_J0131"                           '合計再掲
        strSQL += ",tb1.J0132 as tb1_J0132"                           '合計再掲
        strSQL += ",tb1.J0133 as tb1_J0133"                           '合計再掲
        strSQL += ",tb1.J0211 as tb1_J0211"                           '介護保険法
        strSQL += ",tb1.J0221 as tb1_J0221"                           '介護保険法
        strSQL += ",tb1.J0231 as tb1_J0231"                           '介護保険法
        strSQL += ",tb1.J0232 as tb1_J0232"                           '介護保険法
        strSQL += ",tb1.J0233 as tb1_J0233"                           '介護保険法
        strSQL += ",tb1.J0311 as tb1_J0311"                           '介護保険法
        strSQL += ",tb1.J0321 as tb1_J0321"                           '介護保険法
        strSQL += ",tb1.J0331 as tb1_J0331"                           '介護保険法
        strSQL += ",tb1.J0332 as tb1_J0332"                           '介護保険法
        strSQL += ",tb1.J0333 as tb1_J0333"                           '介護保険法
        strSQL += ",tb1.J0411 as tb1_J0411"                           '介護保険法
        strSQL += ",tb1.J0421 as tb1_J0421"                           '介護保険法
        strSQL += ",tb1.J0431 as tb1_J0431"                           '介護保険法
        strSQL += ",tb1.J0432 as tb1_J0432"                           '介護保険法
        strSQL += ",tb1.J0433 as tb1_J0433"                           '介護保険法
        strSQL += ",tb1.J0511 as tb1_J0511"                           '介護保険法
        strSQL += ",tb1.J0521 as tb1_J0521"                           '介護保険法
        strSQL += ",tb1.J0531 as tb1_J0531"                           '介護保険法
        strSQL += ",tb1.J0532 as tb1_J0532"                           '介護保険法
        strSQL += ",tb1.J0533 as tb1_J0533"                           '介護保険法
        strSQL += " from JISY10 as tb1 "
        ' An empty insurer number selects every insurer of the prefecture, and the other branch
        ' also pins HCD. Both branches keep only insurers that exist in 保険者マスタ, have J_FPD=1 in
        ' 報告マスタ, lie outside codes 901-914 and have DIV=02.
        If gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "" Then
            ' Apostrophes in the year bounds are doubled so they stay inside the quotes. The
            ' prefecture number passes through Val and is sent unquoted, so "13" becomes 13, "01"
            ' becomes 1 and non-numeric text becomes 0.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and   tb1.DIV=02"
        Else
            ' The insurer number also passes through Val, so "007" is sent as 7.
            strSQL = strSQL & " where " & " tb1.NENDO between '" & Replace(g開始年度, "'", "''") & "' and '" & Replace(g終了年度, "'", "''") & "'" & "   and " & "  tb1.TCD=" & Val(gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ).ToString & "   and " & "  tb1.HCD=" & Val(gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ).ToString & " and   EXISTS(SELECT HCD FROM 保険者マスタ WHERE HCD =  tb1.HCD and TCD=tb1.TCD) " & " and   (select J_FPD from 報告マスタ where TCD=tb1.TCD   and   HCD=tb1.HCD)=1 and  (tb1.HCD<>'901' and tb1.HCD<>'902' and tb1.HCD<>'903' and tb1.HCD<>'904' and tb1.HCD<>'905' and tb1.HCD<>'906' and tb1.HCD<>'907' and tb1.HCD<>'908' and tb1.HCD<>'909' and tb1.HCD<>'910' and tb1.HCD<>'911' and tb1.HCD<>'912' and tb1.HCD<>'913' and tb1.HCD<>'914')  " & " and   tb1.DIV=02 "
        End If

        ' This ordering is the record order in the output file.
        strSQL += " ORDER BY TCD ASC , HCD ASC "


        DJOY09003 = False

        Dim Fs As IO.StreamWriter = Nothing
        Try

            ' Code page 932 is Shift_JIS. Every character written is single-byte in it, so record
            ' lengths in characters equal lengths in bytes.
            Dim enc As Encoding = Encoding.GetEncoding(932)                                'エンコード cp932
            ' OUTCNT is reset before the writer opens, so the Finally block judges only this
            ' call's output. If that count is zero, any file at gPATH is deleted, even one that
            ' predates the call.
            OUTCNT = 0
            ' Append is False, so an existing file is truncated before any row is read.
            Fs = New IO.StreamWriter(gPATH, False, enc)     '出力ファイル

            dbReader = dbj.ExecuteSql2(strSQL)

            ' With no rows, nothing is written, and the empty file is removed in Finally.
            If dbReader.HasRows = True Then
                While dbReader.Read() = True
                    'レコード情報
                    Dim wk年度 As Date
                    wk年度 = dbReader("tb1_NENDO")
                    Dim wk旧保険者区分 As String
                    ' The lookup condition puts the reader's HCD and TCD values into the text
                    ' unquoted.
                    wk旧保険者区分 = Refer("保険者マスタ", "OLDHCD", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))
                    ' An OLDHCD of "0" counts as no previous code.
                    If wk旧保険者区分 = "0" Then wk旧保険者区分 = ""
                    Dim wk新保険者区分 As String
                    ' When a previous code exists it replaces the current one. For example, OLDHCD
                    ' "0" with HCD "105" writes 105, while OLDHCD "52" writes 052.
                    wk新保険者区分 = If(wk旧保険者区分 <> "", wk旧保険者区分, dbReader("tb1_HCD"))

                    ' The header is 100 characters: yy(2) + TCD(2) + insurer(3) + "01"(2) + today
                    ' yyMMdd(6) + DIV(1) + 84 spaces.
                    outl = ""
                    ' NENDO must be text that Date.Parse accepts. A NENDO of 2019-04-01, for
                    ' example, gives "19".
                    outl += Date.Parse(dbReader("tb1_NENDO")).ToString("yy")                                    ' 年度（西暦 2 桁）	9(2)	8001 ～ 8002	元号を表す数字（⻄暦 2 桁）
                    outl += Val(dbReader("tb1_TCD")).ToString("00")                                              '都道府県コード	9(2)	8003 ～ 8004	都道府県コード
                    outl += Val(wk新保険者区分).ToString("000")                                                 '保険者番号	9(3)	8005 ～ 8007	保険者コード
                    outl += "01"
                    ' The date comes from the clock, not the data, so two runs on different days
                    ' produce different files.
                    outl += Date.Today.ToString("yyMMdd")                                                       '調査年月日	9(6)	8010 ～ 8015	日付を表す数字（⻄暦 2 桁）
                    ' DIV is read from 保険者マスタ per row and forced to a number with Val. An empty or
                    ' non-numeric DIV is written as 0.
                    outl += Val(Refer2("保険者マスタ", "DIV", "HCD=" & dbReader("tb1_HCD") & " and TCD=" & dbReader("tb1_TCD"))).ToString("0")    '保険区分	9(1)	8016		1:都道府県単位
                    ' Each of the 25 fields that follow is 13 characters. The first character is
                    ' "0" for zero or positive and "-" for negative, followed by the absolute
                    ' value in 12 digits: 1234 gives "0000000001234" and -42 gives
                    ' "-000000000042". The xx32 columns are multiplied by 100000000 first, so 0.25
                    ' gives "0000025000000". A magnitude above 12 digits lengthens its field and
                    ' shifts every later column.
                    outl += Space(84)


                    ' 再掲付加給付件数 計
                    outl += If(dbReader("tb1_J0111") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0111"))).ToString("000000000000"))

                    ' 再掲付加給付件数 高額療養費付加給付
                    outl += If(dbReader("tb1_J0121") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0121"))).ToString("000000000000"))

                    ' 再掲付加給付件数 高額介護合算療養費付加給付
                    outl += If(dbReader("tb1_J0131") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0131"))).ToString("000000000000"))


                    ' 金額（円単位）
                    outl += If(dbReader("tb1_J0132") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0132") * 100000000)).ToString("000000000000"))


                    ' 再掲付加給付件数 算定対象額
                    outl += If(dbReader("tb1_J0133") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0133"))).ToString("000000000000"))



                    ' 老人保健法
                    ' 医療費 件数
                    outl += If(dbReader("tb1_J0211") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0211"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0211"))).ToString("000000000000"))

                    ' 医療費 日数
                    outl += If(dbReader("tb1_J0221") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0221"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0221"))).ToString("000000000000"))

                    ' 医療費 金額
                    outl += If(dbReader("tb1_J0231") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0231"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0231"))).ToString("000000000000"))


                    ' 金額（円単位）
                    outl += If(dbReader("tb1_J0232") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0232") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0232") * 100000000)).ToString("000000000000"))


                    ' 医療費 算定対象額
                    outl += If(dbReader("tb1_J0233") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0233"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0233"))).ToString("000000000000"))



                    ' 訪問看護療養費 件数
                    outl += If(dbReader("tb1_J0311") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0311"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0311"))).ToString("000000000000"))

                    ' 訪問看護療養費 日数
                    outl += If(dbReader("tb1_J0321") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0321"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0321"))).ToString("000000000000"))

                    ' 訪問看護療養費 金額
                    outl += If(dbReader("tb1_J0331") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0331"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0331"))).ToString("000000000000"))


                    ' 金額（円単位）
                    outl += If(dbReader("tb1_J0332") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0332") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0332") * 100000000)).ToString("000000000000"))


                    ' 訪問看護療養費 算定対象額
                    outl += If(dbReader("tb1_J0333") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0333"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0333"))).ToString("000000000000"))



                    ' 療養費 件数
                    outl += If(dbReader("tb1_J0411") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0411"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0411"))).ToString("000000000000"))

                    ' 療養費 日数
                    outl += If(dbReader("tb1_J0421") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0421"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0421"))).ToString("000000000000"))

                    ' 療養費 金額
                    outl += If(dbReader("tb1_J0431") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0431"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0431"))).ToString("000000000000"))


                    ' 金額（円単位）
                    outl += If(dbReader("tb1_J0432") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0432") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0432") * 100000000)).ToString("000000000000"))


                    ' 療養費 算定対象額
                    outl += If(dbReader("tb1_J0433") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0433"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0433"))).ToString("000000000000"))




                    ' 老人医療・後期高齢者医療
                    ' 医療費 件数
                    outl += If(dbReader("tb1_J0511") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0511"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0511"))).ToString("000000000000"))

                    ' 医療費 日数
                    outl += If(dbReader("tb1_J0521") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0521"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0521"))).ToString("000000000000"))

                    ' 医療費 金額
                    outl += If(dbReader("tb1_J0531") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0531"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0531"))).ToString("000000000000"))


                    ' 金額（円単位）
                    outl += If(dbReader("tb1_J0532") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0532") * 100000000)).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0532") * 100000000)).ToString("000000000000"))


                    ' 医療費 算定対象額
                    outl += If(dbReader("tb1_J0533") >= 0, "0" & Math.Abs(Decimal.Parse(dbReader("tb1_J0533"))).ToString("000000000000"), "-" & Math.Abs(Decimal.Parse(dbReader("tb1_J0533"))).ToString("000000000000"))


                    ' These 599 spaces bring the record to 1024 characters: 100 for the header,
                    ' 325 for the 25 fields, then this padding.
                    outl += Space(599)                                       '予備	X(599)	8744 ～ 9342	右側スペース



                    ' vbNewLine is CR+LF, so each record takes 1026 bytes in the file.
                    outl += vbNewLine                                       '改行

                    Fs.Write(outl)                                        '書き込み
                    ' OUTCNT counts lines written, and Finally uses it to choose between deleting
                    ' the file and adding to JISCNT.
                    OUTCNT += 1
                End While
            End If
            ' Closing here flushes the buffered lines before Finally checks OUTCNT and possibly
            ' deletes the file.
            Fs.Close()                                            'クローズ

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Finally still runs, so lines written before the failure stay in
            ' the file and are counted into JISCNT.
            Throw New Exception("DJOY09003 " & ex.Message, ex)
        Finally
            If Fs IsNot Nothing Then Fs.Dispose()
            ' "And" evaluates both sides, which is harmless here because File.Exists has no side
            ' effects.
            If OUTCNT = 0 And System.IO.File.Exists(gPATH) Then
                System.IO.File.Delete(gPATH)
            Else
                ' JISCNT accumulates across calls. This method adds to it and never resets it.
                JISCNT += OUTCNT
            End If
            ' The reader is released last, after the file has been kept or deleted.
            If Not (dbReader Is Nothing) Then
                dbReader.Dispose()
            End If
        End Try

        ' This line is reached only when no exception was raised.
        DJOY09003 = True
    End Function


End Class
