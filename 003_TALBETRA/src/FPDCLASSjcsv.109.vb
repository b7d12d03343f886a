' Exports rows of the JISY10 table to CSV files in code page 932 (Shift_JIS), with one function
' per DIV value. JY09001CV writes DIV 00 rows with the full J-column set, and JY09002CV writes DIV
' 01 rows with a smaller subset. Each function builds its SQL from the caller's year, prefecture
' code, insurer code and selection mode. It writes a quoted header line, then formats each reader
' row and passes it through CNM_CUT into the file. Both add the number of data lines they write to
' the shared class counter JISCNT, and both delete their output file when no row was written.
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    '**********************************************************************************
    '　処理内容：インターフェイス出力
    '**********************************************************************************
    Public Function JY09001CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared at method scope so the Finally block can dispose the reader even when the query
        ' or the reading fails.
        Dim jyobjrs As System.Data.Odbc.OdbcDataReader = Nothing   'OdbcDataReaderオブジェクト
        Dim jyobj As String = ""
        Dim wline As String = ""
        ' Marks the writer as still open. It is set True right after creation and False after the
        ' normal Close, so Finally closes it only on the exception path.
        Dim bln As Boolean = False
        ' Counts data lines written, not including the header. Finally uses it to choose between
        ' deleting the file and adding the count to JISCNT.
        Dim wcnt As Integer = 0

        'JISY10（予防，注文書作成）データ取得
        jyobj = "SELECT "
        jyobj &= " tb1.TCD As tb1_TCD"
        jyobj &= ",tb1.NENDO As tb1_NENDO"
        jyobj &= ",tb1.HCD As tb1_HCD"
        jyobj &= ",tb1.J0111 As tb1_J0111"
        jyobj &= ",tb1.J0121 As tb1_J0121"
        jyobj &= ",tb1.J0131 As tb1_J0131"
        jyobj &= ",tb1.J0132 As tb1_J0132"
        jyobj &= ",tb1.J0133 As tb1_J0133"
        jyobj &= ",tb1.J0161 As tb1_J0161"
        jyobj &= ",tb1.J0162 As tb1_J0162"
        jyobj &= ",tb1.J0211 As tb1_J0211"
        jyobj &= ",tb1.J0221 As tb1_J0221"
        jyobj &= ",tb1.J0231 As tb1_J0231"
        jyobj &= ",tb1.J0232 As tb1_J0232"
        jyobj &= ",tb1.J0233 As tb1_J0233"
        jyobj &= ",tb1.J0261 As tb1_J0261"
        jyobj &= ",tb1.J0262 As tb1_J0262"
        jyobj &= ",tb1.J0311 As tb1_J0311"
        jyobj &= ",tb1.J0321 As tb1_J0321"
        jyobj &= ",tb1.J0331 As tb1_J0331"
        jyobj &= ",tb1.J0332 As tb1_J0332"
        jyobj &= ",tb1.J0333 As tb1_J0333"
        jyobj &= ",tb1.J0361 As tb1_J0361"
        jyobj &= ",tb1.J0362 As tb1_J0362"
        jyobj &= ",tb1.J0411 As tb1_J0411"
        jyobj &= ",tb1.J0421 As tb1_J0421"
        jyobj &= ",tb1.J0431 As tb1_J0431"
        jyobj &= ",tb1.J0432 As tb1_J0432"
        jyobj &= ",tb1.J0433 As tb1_J0433"
        jyobj &= ",tb1.J0461 As tb1_J0461"
        jyobj &= ",tb1.J0462 As tb1_J0462"
        jyobj &= ",tb1.J0511 As tb1_J0511"
        jyobj &= ",tb1.J0521 As tb1_J0521"
        jyobj &= ",tb1.J0531 As tb1_J0531"
        jyobj &= ",tb1.J0532 As tb1_J0532"
        jyobj &= ",tb1.J0533 As tb1_J0533"
        jyobj &= ",tb1.J0561 As tb1_J0561"
        jyobj &= ",tb1.J0562 As tb1_J0562"
        jyobj &= ",tb1.J0051 As tb1_J0051"
        jyobj &= ",tb1.J0061 As tb1_J0061"
        jyobj &= ",tb1.J0071 As tb1_J0071"
        jyobj &= ",tb1.J0081 As tb1_J0081"
        jyobj &= ",tb1.J0082 As tb1_J0082"
        jyobj &= " from JISY10 As tb1 "
        ' The year is embedded as a quoted literal with apostrophes doubled. The prefecture and
        ' insurer codes go through Val and CLng, so non-numeric text becomes 0. g選択 is written as
        ' a bare number, so the branches read like "0=0" and "0=1". With 0, only the given insurer
        ' code matches; with 1, every insurer whose 保険者マスタ.SEL is 1 matches; any other value
        ' matches neither branch and returns no rows. Only rows with HCD from 1 to 299 and DIV 00
        ' are kept.
        jyobj &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & " " & " and " & " tb1.TCD=" & CLng(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) _
            & " " & " and " & " ((tb1.HCD=" & CLng(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) _
            & " " & " and " & " " & g選択 _
            & "=0" _
            & " or " _
            & " (select SEL from 保険者マスタ where TCD=tb1.TCD" _
            & " " & " and " & " HCD=tb1.HCD)=1" _
            & " " & " and " & " " & g選択 _
            & "=1))" _
            & " and " & "tb1.HCD between 001 and 299 " _
            & " and " & " tb1.DIV=00 "

        ' Orders the CSV lines by year, then by insurer code.
        jyobj &= " ORDER BY tb1.NENDO " & "ASC , " & "tb1.HCD ASC "

        ' Starts as False and becomes True only at EXEND. A failure leaves the method through an
        ' exception rather than a False result.
        JY09001CV = False
        'ストリームライター定義
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)    '文字コードを指定
        ' Any existing file at pPATH is overwritten. The writer is created before the Try, so a
        ' failure here is neither wrapped nor cleaned up.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, False, encoding)
        bln = True 'クローズ

        Try

            wline = ""
            ' Header cells are all double-quoted and are not passed through CNM_CUT. The order
            ' must match the data line below: three fixed columns, then the 40 J columns in SELECT
            ' order.
            wline &= Chr(34) & "年度" & Chr(34)                 '年度
            wline &= ",""保険者番号"""           '保険者番号
            wline &= ",""保険者名"""           '保険者名
            wline &= ",""J0111"""
            wline &= ",""J0121"""
            wline &= ",""J0131"""
            wline &= ",""J0132"""
            wline &= ",""J0133"""
            wline &= ",""J0161"""
            wline &= ",""J0162"""
            wline &= ",""J0211"""
            wline &= ",""J0221"""
            wline &= ",""J0231"""
            wline &= ",""J0232"""
            wline &= ",""J0233"""
            wline &= ",""J0261"""
            wline &= ",""J0262"""
            wline &= ",""J0311"""
            wline &= ",""J0321"""
            wline &= ",""J0331"""
            wline &= ",""J0332"""
            wline &= ",""J0333"""
            wline &= ",""J0361"""
            wline &= ",""J0362"""
            wline &= ",""J0411"""
            wline &= ",""J0421"""
            wline &= ",""J0431"""
            wline &= ",""J0432"""
            wline &= ",""J0433"""
            wline &= ",""J0461"""
            wline &= ",""J0462"""
            wline &= ",""J0511"""
            wline &= ",""J0521"""
            wline &= ",""J0531"""
            wline &= ",""J0532"""
            wline &= ",""J0533"""
            wline &= ",""J0561"""
            wline &= ",""J0562"""
            wline &= ",""J0051"""
            wline &= ",""J0061"""
            wline &= ",""J0071"""
            wline &= ",""J0081"""
            wline &= ",""J0082"""

            sw.WriteLine(wline)

            'JISY10（予防，注文書作成）データ取得
            jyobjrs = DBJ.ExecuteSql2(jyobj, -1)
            If jyobjrs.HasRows = True Then
                Do While jyobjrs.Read() = True

                    '出力情報取得
                    wline = ""
                    ' Converts the year with GetWareki2 using the "ggJJ年度" format and wraps it in
                    ' quotes.
                    wline &= Chr(34) & GetWareki2(jyobjrs("tb1_NENDO"), "ggJJ年度") & Chr(34) '年度
                    ' Pads the insurer code to three digits, so 7 becomes "007".
                    wline &= "," & Val(jyobjrs("tb1_HCD")).ToString("000") '保険者番号
                    ' Looks up the insurer name in 保険者マスタ by TCD and HCD. Refer is called twice:
                    ' once to test for an empty result and once to get the value. A non-empty name
                    ' is quoted with embedded double quotes doubled; an empty one leaves the cell
                    ' empty.
                    wline &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & jyobjrs("tb1_TCD") & " AND " & "HCD" & "=" & jyobjrs("tb1_HCD")) <> "", Chr(34) & Replace(Refer("保険者マスタ", "HNM", "TCD=" & jyobjrs("tb1_TCD") & " AND " & "HCD" & "=" & jyobjrs("tb1_HCD")), Chr(34), Chr(34) & Chr(34)) & Chr(34), "") '保険者名
                    ' Plain J columns are appended unquoted, as the reader returns them.
                    wline &= "," & jyobjrs("tb1_J0111")
                    wline &= "," & jyobjrs("tb1_J0121")
                    wline &= "," & jyobjrs("tb1_J0131")
                    ' Truncates toward zero to eight decimals instead of rounding. For example,
                    ' 0.123456789 × 100000000 = 12345678.9, Fix gives 12345678, dividing back
                    ' gives 0.12345678, and the format prints exactly eight decimals. J0232,
                    ' J0332, J0432 and J0532 get the same treatment.
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0132")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0133")
                    wline &= "," & jyobjrs("tb1_J0161")
                    wline &= "," & jyobjrs("tb1_J0162")
                    wline &= "," & jyobjrs("tb1_J0211")
                    wline &= "," & jyobjrs("tb1_J0221")
                    wline &= "," & jyobjrs("tb1_J0231")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0233")
                    wline &= "," & jyobjrs("tb1_J0261")
                    wline &= "," & jyobjrs("tb1_J0262")
                    wline &= "," & jyobjrs("tb1_J0311")
                    wline &= "," & jyobjrs("tb1_J0321")
                    wline &= "," & jyobjrs("tb1_J0331")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0333")
                    wline &= "," & jyobjrs("tb1_J0361")
                    wline &= "," & jyobjrs("tb1_J0362")
                    wline &= "," & jyobjrs("tb1_J0411")
                    wline &= "," & jyobjrs("tb1_J0421")
                    wline &= "," & jyobjrs("tb1_J0431")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0432")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0433")
                    wline &= "," & jyobjrs("tb1_J0461")
                    wline &= "," & jyobjrs("tb1_J0462")
                    wline &= "," & jyobjrs("tb1_J0511")
                    wline &= "," & jyobjrs("tb1_J0521")
                    wline &= "," & jyobjrs("tb1_J0531")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0533")
                    wline &= "," & jyobjrs("tb1_J0561")
                    wline &= "," & jyobjrs("tb1_J0562")
                    wline &= "," & jyobjrs("tb1_J0051")
                    wline &= "," & jyobjrs("tb1_J0061")
                    wline &= "," & jyobjrs("tb1_J0071")
                    wline &= "," & jyobjrs("tb1_J0081")
                    wline &= "," & jyobjrs("tb1_J0082")

                    ' Only data lines pass through CNM_CUT; each one written adds one to wcnt.
                    sw.WriteLine(CNM_CUT(wline))
                    wcnt += 1

                Loop
            End If

            '2.5 クローズ処理
            sw.Close()
            ' Clearing the flag after the normal Close stops Finally from closing the writer a
            ' second time.
            bln = False

            ' Leaving the Try by GoTo still runs Finally before EXEND.
            GoTo EXEND

        Catch ex As System.Exception
            ' Prefixes the message with the function name and keeps the original exception as the
            ' inner exception.
            Throw New Exception("JY09001CV" & " " & ex.Message, ex)
        Finally

            '2.5 クローズ処理
            If bln = True Then
                ' On the exception path the writer is closed here, which releases the file before
                ' the delete check below.
                sw.Close()
            End If

            '件数0の場合該当ファイルを削除後抜ける
            If (wcnt = 0 And File.Exists(pPATH) = True) Then
                ' A run with no data lines removes its header-only file. After a failure partway
                ' through, the partial file is kept and its count is still added to JISCNT.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT collects rows written across calls of both functions.
                JISCNT += wcnt
            End If

            If Not (jyobjrs Is Nothing) Then
                ' Disposing here releases the reader on both the normal and the exception paths.
                jyobjrs.Dispose()
            End If

        End Try

