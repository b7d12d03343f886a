' Exports records from table JISY0922公 to a Shift_JIS (code page 932) text file, with one method
' for each kind code from 14 to 19. Each method builds a select for one year, one prefecture code
' and HCD 999, then opens pPATH in append mode. It writes one line per returned row: a key made of
' the four-digit year, the two-digit prefecture, the fixed section "9" and the method's kind code,
' followed by comma-separated numeric columns. The methods share the class fields OUTCNT, which is
' reset at the start of each call and counts that call's lines, and JISCNT, which each call raises
' by its OUTCNT. Calling several of them in turn on one path therefore builds a single file and
' one running total.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１４
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/03/04
    '*
    '*******************************************************************************
    Public Function J07023公FD14(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until the query returns, so the Finally block can tell whether there is a
        ' reader to dispose.
        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        ' outFLG is True from the moment the writer is opened until the normal Close inside the
        ' Try block. If anything throws before that Close, the Finally block sees it still True
        ' and closes the writer there.
        Dim outFLG As Boolean = False
        ' pFLG is tested in the Finally block together with OUTCNT, choosing between deleting the
        ' output file and adding this call's count to JISCNT.
        Dim pFLG As Boolean = False

        ' Every column is aliased as tb1_ plus its name, and the loop reads rows only through
        ' those aliases. A value added to the output must also be added to this select, or the
        ' reader's name lookup throws.
        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        jSql = jSql & ",tb1.J0131 As tb1_J0131"
        jSql = jSql & ",tb1.J0132 As tb1_J0132"
        jSql = jSql & ",tb1.J0133 As tb1_J0133"
        jSql = jSql & ",tb1.J0135 As tb1_J0135"
        jSql = jSql & ",tb1.J0136 As tb1_J0136"
        jSql = jSql & ",tb1.J0137 As tb1_J0137"
        jSql = jSql & ",tb1.J0138 As tb1_J0138"
        jSql = jSql & ",tb1.J0139 As tb1_J0139"
        jSql = jSql & " from JISY0922公 As tb1 "
        ' The year goes in as a quoted literal with any single quote doubled. The prefecture
        ' passes through Val, so only its leading number reaches the SQL: "13" becomes 13, and
        ' text with no leading digits becomes 0.
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        ' The result is set True only after the Try finishes. A failure leaves the method through
        ' the rethrown exception, so callers see errors as exceptions, not as a False return.
        J07023公FD14 = False

        ' Opened before the Try with append set to True, so lines from earlier calls on the same
        ' path are kept, and a missing file is created. If the open itself fails, that exception
        ' leaves unwrapped and the Finally block is not reached.
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            ' OUTCNT is a class field, reset here so that it counts only the lines written by this
            ' call.
            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '心身医療料（Ｈ３０）（情報提供）
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            ' When no row matches, nothing is written and OUTCNT stays 0; the file is still left
            ' in place, created empty if it did not exist.
            If jCdb.HasRows Then
                While jCdb.Read()
                    ' Option Strict Off lets the Date from CDate be passed to DateTime.Parse as a
                    ' string. The result is reformatted as four digits, so a value in 2018 gives
                    ' "2018". A value CDate cannot convert throws and aborts the export through
                    ' the Catch.
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    ' Val makes the prefecture a number and "00" pads it, so 1 gives "01" and 13
                    ' stays "13". This keeps the key a fixed nine characters.
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    Dim DBSYU As String = "14"    '施設等の種類

                    ' Key example: "2018", "01", "9" and "14" join with no separator into
                    ' "201801914", and each value then follows after a comma.
                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0131"))
                    ' Val turns each column into a plain number, so values carry no quotes or
                    ' padding. The order of these appends, not the order of the select, sets the
                    ' column order in the file.
                    strData = strData & "," & Val(jCdb("tb1_J0132"))
                    strData = strData & "," & Val(jCdb("tb1_J0133"))
                    strData = strData & "," & Val(jCdb("tb1_J0135"))
                    strData = strData & "," & Val(jCdb("tb1_J0136"))
                    strData = strData & "," & Val(jCdb("tb1_J0137"))
                    strData = strData & "," & Val(jCdb("tb1_J0138"))
                    strData = strData & "," & Val(jCdb("tb1_J0139"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    ' Incremented only after WriteLine returns, so OUTCNT matches the lines this
                    ' call handed to the writer.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' The normal Close flushes the buffered lines to disk. outFLG is cleared right after
            ' it so the Finally block does not close the writer a second time.
            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            ' Rethrows with the method name in front of the message and the original as the inner
            ' exception. The Finally block still runs before the caller sees it: it closes the
            ' writer, counts the lines already written and disposes the reader.
            Throw New System.Exception("J07023公FD14 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            ' pFLG was set True before the Try, so Not pFLG is False and control goes to the Else
            ' branch. VB's And evaluates all three terms, so File.Exists is still called.
            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this call's lines to JISCNT, the total kept across calls. After a failure
                ' partway through the loop, this includes the lines written before the failure.
                JISCNT = JISCNT + OUTCNT
            End If

            ' jCdb is still Nothing when ExecuteSql2 threw, so this check skips disposing a reader
            ' that was never returned.
            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        J07023公FD14 = True

    End Function

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１５
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/03/04
    '*
    '*******************************************************************************
    Public Function J07023公FD15(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        Dim outFLG As Boolean = False
        Dim pFLG As Boolean = False

        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        ' Eight value columns, J0141 to J0149 without J0144, follow the same pattern as kind 14.
        ' Each alias here must match a read in the loop below.
        jSql = jSql & ",tb1.J0141 As tb1_J0141"
        jSql = jSql & ",tb1.J0142 As tb1_J0142"
        jSql = jSql & ",tb1.J0143 As tb1_J0143"
        jSql = jSql & ",tb1.J0145 As tb1_J0145"
        jSql = jSql & ",tb1.J0146 As tb1_J0146"
        jSql = jSql & ",tb1.J0147 As tb1_J0147"
        jSql = jSql & ",tb1.J0148 As tb1_J0148"
        jSql = jSql & ",tb1.J0149 As tb1_J0149"
        jSql = jSql & " from JISY0922公 As tb1 "
        ' Same filter as kind 14: the escaped year literal, the prefecture reduced to a number by
        ' Val, and HCD 999.
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07023公FD15 = False

        ' Appends to pPATH, so calling kind 14 and then this method on one path leaves the kind 14
        ' lines followed by the kind 15 lines.
        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            ' Resetting OUTCNT here means the count added to JISCNT in the Finally block covers
            ' only kind 15 lines.
            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '児童精神医療料（Ｈ３０）（情報提供）
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            If jCdb.HasRows Then
                While jCdb.Read()
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    ' With kind "15", year 2018 and prefecture 1, the key reads "201801915".
                    Dim DBSYU As String = "15"    '施設等の種類

                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0141"))
                    strData = strData & "," & Val(jCdb("tb1_J0142"))
                    strData = strData & "," & Val(jCdb("tb1_J0143"))
                    strData = strData & "," & Val(jCdb("tb1_J0145"))
                    strData = strData & "," & Val(jCdb("tb1_J0146"))
                    strData = strData & "," & Val(jCdb("tb1_J0147"))
                    strData = strData & "," & Val(jCdb("tb1_J0148"))
                    strData = strData & "," & Val(jCdb("tb1_J0149"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    ' Each row read adds one line, so OUTCNT equals the number of rows returned
                    ' when the loop completes.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            Throw New System.Exception("J07023公FD15 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            ' As in kind 14, pFLG is True at this point, so this call's count goes to JISCNT.
            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        J07023公FD15 = True

    End Function

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１６
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/03/04
    '*
    '*******************************************************************************
    Public Function J07023公FD16(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        Dim outFLG As Boolean = False
        Dim pFLG As Boolean = False

        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        ' Only two value columns are selected, so each line is the nine-character key plus two
        ' numbers.
        jSql = jSql & ",tb1.J0151 As tb1_J0151"
        jSql = jSql & ",tb1.J0152 As tb1_J0152"
        jSql = jSql & " from JISY0922公 As tb1 "
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07023公FD16 = False

        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '救急搬送入院地域医療体制確保に係る連携が確保された医療機関（年度中１回以上患者を受入）（情報提供）
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            If jCdb.HasRows Then
                While jCdb.Read()
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    ' Kind "16" gives keys like "201801916", and with values 3 and 0 the whole
                    ' line is "201801916,3,0".
                    Dim DBSYU As String = "16"    '施設等の種類

                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0151"))
                    ' This is the last value for kind 16; a third column would need both an alias
                    ' in the select and an append here.
                    strData = strData & "," & Val(jCdb("tb1_J0152"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            ' Prefixes "J07023公FD16" so that a failure in this kind can be told apart from the
            ' other kinds in the message.
            Throw New System.Exception("J07023公FD16 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        J07023公FD16 = True

    End Function

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１７
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/03/04
    '*
    '*******************************************************************************
    Public Function J07023公FD17(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        Dim outFLG As Boolean = False
        Dim pFLG As Boolean = False

        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        ' Eight value columns, J0161 to J0169 without J0164, written in the order of the appends
        ' below.
        jSql = jSql & ",tb1.J0161 As tb1_J0161"
        jSql = jSql & ",tb1.J0162 As tb1_J0162"
        jSql = jSql & ",tb1.J0163 As tb1_J0163"
        jSql = jSql & ",tb1.J0165 As tb1_J0165"
        jSql = jSql & ",tb1.J0166 As tb1_J0166"
        jSql = jSql & ",tb1.J0167 As tb1_J0167"
        jSql = jSql & ",tb1.J0168 As tb1_J0168"
        jSql = jSql & ",tb1.J0169 As tb1_J0169"
        jSql = jSql & " from JISY0922公 As tb1 "
        ' The prefecture goes through Val here as well, so " 5" and "05" both become 5 in the SQL.
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07023公FD17 = False

        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '重度障害社会参加支援施設等（Ｈ３０）（情報提供）
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            If jCdb.HasRows Then
                While jCdb.Read()
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    ' Kind "17"; for year 2018 and prefecture 47 the key is "201847917".
                    Dim DBSYU As String = "17"    '施設等の種類

                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0161"))
                    strData = strData & "," & Val(jCdb("tb1_J0162"))
                    strData = strData & "," & Val(jCdb("tb1_J0163"))
                    strData = strData & "," & Val(jCdb("tb1_J0165"))
                    strData = strData & "," & Val(jCdb("tb1_J0166"))
                    strData = strData & "," & Val(jCdb("tb1_J0167"))
                    strData = strData & "," & Val(jCdb("tb1_J0168"))
                    strData = strData & "," & Val(jCdb("tb1_J0169"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            ' Closing here, inside the Try, lets a flush failure reach the Catch and be wrapped
            ' with this method's name.
            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            Throw New System.Exception("J07023公FD17 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT grows by this call's OUTCNT even when the query returned no rows, in
                ' which case it grows by 0.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        J07023公FD17 = True

    End Function

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１８
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/03/04
    '*
    '*******************************************************************************
    Public Function J07023公FD18(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        Dim outFLG As Boolean = False
        Dim pFLG As Boolean = False

        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        ' Eight value columns, J0171 to J0179 without J0174. The reads below use exactly these
        ' aliases.
        jSql = jSql & ",tb1.J0171 As tb1_J0171"
        jSql = jSql & ",tb1.J0172 As tb1_J0172"
        jSql = jSql & ",tb1.J0173 As tb1_J0173"
        jSql = jSql & ",tb1.J0175 As tb1_J0175"
        jSql = jSql & ",tb1.J0176 As tb1_J0176"
        jSql = jSql & ",tb1.J0177 As tb1_J0177"
        jSql = jSql & ",tb1.J0178 As tb1_J0178"
        jSql = jSql & ",tb1.J0179 As tb1_J0179"
        jSql = jSql & " from JISY0922公 As tb1 "
        ' Each call runs its own query through dbj.ExecuteSql2; no reader is shared between the
        ' kinds.
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07023公FD18 = False

        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '生活介護（Ｈ３０）（情報提供）
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            If jCdb.HasRows Then
                While jCdb.Read()
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    ' Kind "18"; for year 2018 and prefecture 13 the key is "201813918".
                    Dim DBSYU As String = "18"    '施設等の種類

                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0171"))
                    strData = strData & "," & Val(jCdb("tb1_J0172"))
                    strData = strData & "," & Val(jCdb("tb1_J0173"))
                    strData = strData & "," & Val(jCdb("tb1_J0175"))
                    strData = strData & "," & Val(jCdb("tb1_J0176"))
                    strData = strData & "," & Val(jCdb("tb1_J0177"))
                    strData = strData & "," & Val(jCdb("tb1_J0178"))
                    strData = strData & "," & Val(jCdb("tb1_J0179"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    ' OUTCNT is incremented after CNM_CUT and WriteLine both succeed, so a failure
                    ' in either leaves that row uncounted.
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            Throw New System.Exception("J07023公FD18 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' The reader is disposed on both the normal path and the failure path, after the
            ' writer has been handled.
            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        J07023公FD18 = True

    End Function

    '******************************************************************************
    '＊　機能：　保険者別施設等の状況全国用保険者公－１９
    '*
    '＊　戻値：　True=正常、False=異常
    '*
    '＊　作成：　2014/06/23
    '*
    '*******************************************************************************
    Public Function J07023公FD19(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim jCdb As OdbcDataReader = Nothing

        Dim jSql As String = ""
        Dim strData As String = ""

        Dim outFLG As Boolean = False
        Dim pFLG As Boolean = False

        jSql = "select "
        jSql = jSql & " tb1.NENDO As tb1_NENDO"
        jSql = jSql & ",tb1.TCD As tb1_TCD"

        ' Two value columns, J0181 and J0182, the same shape as kind 16.
        jSql = jSql & ",tb1.J0181 As tb1_J0181"
        jSql = jSql & ",tb1.J0182 As tb1_J0182"
        jSql = jSql & " from JISY0922公 As tb1 "
        ' Same year, prefecture and HCD 999 filter as the other kinds, so one pair of arguments
        ' selects matching rows in every method.
        jSql = jSql & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "

        J07023公FD19 = False

        Dim sw As New System.IO.StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        '出力対象ファイルをオープンする
        outFLG = True
        pFLG = True
        Try

            OUTCNT = 0

            '---------------------------------------------------------------------------------------------------
            '医療機関の内科系（内科、呼吸器科、循環器科、消化器科）診療所数
            '
            '---------------------------------------------------------------------------------------------------

            jCdb = dbj.ExecuteSql2(jSql)

            If jCdb.HasRows Then
                While jCdb.Read()
                    Dim NENDO As String = DateTime.Parse(CDate(jCdb("tb1_NENDO"))).ToString("yyyy")           '年度
                    Dim TCD As String = Val(jCdb("tb1_TCD")).ToString("00")       '都道府県コード
                    Dim DBKBN As String = "9"       '施設等の区分
                    ' Kind "19"; for year 2018 and prefecture 1, with values 12 and 4, the line is
                    ' "201801919,12,4".
                    Dim DBSYU As String = "19"    '施設等の種類

                    strData = ""
                    '１レコード目
                    strData = strData & NENDO & TCD & DBKBN & DBSYU
                    'データ
                    strData = strData & "," & Val(jCdb("tb1_J0181"))
                    strData = strData & "," & Val(jCdb("tb1_J0182"))

                    '--------------
                    '出力処理
                    '--------------
                    sw.WriteLine(CNM_CUT(strData))
                    OUTCNT = OUTCNT + 1
                End While
            End If

            sw.Close()

            outFLG = False

        Catch outex As System.Exception
            ' After this rethrow the method ends, so the True assignment below is reached only
            ' when no exception occurred.
            Throw New System.Exception("J07023公FD19 " & outex.Message, outex)

        Finally
            If outFLG Then
                sw.Close()
            End If

            If Not pFLG And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' After a run of kinds 14 to 19 on one path, JISCNT has grown by the sum of the
                ' six OUTCNT values.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not jCdb Is Nothing Then
                jCdb.Dispose()
            End If

        End Try

        ' Reached only when the query, every write and the close all succeeded.
        J07023公FD19 = True

    End Function

End Class
