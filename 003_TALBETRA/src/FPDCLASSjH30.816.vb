' Exports blocks of counts from table JISY0922公 as comma-separated lines appended to a text file
' in code page 932. Each of the six J07023公FD methods selects the rows for one NENDO value and one
' TCD, limited to HCD=999. It writes each row as a key (four-digit year, two-digit TCD, a fixed 9
' and the method's own two-digit code, 08 to 13) followed by that method's numeric columns. The
' methods share OUTCNT, which each call resets, and JISCNT, which each call increases. Because the
' writer appends, several calls with one path leave their blocks in call order. Option Strict Off
' lets the reader's Object values convert implicitly to dates and strings.
Option Strict Off
Imports System.Web
Imports System.Math
Imports System.Data.SqlClient
Imports System.IO


Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Writes the block with key code 08 from seven J007x columns. It returns True when it
    ''' completes, and any failure reaches the caller as an exception. pﾈﾝﾄﾞ is matched as text
    ''' against NENDO, and each matched NENDO must also be readable by DateTime.Parse.
    ''' </summary>
    Public Function J07023公FD08(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        ' Starts as Nothing so the Finally can tell whether ExecuteSql2 ever produced a reader
        ' that needs disposing.
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        ' CRLF holds the record text built for one row; WriteLine supplies the line ending.
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        ' Stays True from the writer's opening until the normal-path Close, so the Finally closes
        ' the writer only when that Close was not reached.
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0071 As tb1_J0071"
        sqlStat &= ",tb1.J0072 As tb1_J0072"
        sqlStat &= ",tb1.J0073 As tb1_J0073"
        sqlStat &= ",tb1.J0075 As tb1_J0075"
        sqlStat &= ",tb1.J0076 As tb1_J0076"
        sqlStat &= ",tb1.J0078 As tb1_J0078"
        sqlStat &= ",tb1.J0079 As tb1_J0079"
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        ' Doubling each ' keeps the year inside its quoted literal, so ab'c is sent as 'ab''c'.
        ' The TCD goes through Val, so only its leading number reaches the SQL: "07" becomes 7,
        ' and text without leading digits becomes 0.
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ' Code page 932 is the Japanese Shift-JIS encoding, used for every line this method
        ' writes.
        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        ' The writer opened above appends (second argument True), so earlier content at pPATH is
        ' kept and these rows follow it. It is opened before the Try, so a failure to open it
        ' escapes without the name prefix and without the Finally.
        tuoutflg = True
        bHeader = True

        Try

            ' OUTCNT is not a local, so it is reset here to count only this call's rows; the
            ' Finally reads it afterwards.
            OUTCNT = 0

            ' The result is used as an OdbcDataReader and read forward only, one row per Read.
            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            ' With no rows, nothing is written, although opening the writer has already created
            ' the file if it did not exist.
            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    ' Under Option Strict Off the column value converts implicitly to DateTime
                    ' here; a value that cannot convert raises an exception, which the Catch
                    ' wraps.
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    ' The NENDO value is parsed as a date and reduced to its year with "yyyy",
                    ' which always gives four digits, so the key's first part has a fixed width.
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    ' The TCD above is padded by "00", so 5 becomes 05 and 47 stays 47. With the
                    ' fixed 9 and this method's 08, a row with TCD 5 gets a nine-character key:
                    ' the year, then 05, 9, 08.
                    WW_RCD = "9"
                    Dim WW_HCD As String = "08"

                    ' Cleared for each row so that no text from the previous record carries over.
                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①有効求人数-旧規則第9条第1号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0071"))

                    '②有効求人数-旧規則第9条第1号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0072"))

                    '③有効求人数-新規則第4回第3号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0073"))

                    '④有効求人数-新規則第4回第3号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0075"))

                    '⑤有効求人数-旧規則第7条第14号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0076"))

                    '⑥有効求人数-旧規則第7条第14号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0078"))

                    '⑦参考_有効求人数-旧規則第7条第14号_2号参考_３号適用事業所
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0079"))

                    ' Every value passes through Val before concatenation, so a whole number such
                    ' as 12 is written as 12. The seven fields follow the key in the order J0071,
                    ' J0072, J0073, J0075, J0076, J0078, J0079. The joined text passes through
                    ' CNM_CUT before the writer adds the line ending.
                    sw1.WriteLine(CNM_CUT(CRLF))
                    ' Counts only the lines actually handed to the writer in this call.
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            ' Clearing the flag after the normal Close stops the Finally from closing the writer a
            ' second time.
            tuoutflg = False

        Catch ex As Exception
            ' Prefixing the method name tells the caller which block failed, and the original
            ' exception is kept as the inner exception. The Finally still runs before this leaves
            ' the method.
            Throw New Exception("J07023公FD08 " + ex.Message, ex)
        Finally

            ' Reached with the flag set only when an exception came before the normal Close.
            ' Closing here flushes the lines already written, so a failed call can leave part of
            ' its block in the file.
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                ' JISCNT is never reset in these methods, so it accumulates across successive
                ' calls. Because this sits in the Finally, rows written before a failure are
                ' counted too.
                JISCNT = JISCNT + OUTCNT
            End If

            ' Nothing here means ExecuteSql2 failed or was never reached, so there is no reader to
            ' dispose.
            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If

        End Try
        '終了処理
        WW_RTN = True
        ' Callers see True whenever the method finishes; the False set earlier is never returned.
        Return WW_RTN

    End Function

    ''' <summary>
    ''' Follows the same steps as J07023公FD08. It uses key code 09 and the seven columns J0081,
    ''' J0082, J0083, J0085, J0086, J0088 and J0089, written in that order.
    ''' </summary>
    Public Function J07023公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0081 As tb1_J0081"
        sqlStat &= ",tb1.J0082 As tb1_J0082"
        sqlStat &= ",tb1.J0083 As tb1_J0083"
        sqlStat &= ",tb1.J0085 As tb1_J0085"
        sqlStat &= ",tb1.J0086 As tb1_J0086"
        sqlStat &= ",tb1.J0088 As tb1_J0088"
        sqlStat &= ",tb1.J0089 As tb1_J0089"
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        tuoutflg = True
        bHeader = True

        Try

            OUTCNT = 0

            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    WW_RCD = "9"
                    ' This code makes the key for a TCD of 13 read as the year followed by 13, 9
                    ' and 09.
                    Dim WW_HCD As String = "09"

                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①有効求職者数-旧規則第9条第1号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0081"))

                    '②有効求職者数-旧規則第9条第1号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0082"))

                    '③有効求職者数-新規則第4回第3号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0083"))

                    '④有効求職者数-新規則第4回第3号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0085"))

                    '⑤有効求職者数-旧規則第7条第14号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0086"))

                    '⑥有効求職者数-旧規則第7条第14号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0088"))

                    '⑦参考_有効求職者数-旧規則第7条第14号_2号参考_３号適用事業所
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0089"))

                    sw1.WriteLine(CNM_CUT(CRLF))
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            tuoutflg = False

        Catch ex As Exception
            ' The name J07023公FD09 appears at the start of the wrapped message.
            Throw New Exception("J07023公FD09 " + ex.Message, ex)
        Finally
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                ' Adds this block's line count to the same running total that the other export
                ' methods increase.
                JISCNT = JISCNT + OUTCNT
            End If


            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If

        End Try
        '終了処理
        WW_RTN = True
        Return WW_RTN

    End Function

    ''' <summary>
    ''' Same steps again, for key code 10 and the columns J0091, J0092, J0093, J0095, J0096, J0098
    ''' and J0099.
    ''' </summary>
    Public Function J07023公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0091 As tb1_J0091"
        sqlStat &= ",tb1.J0092 As tb1_J0092"
        sqlStat &= ",tb1.J0093 As tb1_J0093"
        sqlStat &= ",tb1.J0095 As tb1_J0095"
        sqlStat &= ",tb1.J0096 As tb1_J0096"
        sqlStat &= ",tb1.J0098 As tb1_J0098"
        sqlStat &= ",tb1.J0099 As tb1_J0099"
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        tuoutflg = True
        bHeader = True

        Try

            OUTCNT = 0

            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    WW_RCD = "9"
                    ' Only this two-digit code differs from the keys of the other blocks, because
                    ' year, TCD and 9 are built identically.
                    Dim WW_HCD As String = "10"

                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①新規学卒者就職件数-旧規則第9条第1号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0091"))

                    '②新規学卒者就職件数-旧規則第9条第1号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0092"))

                    '③新規学卒者就職件数-新規則第4回第3号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0093"))

                    '④新規学卒者就職件数-新規則第4回第3号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0095"))

                    '⑤新規学卒者就職件数-旧規則第7条第14号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0096"))

                    '⑥新規学卒者就職件数-旧規則第7条第14号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0098"))

                    '⑦参考_新規学卒者就職件数-旧規則第7条第14号_2号参考_３号適用事業所
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0099"))

                    sw1.WriteLine(CNM_CUT(CRLF))
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            tuoutflg = False

        Catch ex As Exception
            ' Errors from the query, the date parse or writing all arrive here and leave with this
            ' method's name in front.
            Throw New Exception("J07023公FD10 " + ex.Message, ex)
        Finally
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                JISCNT = JISCNT + OUTCNT
            End If


            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If

        End Try
        '終了処理
        WW_RTN = True
        Return WW_RTN

    End Function

    ''' <summary>
    ''' Writes the block with key code 11 from J0101, J0102, J0103, J0105, J0106, J0108 and J0109,
    ''' using the same file handling as the other blocks.
    ''' </summary>
    Public Function J07023公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0101 As tb1_J0101"
        sqlStat &= ",tb1.J0102 As tb1_J0102"
        sqlStat &= ",tb1.J0103 As tb1_J0103"
        sqlStat &= ",tb1.J0105 As tb1_J0105"
        sqlStat &= ",tb1.J0106 As tb1_J0106"
        sqlStat &= ",tb1.J0108 As tb1_J0108"
        sqlStat &= ",tb1.J0109 As tb1_J0109"
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        tuoutflg = True
        bHeader = True

        Try

            OUTCNT = 0

            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    WW_RCD = "9"
                    ' Code 11 is what separates these lines from the other blocks appended to the
                    ' same file.
                    Dim WW_HCD As String = "11"

                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①選考_受験申込件数-旧規則第9条第1号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0101"))

                    '②選考_受験申込件数-旧規則第9条第1号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0102"))

                    '③選考_受験申込件数-新規則第4回第3号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0103"))

                    '④選考_受験申込件数-新規則第4回第3号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0105"))

                    '⑤選考_受験申込件数-旧規則第7条第14号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0106"))

                    '⑥選考_受験申込件数-旧規則第7条第14号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0108"))

                    '⑦参考_選考_受験申込件数-旧規則第7条第14号_2号参考_３号適用事業所
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0109"))

                    sw1.WriteLine(CNM_CUT(CRLF))
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            tuoutflg = False

        Catch ex As Exception
            ' The message prefix J07023公FD11 identifies this block for the caller.
            Throw New Exception("J07023公FD11 " + ex.Message, ex)
        Finally
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                JISCNT = JISCNT + OUTCNT
            End If


            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If

        End Try
        '終了処理
        WW_RTN = True
        Return WW_RTN

    End Function

    ''' <summary>
    ''' Writes the block with key code 12 from J0111, J0112, J0113, J0115, J0116, J0118 and J0119,
    ''' in that order.
    ''' </summary>
    Public Function J07023公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0111 As tb1_J0111"
        sqlStat &= ",tb1.J0112 As tb1_J0112"
        sqlStat &= ",tb1.J0113 As tb1_J0113"
        sqlStat &= ",tb1.J0115 As tb1_J0115"
        sqlStat &= ",tb1.J0116 As tb1_J0116"
        sqlStat &= ",tb1.J0118 As tb1_J0118"
        sqlStat &= ",tb1.J0119 As tb1_J0119"
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        tuoutflg = True
        bHeader = True

        Try

            OUTCNT = 0

            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    WW_RCD = "9"
                    ' A row with TCD 1 is keyed as the year followed by 01, 9 and 12.
                    Dim WW_HCD As String = "12"

                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①選考_就職内定件数-旧規則第9条第1号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0111"))

                    '②選考_就職内定件数-旧規則第9条第1号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0112"))

                    '③選考_就職内定件数-新規則第4回第3号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0113"))

                    '④選考_就職内定件数-新規則第4回第3号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0115"))

                    '⑤選考_就職内定件数-旧規則第7条第14号-事業所数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0116"))

                    '⑥選考_就職内定件数-旧規則第7条第14号-労働者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0118"))

                    '⑦参考_選考_就職内定件数-旧規則第7条第14号_2号参考_３号適用事業所
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0119"))

                    sw1.WriteLine(CNM_CUT(CRLF))
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            tuoutflg = False

        Catch ex As Exception
            ' The wrapped exception keeps the original as its inner exception, so the first cause
            ' stays available.
            Throw New Exception("J07023公FD12 " + ex.Message, ex)
        Finally
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                JISCNT = JISCNT + OUTCNT
            End If


            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If

        End Try
        '終了処理
        WW_RTN = True
        Return WW_RTN

    End Function

    ''' <summary>
    ''' The shortest block: key code 13 and only two values, J0121 then J0122.
    ''' </summary>
    Public Function J07023公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim WW_RTN As Boolean
        Dim JISY0922公_han As Odbc.OdbcDataReader = Nothing
        Dim sqlStat As String = ""
        Dim CRLF As String = ""

        Dim sw1 As StreamWriter
        Dim WW_RCD As String
        Dim ENC As System.Text.Encoding
        Dim tuoutflg As Boolean = False
        Dim bHeader As Boolean = False

        sqlStat = "select "
        sqlStat &= " tb1.NENDO As tb1_NENDO"
        sqlStat &= ",tb1.TCD As tb1_TCD"
        sqlStat &= ",tb1.J0121 As tb1_J0121"
        sqlStat &= ",tb1.J0122 As tb1_J0122"
        ' Only NENDO, TCD and two J columns are selected, so each line holds the key and exactly
        ' two values.
        sqlStat &= " from JISY0922公 As tb1 "

        'SQL文のWHERE句
        sqlStat &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        sqlStat &= "   and   tb1.TCD=" & CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "   and   tb1.HCD=999 "

        WW_RTN = False

        ENC = System.Text.Encoding.GetEncoding(932)

        'ファイルの書き込み
        sw1 = New StreamWriter(pPATH, True, ENC)

        tuoutflg = True
        bHeader = True

        Try

            OUTCNT = 0

            JISY0922公_han = dbj.ExecuteSql2(sqlStat)

            If JISY0922公_han.HasRows Then

                While JISY0922公_han.Read()

                    Dim DATE_WRK As DateTime
                    DATE_WRK = JISY0922公_han("tb1_NENDO")
                    Dim WW_NENDO As String = DateTime.Parse(JISY0922公_han("tb1_NENDO")).ToString("yyyy")

                    '都道府県コード2d
                    Dim WW_TCD As String = Val(JISY0922公_han("tb1_TCD")).ToString("00")
                    WW_RCD = "9"
                    ' Code 13 completes the series 08 to 13 used by these methods.
                    Dim WW_HCD As String = "13"

                    CRLF = ""
                    CRLF &= WW_NENDO
                    CRLF &= WW_TCD
                    CRLF &= WW_RCD
                    CRLF &= WW_HCD

                    '①選考_就職内定労働者数-新規則第４号第１号-計
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0121"))

                    '②参考_選考_受験申込件数-新規則第4号ニ_2号参考_障害者数
                    CRLF &= "," & Val(JISY0922公_han("tb1_J0122"))

                    ' Each line here has the form key,value,value before CNM_CUT is applied.
                    sw1.WriteLine(CNM_CUT(CRLF))
                    OUTCNT = OUTCNT + 1

                End While
            End If

            '終了処理
            sw1.Close()
            tuoutflg = False

        Catch ex As Exception
            ' Like the other blocks, a failure comes back wrapped, here with J07023公FD13 in front.
            Throw New Exception("J07023公FD13 " + ex.Message, ex)
        Finally
            If tuoutflg = True Then
                sw1.Close()
            End If

            '出力件数がない場合ファイルは出力しない
            If bHeader = False And OUTCNT = 0 And System.IO.File.Exists((pPATH)) Then
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                ' Adds this block's count to JISCNT, including lines written before any failure.
                JISCNT = JISCNT + OUTCNT
            End If


            If JISY0922公_han IsNot Nothing Then
                JISY0922公_han.Dispose()
            End If
        End Try
        '終了処理
        WW_RTN = True
        ' Reached only without an exception, so the value returned is always True.
        Return WW_RTN

    End Function

End Class