EXEND:

        ' Reached only on the normal path, and returns True even when no rows were found and the
        ' file was deleted.
        JY09001CV = True

    End Function

    '**********************************************************************************
    '　処理内容：インターフェイス出力
    '**********************************************************************************
    Public Function JY09002CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Works the same way as JY09001CV. This variant exports DIV 01 rows and leaves out the
        ' J01xx, J04xx, J0081 and J0082 columns.
        Dim jyobjrs As System.Data.Odbc.OdbcDataReader = Nothing   'OdbcDataReaderオブジェクト
        Dim jyobj As String = ""
        Dim wline As String = ""
        Dim bln As Boolean = False
        Dim wcnt As Integer = 0

        'JISY10（予防，注文書作成）データ取得
        jyobj = "SELECT "
        jyobj &= " tb1.TCD As tb1_TCD"
        jyobj &= ",tb1.NENDO As tb1_NENDO"
        jyobj &= ",tb1.HCD As tb1_HCD"
        jyobj &= ",tb1.J0211 As tb1_J0211"
        jyobj &= ",tb1.J0221 As tb1_J0221"
        jyobj &= ",tb1.J0231 As tb1_J0231"
        jyobj &= ",tb1.J0232 As tb1_J0232"
        jyobj &= ",tb1.J0233 As tb1_J0233"
        jyobj &= ",tb1.J0261 As tb1_J0261"
        jyobj &= ",tb1.J0262 As tb1_J0262"
        jyobj &= ",tb1.J0311 As tb1_J0311"
        jyobj &= ",tb1.J0321 As tb1_J0321"
        jyobj &= ",tb1.J0331 As tb1_J0331"
        jyobj &= ",tb1.J0332 As tb1_J0332"
        jyobj &= ",tb1.J0333 As tb1_J0333"
        jyobj &= ",tb1.J0361 As tb1_J0361"
        jyobj &= ",tb1.J0362 As tb1_J0362"
        jyobj &= ",tb1.J0511 As tb1_J0511"
        jyobj &= ",tb1.J0521 As tb1_J0521"
        jyobj &= ",tb1.J0531 As tb1_J0531"
        jyobj &= ",tb1.J0532 As tb1_J0532"
        jyobj &= ",tb1.J0533 As tb1_J0533"
        jyobj &= ",tb1.J0561 As tb1_J0561"
        jyobj &= ",tb1.J0562 As tb1_J0562"
        jyobj &= ",tb1.J0051 As tb1_J0051"
        jyobj &= ",tb1.J0061 As tb1_J0061"
        jyobj &= ",tb1.J0071 As tb1_J0071"
        jyobj &= " from JISY10 As tb1 "
        ' Same filter as JY09001CV apart from DIV=01. With g選択 = 1 the insurer code argument has
        ' no effect, because only the SEL flag in 保険者マスタ picks insurers.
        jyobj &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
            & " " & " and " & " tb1.TCD=" & CLng(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) _
            & " " & " and " & " ((tb1.HCD=" & CLng(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) _
            & " " & " and " & " " & g選択 _
            & "=0" _
            & " or " _
            & " (select SEL from 保険者マスタ where TCD=tb1.TCD" _
            & " " & " and " & " HCD=tb1.HCD)=1" _
            & " " & " and " & " " & g選択 _
            & "=1))" _
            & " and " & "tb1.HCD between 001 and 299 " _
            & " and " & " tb1.DIV=01 "

        jyobj &= " ORDER BY tb1.NENDO " & "ASC , " & "tb1.HCD ASC "

        JY09002CV = False
        'ストリームライター定義
        Dim encoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)    '文字コードを指定
        ' A file left at the same path by an earlier call is replaced, using the same Shift_JIS
        ' encoding.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, False, encoding)
        bln = True 'クローズ

        Try

            wline = ""
            ' Three fixed columns followed by 24 J columns. Adding a column means changing the
            ' SELECT, this header and the data line together.
            wline &= Chr(34) & "年度" & Chr(34)                 '年度
            wline &= ",""保険者番号"""           '保険者番号
            wline &= ",""保険者名"""           '保険者名
            wline &= ",""J0211"""
            wline &= ",""J0221"""
            wline &= ",""J0231"""
            wline &= ",""J0232"""
            wline &= ",""J0233"""
            wline &= ",""J0261"""
            wline &= ",""J0262"""
            wline &= ",""J0311"""
            wline &= ",""J0321"""
            wline &= ",""J0331"""
            wline &= ",""J0332"""
            wline &= ",""J0333"""
            wline &= ",""J0361"""
            wline &= ",""J0362"""
            wline &= ",""J0511"""
            wline &= ",""J0521"""
            wline &= ",""J0531"""
            wline &= ",""J0532"""
            wline &= ",""J0533"""
            wline &= ",""J0561"""
            wline &= ",""J0562"""
            wline &= ",""J0051"""
            wline &= ",""J0061"""
            wline &= ",""J0071"""

            sw.WriteLine(wline)

            'JISY10（予防，注文書作成）データ取得
            jyobjrs = DBJ.ExecuteSql2(jyobj, -1)
            If jyobjrs.HasRows = True Then
                Do While jyobjrs.Read() = True

                    '出力情報取得
                    wline = ""
                    wline &= Chr(34) & GetWareki2(jyobjrs("tb1_NENDO"), "ggJJ年度") & Chr(34) '年度
                    wline &= "," & Val(jyobjrs("tb1_HCD")).ToString("000") '保険者番号
                    wline &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & jyobjrs("tb1_TCD") & " AND " & "HCD" & "=" & jyobjrs("tb1_HCD")) <> "", Chr(34) & Replace(Refer("保険者マスタ", "HNM", "TCD=" & jyobjrs("tb1_TCD") & " AND " & "HCD" & "=" & jyobjrs("tb1_HCD")), Chr(34), Chr(34) & Chr(34)) & Chr(34), "") '保険者名
                    wline &= "," & jyobjrs("tb1_J0211")
                    wline &= "," & jyobjrs("tb1_J0221")
                    wline &= "," & jyobjrs("tb1_J0231")
                    ' Same eight-decimal truncation toward zero, so -0.123456789 becomes
                    ' -0.12345678.
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0232")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0233")
                    wline &= "," & jyobjrs("tb1_J0261")
                    wline &= "," & jyobjrs("tb1_J0262")
                    wline &= "," & jyobjrs("tb1_J0311")
                    wline &= "," & jyobjrs("tb1_J0321")
                    wline &= "," & jyobjrs("tb1_J0331")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0332")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0333")
                    wline &= "," & jyobjrs("tb1_J0361")
                    wline &= "," & jyobjrs("tb1_J0362")
                    wline &= "," & jyobjrs("tb1_J0511")
                    wline &= "," & jyobjrs("tb1_J0521")
                    wline &= "," & jyobjrs("tb1_J0531")
                    wline &= "," & (Fix(Decimal.Parse(jyobjrs("tb1_J0532")) * 100000000) / 100000000).ToString("0.00000000")
                    wline &= "," & jyobjrs("tb1_J0533")
                    wline &= "," & jyobjrs("tb1_J0561")
                    wline &= "," & jyobjrs("tb1_J0562")
                    wline &= "," & jyobjrs("tb1_J0051")
                    wline &= "," & jyobjrs("tb1_J0061")
                    wline &= "," & jyobjrs("tb1_J0071")

                    ' Writes one line per reader row, in NENDO then HCD order.
                    sw.WriteLine(CNM_CUT(wline))
                    wcnt += 1

                Loop
            End If

            '2.5 クローズ処理
            sw.Close()
            bln = False

            GoTo EXEND

        Catch ex As System.Exception
            ' The JY09002CV prefix tells callers which export failed.
            Throw New Exception("JY09002CV" & " " & ex.Message, ex)
        Finally

            '2.5 クローズ処理
            If bln = True Then
                sw.Close()
            End If

            '件数0の場合該当ファイルを削除後抜ける
            If (wcnt = 0 And File.Exists(pPATH) = True) Then
                ' Deletes the header-only file when no data line was written.
                System.IO.File.Delete(pPATH)
            Else
                ' Adds to the same shared JISCNT that JY09001CV updates.
                JISCNT += wcnt
            End If

            If Not (jyobjrs Is Nothing) Then
                jyobjrs.Dispose()
            End If

        End Try

EXEND:

        ' Returns True on the normal path whether or not any rows were exported.
        JY09002CV = True

    End Function

End Class
