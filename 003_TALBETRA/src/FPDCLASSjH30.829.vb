' Six methods each export rows from table JISY0813公 as comma-separated lines appended to a file in
' code page 932 (Shift_JIS). They differ in the columns selected, the two-digit form number in
' each line's key, and the method name used in error messages. Each method builds a query filtered
' by year, numeric TCD and HCD 999, then reads the rows through dbj.ExecuteSql2. Each row becomes
' a key followed by values converted with Val, and is written after passing through CNM_CUT.
' OUTCNT is reset on every call and holds only that call's row count, while JISCNT accumulates
' across calls, so running several methods on one path builds one file with a combined count.
' Failures inside the query-and-write step are rethrown with the method name prepended; a normal
' return is True.
Partial Public Class FPDCLASSjH30

    'JIS用
    '実行件数加算用

    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD08
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************

    Public Function J07031公FD08(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader starts as Nothing outside the Try, so the Finally block can tell whether a
        ' query was ever opened before disposing it.
        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        ' chk出力 stays True while the writer is open and is cleared only after the normal Close, so
        ' Finally closes the writer only on a path that skipped that Close.
        Dim chk出力 As Boolean = False
        ' This flag is set True as soon as the writer exists, before the Try. The Finally test for
        ' deletion needs it False, so in the flow shown the Else branch that adds to JISCNT is
        ' taken.
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        JISSQL += ",tb1.J0071 As tb1_J0071"
        JISSQL += ",tb1.J0072 As tb1_J0072"
        JISSQL += ",tb1.J0073 As tb1_J0073"
        JISSQL += ",tb1.J0075 As tb1_J0075"
        JISSQL += ",tb1.J0076 As tb1_J0076"
        JISSQL += ",tb1.J0078 As tb1_J0078"
        JISSQL += ",tb1.J0079 As tb1_J0079"
        JISSQL += " from JISY0813公 As tb1 "

        ' The year is escaped by doubling single quotes before it is quoted. The TCD argument goes
        ' through Val and is inserted as a bare number: "13" becomes 13, and text with no leading
        ' digits becomes 0. HCD is fixed at 999, so only rows with that code are exported.
        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        ' The False default is replaced by True only at the end. A caller therefore gets True or
        ' an exception, never False, from this code.
        J07031公FD08 = False

        ' Code page 932 is the Windows Japanese Shift_JIS code page, so the file's bytes follow it
        ' rather than UTF-8.
        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        ' The second argument True opens the file for append: an existing file is extended and a
        ' missing one is created, so several of these methods can write into one file in turn. The
        ' writer is built before the Try, so a failure to open the path is not prefixed with the
        ' method name.
        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        chkファイル作成 = True

        Try

            ' OUTCNT is reset here so that the JISCNT update in Finally adds only the lines
            ' written by this call.
            OUTCNT = 0

            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' Each row becomes one line. Its first field is a 9-character key: four-digit year
                ' from NENDO, TCD padded to two digits, the fixed digit "9", then form number
                ' "08". NENDO must parse as a date or the row raises an error; only its year is
                ' kept.
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    ' Val turns TCD into a number and the "00" format pads it to at least two
                    ' digits, so 5 gives "05" and 47 stays "47". For TCD 5 the key ends in
                    ' "05908".
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "08"

                    wJIS1 = ""
                    ' The key parts are joined with no separator; commas begin only before the
                    ' first data value.
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    ' Val writes numeric text as a plain number and turns a value with no leading
                    ' digits into 0, so "12" writes ,12 and "abc" writes ,0. Columns J0074 and
                    ' J0077 are not selected, so each line carries seven values after the key.
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0071"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0072"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0073"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0075"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0076"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0078"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0079"))

                    ' The complete line passes through CNM_CUT before writing, and OUTCNT rises by
                    ' one per line written.
                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' This close flushes the buffered lines to disk; clearing chk出力 afterwards stops
            ' Finally from closing again.
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            ' The original exception is kept as InnerException and its message gains the method
            ' name, so the caller can see which form failed. Finally still runs before the
            ' exception leaves.
            Throw New Exception("J07031公FD08 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            ' After a successful run OUTCNT holds this call's line count and JISCNT grows by it.
            ' After a failure OUTCNT holds the lines written before the error.
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed on both success and failure; it stays Nothing if the query
            ' call was never reached.
            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        J07031公FD08 = True

    End Function


    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD09
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************

    Public Function J07031公FD09(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        Dim chk出力 As Boolean = False
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        ' Columns J0081 to J0089 follow the FD08 layout ten numbers higher. J0084 and J0087 are
        ' again not selected, leaving seven values per line.
        JISSQL += ",tb1.J0081 As tb1_J0081"
        JISSQL += ",tb1.J0082 As tb1_J0082"
        JISSQL += ",tb1.J0083 As tb1_J0083"
        JISSQL += ",tb1.J0085 As tb1_J0085"
        JISSQL += ",tb1.J0086 As tb1_J0086"
        JISSQL += ",tb1.J0088 As tb1_J0088"
        JISSQL += ",tb1.J0089 As tb1_J0089"
        JISSQL += " from JISY0813公 As tb1 "

        ' The filter is the same as in FD08: quoted, escaped year, numeric TCD via Val, and HCD
        ' 999.
        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07031公FD09 = False

        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        ' With append mode, calling this after FD08 on the same path adds the form 09 lines below
        ' the form 08 lines.
        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        chkファイル作成 = True

        Try

            OUTCNT = 0

            ' OUTCNT is reset before the query runs, so a failing query leaves it at 0 and Finally
            ' adds nothing to JISCNT.
            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' The key is built as in FD08 with form number "09". For TCD 5 it ends in "05909".
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "09"

                    wJIS1 = ""
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0081"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0082"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0083"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0085"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0086"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0088"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0089"))

                    ' The line is written only after all seven values are appended, so a Val error
                    ' on any column leaves out the whole line.
                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            ' The prefix "J07031公FD09" tells this form's errors apart from those of the sibling
            ' methods.
            Throw New Exception("J07031公FD09 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        J07031公FD09 = True

    End Function

    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD10
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************


    Public Function J07031公FD10(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        Dim chk出力 As Boolean = False
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        ' This form reads J0091 to J0099, leaving out J0094 and J0097, for seven values after the
        ' key.
        JISSQL += ",tb1.J0091 As tb1_J0091"
        JISSQL += ",tb1.J0092 As tb1_J0092"
        JISSQL += ",tb1.J0093 As tb1_J0093"
        JISSQL += ",tb1.J0095 As tb1_J0095"
        JISSQL += ",tb1.J0096 As tb1_J0096"
        JISSQL += ",tb1.J0098 As tb1_J0098"
        JISSQL += ",tb1.J0099 As tb1_J0099"
        JISSQL += " from JISY0813公 As tb1 "

        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07031公FD10 = False

        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        ' The file is opened before the Try, so if it cannot be opened, neither OUTCNT nor JISCNT
        ' is touched.
        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        chkファイル作成 = True

        Try

            OUTCNT = 0

            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' The key for this form ends in "10"; for TCD 5 it ends in "05910". Each row
                ' yields one line.
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "10"

                    wJIS1 = ""
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0091"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0092"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0093"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0095"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0096"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0098"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0099"))

                    ' CNM_CUT receives the full line, key included, and its result is what reaches
                    ' the file.
                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            Throw New Exception("J07031公FD10 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            ' Normal completion adds this call's line count to JISCNT, so the total reflects every
            ' form exported so far.
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        J07031公FD10 = True

    End Function


    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD11
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************

    Public Function J07031公FD11(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        Dim chk出力 As Boolean = False
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        ' This form reads J0101 to J0109 without J0104 and J0107, the same seven-value pattern
        ' shifted ten column numbers.
        JISSQL += ",tb1.J0101 As tb1_J0101"
        JISSQL += ",tb1.J0102 As tb1_J0102"
        JISSQL += ",tb1.J0103 As tb1_J0103"
        JISSQL += ",tb1.J0105 As tb1_J0105"
        JISSQL += ",tb1.J0106 As tb1_J0106"
        JISSQL += ",tb1.J0108 As tb1_J0108"
        JISSQL += ",tb1.J0109 As tb1_J0109"
        JISSQL += " from JISY0813公 As tb1 "

        ' A TCD such as "05" becomes 5 through Val, so leading zeros in the argument do not affect
        ' the match.
        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07031公FD11 = False

        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        chkファイル作成 = True

        Try

            OUTCNT = 0

            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' The form number here is "11"; rows come in whatever order the query returns,
                ' since no ORDER BY is given.
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "11"

                    wJIS1 = ""
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0101"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0102"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0103"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0105"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0106"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0108"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0109"))

                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            ' If this close fails, chk出力 is still True, so Finally attempts the close again.
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            Throw New Exception("J07031公FD11 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        J07031公FD11 = True

    End Function


    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD12
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************


    Public Function J07031公FD12(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        Dim chk出力 As Boolean = False
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        ' This form reads J0111 to J0119 without J0114 and J0117, giving seven values per line.
        JISSQL += ",tb1.J0111 As tb1_J0111"
        JISSQL += ",tb1.J0112 As tb1_J0112"
        JISSQL += ",tb1.J0113 As tb1_J0113"
        JISSQL += ",tb1.J0115 As tb1_J0115"
        JISSQL += ",tb1.J0116 As tb1_J0116"
        JISSQL += ",tb1.J0118 As tb1_J0118"
        JISSQL += ",tb1.J0119 As tb1_J0119"
        JISSQL += " from JISY0813公 As tb1 "

        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07031公FD12 = False

        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        ' Lines are appended in Shift_JIS like the other forms, so one file can hold forms 08 to
        ' 13 written by successive calls.
        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        chkファイル作成 = True

        Try

            OUTCNT = 0

            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' The key ends in form number "12"; for TCD 5 it ends in "05912".
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "12"

                    wJIS1 = ""
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0111"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0112"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0113"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0115"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0116"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0118"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0119"))

                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            Throw New Exception("J07031公FD12 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT receives this call's count even after an exception, because the Else
                ' branch runs in Finally before the wrapped exception leaves.
                JISCNT = JISCNT + OUTCNT
            End If

            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        J07031公FD12 = True

    End Function

    '********************************************************************************************
    ' *
    ' *  処 理 名：個別業務用ＣＳＶ出力
    ' *
    ' *  関数名　：J07031公FD13
    ' *
    ' *  機能　　：公営住宅の管理事業のバリアフリーのストック状況調査票(その2)　出力
    ' *
    ' *  返り値　：True
    ' *
    ' *  機能説明：公営住宅法施行令第１４条第１項第１４号に規定にする公営住宅
    ' *
    ' ***************************************************************************

    Public Function J07031公FD13(pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR1 As System.Data.Odbc.OdbcDataReader = Nothing
        Dim JISSQL As String = ""
        Dim wJIS1 As String = ""

        Dim chk出力 As Boolean = False
        Dim chkファイル作成 As Boolean = False

        JISSQL = "select "
        JISSQL += " tb1.NENDO As tb1_NENDO"
        JISSQL += ",tb1.TCD As tb1_TCD"
        ' Unlike the other forms, only three data columns, J0121 to J0123, are selected, so each
        ' line has four fields: the key plus three values.
        JISSQL += ",tb1.J0121 As tb1_J0121"
        JISSQL += ",tb1.J0122 As tb1_J0122"
        JISSQL += ",tb1.J0123 As tb1_J0123"
        JISSQL += " from JISY0813公 As tb1 "

        JISSQL = JISSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07031公FD13 = False

        Dim encJIS1 As System.Text.Encoding
        '出力ファイルエンコーディング
        encJIS1 = System.Text.Encoding.GetEncoding(932)

        Dim fsCSV1 As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, True, encJIS1)

        chk出力 = True
        ' This flag is set True right after the writer is created, as in the other forms.
        chkファイル作成 = True

        Try

            OUTCNT = 0

            DR1 = dbj.ExecuteSql2(JISSQL)
            If DR1.HasRows Then
                ' The key ends in form number "13"; for TCD 5 it ends in "05913".
                Do While DR1.Read = True

                    '処理年度
                    Dim w処理年度 = CDate(DR1("tb1_NENDO")).Parse(DR1("tb1_NENDO")).ToString("yyyy")
                    Dim w登録自治体コード = Val(DR1("tb1_TCD")).ToString("00")
                    Dim w保存年度 As String = "9"
                    Dim w帳票番号 = "13"

                    wJIS1 = ""
                    wJIS1 = wJIS1 & w処理年度 & w登録自治体コード & w保存年度 & w帳票番号
                    ' Each of the three values goes through Val, so a field with no leading digits
                    ' is written as 0.
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0121"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0122"))
                    wJIS1 = wJIS1 & "," & Val(DR1("tb1_J0123"))

                    fsCSV1.WriteLine(CNM_CUT(wJIS1))
                    OUTCNT = OUTCNT + 1

                Loop
            End If
            fsCSV1.Close()
            chk出力 = False

        Catch ex As Exception
            Throw New Exception("J07031公FD13 " & ex.Message, ex)
        Finally
            If chk出力 = True Then
                fsCSV1.Close()
            End If
            If chkファイル作成 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If DR1 IsNot Nothing Then
                DR1.Dispose()
            End If
        End Try

        ' The method reaches this True only when the Try completed without an exception.
        J07031公FD13 = True

    End Function

End Class
