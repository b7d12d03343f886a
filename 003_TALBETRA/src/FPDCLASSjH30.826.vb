' Appends comma-separated lines, encoded as Shift_JIS, to the file at pPATH. The lines come from
' table JISY0832公, filtered to one year (NENDO), one prefecture code (TCD) and HCD=999. The six
' functions share one shape and differ only in the J columns they read and the target code in each
' line's ID. The ID is the four-digit year, the two-digit TCD, "9", then "09" to "14". Each call
' resets the class field OUTCNT to count its own lines and adds that count to the running total
' JISCNT. The file is opened in append mode and closed before returning, so calls on one path
' leave their lines in call order.
Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '20.2.20 ↓
    Public Function J07026公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is declared outside the Try so the Finally can dispose it even when the query
        ' or a row conversion throws.
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        ' blnOpen tells the Finally whether the writer still needs closing; blnCreated picks
        ' between the file-delete branch and adding to JISCNT there.
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0081 As tb1_J0081"
        SQL = SQL & ",tb1.J0082 As tb1_J0082"
        SQL = SQL & ",tb1.J0083 As tb1_J0083"
        SQL = SQL & ",tb1.J0085 As tb1_J0085"
        SQL = SQL & ",tb1.J0086 As tb1_J0086"
        SQL = SQL & ",tb1.J0088 As tb1_J0088"
        SQL = SQL & ",tb1.J0089 As tb1_J0089"

        SQL = SQL & " from JISY0832公 As tb1 "

        ' The year goes in as a quoted literal with each single quote doubled, so 20'19 becomes
        ' '20''19'. The prefecture code goes through Val and is inserted as a bare number, so "07"
        ' gives TCD=7 and non-numeric text gives TCD=0.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD09 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        ' With append=True, lines go after whatever is already in pPATH, and the file is created
        ' if absent. The writer is built before the Try, so a failure here is not prefixed with
        ' the function name and skips the Finally.
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            ' OUTCNT is a class field reset on each call; it counts only this call's lines and is
            ' folded into JISCNT in the Finally.
            OUTCNT = 0

            ' The code relies only on getting back an OdbcDataReader over the SELECT built above.
            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    ' NENDO is parsed as a date and only its year is kept, so a value that parses
                    ' to a 2019 date gives "2019". Date.Parse follows the current culture and
                    ' throws on text it cannot read; the Catch wraps that error.
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    ' Val followed by ToString("00") pads one-digit codes, so 1 becomes "01" while
                    ' 13 stays "13"; a three-digit value is kept whole, not cut.
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' "09" is this export's target code; the sibling functions put "10" through
                    ' "14" in the same place.
                    Dim H0調査対象 As String = "09"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0081"))
                    Dim s2 As Double = Val(READER("tb1_J0082"))
                    Dim s3 As Double = Val(READER("tb1_J0083"))
                    Dim s4 As Double = Val(READER("tb1_J0085"))
                    Dim s5 As Double = Val(READER("tb1_J0086"))
                    Dim s6 As Double = Val(READER("tb1_J0088"))
                    Dim s7 As Double = Val(READER("tb1_J0089"))

                    fileSTR = ""

                    ' With year 2019 and TCD 1 the ID is "2019"+"01"+"9"+"09" = "201901909", which
                    ' is nine characters as long as TCD stays below 100.
                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    ' The & operator turns each Double into text using the current culture, so 12
                    ' prints as "12" and 3.5 as "3.5". A culture with a comma as its decimal
                    ' separator would put an extra comma into the line.
                    fileSTR = fileSTR & "," & s1                          '（表頭１）９次判断出願者数
                    fileSTR = fileSTR & "," & s2                          '（表頭２）９次判断退職者数
                    fileSTR = fileSTR & "," & s3                          '（表頭３）９次判断残員数
                    fileSTR = fileSTR & "," & s4                          '（表頭４）１０次出願者数
                    fileSTR = fileSTR & "," & s5                          '（表頭５）１０次退職者数
                    fileSTR = fileSTR & "," & s6                          '（表頭６）１０次残員数
                    fileSTR = fileSTR & "," & s7                          '（表頭７）特例一時金

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            ' Closing here flushes the Shift_JIS output, and clearing blnOpen keeps the Finally
            ' from closing the writer a second time.
            sw.Close()
            blnOpen = False

        Catch ex As Exception
            ' The caught exception is kept as the inner exception and its message gets the
            ' function name in front, so a caller can tell which of the six exports failed.
            Throw New Exception("J07026公FD09 " & ex.Message, ex)
        Finally
            ' After an exception the writer is still open here, so it is closed to release the
            ' file before the error reaches the caller.
            If blnOpen = True Then
                sw.Close()
            End If

            ' Because this runs in the Finally, JISCNT gains the lines already written even when
            ' the export stopped part way through with an exception.
            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader stays Nothing if the failure came before the query returned, so it is
            ' disposed only when one was obtained.
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        ' Control reaches this line only when no exception escaped, so True comes back even when
        ' no rows matched and nothing was appended.
        J07026公FD09 = True

    End Function
    '20.2.20 ↑

    '20.2.20 ↓
    Public Function J07026公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow as J07026公FD09, but it reads J0091 to J0093, J0095, J0096, J0098 and J0099 and
        ' stamps its lines with target code "10".
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0091 As tb1_J0091"
        SQL = SQL & ",tb1.J0092 As tb1_J0092"
        SQL = SQL & ",tb1.J0093 As tb1_J0093"
        SQL = SQL & ",tb1.J0095 As tb1_J0095"
        SQL = SQL & ",tb1.J0096 As tb1_J0096"
        SQL = SQL & ",tb1.J0098 As tb1_J0098"
        SQL = SQL & ",tb1.J0099 As tb1_J0099"

        SQL = SQL & " from JISY0832公 As tb1 "

        ' The table and filter match J07026公FD09, so for a given year and prefecture both read the
        ' same row and differ only in the columns they take.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD10 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        ' When pPATH is the file J07026公FD09 just wrote, these lines land after its lines, because
        ' each call opens in append mode and closes before returning.
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            OUTCNT = 0

            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' With year 2019 and TCD 1 this gives the ID "201901910".
                    Dim H0調査対象 As String = "10"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0091"))
                    Dim s2 As Double = Val(READER("tb1_J0092"))
                    Dim s3 As Double = Val(READER("tb1_J0093"))
                    Dim s4 As Double = Val(READER("tb1_J0095"))
                    Dim s5 As Double = Val(READER("tb1_J0096"))
                    Dim s6 As Double = Val(READER("tb1_J0098"))
                    Dim s7 As Double = Val(READER("tb1_J0099"))

                    fileSTR = ""

                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    fileSTR = fileSTR & "," & s1                          '（表頭１）１０次判断出願者数
                    fileSTR = fileSTR & "," & s2                          '（表頭２）１０次判断退職者数
                    fileSTR = fileSTR & "," & s3                          '（表頭３）１０次判断残員数
                    fileSTR = fileSTR & "," & s4                          '（表頭４）１１次出願者数
                    fileSTR = fileSTR & "," & s5                          '（表頭５）１１次退職者数
                    fileSTR = fileSTR & "," & s6                          '（表頭６）１１次残員数
                    fileSTR = fileSTR & "," & s7                          '（表頭７）特例一時金

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            sw.Close()
            blnOpen = False

        Catch ex As Exception
            ' The prefix names this function, which keeps its errors apart from the identical code
            ' paths of its siblings.
            Throw New Exception("J07026公FD10 " & ex.Message, ex)
        Finally
            If blnOpen = True Then
                sw.Close()
            End If

            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' JISCNT keeps growing across the six exports, since each call adds its own OUTCNT
                ' to it.
                JISCNT = JISCNT + OUTCNT
            End If
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        J07026公FD10 = True

    End Function
    '20.2.20 ↑

    '20.2.20 ↓
    Public Function J07026公FD11(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow again, reading J0101 to J0103, J0105, J0106, J0108 and J0109 under target code
        ' "11".
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0101 As tb1_J0101"
        SQL = SQL & ",tb1.J0102 As tb1_J0102"
        SQL = SQL & ",tb1.J0103 As tb1_J0103"
        SQL = SQL & ",tb1.J0105 As tb1_J0105"
        SQL = SQL & ",tb1.J0106 As tb1_J0106"
        SQL = SQL & ",tb1.J0108 As tb1_J0108"
        SQL = SQL & ",tb1.J0109 As tb1_J0109"

        SQL = SQL & " from JISY0832公 As tb1 "

        ' The filter is unchanged from the earlier exports, so a year or prefecture that matches
        ' no row leaves the file untouched and still returns True.
        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD11 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            OUTCNT = 0

            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' With year 2019 and TCD 1 this gives the ID "201901911".
                    Dim H0調査対象 As String = "11"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0101"))
                    Dim s2 As Double = Val(READER("tb1_J0102"))
                    Dim s3 As Double = Val(READER("tb1_J0103"))
                    Dim s4 As Double = Val(READER("tb1_J0105"))
                    Dim s5 As Double = Val(READER("tb1_J0106"))
                    Dim s6 As Double = Val(READER("tb1_J0108"))
                    Dim s7 As Double = Val(READER("tb1_J0109"))

                    fileSTR = ""

                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    fileSTR = fileSTR & "," & s1                          '（表頭１）１１次判断出願者数
                    fileSTR = fileSTR & "," & s2                          '（表頭２）１１次判断退職者数
                    fileSTR = fileSTR & "," & s3                          '（表頭３）１１次判断残員数
                    fileSTR = fileSTR & "," & s4                          '（表頭４）１２次出願者数
                    fileSTR = fileSTR & "," & s5                          '（表頭５）１２次退職者数
                    fileSTR = fileSTR & "," & s6                          '（表頭６）１２次残員数
                    fileSTR = fileSTR & "," & s7                          '（表頭７）特例一時金

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            sw.Close()
            blnOpen = False

        Catch ex As Exception
            Throw New Exception("J07026公FD11 " & ex.Message, ex)
        Finally
            If blnOpen = True Then
                sw.Close()
            End If

            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' A call that writes nothing adds zero here, so the running total is unchanged.
                JISCNT = JISCNT + OUTCNT
            End If
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        J07026公FD11 = True

    End Function
    '20.2.20 ↑

    '20.2.20 ↓
    Public Function J07026公FD12(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, reading J0111 to J0113, J0115, J0116, J0118 and J0119 under target code "12".
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0111 As tb1_J0111"
        SQL = SQL & ",tb1.J0112 As tb1_J0112"
        SQL = SQL & ",tb1.J0113 As tb1_J0113"
        SQL = SQL & ",tb1.J0115 As tb1_J0115"
        SQL = SQL & ",tb1.J0116 As tb1_J0116"
        SQL = SQL & ",tb1.J0118 As tb1_J0118"
        SQL = SQL & ",tb1.J0119 As tb1_J0119"

        SQL = SQL & " from JISY0832公 As tb1 "

        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD12 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            OUTCNT = 0

            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' With year 2019 and TCD 1 this gives the ID "201901912".
                    Dim H0調査対象 As String = "12"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0111"))
                    Dim s2 As Double = Val(READER("tb1_J0112"))
                    Dim s3 As Double = Val(READER("tb1_J0113"))
                    Dim s4 As Double = Val(READER("tb1_J0115"))
                    Dim s5 As Double = Val(READER("tb1_J0116"))
                    Dim s6 As Double = Val(READER("tb1_J0118"))
                    Dim s7 As Double = Val(READER("tb1_J0119"))

                    fileSTR = ""

                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    fileSTR = fileSTR & "," & s1                          '（表頭１）１２次判断出願者数
                    fileSTR = fileSTR & "," & s2                          '（表頭２）１２次判断退職者数
                    fileSTR = fileSTR & "," & s3                          '（表頭３）１２次判断残員数
                    fileSTR = fileSTR & "," & s4                          '（表頭４）１３次出願者数
                    fileSTR = fileSTR & "," & s5                          '（表頭５）１３次退職者数
                    fileSTR = fileSTR & "," & s6                          '（表頭６）１３次残員数
                    fileSTR = fileSTR & "," & s7                          '（表頭７）特例一時金

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            sw.Close()
            blnOpen = False

        Catch ex As Exception
            Throw New Exception("J07026公FD12 " & ex.Message, ex)
        Finally
            If blnOpen = True Then
                sw.Close()
            End If

            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        J07026公FD12 = True

    End Function
    '20.2.20 ↑

    '20.2.20 ↓
    Public Function J07026公FD13(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow, but it reads only J0121 and J0122, so its lines carry two values after the ID
        ' instead of seven.
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0121 As tb1_J0121"
        SQL = SQL & ",tb1.J0122 As tb1_J0122"

        SQL = SQL & " from JISY0832公 As tb1 "

        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD13 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            OUTCNT = 0

            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' With year 2019 and TCD 1 this gives the ID "201901913".
                    Dim H0調査対象 As String = "13"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0121"))
                    Dim s2 As Double = Val(READER("tb1_J0122"))

                    fileSTR = ""

                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    fileSTR = fileSTR & "," & s1                          '（表頭１）１３次退職者数希望退職
                    fileSTR = fileSTR & "," & s2                          '（表頭２）１３次退職者数早期退職

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            sw.Close()
            blnOpen = False

        Catch ex As Exception
            Throw New Exception("J07026公FD13 " & ex.Message, ex)
        Finally
            If blnOpen = True Then
                sw.Close()
            End If

            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' Lines from this shorter layout count toward JISCNT the same way as the
                ' seven-value lines.
                JISCNT = JISCNT + OUTCNT
            End If
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        J07026公FD13 = True

    End Function
    '20.2.20 ↑

    '20.2.20 ↓
    Public Function J07026公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same flow with eight columns, J0131 to J0133 and J0135 to J0139, under target code "14";
        ' here J0137 is read, which has no counterpart in the seven-column exports.
        Dim READER As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim fileSTR As String = ""
        Dim sw As StreamWriter
        Dim blnOpen As Boolean = False
        Dim blnCreated As Boolean = False

        '検索句の詳細
        SQL = "select "
        SQL = SQL & " tb1.NENDO As tb1_NENDO"
        SQL = SQL & ",tb1.TCD As tb1_TCD"

        'JISコード
        SQL = SQL & ",tb1.J0131 As tb1_J0131"
        SQL = SQL & ",tb1.J0132 As tb1_J0132"
        SQL = SQL & ",tb1.J0133 As tb1_J0133"
        SQL = SQL & ",tb1.J0135 As tb1_J0135"
        SQL = SQL & ",tb1.J0136 As tb1_J0136"
        SQL = SQL & ",tb1.J0137 As tb1_J0137"
        SQL = SQL & ",tb1.J0138 As tb1_J0138"
        SQL = SQL & ",tb1.J0139 As tb1_J0139"

        SQL = SQL & " from JISY0832公 As tb1 "

        SQL = SQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        SQL = SQL & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        SQL = SQL & "   and   tb1.HCD=999 "

        '返り値（True=ﾃﾞｰﾀ取得OK、false=ﾃﾞｰﾀ取得失敗）
        J07026公FD14 = False

        ' 書き込み用ファイルオープン（追記モードで開く）
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding("shift_jis")
        sw = New StreamWriter(pPATH, True, enc)

        blnOpen = True
        blnCreated = True
        Try
            OUTCNT = 0

            READER = dbj.ExecuteSql2(SQL)

            If READER.HasRows Then

                Do Until READER.Read = False

                    'ヘッド情報の取得
                    Dim H0上段 As Date = READER("tb1_NENDO")
                    Dim H0年度 As String = Date.Parse(READER("tb1_NENDO")).ToString("yyyy")
                    Dim H0都道府 As String = Val(READER("tb1_TCD")).ToString("00")
                    Dim H0調査種類 As String = "9"
                    ' With year 2019 and TCD 1 this gives the ID "201901914".
                    Dim H0調査対象 As String = "14"

                    '退職者数の取得
                    Dim s1 As Double = Val(READER("tb1_J0131"))
                    Dim s2 As Double = Val(READER("tb1_J0132"))
                    Dim s3 As Double = Val(READER("tb1_J0133"))
                    Dim s4 As Double = Val(READER("tb1_J0135"))
                    Dim s5 As Double = Val(READER("tb1_J0136"))
                    Dim s6 As Double = Val(READER("tb1_J0137"))
                    Dim s7 As Double = Val(READER("tb1_J0138"))
                    ' s8 is the only eighth value across the six exports, so this export alone
                    ' writes lines with eight fields after the ID.
                    Dim s8 As Double = Val(READER("tb1_J0139"))

                    fileSTR = ""

                    fileSTR = fileSTR & H0年度 & H0都道府 & H0調査種類 & H0調査対象                       '識別コード

                    fileSTR = fileSTR & "," & s1                          '（表頭１）１４次判断出願者数
                    fileSTR = fileSTR & "," & s2                          '（表頭２）１４次判断退職者数
                    fileSTR = fileSTR & "," & s3                          '（表頭３）１４次判断残員数
                    fileSTR = fileSTR & "," & s4                          '（表頭４）１５次出願者数
                    fileSTR = fileSTR & "," & s5                          '（表頭５）１５次退職者数
                    fileSTR = fileSTR & "," & s6                          '（表頭６）１５次残員数
                    fileSTR = fileSTR & "," & s7                          '（表頭７）その他特例一時金
                    fileSTR = fileSTR & "," & s8                          '（表頭８）認定拒否として

                    'ファイル書き込み
                    sw.WriteLine(CNM_CUT(fileSTR))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            sw.Close()
            blnOpen = False

        Catch ex As Exception
            Throw New Exception("J07026公FD14 " & ex.Message, ex)
        Finally
            If blnOpen = True Then
                sw.Close()
            End If

            If blnCreated = False And OUTCNT = 0 Then
                '新規作成ファイルを削除
                If File.Exists(pPATH) Then
                    File.Delete(pPATH)
                End If
            Else
                ' This is the last of the six exports shown, and its count joins JISCNT like the
                ' others.
                JISCNT = JISCNT + OUTCNT
            End If
            If READER IsNot Nothing Then
                READER.Dispose()
            End If
        End Try
        ' As in the other exports, a normal finish returns True whether or not any rows were
        ' found.
        J07026公FD14 = True

    End Function
    '20.2.20 ↑

End Class
