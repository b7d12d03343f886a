' Exports two CSV files in Shift_JIS (code page 932), one per method, each from a single table
' filtered by year, prefecture number and either one insurer or every insurer flagged in 保険者マスタ.
' Each method builds its SELECT text, opens the output path, writes a quoted header, then streams
' the reader rows: the year goes through GetWareki2, the insurer number is zero-padded, the
' insurer name is looked up, ratio columns are truncated, and each line passes through CNM_CUT.
' Written row counts are added to JISCNT, and a file holding only its header is deleted.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjcsv

#Region "JIS8-3(8)前期高齢者納付金（等）関係情報（経過措置）提供サービス"

    '------------------------------------------------------------------------------------
    '   高確法負担金納付状況詳細（見込）
    '
    '  JISY101 A.高確法負担金納付状況詳細（見込） 
    '------------------------------------------------------------------------------------
    Public Function JY09012CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Returns True after a normal run and otherwise throws, so False is only the value held
        ' while the body runs. g選択 chooses between exporting one insurer (0) and exporting the
        ' insurers with SEL=1 in 保険者マスタ (1).
        Dim R As OdbcDataReader = Nothing
        Dim SQL As String = ""      'SQL文
        Dim RecData As String = ""  '出力行
        ' Counts data rows only, not the header; Finally uses it to decide whether the file is
        ' deleted and how much is added to JISCNT.
        Dim wRecCount As Integer = 0

        SQL = "SELECT "
        SQL &= " tb1.TCD As tb1_TCD"        '都道府県番号
        SQL &= ",tb1.NENDO As tb1_NENDO"        '年度
        SQL &= ",tb1.HCD As tb1_HCD"    '保険者番号
        SQL &= ",tb1.J0211 As tb1_J0211"    '納付金額（円）
        SQL &= ",tb1.J0221 As tb1_J0221"    '前期高齢者加入率
        SQL &= ",tb1.J0231 As tb1_J0231"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0232 As tb1_J0232"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0233 As tb1_J0233"    '総数交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0311 As tb1_J0311"    '納付金額（円）
        SQL &= ",tb1.J0321 As tb1_J0321"    '前期高齢者加入率
        SQL &= ",tb1.J0331 As tb1_J0331"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0332 As tb1_J0332"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0333 As tb1_J0333"    '総数交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0511 As tb1_J0511"    '納付金額（円）
        SQL &= ",tb1.J0521 As tb1_J0521"    '前期高齢者加入率
        SQL &= ",tb1.J0531 As tb1_J0531"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0532 As tb1_J0532"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0533 As tb1_J0533"    '総数交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0051 As tb1_J0051"    '二次判定対象者数（人）
        SQL &= ",tb1.J0061 As tb1_J0061"    '二次判定対象者のうち減免対象者数（人）
        SQL &= ",tb1.J0071 As tb1_J0071"    '二次判定減免対象者のうち減免適用者数（人）
        SQL &= " from JISY101 As tb1 "
        ' The year is the only quoted parameter, so its single quotes are doubled to keep the
        ' literal closed; the prefecture and insurer numbers go through Val instead, which gives 0
        ' for empty or non-numeric text, e.g. Val("13") is 13 and Val("") is 0.
        SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"       '年度
        SQL &= " " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""        '都道府県番号
        ' SQL AND binds tighter than OR, so g選択=0 with insurer "45" reads (HCD=45 and 0=0) or
        ' (SEL=1 and 0=1) and keeps only insurer 45; with g選択=1 only the master's SEL=1 branch can
        ' match, and any other value matches no row.
        SQL &= " " & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1  and  " & g選択 & "=1))" '保険者
        ' Applies on top of either branch, so an insurer number outside 300 to 887 returns no rows
        ' even with g選択=0.
        SQL &= " and tb1.HCD between 300 and 887 "       '保険者
        SQL &= " " & " and " & " tb1.DIV=01 " '機能区分

        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09012CV = False
        'ファイル書き込みオブジェクト(出力ファイル)
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'SJIS Codepege:932
        ' Append is False, so an existing file at pPATH is overwritten; it is opened before the
        ' Try, so a failure here is not wrapped and the Finally cleanup does not run.
        Dim outFile As New StreamWriter(pPATH, False, myEncoding)
        ' Stays True until the explicit Close has run, letting Finally close the writer only when
        ' an exception skipped that Close.
        Dim blnJob As Boolean = False   'ファイル書込み中は True
        blnJob = True '処理中
        Try

            '偏差値評価項目CSVの見出し
            Dim wRec As String = ""
            ' Header cells must stay in the same order as the cells appended in the loop: three
            ' fixed columns, then 18 J columns, 21 in all.
            wRec &= """年度"""                                            '年度
            wRec &= ",""保険者番号"""                                     '保険者番号
            wRec &= ",""保険者名"""                                      '保険者名称
            wRec &= ",""J0211"""  '納付金額（円）
            wRec &= ",""J0221"""  '前期高齢者加入率
            wRec &= ",""J0231"""  '全国平均前期高齢者加入率との差
            wRec &= ",""J0232"""  '被保険者総数に占める前期高齢者数の割合（人／人）
            wRec &= ",""J0233"""  '総数交付金交付の有無（有:1／無:0）
            wRec &= ",""J0311"""  '納付金額（円）
            wRec &= ",""J0321"""  '前期高齢者加入率
            wRec &= ",""J0331"""  '全国平均前期高齢者加入率との差
            wRec &= ",""J0332"""  '被保険者総数に占める前期高齢者数の割合（人／人）
            wRec &= ",""J0333"""  '総数交付金交付の有無（有:1／無:0）
            wRec &= ",""J0511"""  '納付金額（円）
            wRec &= ",""J0521"""  '前期高齢者加入率
            wRec &= ",""J0531"""  '全国平均前期高齢者加入率との差
            wRec &= ",""J0532"""  '被保険者総数に占める前期高齢者数の割合（人／人）
            wRec &= ",""J0533"""  '総数交付金交付の有無（有:1／無:0）
            wRec &= ",""J0051"""  '二次判定対象者数（人）
            wRec &= ",""J0061"""  '二次判定対象者のうち減免対象者数（人）
            wRec &= ",""J0071"""  '二次判定減免対象者のうち減免適用者数（人）

            outFile.WriteLine(wRec)


            R = DBJ.ExecuteSql2(SQL, -1)
            ' HasRows only skips the loop for an empty result, which leaves the header alone in
            ' the file; Finally then deletes it.
            If R.HasRows Then
                ' Each row starts with the quoted year, the insurer number formatted "000" (values
                ' 300 to 887 already have three digits), and the name from 保険者マスタ in quotes with
                ' embedded quotes doubled, or an empty cell when the lookup returns an empty
                ' string.
                Do Until R.Read <> True
                    '該当する対象年度の分で該当するデータがある
                    RecData = ""
                    '年度（和暦）
                    RecData &= """" & GetWareki2(R("tb1_NENDO"), "ggJJ年度") & """"    '年度
                    '保険者番号
                    RecData &= "," & Val(R("tb1_HCD")).ToString("000")           '保険者番号
                    '保険者名
                    RecData &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")), """", """""") & """", "")  '保険者名
                    ' Apart from the ratio columns, each J value is appended as the reader returns
                    ' it, relying on Option Strict Off for the text conversion, with no quoting or
                    ' formatting.
                    RecData &= "," & R("tb1_J0211")     '納付金額（円）
                    RecData &= "," & R("tb1_J0221")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0231")     '全国平均前期高齢者加入率との差
                    ' The ratio is cut, not rounded, to eight decimals: 0.123456789 times
                    ' 100000000 is 12345678.9, Fix gives 12345678, dividing back gives 0.12345678,
                    ' and the format pads 0.5 to 0.50000000. Decimal.Parse uses the current
                    ' culture, and text it cannot parse throws, ending the export through the
                    ' Catch.
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0233")     '総数交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0311")     '納付金額（円）
                    RecData &= "," & R("tb1_J0321")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0331")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0333")     '総数交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0511")     '納付金額（円）
                    RecData &= "," & R("tb1_J0521")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0531")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0533")     '総数交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0051")     '二次判定対象者数（人）
                    RecData &= "," & R("tb1_J0061")     '二次判定対象者のうち減免対象者数（人）
                    RecData &= "," & R("tb1_J0071")     '二次判定減免対象者のうち減免適用者数（人）
                    ' The assembled line as a whole, not each field, goes through CNM_CUT before
                    ' it is written.
                    outFile.WriteLine(CNM_CUT(RecData))
                    wRecCount += 1
                    '処理件数
                Loop
            End If

            ' Close flushes the file before blnJob is cleared, so Finally skips a second Close on
            ' the normal path.
            outFile.Close()
            blnJob = False '処理中
        Catch e As System.Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New System.Exception("JY09012CV " & e.Message, e)
        Finally
            If blnJob = True Then outFile.Close()
            ' With no data rows the header-only file is removed; if an exception came after some
            ' rows were written, wRecCount is above zero, so that file is kept and its count is
            ' still added to JISCNT.
            If wRecCount = 0 And IO.File.Exists(pPATH) Then
                'レコードなし
                IO.File.Delete(pPATH)
            Else
                ' Both methods add to JISCNT, so it accumulates row counts over successive calls.
                JISCNT += wRecCount
            End If
            If Not R Is Nothing Then R.Dispose()
        End Try

        ' Reached only when nothing was thrown, so True also covers an empty result whose file was
        ' deleted.
        JY09012CV = True
    End Function




    '------------------------------------------------------------------------------------
    '   前期高齢者交付金交付状況詳細（見込）
    '
    '  JISY102 A.前期高齢者交付金交付状況詳細（見込）
    '------------------------------------------------------------------------------------
    Public Function JY09021CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as JY09012CV but reads JISY102 and writes six groups of five J
        ' columns, 33 columns in all with the three fixed ones.
        Dim R As OdbcDataReader = Nothing
        Dim SQL As String = ""      'SQL文
        Dim RecData As String = ""  '出力行
        Dim wRecCount As Integer = 0

        SQL = "SELECT "
        SQL &= " tb1.TCD As tb1_TCD"        '都道府県番号
        SQL &= ",tb1.NENDO As tb1_NENDO"        '年度
        SQL &= ",tb1.HCD As tb1_HCD"    '保険者番号
        SQL &= ",tb1.J0111 As tb1_J0111"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0121 As tb1_J0121"    '前期高齢者加入率
        SQL &= ",tb1.J0131 As tb1_J0131"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0132 As tb1_J0132"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0133 As tb1_J0133"    '前期交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0211 As tb1_J0211"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0221 As tb1_J0221"    '前期高齢者加入率
        SQL &= ",tb1.J0231 As tb1_J0231"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0232 As tb1_J0232"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0233 As tb1_J0233"    '前期交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0311 As tb1_J0311"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0321 As tb1_J0321"    '前期高齢者加入率
        SQL &= ",tb1.J0331 As tb1_J0331"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0332 As tb1_J0332"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0333 As tb1_J0333"    '前期交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0411 As tb1_J0411"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0421 As tb1_J0421"    '前期高齢者加入率
        SQL &= ",tb1.J0431 As tb1_J0431"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0432 As tb1_J0432"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0433 As tb1_J0433"    '前期交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0511 As tb1_J0511"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0521 As tb1_J0521"    '前期高齢者加入率
        SQL &= ",tb1.J0531 As tb1_J0531"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0532 As tb1_J0532"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0533 As tb1_J0533"    '前期交付金交付の有無（有:1／無:0）
        SQL &= ",tb1.J0611 As tb1_J0611"    '財政力指数（後期保険者支援分）
        SQL &= ",tb1.J0621 As tb1_J0621"    '前期高齢者加入率
        SQL &= ",tb1.J0631 As tb1_J0631"    '全国平均前期高齢者加入率との差
        SQL &= ",tb1.J0632 As tb1_J0632"    '被保険者総数に占める前期高齢者数の割合（人／人）
        SQL &= ",tb1.J0633 As tb1_J0633"    '前期交付金交付の有無（有:1／無:0）
        SQL &= " from JISY102 As tb1 "
        SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"       '年度
        SQL &= " " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""        '都道府県番号
        ' Same precedence as the insurer filter in JY09012CV: g選択=0 keeps the single insurer, 1
        ' keeps the SEL=1 insurers, and any other value keeps none.
        SQL &= " " & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1  and  " & g選択 & "=1))" '保険者
        SQL &= " and tb1.HCD between 300 and 887 "       '保険者
        ' Filters on DIV=00 where JY09012CV uses DIV=01; the rest of the WHERE clause is
        ' identical.
        SQL &= " " & " and " & " tb1.DIV=00 " '機能区分
        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09021CV = False
        'ファイル書き込みオブジェクト(出力ファイル)
        Dim myEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932) 'SJIS Codepege:932
        Dim outFile As New StreamWriter(pPATH, False, myEncoding)
        Dim blnJob As Boolean = False   'ファイル書込み中は True
        blnJob = True '処理中
        Try

            '偏差値評価項目CSVの見出し
            Dim wRec As String = ""
            ' Header order must match the 33 cells built per row below, group J01xx through group
            ' J06xx.
            wRec &= """年度"""                   '年度
            wRec &= ",""保険者番号"""            '保険者番号
            wRec &= ",""保険者名"""              '保険者名称
            wRec &= ",""J0111"""
            wRec &= ",""J0121"""
            wRec &= ",""J0131"""
            wRec &= ",""J0132"""
            wRec &= ",""J0133"""
            wRec &= ",""J0211"""
            wRec &= ",""J0221"""
            wRec &= ",""J0231"""
            wRec &= ",""J0232"""
            wRec &= ",""J0233"""
            wRec &= ",""J0311"""
            wRec &= ",""J0321"""
            wRec &= ",""J0331"""
            wRec &= ",""J0332"""
            wRec &= ",""J0333"""
            wRec &= ",""J0411"""
            wRec &= ",""J0421"""
            wRec &= ",""J0431"""
            wRec &= ",""J0432"""
            wRec &= ",""J0433"""
            wRec &= ",""J0511"""
            wRec &= ",""J0521"""
            wRec &= ",""J0531"""
            wRec &= ",""J0532"""
            wRec &= ",""J0533"""
            wRec &= ",""J0611"""
            wRec &= ",""J0621"""
            wRec &= ",""J0631"""
            wRec &= ",""J0632"""
            wRec &= ",""J0633"""

            outFile.WriteLine(wRec)


            R = DBJ.ExecuteSql2(SQL, -1)
            If R.HasRows Then
                Do Until R.Read <> True
                    '該当する対象年度の分で該当するデータがある
                    RecData = ""
                    '年度（和暦）
                    RecData &= """" & GetWareki2(R("tb1_NENDO"), "ggJJ年度") & """"    '年度
                    '保険者番号
                    RecData &= "," & Val(R("tb1_HCD")).ToString("000")           '保険者番号
                    '保険者名
                    RecData &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & R("tb1_TCD") & " AND " & "HCD" & "=" & R("tb1_HCD")), """", """""") & """", "")  '保険者名
                    RecData &= "," & R("tb1_J0111")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0121")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0131")     '全国平均前期高齢者加入率との差
                    ' The fourth value of each group is truncated to eight decimals as in
                    ' JY09012CV, e.g. 0.999999999 becomes 0.99999999 rather than rounding up to
                    ' 1.00000000.
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0132")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0133")     '前期交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0211")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0221")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0231")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0233")     '前期交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0311")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0321")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0331")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0333")     '前期交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0411")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0421")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0431")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0432")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0433")     '前期交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0511")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0521")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0531")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0533")     '前期交付金交付の有無（有:1／無:0）
                    RecData &= "," & R("tb1_J0611")     '財政力指数（後期保険者支援分）
                    RecData &= "," & R("tb1_J0621")     '前期高齢者加入率
                    RecData &= "," & R("tb1_J0631")     '全国平均前期高齢者加入率との差
                    RecData &= "," & (Fix(Decimal.Parse(R("tb1_J0632")) * 100000000) / 100000000).ToString("0.00000000") '被保険者総数に占める前期高齢者数の割合（人／人）
                    RecData &= "," & R("tb1_J0633")     '前期交付金交付の有無（有:1／無:0）
                    outFile.WriteLine(CNM_CUT(RecData))
                    wRecCount += 1
                    '処理件数
                Loop
            End If


            outFile.Close()
            blnJob = False '処理中
        Catch e As System.Exception
            Throw New System.Exception("JY09021CV " & e.Message, e)
        Finally
            If blnJob = True Then outFile.Close()
            ' An empty result leaves only the header, which is deleted, so no file at pPATH after
            ' a True return means no matching rows.
            If wRecCount = 0 And IO.File.Exists(pPATH) Then
                'レコードなし
                IO.File.Delete(pPATH)
            Else
                JISCNT += wRecCount
            End If
            If Not R Is Nothing Then R.Dispose()
        End Try

        JY09021CV = True
    End Function



#End Region 'JIS8-3(8)前期高齢者納付金（等）関係情報（経過措置）提供サービス


End Class
