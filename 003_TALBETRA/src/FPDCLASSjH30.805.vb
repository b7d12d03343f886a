' Builds the comma-separated export lines for sheets 9-20 and 9-01 through 9-05. Each function
' queries one year and prefecture from JISY082公 or JISY083公 (rows with HCD=999), turns each row
' into a line keyed by four-digit year, two-digit prefecture, "9" and the sheet number, and writes
' it in Shift-JIS to the file at pPATH. All six share the class counters OUTCNT, which is reset at
' each call to count that call's lines, and JISCNT, which accumulates those counts across calls.
' J07016公FD01 alone truncates its file, and deletes it again when it wrote nothing; the other five
' append, so when they share its path they must run after it or their lines are lost. Failures
' reach the caller only as exceptions prefixed with the function name, because every normal exit
' returns True.
Option Explicit On

Partial Public Class FPDCLASSjH30

    '　ここにはじまるFD作成ルーチンは電算入力定義書-公共2018年04月で追加された資料リストを出力する

    '********************************************************************************
    '　機能：公共土木施設事業量出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07015公FD20(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Declared outside the Try so the Finally block can dispose it; it stays Nothing if the
        ' query call throws.
        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        ' True while the writer is open and not yet closed by the normal path; the Finally block
        ' uses it to close the writer only when an exception skipped that close.
        Dim WW_FILEOK As Boolean = False
        ' Set True below in this appending function, which keeps the Finally block from ever
        ' deleting the output file, even when no rows match.
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0191 As tb1_J0191"
        SQL &= ",tb1.J0192 As tb1_J0192"
        SQL &= ",tb1.J0193 As tb1_J0193"

        SQL &= " from JISY082公 As tb1 "
        ' The year is embedded as a quoted literal with its single quotes doubled. The prefecture
        ' goes through Val and is written as a bare number, e.g. "13" becomes 13 and text with no
        ' leading digits becomes 0.
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        ' The result starts False and is only ever set to True at the end; an error reaches the
        ' caller as the exception rethrown from the Catch, not as a False result.
        J07015公FD20 = False

        ' Code page 932 is Shift-JIS; every line written below is encoded with it.
        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Opened in append mode, so lines are added after whatever this path already holds, and a
        ' missing file is created. The constructor sits outside the Try, so an open failure is not
        ' wrapped with the function name.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, True, WV_SJIS)

        WW_FILEOK = True

        wHEAD = True

        Try
            ' OUTCNT is class-level state: it is reset here so it counts only this call's lines
            ' before Finally adds it to JISCNT.
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                ' Loops while Read returns True, producing one output line per row.
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    ' Only the year of NENDO is kept, e.g. a value that parses as 2018-04-01 gives
                    ' "2018".
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-20
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "20"

                    FD = ""
                    ' The key is year, then TCD through Val formatted "00" (so 5 becomes "05"),
                    ' then "9" and "20", e.g. "2018", "05", "9", "20" gives "201805920".
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    ' Val returns a Double, so the value is written as that Double's default text,
                    ' e.g. 1500 as "1500" and 2.5 as "2.5".
                    FD &= "," & Val(DR("tb1_J0191"))
                    FD &= "," & Val(DR("tb1_J0192"))
                    ' Unlike the two columns before it, J0193 is appended as its raw field text
                    ' without passing through Val.
                    FD &= "," & DR("tb1_J0193")

                    ' What CNM_CUT returns is what gets written, not FD itself; OUTCNT is
                    ' incremented only after the write call returns.
                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            ' The normal-path close flushes the file; clearing WW_FILEOK afterwards stops Finally
            ' from closing it a second time.
            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            ' Rethrows with the function name prefixed and the original kept as InnerException, so
            ' the caller can tell which sheet failed; Finally still closes the writer and disposes
            ' the reader.
            Throw New Exception("J07015公FD20 " & ex.Message, ex)
        Finally
            ' Only true when an exception skipped the normal close above.
            If WW_FILEOK = True Then WW_SW.Close()
            ' Because wHEAD is True here, this branch never deletes. JISCNT always gains this
            ' call's OUTCNT, including rows written before an exception.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed last, on both the normal and the exception path.
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        ' Reached only when no exception escaped, so the function returns True whenever it returns
        ' at all.
        J07015公FD20 = True

    End Function

    '********************************************************************************
    '　機能：資料9-01出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07016公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        Dim WW_FILEOK As Boolean = False
        ' Never set True in this function, so a call that wrote no rows lets Finally delete the
        ' file this call opened.
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        SQL &= ",tb1.J0001 As tb1_J0001"

        ' Sheet 9-01 reads the single column J0001 from JISY083公, the same table the 9-02 to 9-05
        ' functions read.
        SQL &= " from JISY083公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        J07016公FD01 = False

        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Append is False, so the file at pPATH is created or truncated. Any lines the other
        ' functions appended to the same path before this call are discarded, which is why this
        ' function has to run first.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, False, WV_SJIS)

        WW_FILEOK = True

        Try
            ' Reset before the query so the deletion test in Finally sees zero when no row was
            ' written.
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-01
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "01"

                    FD = ""
                    ' The sheet number is text, so it keeps its leading zero, e.g. "2018" & "13" &
                    ' "9" & "01" gives "201813901".
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    ' Unlike the other sheets, J0001 is parsed as a Decimal and written with
                    ' exactly eight decimals, e.g. 0.125 becomes "0.12500000". Text that
                    ' Decimal.Parse cannot read throws, and the Catch rethrows it.
                    FD &= "," & Decimal.Parse(DR("tb1_J0001")).ToString("0.00000000")

                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            Throw New Exception("J07016公FD01 " & ex.Message, ex)
        Finally
            If WW_FILEOK = True Then WW_SW.Close()
            ' With wHEAD still False, a call that wrote no rows (no match, or an exception before
            ' the first write) deletes the file it just opened. Otherwise OUTCNT is added to
            ' JISCNT.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        ' Returned only when no exception propagated; if the empty file was deleted, the function
        ' still returns True.
        J07016公FD01 = True

    End Function

    '********************************************************************************
    '　機能：資料9-02出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07016公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        Dim WW_FILEOK As Boolean = False
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        ' J0011 through J0019 become nine comma-separated values after the key, in this column
        ' order.
        SQL &= ",tb1.J0011 As tb1_J0011"
        SQL &= ",tb1.J0012 As tb1_J0012"
        SQL &= ",tb1.J0013 As tb1_J0013"
        SQL &= ",tb1.J0014 As tb1_J0014"
        SQL &= ",tb1.J0015 As tb1_J0015"
        SQL &= ",tb1.J0016 As tb1_J0016"
        SQL &= ",tb1.J0017 As tb1_J0017"
        SQL &= ",tb1.J0018 As tb1_J0018"
        SQL &= ",tb1.J0019 As tb1_J0019"

        SQL &= " from JISY083公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        J07016公FD02 = False

        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Appends like J07015公FD20, so when the path matches it relies on J07016公FD01 having
        ' already started the file.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, True, WV_SJIS)

        WW_FILEOK = True

        wHEAD = True

        Try
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-02
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "02"

                    FD = ""
                    ' The key ends in "902" here, e.g. "201813902" for year 2018 and prefecture
                    ' 13.
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    FD &= "," & Val(DR("tb1_J0011"))
                    FD &= "," & Val(DR("tb1_J0012"))
                    FD &= "," & Val(DR("tb1_J0013"))
                    FD &= "," & Val(DR("tb1_J0014"))
                    FD &= "," & Val(DR("tb1_J0015"))
                    FD &= "," & Val(DR("tb1_J0016"))
                    FD &= "," & Val(DR("tb1_J0017"))
                    FD &= "," & Val(DR("tb1_J0018"))
                    FD &= "," & Val(DR("tb1_J0019"))

                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            Throw New Exception("J07016公FD02 " & ex.Message, ex)
        Finally
            If WW_FILEOK = True Then WW_SW.Close()
            ' wHEAD is True, so the file is kept even when there are no rows, and JISCNT always
            ' gains OUTCNT.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        J07016公FD02 = True

    End Function

    '********************************************************************************
    '　機能：資料9-03出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07016公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        Dim WW_FILEOK As Boolean = False
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        ' Same layout as sheet 9-02, but it reads the J0021 to J0029 block of the same JISY083公
        ' row.
        SQL &= ",tb1.J0021 As tb1_J0021"
        SQL &= ",tb1.J0022 As tb1_J0022"
        SQL &= ",tb1.J0023 As tb1_J0023"
        SQL &= ",tb1.J0024 As tb1_J0024"
        SQL &= ",tb1.J0025 As tb1_J0025"
        SQL &= ",tb1.J0026 As tb1_J0026"
        SQL &= ",tb1.J0027 As tb1_J0027"
        SQL &= ",tb1.J0028 As tb1_J0028"
        SQL &= ",tb1.J0029 As tb1_J0029"

        SQL &= " from JISY083公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        J07016公FD03 = False

        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Append mode: this sheet's lines follow those already in the file, so call order decides
        ' line order.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, True, WV_SJIS)

        WW_FILEOK = True

        wHEAD = True

        Try
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-03
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "03"

                    FD = ""
                    ' The key ends in "903", e.g. "201813903"; the nine values follow it in column
                    ' order.
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    FD &= "," & Val(DR("tb1_J0021"))
                    FD &= "," & Val(DR("tb1_J0022"))
                    FD &= "," & Val(DR("tb1_J0023"))
                    FD &= "," & Val(DR("tb1_J0024"))
                    FD &= "," & Val(DR("tb1_J0025"))
                    FD &= "," & Val(DR("tb1_J0026"))
                    FD &= "," & Val(DR("tb1_J0027"))
                    FD &= "," & Val(DR("tb1_J0028"))
                    FD &= "," & Val(DR("tb1_J0029"))

                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            Throw New Exception("J07016公FD03 " & ex.Message, ex)
        Finally
            If WW_FILEOK = True Then WW_SW.Close()
            ' Never deletes, because wHEAD was set True above; an empty result leaves the file as
            ' it was.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        J07016公FD03 = True

    End Function

    '********************************************************************************
    '　機能：資料9-04出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07016公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        Dim WW_FILEOK As Boolean = False
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        ' Reads the J0031 to J0039 block, giving nine values per line like sheets 9-02 and 9-03.
        SQL &= ",tb1.J0031 As tb1_J0031"
        SQL &= ",tb1.J0032 As tb1_J0032"
        SQL &= ",tb1.J0033 As tb1_J0033"
        SQL &= ",tb1.J0034 As tb1_J0034"
        SQL &= ",tb1.J0035 As tb1_J0035"
        SQL &= ",tb1.J0036 As tb1_J0036"
        SQL &= ",tb1.J0037 As tb1_J0037"
        SQL &= ",tb1.J0038 As tb1_J0038"
        SQL &= ",tb1.J0039 As tb1_J0039"

        SQL &= " from JISY083公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        J07016公FD04 = False

        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Appends after any earlier sheet's lines at this path rather than replacing them.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, True, WV_SJIS)

        WW_FILEOK = True

        wHEAD = True

        Try
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-04
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "04"

                    FD = ""
                    ' The key ends in "904", e.g. "201813904" for year 2018 and prefecture 13.
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    FD &= "," & Val(DR("tb1_J0031"))
                    FD &= "," & Val(DR("tb1_J0032"))
                    FD &= "," & Val(DR("tb1_J0033"))
                    FD &= "," & Val(DR("tb1_J0034"))
                    FD &= "," & Val(DR("tb1_J0035"))
                    FD &= "," & Val(DR("tb1_J0036"))
                    FD &= "," & Val(DR("tb1_J0037"))
                    FD &= "," & Val(DR("tb1_J0038"))
                    FD &= "," & Val(DR("tb1_J0039"))

                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            Throw New Exception("J07016公FD04 " & ex.Message, ex)
        Finally
            If WW_FILEOK = True Then WW_SW.Close()
            ' Adds this call's line count to the running JISCNT total, even when an exception
            ' stopped the loop partway.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        J07016公FD04 = True

    End Function

    '********************************************************************************
    '　機能：資料9-05出力()
    '　引数：なし
    ' 戻値:True=正常、False=エラー
    '********************************************************************************
    Public Function J07016公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String _
                                , ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DR As Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim FD As String = ""
        Dim WW_FILEOK As Boolean = False
        Dim wHEAD As Boolean = False

        SQL = "select "

        SQL &= " tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.TCD As tb1_TCD"
        ' Reads the J0041 to J0049 block, the last of the nine-value groups taken from JISY083公.
        SQL &= ",tb1.J0041 As tb1_J0041"
        SQL &= ",tb1.J0042 As tb1_J0042"
        SQL &= ",tb1.J0043 As tb1_J0043"
        SQL &= ",tb1.J0044 As tb1_J0044"
        SQL &= ",tb1.J0045 As tb1_J0045"
        SQL &= ",tb1.J0046 As tb1_J0046"
        SQL &= ",tb1.J0047 As tb1_J0047"
        SQL &= ",tb1.J0048 As tb1_J0048"
        SQL &= ",tb1.J0049 As tb1_J0049"

        SQL &= " from JISY083公 As tb1 "
        SQL &= "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and " &
            "  tb1.HCD=999 "

        J07016公FD05 = False

        Dim WV_SJIS As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim WW_FILENAME As String = pPATH

        ' Append mode, so this function also depends on running after J07016公FD01 when the paths
        ' match.
        Dim WW_SW As System.IO.StreamWriter = New System.IO.StreamWriter(WW_FILENAME, True, WV_SJIS)

        WW_FILEOK = True

        wHEAD = True

        Try
            OUTCNT = 0

            DR = dbj.ExecuteSql2(SQL)

            If DR.HasRows Then
                Do Until DR.Read <> True


                    '見出し部
                    '年度
                    Dim DateValue As Date = DR("tb1_NENDO")
                    Dim wNENDO As String = Date.Parse(DR("tb1_NENDO")).ToString("yyyy")
                    '都道府県
                    Dim wTDFK As String = Val(DR("tb1_TCD")).ToString("00")
                    '資料9-05
                    Dim wK920 As String = "9"
                    Dim wK922 As String = "05"

                    FD = ""
                    ' The key ends in "905", e.g. "201813905"; each Val result is written in its
                    ' default Double text.
                    FD &= wNENDO & wTDFK & wK920 & wK922
                    FD &= "," & Val(DR("tb1_J0041"))
                    FD &= "," & Val(DR("tb1_J0042"))
                    FD &= "," & Val(DR("tb1_J0043"))
                    FD &= "," & Val(DR("tb1_J0044"))
                    FD &= "," & Val(DR("tb1_J0045"))
                    FD &= "," & Val(DR("tb1_J0046"))
                    FD &= "," & Val(DR("tb1_J0047"))
                    FD &= "," & Val(DR("tb1_J0048"))
                    FD &= "," & Val(DR("tb1_J0049"))

                    WW_SW.WriteLine(CNM_CUT(FD))

                    OUTCNT = OUTCNT + 1
                Loop

            End If

            WW_SW.Close()
            WW_FILEOK = False

            Exit Try

        Catch ex As Exception
            Throw New Exception("J07016公FD05 " & ex.Message, ex)
        Finally
            If WW_FILEOK = True Then WW_SW.Close()
            ' Deletion is impossible here because wHEAD is True; OUTCNT always goes into JISCNT.
            If wHEAD = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If DR IsNot Nothing Then DR.Dispose()
        End Try

        ' Returned only after a normal exit; any failure has already left the function as the
        ' wrapped exception.
        J07016公FD05 = True

    End Function

End Class
