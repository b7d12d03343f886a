' Each public function reads the rows of JISY08A公 for one fiscal year and prefecture number whose
' HCD is 999, turns every row into one comma-separated line, and appends that line to the CSV file
' at the given path in code page 932. The six functions follow one pattern and differ only in the
' columns they select and in the two-digit section code (06 to 11) built into each line's leading
' key. They share two counters held outside these methods: OUTCNT, which is reset at the start of
' each call and counts that call's lines, and JISCNT, which collects those counts across calls.
' Because the file is opened for appending, calling several of these functions with one path
' stacks their lines in call order. A call returns True when it finishes, and it reports any
' failure as an exception prefixed with its own name rather than by returning False.
Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Takes the output path, the fiscal year as text and the prefecture number as text, and
    ''' returns True once the rows have been appended; any failure ends the call with an exception
    ''' instead.
    ''' </summary>
    Public Function J07032公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD06情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0051 As tb1_J0051" '（表３０－５-06）／Ｃ職員数
        SQL = SQL & ",tb1.J0052 As tb1_J0052" '（表３０－５-06）／Ｃ退職者数
        SQL = SQL & ",tb1.J0053 As tb1_J0053" '（表３０－５-06）／Ｃ退職者後補充数
        SQL = SQL & ",tb1.J0055 As tb1_J0055" '（表３０－５-06）／Ｄ職員数
        SQL = SQL & ",tb1.J0056 As tb1_J0056" '（表３０－５-06）／Ｄ退職者数
        SQL = SQL & ",tb1.J0057 As tb1_J0057" '（表３０－５-06）／Ｄ退職者後補充数
        SQL = SQL & ",tb1.J0058 As tb1_J0058" '（表３０－５-06）／Ｅ職員数
        SQL = SQL & ",tb1.J0059 As tb1_J0059" '（表３０－５-06）／Ｅ退職者後補充数
        SQL = SQL & " from JISY08A公 As tb1 "

        ' Single quotes in the year are doubled so the value stays inside the SQL string literal.
        ' The prefecture text goes through Val, so "07" becomes 7 and text with no leading digits
        ' becomes 0.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        ' The result stays False until the Try block and its cleanup have finished without an
        ' exception.
        J07032公FD06 = False

        ' The writer is opened before the Try with append set to True, so lines already in the
        ' file are kept. If opening fails, the exception leaves unwrapped and none of the cleanup
        ' below runs.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        ' OutFlg stays True while the writer is open, which tells the Finally block whether it
        ' still has to close it.
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            ' dbj.ExecuteSql2 supplies the reader. If it throws, dr stays Nothing, and the Finally
            ' block checks for that before disposing.
            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                ' Each row read becomes exactly one output line. With no rows, nothing is added to
                ' the file and OUTCNT stays 0.
                While dr.Read()
                    ' NENDO must convert to a date, because both this implicit conversion and
                    ' Date.Parse on the next line throw otherwise, and the Catch then rewraps the
                    ' error.
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    ' Val returns a Double and the "00" format pads it to at least two digits, so
                    ' a stored 7 gives "07" and 13 gives "13"; a three-digit number keeps all
                    ' three digits.
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "06"
                    strOUT = ""
                    ' The key joins the four-digit year, the two-digit prefecture, a fixed "9" and
                    ' the section code; year 2023 with prefecture 7 gives "202307906" here.
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    ' Each column goes through Val so the field is written as a plain number; a
                    ' stored 12 is written as "12".
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0051")) '（表３０－５-06）／Ｃ職員数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0052")) '（表３０－５-06）／Ｃ退職者数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0053")) '（表３０－５-06）／Ｃ退職者後補充数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0055")) '（表３０－５-06）／Ｄ職員数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0056")) '（表３０－５-06）／Ｄ退職者数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0057")) '（表３０－５-06）／Ｄ退職者後補充数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0058")) '（表３０－５-06）／Ｅ職員数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0059")) '（表３０－５-06）／Ｅ退職者後補充数

                    ' Each line is passed through CNM_CUT before it is written, and OUTCNT counts
                    ' only lines that were actually written.
                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            ' Closing here flushes the buffered lines, and clearing OutFlg afterwards keeps the
            ' Finally block from closing the writer a second time.
            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The new message starts with the function name so the caller can tell which export
            ' failed, and the original exception is kept as the inner exception.
            Throw New Exception("J07032公FD06 " & ex.Message, ex)

        Finally
            ' This close runs only when an error came before the close in the Try; it flushes the
            ' lines already written and releases the file.
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' Because OUTCNT was reset at the start of the Try, only this call's lines are added
            ' to the running total JISCNT.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' dr is Nothing when ExecuteSql2 failed, so this check avoids a null reference;
            ' otherwise the reader is released even after an error.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD06 = True

    End Function
    ''' <summary>
    ''' Same flow as J07032公FD06, but each line carries section code 07 and three values, giving
    ''' four comma-separated fields in all.
    ''' </summary>
    Public Function J07032公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD07情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0061 As tb1_J0061" '（表３０－５-07）／Ｃ入所者数(Ａ)
        SQL = SQL & ",tb1.J0062 As tb1_J0062" '（表３０－５-07）／Ｃ入所者数のうち身体拘束を行った者の数(Ｂ)
        SQL = SQL & ",tb1.J0063 As tb1_J0063" '（表３０－５-07）／Ｃ身体拘束の延べ件数(Ｃ)
        SQL = SQL & " from JISY08A公 As tb1 "

        ' The filter matches the one above: quotes in the year are doubled, the prefecture goes
        ' through Val, and only rows with HCD 999 are read.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        J07032公FD07 = False

        ' Appends to pPATH, so calling this after J07032公FD06 with the same path places the 07
        ' lines after the 06 lines.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                While dr.Read()
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    ' The year comes from NENDO as four digits; year 2023 with prefecture 13 gives
                    ' the key "202313907".
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "07"
                    strOUT = ""
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    ' Fields follow the select list: J0061, then J0062, then J0063.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0061")) '（表３０－５-07）／Ｃ入所者数(Ａ)
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0062")) '（表３０－５-07）／Ｃ入所者数のうち身体拘束を行った者の数(Ｂ)
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0063")) '（表３０－５-07）／Ｃ身体拘束の延べ件数(Ｃ)

                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            ' Closing flushes the written lines, and clearing OutFlg stops a second close in
            ' Finally.
            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception stays as
            ' the inner exception.
            Throw New Exception("J07032公FD07 " & ex.Message, ex)

        Finally
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' Only this call's OUTCNT, reset at the start of the Try, is added to JISCNT.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released on both success and error; it is Nothing only if ExecuteSql2
            ' threw.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD07 = True

    End Function
    ''' <summary>
    ''' Writes section 08 lines with seven values each, giving eight fields including the key.
    ''' </summary>
    Public Function J07032公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD08情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0071 As tb1_J0071" '（表３０－５-08）／Ｂ総利用者延べ数
        SQL = SQL & ",tb1.J0072 As tb1_J0072" '（表３０－５-08）／Ｂ身体拘束を行った者の延べ数(Ｅ)
        SQL = SQL & ",tb1.J0073 As tb1_J0073" '（表３０－５-08）／Ｂ身体拘束の延べ件数(Ｆ)
        SQL = SQL & ",tb1.J0075 As tb1_J0075" '（表３０－５-08）／Ｃ－１総利用者延べ数
        SQL = SQL & ",tb1.J0076 As tb1_J0076" '（表３０－５-08）／Ｃ－１身体拘束を行った者の延べ数(Ｅ)
        SQL = SQL & ",tb1.J0078 As tb1_J0078" '（表３０－５-08）／Ｃ－１身体拘束の延べ件数(Ｆ)
        SQL = SQL & ",tb1.J0079 As tb1_J0079" '（表３０－５-08）／Ａ身体的拘束等の適正化のための指針を整備
        SQL = SQL & " from JISY08A公 As tb1 "

        ' Same filter as the other functions: doubled quotes for the year, Val for the prefecture,
        ' HCD fixed at 999.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        J07032公FD08 = False

        ' Opened in append mode outside the Try, so an open failure is not wrapped with this
        ' function's name.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                While dr.Read()
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    ' NENDO must parse as a date here as well, or the row fails and the error is
                    ' rewrapped by the Catch.
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "08"
                    strOUT = ""
                    ' Year 2024 with prefecture 1 gives the key "202401908".
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0071")) '（表３０－５-08）／Ｂ総利用者延べ数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0072")) '（表３０－５-08）／Ｂ身体拘束を行った者の延べ数(Ｅ)
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0073")) '（表３０－５-08）／Ｂ身体拘束の延べ件数(Ｆ)
                    ' J0074 and J0077 are not selected, so the Ｃ－１ group is written as J0075,
                    ' J0076 and J0078.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0075")) '（表３０－５-08）／Ｃ－１総利用者延べ数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0076")) '（表３０－５-08）／Ｃ－１身体拘束を行った者の延べ数(Ｅ)
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0078")) '（表３０－５-08）／Ｃ－１身体拘束の延べ件数(Ｆ)
                    ' J0079 comes last, after both count groups, matching its place in the select
                    ' list.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0079")) '（表３０－５-08）／Ａ身体的拘束等の適正化のための指針を整備

                    ' Every written line goes through CNM_CUT, and OUTCNT rises by one per line.
                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The wrapped message names this function, and the inner exception keeps the original
            ' error.
            Throw New Exception("J07032公FD08 " & ex.Message, ex)

        Finally
            ' Closes only when the Try ended before its own close, releasing the file and flushing
            ' partial output.
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' Adds this call's line count to the shared total JISCNT.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD08 = True

    End Function
    ''' <summary>
    ''' Writes section 09 lines with seven values each.
    ''' </summary>
    Public Function J07032公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD09情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0081 As tb1_J0081" '（表３０－５-09）／Ｂ対象利用者数
        SQL = SQL & ",tb1.J0082 As tb1_J0082" '（表３０－５-09）／Ｂ死亡した者の数
        SQL = SQL & ",tb1.J0083 As tb1_J0083" '（表３０－５-09）／Ｂ医師が一般的注意事項及び副作用を記載した者の数
        SQL = SQL & ",tb1.J0085 As tb1_J0085" '（表３０－５-09）／Ｃ－１対象利用者数
        SQL = SQL & ",tb1.J0086 As tb1_J0086" '（表３０－５-09）／Ｃ－１死亡した者の数
        SQL = SQL & ",tb1.J0088 As tb1_J0088" '（表３０－５-09）／Ｃ－１看護師が一般的注意事項及び副作用を記載した者の数
        SQL = SQL & ",tb1.J0089 As tb1_J0089" '（表３０－５-09）／Ｃ－１１人の看護師が処方薬を把握した件数
        SQL = SQL & " from JISY08A公 As tb1 "

        ' Same year, prefecture and HCD filtering as the other functions.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        J07032公FD09 = False

        ' Appending with code page 932 keeps earlier sections' lines in the same file.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                ' One line per row read; a reader with no rows leaves OUTCNT at 0.
                While dr.Read()
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "09"
                    strOUT = ""
                    ' Year 2023 with prefecture 7 gives the key "202307909".
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0081")) '（表３０－５-09）／Ｂ対象利用者数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0082")) '（表３０－５-09）／Ｂ死亡した者の数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0083")) '（表３０－５-09）／Ｂ医師が一般的注意事項及び副作用を記載した者の数
                    ' J0084 and J0087 are not selected, so the Ｃ－１ group is written as J0085,
                    ' J0086, J0088 and J0089.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0085")) '（表３０－５-09）／Ｃ－１対象利用者数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0086")) '（表３０－５-09）／Ｃ－１死亡した者の数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0088")) '（表３０－５-09）／Ｃ－１看護師が一般的注意事項及び副作用を記載した者の数
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0089")) '（表３０－５-09）／Ｃ－１１人の看護師が処方薬を把握した件数

                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            ' The close flushes the output, and clearing OutFlg prevents a repeat close in
            ' Finally.
            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The message is prefixed with J07032公FD09, and the cause is kept as the inner
            ' exception.
            Throw New Exception("J07032公FD09 " & ex.Message, ex)

        Finally
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' JISCNT grows by the lines written in this call only.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed whether or not the export succeeded.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD09 = True

    End Function
    ''' <summary>
    ''' Writes section 10 lines with seven values each, taken from J0091 to J0099 without J0094 and
    ''' J0097.
    ''' </summary>
    Public Function J07032公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD10情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0091 As tb1_J0091" '（表３０－５-10）／Ａ回答主体
        SQL = SQL & ",tb1.J0092 As tb1_J0092" '（表３０－５-10）／Ａ（「３」を選択した場合）＿①性器または肛門の
        SQL = SQL & ",tb1.J0093 As tb1_J0093" '（表３０－５-10）／Ａ（「３」を選択した場合）＿②褥瘡（床ずれ）
        SQL = SQL & ",tb1.J0095 As tb1_J0095" '（表３０－５-10）／Ｂ回答主体
        SQL = SQL & ",tb1.J0096 As tb1_J0096" '（表３０－５-10）／Ｂ（「３」を選択した場合）＿①性器または肛門の
        SQL = SQL & ",tb1.J0098 As tb1_J0098" '（表３０－５-10）／Ｂ（「３」を選択した場合）＿②褥瘡（床ずれ）
        SQL = SQL & ",tb1.J0099 As tb1_J0099" '（表３０－５-10）／Ｃ－１「１」及び「２」を選択した場合__「２」を選択した場合___
        SQL = SQL & " from JISY08A公 As tb1 "

        ' Same filtering: quoted year, numeric prefecture, HCD 999.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        J07032公FD10 = False

        ' The file is opened for appending before the Try, so an open error is not wrapped.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                While dr.Read()
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    ' NENDO must be date text that Date.Parse accepts; the year part becomes the
                    ' first four characters of the key.
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "10"
                    strOUT = ""
                    ' Year 2023 with prefecture 13 gives the key "202313910".
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    ' Every column, including the ones labelled as answer choices, passes through
                    ' Val and is written as a number.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0091")) '（表３０－５-10）／Ａ回答主体
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0092")) '（表３０－５-10）／Ａ（「３」を選択した場合）＿①性器または肛門の
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0093")) '（表３０－５-10）／Ａ（「３」を選択した場合）＿②褥瘡（床ずれ）
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0095")) '（表３０－５-10）／Ｂ回答主体
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0096")) '（表３０－５-10）／Ｂ（「３」を選択した場合）＿①性器または肛門の
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0098")) '（表３０－５-10）／Ｂ（「３」を選択した場合）＿②褥瘡（床ずれ）
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0099")) '（表３０－５-10）／Ｃ－１「１」及び「２」を選択した場合__「２」を選択した場合___

                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            ' Closing flushes the lines, and OutFlg is then cleared so Finally does not close
            ' again.
            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The error is rethrown with this function's name in front and the original as the
            ' inner exception.
            Throw New Exception("J07032公FD10 " & ex.Message, ex)

        Finally
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' Adds only this call's OUTCNT to JISCNT.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' Releases the reader if ExecuteSql2 returned one.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD10 = True

    End Function
    ''' <summary>
    ''' Writes section 11 lines with seven values each, taken from J0101 to J0109 without J0104 and
    ''' J0107.
    ''' </summary>
    Public Function J07032公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        'J07032公FD11情報CSV出力
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim strOUT As String = ""
        Dim OutFlg As Boolean = False
        Dim blnFlg As Boolean = False '内容データ出力フラグ

        '***************************************
        'SQL文の編集
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO" '年度
        SQL = SQL & ",tb1.TCD As tb1_TCD" '道府県番号
        SQL = SQL & ",tb1.J0101 As tb1_J0101" '（表３０－５-11）／Ａ回答主体
        SQL = SQL & ",tb1.J0102 As tb1_J0102" '（表３０－５-11）／Ａ（「３」を選択した場合）回数の記録を行った者
        SQL = SQL & ",tb1.J0103 As tb1_J0103" '（表３０－５-11）／Ａ（「３」を選択した場合）回数の記録を行った回
        SQL = SQL & ",tb1.J0105 As tb1_J0105" '（表３０－５-11）／Ｂ回答主体
        SQL = SQL & ",tb1.J0106 As tb1_J0106" '（表３０－５-11）／Ｂ（「３」を選択した場合）回数の記録を行った者
        SQL = SQL & ",tb1.J0108 As tb1_J0108" '（表３０－５-11）／Ｂ（「３」を選択した場合）回数の記録を行った回
        SQL = SQL & ",tb1.J0109 As tb1_J0109" '（表３０－５-11）／Ｃ－１「１」及び「２」を選択した場合
        SQL = SQL & " from JISY08A公 As tb1 "

        ' Same filter as the other functions, so the same year and prefecture select the same
        ' rows.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
        & "   and   tb1.HCD=999 " '事業所番号確定時に設定

        J07032公FD11 = False

        ' Append mode means running all six functions against one path yields sections 06 to 11 in
        ' call order.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932)) ' CSV出力ファイル用
        OutFlg = True '書込ストリームオープン
        blnFlg = True

        Try
            '****************************************************
            'ＣＳＶデータの書込み
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQL)

            '抽出データを取得ＣＳＶに書込んでいく
            If dr.HasRows = True Then

                While dr.Read()
                    Dim WgDate As DateTime = dr.Item("tb1_NENDO")
                    ' Date.Parse on NENDO gives the four-digit year at the start of the key.
                    Dim WgNenYY As String = Date.Parse(dr.Item("tb1_NENDO")).ToString("yyyy")
                    Dim WgTCD As String = (Val(dr.Item("tb1_TCD"))).ToString("00") '道府県番号
                    Dim pKBN As String = "9"
                    Dim WG事業所コード As String = "11"
                    strOUT = ""
                    ' Year 2024 with prefecture 40 gives the key "202440911".
                    strOUT = strOUT & WgNenYY & WgTCD & pKBN & WG事業所コード
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0101")) '（表３０－５-11）／Ａ回答主体
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0102")) '（表３０－５-11）／Ａ（「３」を選択した場合）回数の記録を行った者
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0103")) '（表３０－５-11）／Ａ（「３」を選択した場合）回数の記録を行った回
                    ' The Ｂ group starts with J0105 and continues with J0106 and J0108, in
                    ' select-list order.
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0105")) '（表３０－５-11）／Ｂ回答主体
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0106")) '（表３０－５-11）／Ｂ（「３」を選択した場合）回数の記録を行った者
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0108")) '（表３０－５-11）／Ｂ（「３」を選択した場合）回数の記録を行った回
                    strOUT = strOUT & "," & Val(dr.Item("tb1_J0109")) '（表３０－５-11）／Ｃ－１「１」及び「２」を選択した場合

                    ' Each line passes through CNM_CUT, and OUTCNT counts it.
                    sw.WriteLine(CNM_CUT(strOUT)) 'CSV出力（1レコード）
                    OUTCNT = OUTCNT + 1 '出力件数カウント
                End While
            End If

            ' Flushes and closes the file, then clears OutFlg so Finally skips the close.
            sw.Close() '書込ストリームクローズ
            OutFlg = False

        Catch ex As Exception
            ' The wrapped message begins with J07032公FD11 and keeps the cause as the inner
            ' exception.
            Throw New Exception("J07032公FD11 " & ex.Message, ex)

        Finally
            If OutFlg = True Then
                sw.Close() 'ファイルクローズ
            End If

            ' This call's line count is added to the running total JISCNT.
            If blnFlg = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is released even when the loop failed partway.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If
        End Try
        '****************************************************

        J07032公FD11 = True

    End Function
End Class
