' Writes comma-separated lines for table 9 (公立), one routine per item, reading JISY0822公 for items
' 16 to 20 and JISY0832公 for items 01 and 02, filtered by NENDO, TCD and HCD=999. Each routine
' follows the same path: build the query, open a code page 932 (Shift JIS) StreamWriter on pPATH,
' run the query through dbj.ExecuteSql2, turn each row into a line keyed by year, prefecture,
' table and item, and pass that line through CNM_CUT before writing it. All the routines share the
' class-level counters OUTCNT and JISCNT, and they may share the target file as well. J07026公FD01
' is the only routine that opens the file for overwrite and deletes it when it writes nothing; the
' rest append. Any failure is rethrown with the routine name in front of its message.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc
Imports System.IO

Partial Public Class FPDCLASSjH30

    '**********************************************
    '* 表9 項目16 出力（公立）
    '**********************************************
    Public Function J07025公FD16(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader is declared outside Try and starts as Nothing, so the Finally block can tell
        ' whether the query ever returned a reader before it disposes it.
        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        ' Reset to empty for each row, so one output line never carries values left over from the
        ' previous row.
        Dim pWritString As String = ""
        ' SWｵｰﾌﾟﾝ tracks whether the writer still needs closing. SWﾌｧｲﾙ decides in Finally whether
        ' a call that wrote nothing may delete the file.
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' NENDO goes in as a quoted literal with its single quotes doubled. TCD goes through Val,
        ' so it is always numeric text: "13" stays 13 and a non-numeric value becomes 0. HCD is
        ' fixed at 999 in every routine.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0151 As tb1_J0151" +
                   ",tb1.J0152 As tb1_J0152" +
            " from JISY0822公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        ' The StreamWriter below is created outside Try. If pPATH cannot be opened, the
        ' constructor's exception reaches the caller without the routine-name prefix, Finally does
        ' not run, and neither OUTCNT nor JISCNT changes.
        J07025公FD16 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        ' With append set to True, the writer creates pPATH if it is missing and otherwise adds
        ' after the existing content. A call that finds no rows therefore still leaves the file in
        ' place.
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            ' OUTCNT counts only this call's lines, while JISCNT carries the total across calls.
            OUTCNT = 0

            ' The query has no ORDER BY, so the order of the written lines follows whatever order
            ' the database returns the rows in.
            RS = dbj.ExecuteSql2(SQL)

            ' When HasRows is False the loop is skipped, OUTCNT stays 0, and the file is closed
            ' with nothing added.
            If RS.HasRows = True Then
                ' Every matching row becomes its own line; nothing limits a call to one row.
                While RS.Read()

                    ' CDate converts NENDO before Date.Parse does, so a NENDO that CDate rejects
                    ' throws here first.
                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    ' Only the year part of NENDO is kept, as four digits. A NENDO that is not a
                    ' date makes this throw, and the call fails through the Catch.
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    ' Pads the prefecture code to two digits, so 1 becomes "01" and 13 stays "13".
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    ' The table and item numbers are constants for each routine. With TCD 1 and
                    ' item 16, the last five key characters are "01916".
                    Dim w表番号 = "9"
                    Dim w項目番号 = "16"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    ' The key parts are joined with no separator, and only the values after the
                    ' key are comma-separated. The key can therefore be split only by position: 4,
                    ' 2, 1 and 2 characters.
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0151")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0152")).ToString

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    ' OUTCNT rises only after WriteLine returns, so a row whose write fails is not
                    ' counted.
                    OUTCNT += 1
                End While
            End If

            ' Close flushes the writer's buffer. Lines reach pPATH only here or at the close in
            ' Finally.
            objFile.Close()         'ファイルを閉じる
            ' Clearing the flag keeps the Finally block from closing the writer a second time.
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            ' The routine name in the message tells which table and item failed. The original
            ' exception is kept as InnerException.
            Throw New Exception("J07025公FD16 " + ex.Message, ex)
        Finally
            ' This close runs only when an exception skipped the normal close. It has to come
            ' before the delete below, because the writer still holds the file open until then.
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            ' SWﾌｧｲﾙ is True in this routine, so the file is never deleted here. Rows already
            ' written are added to JISCNT even when an exception stopped the loop part way.
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' The condition uses And rather than AndAlso, so File.Exists is evaluated on every
                ' call even though SWﾌｧｲﾙ already rules out the delete.
                JISCNT = JISCNT + OUTCNT
            End If
            ' The reader is disposed even when a write or a conversion fails.
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        ' Reached only when nothing threw. Callers therefore get True or an exception, never
        ' False.
        J07025公FD16 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目17 出力（公立）
    '**********************************************
    Public Function J07025公FD17(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' The columns selected run J0161 to J0163 and then J0165 to J0169. J0164 is not read, so
        ' each line carries eight values after the key.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0161 As tb1_J0161" +
                   ",tb1.J0162 As tb1_J0162" +
                   ",tb1.J0163 As tb1_J0163" +
                   ",tb1.J0165 As tb1_J0165" +
                   ",tb1.J0166 As tb1_J0166" +
                   ",tb1.J0167 As tb1_J0167" +
                   ",tb1.J0168 As tb1_J0168" +
                   ",tb1.J0169 As tb1_J0169" +
            " from JISY0822公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        J07025公FD17 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            OUTCNT = 0

            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                ' Each row is formatted on its own. A bad NENDO on the third row stops the loop
                ' after two lines, and those two lines stay in the file and are added to JISCNT.
                While RS.Read()

                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' With TCD 13, the key for this item ends in "13917".
                    Dim w項目番号 = "17"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0161")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0162")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0163")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0165")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0166")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0167")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0168")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0169")).ToString

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    OUTCNT += 1
                End While
            End If

            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            ' This Throw runs inside Catch, so Finally still runs before the exception leaves. It
            ' closes the writer and adds the partial OUTCNT to JISCNT.
            Throw New Exception("J07025公FD17 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07025公FD17 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目18 出力（公立）
    '**********************************************
    Public Function J07025公FD18(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' Reads the J017x columns with the same gap as item 17. J0174 is not selected, so each
        ' line carries eight values.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0171 As tb1_J0171" +
                   ",tb1.J0172 As tb1_J0172" +
                   ",tb1.J0173 As tb1_J0173" +
                   ",tb1.J0175 As tb1_J0175" +
                   ",tb1.J0176 As tb1_J0176" +
                   ",tb1.J0177 As tb1_J0177" +
                   ",tb1.J0178 As tb1_J0178" +
                   ",tb1.J0179 As tb1_J0179" +
            " from JISY0822公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        J07025公FD18 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            OUTCNT = 0

            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                While RS.Read()

                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' With TCD 47, the key for this item ends in "47918".
                    Dim w項目番号 = "18"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0171")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0172")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0173")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0175")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0176")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0177")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0178")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0179")).ToString

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    OUTCNT += 1
                End While
            End If

            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            Throw New Exception("J07025公FD18 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07025公FD18 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目19 出力（公立）
    '**********************************************
    Public Function J07025公FD19(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' Only J0181 and J0182 are read, so each line is the key plus two comma-separated numbers.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0181 As tb1_J0181" +
                   ",tb1.J0182 As tb1_J0182" +
            " from JISY0822公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        J07025公FD19 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            OUTCNT = 0

            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                While RS.Read()

                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' With TCD 1, the key for this item ends in "01919".
                    Dim w項目番号 = "19"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0181")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0182")).ToString

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    OUTCNT += 1
                End While
            End If

            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            Throw New Exception("J07025公FD19 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07025公FD19 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目20 出力（公立）
    '**********************************************
    Public Function J07025公FD20(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' Three value columns are read. The first two go through Val, and the third is written as
        ' stored.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0191 As tb1_J0191" +
                   ",tb1.J0192 As tb1_J0192" +
                   ",tb1.J0193 As tb1_J0193" +
            " from JISY0822公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        J07025公FD20 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            ' OUTCNT is zeroed inside Try, so an exception from the query still leaves the count
            ' at 0 for the Finally block.
            OUTCNT = 0

            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                While RS.Read()

                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' With TCD 13, the key for this item ends in "13920".
                    Dim w項目番号 = "20"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0191")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0192")).ToString
                    ' J0193 is concatenated as stored, without Val, so its text reaches the line
                    ' unchanged. It is the only field in these routines handled this way.
                    pWritString = pWritString + "," & RS.Item("tb1_J0193")

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    OUTCNT += 1
                End While
            End If

            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            ' The prefix lets a caller tell this item's failure apart from the others, because
            ' every routine here wraps its errors the same way.
            Throw New Exception("J07025公FD20 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07025公FD20 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目01 出力（公立）
    '**********************************************
    Public Function J07026公FD01(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' Reads one value column from JISY0832公, a different table from items 16 to 20, with the
        ' same NENDO, TCD and HCD=999 filter.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0001 As tb1_J0001" +
            " from JISY0832公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        ' The writer below opens pPATH with append set to False, which truncates any existing
        ' content. Lines that the appending routines wrote earlier to the same path are lost when
        ' this routine runs after them.
        J07026公FD01 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
        ' SWﾌｧｲﾙ stays False only in this routine. If no row is written, the Finally block deletes
        ' the file rather than leaving an empty one.
        SWｵｰﾌﾟﾝ = True
        Try
            OUTCNT = 0

            ' If the query throws, OUTCNT is still 0 and SWﾌｧｲﾙ is False. Finally then deletes the
            ' just-truncated file before the wrapped exception reaches the caller.
            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                While RS.Read()

                    ' The key comes from the row's NENDO and TCD, not from the parameters. The
                    ' WHERE clause makes them match the request, but only the four-digit year of
                    ' NENDO is kept.
                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' The item number "01" keeps its leading zero because it is a string literal.
                    ' With TCD 1, the key ends in "01901".
                    Dim w項目番号 = "01"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    ' The value appended next goes through Decimal.Parse instead of Val, so text
                    ' that is not a number throws rather than becoming 0. ToString then pads or
                    ' rounds to eight decimals: 0.5 becomes 0.50000000 and 1.234567891 becomes
                    ' 1.23456789.
                    pWritString += w項目番号
                    '●レベル内容
                    '小数点以下８桁で出力
                    pWritString += "," + Decimal.Parse(RS.Item("tb1_J0001")).ToString("0.00000000")

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    ' OUTCNT decides whether the file is deleted. Once one line is written, the
                    ' file is kept even if a later row fails.
                    OUTCNT += 1
                End While
            End If

            ' After this normal close, the Finally block still decides whether to delete the file,
            ' based only on OUTCNT.
            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            Throw New Exception("J07026公FD01 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            ' The delete can only happen in J07026公FD01. When no row was written, either because
            ' nothing matched or because an exception came before the first write, the file is
            ' removed. Otherwise JISCNT takes whatever OUTCNT reached.
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07026公FD01 = True
        Exit Function

    End Function

    '**********************************************
    '* 表9 項目02 出力（公立）
    '**********************************************
    Public Function J07026公FD02(ByVal pPATH As String,
                                    ByVal pﾈﾝﾄﾞ As String,
                                    ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim RS As OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim pWritString As String = ""
        Dim SWｵｰﾌﾟﾝ As Boolean = False
        Dim SWﾌｧｲﾙ As Boolean = False

        ' Uses the same eight-column pattern as item 17 but on JISY0832公: J0011 to J0013 and J0015
        ' to J0019. J0014 is not read.
        SQL =
            "select " +
                   " tb1.NENDO As tb1_NENDO" +
                   ",tb1.TCD As tb1_TCD" +
                   ",tb1.J0011 As tb1_J0011" +
                   ",tb1.J0012 As tb1_J0012" +
                   ",tb1.J0013 As tb1_J0013" +
                   ",tb1.J0015 As tb1_J0015" +
                   ",tb1.J0016 As tb1_J0016" +
                   ",tb1.J0017 As tb1_J0017" +
                   ",tb1.J0018 As tb1_J0018" +
                   ",tb1.J0019 As tb1_J0019" +
            " from JISY0832公 As tb1 " +
             "  where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "'" + "   and   tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + "   and   tb1.HCD=999 "

        J07026公FD02 = False
        '出力先のファイルをオープンする
        Dim objFile As New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        ' Unlike J07026公FD01, this routine opens in append mode, so its lines follow whatever is
        ' already in pPATH.
        SWｵｰﾌﾟﾝ = True
        SWﾌｧｲﾙ = True
        Try
            OUTCNT = 0

            RS = dbj.ExecuteSql2(SQL)

            If RS.HasRows = True Then
                While RS.Read()

                    Dim w日付 As Date = CDate(RS.Item("tb1_NENDO"))
                    Dim w年度 As String = Date.Parse(CStr(RS.Item("tb1_NENDO"))).ToString("yyyy")
                    Dim w道府県 = Val(RS.Item("tb1_TCD")).ToString("00")
                    Dim w表番号 = "9"
                    ' With TCD 47, the key for this item ends in "47902".
                    Dim w項目番号 = "02"

                    pWritString = ""
                    '出力項目
                    '●キーデータ
                    pWritString += w年度
                    pWritString += w道府県
                    pWritString += w表番号
                    pWritString += w項目番号
                    '●レベル内容
                    pWritString += "," + Val(RS.Item("tb1_J0011")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0012")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0013")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0015")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0016")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0017")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0018")).ToString
                    pWritString += "," + Val(RS.Item("tb1_J0019")).ToString

                    '3.ここまでにして一度、出力
                    objFile.WriteLine(CNM_CUT(pWritString))

                    OUTCNT += 1
                End While
            End If

            objFile.Close()         'ファイルを閉じる
            SWｵｰﾌﾟﾝ = False

        Catch ex As Exception
            Throw New Exception("J07026公FD02 " + ex.Message, ex)
        Finally
            If SWｵｰﾌﾟﾝ = True Then
                objFile.Close()         'ファイルを閉じる
            End If
            If SWﾌｧｲﾙ = False And OUTCNT = 0 And
                File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                ' JISCNT grows by each call's OUTCNT, so it holds the running line total across
                ' every routine that runs before it is reset.
                JISCNT = JISCNT + OUTCNT
            End If
            If RS IsNot Nothing Then RS.Dispose()
        End Try

        J07026公FD02 = True
        Exit Function

    End Function

End Class
