' Exports one calculation form's figures from table JISY08A公 as comma-separated lines in code page
' 932 (Shift_JIS). There are six functions, one for each item code from 12 through 17. Each one
' queries the HCD 999 rows for one year and one prefecture and builds a line key from the year,
' the two-digit prefecture number, the fixed record division "9" and its item code. It then adds
' that row's numeric columns and appends the line to the file at pPATH. Because every call opens
' the file in append mode, calling several functions with the same path stacks their lines in call
' order. Each call resets the shared counter OUTCNT, adds it to the running total JISCNT, and
' either returns True or throws an exception prefixed with the function's name.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30
    '地方法人税
    '""9"","				'01.レコード区分
    '""12"","				'02.項目区分
    Public Function J07032公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 12 reads seven columns; the functions below follow the same steps and differ
        ' only in the columns they select, their order and the item code.
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用

        '実行SQL文字列作成
        selSql = "select "
        ' The selected columns, read back by alias, set the field order after the key: J0111,
        ' J0112, J0113, J0115, J0116, J0118, J0119, so J0114 and J0117 are never output.
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        selSql = selSql & ",tb1.J0111 As tb1_J0111"
        selSql = selSql & ",tb1.J0112 As tb1_J0112"
        selSql = selSql & ",tb1.J0113 As tb1_J0113"
        selSql = selSql & ",tb1.J0115 As tb1_J0115"
        selSql = selSql & ",tb1.J0116 As tb1_J0116"
        selSql = selSql & ",tb1.J0118 As tb1_J0118"
        selSql = selSql & ",tb1.J0119 As tb1_J0119"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Val turns the prefecture argument into a bare number, so "13" and " 13" both give 13 and
        ' text with no leading digits gives 0. The number goes into the SQL unquoted because TCD
        ' is compared numerically.
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        ' Together with the year filter (single quotes doubled by Replace), this selects the HCD
        ' 999 rows for one year and prefecture; if several rows match, each becomes its own line.
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD12 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode (True) creates the file when it is missing and otherwise adds after existing
        ' lines. The writer is opened before the Try, so an open failure propagates unwrapped and
        ' skips the Finally cleanup.
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        ' Marks the writer as open so that Finally closes it if anything throws before the normal
        ' Close below.
        openFlg = True
        outDataFlg = True
        Try
            ' OUTCNT is shared state that counts only this call's lines; Finally later adds it to
            ' JISCNT.
            OUTCNT = 0
            ' The reader returned by dbj.ExecuteSql2 is disposed in Finally, whether the loop
            ' finishes or throws.
            readRecs = dbj.ExecuteSql2(selSql)
            ' With no matching rows the loop is skipped and nothing is written, but the file
            ' opened above still exists, possibly empty.
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    ' The year is taken by parsing NENDO as a date and formatting only the
                    ' four-digit year, so a stored 2017/04/01 yields "2017"; a NENDO value that
                    ' cannot be parsed as a date throws and is wrapped by the Catch.
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    ' Pads the prefecture code to two digits: 1 becomes "01" and 13 stays "13"; a
                    ' code of 100 or more would give three digits and lengthen the key.
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    ' The record division is the same fixed "9" in all six functions; only kmk
                    ' differs.
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    kmk = "12"
                    '１レコード目出力
                    csvCols = ""
                    ' The key has no separators: year 2017, prefecture 13, division 9 and item 12
                    ' give "201713912", and each value then follows after a comma.
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	金融法人の数=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0111"))
                    '2	所得金額の計
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0112"))
                    '3	欠損金額又は災害損失金額等による控除額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0113"))
                    '4	所得金額又は欠損金額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0115"))
                    '4	所得金額又は欠損金額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0116"))
                    '3	3
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0118"))
                    '6	税額控除額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0119"))
                    '7	差引税額
                    'ここまで 2018/03/15

                    sw.WriteLine(CNM_CUT(csvCols))
                    ' Counted once per written line; the count feeds JISCNT in Finally.
                    OUTCNT = OUTCNT + 1
                End While
            End If
            ' Closing here flushes the appended lines, and clearing openFlg stops Finally from
            ' closing the writer a second time.
            sw.Close()
            openFlg = False
            ' The jump leaves the Try, so Finally runs first and then control reaches the label
            ' that sets the True result.
            GoTo JUMP_J07032公FD12
        Catch ex As Exception
            ' Rethrows with the function name in front of the message and the original exception
            ' kept as InnerException; the caller never receives False.
            Throw New Exception("J07032公FD12 " & ex.Message, ex)
        Finally
            ' The writer is still open only when an exception came before the normal Close.
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                ' JISCNT keeps a running total of lines across calls, while OUTCNT holds only this
                ' call's count.
                JISCNT = JISCNT + OUTCNT
            End If
            ' readRecs stays Nothing when the query itself threw, which is why it is checked
            ' before Dispose.
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD12:
        ' Reached only after the Try has completed without an exception, so a normal return is
        ' always True.
        J07032公FD12 = True
    End Function
    '地方法人税
    '""9"","				'01.レコード区分
    '""13"","				'02.項目区分
    Public Function J07032公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 13 follows the same steps as the item-12 function but outputs only three
        ' values.
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用
        '実行SQL文字列作成
        selSql = "select "
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        ' The output order is J0121, J0122, J0123, giving four comma-separated fields in all,
        ' counting the key.
        selSql = selSql & ",tb1.J0121 As tb1_J0121"
        selSql = selSql & ",tb1.J0122 As tb1_J0122"
        selSql = selSql & ",tb1.J0123 As tb1_J0123"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD13 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        openFlg = True
        outDataFlg = True
        Try
            OUTCNT = 0
            readRecs = dbj.ExecuteSql2(selSql)
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    ' The prefecture is padded the same way as before, so 7 becomes "07".
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    ' For year 2017 and prefecture 13 the key is "201713913", followed by three
                    ' values such as ",0,250,0".
                    kmk = "13"
                    '１レコード目出力
                    csvCols = ""
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0121"))
                    '2	当期発生租税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0122"))
                    '3	欠損金等
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0123"))

                    ' Appends the line to the same file and in the same encoding as the other
                    ' functions; the calling order decides where it sits.
                    sw.WriteLine(CNM_CUT(csvCols))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            openFlg = False
            GoTo JUMP_J07032公FD13
        Catch ex As Exception
            Throw New Exception("J07032公FD13 " & ex.Message, ex)
        Finally
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                ' This adds to the same JISCNT total as the other functions, so after running
                ' items 12 and 13 with one row each, JISCNT has grown by 2.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD13:
        J07032公FD13 = True
    End Function
    '地方法人税
    '""9"","				'01.レコード区分
    '""14"","				'02.項目区分
    Public Function J07032公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 14 reads eight values in two groups of four (J0131–J0133 with J0135, then
        ' J0136–J0139).
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用
        '実行SQL文字列作成
        selSql = "select "
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        ' J0134 is not selected, so the fourth field written is J0135; the order of the field list
        ' follows these aliases.
        selSql = selSql & ",tb1.J0131 As tb1_J0131"
        selSql = selSql & ",tb1.J0132 As tb1_J0132"
        selSql = selSql & ",tb1.J0133 As tb1_J0133"
        selSql = selSql & ",tb1.J0135 As tb1_J0135"
        selSql = selSql & ",tb1.J0136 As tb1_J0136"
        selSql = selSql & ",tb1.J0137 As tb1_J0137"
        selSql = selSql & ",tb1.J0138 As tb1_J0138"
        selSql = selSql & ",tb1.J0139 As tb1_J0139"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD14 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        openFlg = True
        outDataFlg = True
        Try
            OUTCNT = 0
            readRecs = dbj.ExecuteSql2(selSql)
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    ' The key for year 2017 and prefecture 1 is "20170191" followed by "4", that
                    ' is "201701914".
                    kmk = "14"
                    '１レコード目出力
                    csvCols = ""
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	課税標準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0131"))
                    '2	税率
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0132"))
                    '3	基準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0133"))

                    '5	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0135"))
                    '6	課税標準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0136"))
                    '7	税率
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0137"))
                    '8	基準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0138"))
                    '9	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0139"))

                    ' One line has nine comma-separated fields: the key and eight values.
                    sw.WriteLine(CNM_CUT(csvCols))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            openFlg = False
            GoTo JUMP_J07032公FD14
        Catch ex As Exception
            Throw New Exception("J07032公FD14 " & ex.Message, ex)
        Finally
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                ' The total grows by the number of lines this function wrote, which is zero when
                ' no row matched.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD14:
        J07032公FD14 = True
    End Function
    '地方法人税
    '""9"","				'01.レコード区分
    '""15"","				'02.項目区分
    Public Function J07032公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 15 mirrors the item-14 layout with columns J0141 to J0149, again without
        ' J0144.
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用
        '実行SQL文字列作成
        selSql = "select "
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        selSql = selSql & ",tb1.J0141 As tb1_J0141"
        selSql = selSql & ",tb1.J0142 As tb1_J0142"
        selSql = selSql & ",tb1.J0143 As tb1_J0143"
        selSql = selSql & ",tb1.J0145 As tb1_J0145"
        selSql = selSql & ",tb1.J0146 As tb1_J0146"
        selSql = selSql & ",tb1.J0147 As tb1_J0147"
        selSql = selSql & ",tb1.J0148 As tb1_J0148"
        selSql = selSql & ",tb1.J0149 As tb1_J0149"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD15 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        openFlg = True
        outDataFlg = True
        Try
            OUTCNT = 0
            readRecs = dbj.ExecuteSql2(selSql)
            ' As in the other functions, an empty result writes nothing but still leaves the file
            ' opened in append mode.
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    ' With prefecture 13 the key becomes "201713915" for year 2017.
                    kmk = "15"
                    '１レコード目出力
                    csvCols = ""
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	課税標準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0141"))
                    '2	税率
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0142"))
                    '3	基準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0143"))

                    '5	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0145"))
                    '6	課税標準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0146"))
                    '7	税率
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0147"))
                    '8	基準法人税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0148"))
                    '9	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0149"))

                    ' Appended after any item-14 lines that the same path already holds.
                    sw.WriteLine(CNM_CUT(csvCols))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            openFlg = False
            GoTo JUMP_J07032公FD15
        Catch ex As Exception
            ' The prefix identifies which of the six functions failed, because they otherwise
            ' raise the same messages.
            Throw New Exception("J07032公FD15 " & ex.Message, ex)
        Finally
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD15:
        J07032公FD15 = True
    End Function
    '地方法人税
    '""9"","				'01.レコード区分
    '""16"","				'02.項目区分
    Public Function J07032公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 16 is the shortest record, with only two values after the key.
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用
        '実行SQL文字列作成
        selSql = "select "
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        ' The output order is J0151 then J0152, so a row holding 500 and 0 is written as
        ' "<key>,500,0".
        selSql = selSql & ",tb1.J0151 As tb1_J0151"
        selSql = selSql & ",tb1.J0152 As tb1_J0152"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD16 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        openFlg = True
        outDataFlg = True
        Try
            OUTCNT = 0
            readRecs = dbj.ExecuteSql2(selSql)
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    ' The key ends in "16", for example "201713916".
                    kmk = "16"
                    '１レコード目出力
                    csvCols = ""
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	税額控除超過額=""0000""
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0151"))
                    '2	当期発生租税額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0152"))

                    ' Three comma-separated fields are written per matching row.
                    sw.WriteLine(CNM_CUT(csvCols))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            openFlg = False
            GoTo JUMP_J07032公FD16
        Catch ex As Exception
            Throw New Exception("J07032公FD16 " & ex.Message, ex)
        Finally
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                ' Adds to the shared total in the same way as the other item codes.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD16:
        J07032公FD16 = True
    End Function
    '地方法人税
    '""9"","				'01.レコード区分
    '""17"","				'02.項目区分
    Public Function J07032公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        '課税計算(金融法人)（第二十三号様式）
        Dim readRecs As OdbcDataReader = Nothing
        ' Item code 17 reads eight values, J0161 to J0169 without J0164, in two groups of four.
        Dim selSql As String = ""
        Dim csvCols As String = ""		'カンマ区切り出力列
        Dim openFlg As Boolean = False 'クローズ漏れ検出用
        Dim outDataFlg As Boolean = False 'データ出力判定用
        '実行SQL文字列作成
        selSql = "select "
        selSql = selSql & " tb1.NENDO As tb1_NENDO"
        selSql = selSql & ",tb1.TCD As tb1_TCD"
        selSql = selSql & ",tb1.J0161 As tb1_J0161"
        selSql = selSql & ",tb1.J0162 As tb1_J0162"
        selSql = selSql & ",tb1.J0163 As tb1_J0163"
        selSql = selSql & ",tb1.J0165 As tb1_J0165"
        selSql = selSql & ",tb1.J0166 As tb1_J0166"
        selSql = selSql & ",tb1.J0167 As tb1_J0167"
        ' Aliases keep the tb1_ prefix, and the loop reads each value back by that exact alias
        ' name.
        selSql = selSql & ",tb1.J0168 As tb1_J0168"
        selSql = selSql & ",tb1.J0169 As tb1_J0169"
        selSql = selSql & " from JISY08A公 As tb1 "
        'マスター行
        selSql = selSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        selSql = selSql & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & ""
        selSql = selSql & "   and   tb1.HCD=999 "
        'データあったらファイル作成
        J07032公FD17 = False
        'ファイル作成
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim sw As New System.IO.StreamWriter(pPATH, True, enc)
        openFlg = True
        outDataFlg = True
        Try
            OUTCNT = 0
            readRecs = dbj.ExecuteSql2(selSql)
            If readRecs.HasRows Then
                'データあったらファイル作成
                While (readRecs.Read)
                    Dim nen As String
                    '出力項目編集
                    nen = CDate(readRecs("tb1_NENDO")).Parse(readRecs("tb1_NENDO")).ToString("yyyy")
                    '道都府県番号
                    Dim todo As String
                    todo = Val(readRecs("tb1_TCD")).ToString("00")
                    '申告区分
                    Dim sinkoku As String
                    sinkoku = "9"
                    '項目
                    Dim kmk As String
                    ' For year 2017 and prefecture 13 the key is "201713917".
                    kmk = "17"
                    '１レコード目出力
                    csvCols = ""
                    csvCols = csvCols & nen & todo & sinkoku & kmk
                    '1	納付すべき金額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0161"))
                    '2	中間申告納付額又は還付すべき中間申告額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0162"))
                    '3	確定申告納付額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0163"))
                    '5	差引き納付額（又は還付金額）
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0165"))
                    '6	納付すべき金額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0166"))
                    '7	中間申告納付額又は還付すべき中間申告額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0167"))
                    '8	確定申告納付額
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0168"))
                    '9	差引き納付額（又は還付金額）
                    csvCols = csvCols & "," & Val(readRecs("tb1_J0169"))


                    ' A row gives nine fields; for example, values 1000, 400, 600, 0 and four
                    ' zeros produce "<key>,1000,400,600,0,0,0,0,0".
                    sw.WriteLine(CNM_CUT(csvCols))
                    OUTCNT = OUTCNT + 1
                End While
            End If
            sw.Close()
            openFlg = False
            GoTo JUMP_J07032公FD17
        Catch ex As Exception
            ' The exception is wrapped in the same way as in the other functions, and the original
            ' one is kept as InnerException.
            Throw New Exception("J07032公FD17 " & ex.Message, ex)
        Finally
            If openFlg Then
                sw.Close()
            End If
            If outDataFlg = False And _
                OUTCNT = 0 And _
                File.Exists(pPATH) = True Then
                '対象がなければファイル削除
                File.Delete(pPATH)
            Else
                ' After this call JISCNT includes the lines from every function that has run since
                ' it was last set outside these functions.
                JISCNT = JISCNT + OUTCNT
            End If
            If Not readRecs Is Nothing Then
                readRecs.Dispose()
            End If
        End Try
JUMP_J07032公FD17:
        ' As in the other functions, the True result is set only after a run without an exception.
        J07032公FD17 = True
    End Function
End Class
