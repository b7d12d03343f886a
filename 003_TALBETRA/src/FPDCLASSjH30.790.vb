' Two groups of routines. The first group rewrites, in place, the insurer number in element (2, i)
' of several two-dimensional string arrays. For each column it looks up the old number in 保険者マスタ
' under OLDKBN=1 and that column's prefecture, and substitutes the mapped HCD padded to three
' digits when a match is found. The second group exports the HCD=999 rows of table JISY01公 for one
' year and prefecture as comma-separated lines in a Shift_JIS text file, one routine per report
' number 01 to 04. J01公FD01 creates or overwrites the file, FD02 to FD04 append to it, and all of
' them share the OUTCNT and JISCNT counters.
Option Explicit On

Imports System.IO
Imports System.Text
Imports System.Data.Odbc

Partial Public Class FPDCLASSjH30

    ''' <summary>
    ''' Maps old insurer numbers in JISK042W1 to current ones, changing only element (2, i) of each
    ''' column. Returns True after every column is processed; on any failure it throws instead, so a
    ''' caller never receives False.
    ''' </summary>
    Public Function DJRK0402() As Boolean
        DJRK0402 = False
        Try
            ' The column count comes from the second dimension of JISYFDW2, not JISK042W1, so
            ' JISK042W1 needs at least that many columns or indexing throws. If JISYFDW2 has zero
            ' columns, the body never runs.
            For i = 0 To JISYFDW2.GetLength(1) - 1
                ' Integer.Parse on the next line throws for an empty or non-numeric value such as
                ' "01A", which stops the whole pass. Leading zeros are dropped, so "012" is looked
                ' up as 12.
                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISK042W1(2, i))
                JISK042W1(0, i) = JISK042W1(0, i) '年度
                JISK042W1(1, i) = JISK042W1(1, i) '都道府県番号
                ' Exist is given OLDHCD, the parsed number and a condition of OLDKBN=1 plus this
                ' column's prefecture from element 1. On a match, Refer's HCD is passed through
                ' Val and padded with ToString("000"), so "7" becomes "007" and an empty result
                ' becomes "000". Without a match, the original string stays as it was. Element 1
                ' is concatenated into both conditions unquoted, so it must be a bare number.
                JISK042W1(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISK042W1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISK042W1(1, i))).ToString("000"), JISK042W1(2, i)) '保険者番号
                JISK042W1(3, i) = JISK042W1(3, i) '連番
                JISK042W1(4, i) = JISK042W1(4, i) '共助区分コード
                JISK042W1(5, i) = JISK042W1(5, i) '共助件数
            Next i

            ' Reached only when every column converted without an exception.
            DJRK0402 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException, so
            ' the caller can tell which array failed.
            Throw New Exception("DJRK0402 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Applies the same conversion to JISK042BW1; the column count is again taken from JISYFDW2.
    ''' </summary>
    Public Function DJRK0402B() As Boolean
        DJRK0402B = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1
                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISK042BW1(2, i))
                JISK042BW1(0, i) = JISK042BW1(0, i) '年度
                JISK042BW1(1, i) = JISK042BW1(1, i) '都道府県番号
                ' Lookup, padding and fallback rules are the same as in DJRK0402; only the array
                ' differs.
                JISK042BW1(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISK042BW1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISK042BW1(1, i))).ToString("000"), JISK042BW1(2, i)) '保険者番号
                JISK042BW1(3, i) = JISK042BW1(3, i) '連番
                JISK042BW1(4, i) = JISK042BW1(4, i) '共助区分コード
                JISK042BW1(5, i) = JISK042BW1(5, i) '共助件数
            Next i

            DJRK0402B = True
        Catch ex As Exception
            Throw New Exception("DJRK0402B " + ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Applies the same conversion to JISY01W1; elements 0, 1 and 3 to 5 are left as read.
    ''' </summary>
    Public Function DJRY0100() As Boolean
        DJRY0100 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISY01W1(2, i))

                JISY01W1(0, i) = JISY01W1(0, i) '0年度　
                JISY01W1(1, i) = JISY01W1(1, i) '1都道府県番号
                JISY01W1(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISY01W1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISY01W1(1, i))).ToString("000"), JISY01W1(2, i)) '2保険者番号
                JISY01W1(3, i) = JISY01W1(3, i) '3連番
                JISY01W1(4, i) = JISY01W1(4, i) '4保健事業コード
                JISY01W1(5, i) = JISY01W1(5, i) '5実施状況
            Next i

            DJRY0100 = True
        Catch ex As Exception
            Throw New Exception("DJRY0100 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Applies the same conversion to JISY05W1, bounded by the width of JISYFDW2.
    ''' </summary>
    Public Function DJRY04001() As Boolean
        DJRY04001 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISY05W1(2, i))

                JISY05W1(0, i) = JISY05W1(0, i) '0年度　
                JISY05W1(1, i) = JISY05W1(1, i) '1都道府県番号
                JISY05W1(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISY05W1(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISY05W1(1, i))).ToString("000"), JISY05W1(2, i)) '2保険者番号
                JISY05W1(3, i) = JISY05W1(3, i) '3連番
                JISY05W1(4, i) = JISY05W1(4, i) '4保健事業コード
                JISY05W1(5, i) = JISY05W1(5, i) '5実施状況
            Next i

            DJRY04001 = True
        Catch ex As Exception
            Throw New Exception("DJRY04001 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Applies the same conversion to JISY05W2, bounded by the width of JISYFDW2.
    ''' </summary>
    Public Function DJRY04002() As Boolean
        DJRY04002 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISY05W2(2, i))

                JISY05W2(0, i) = JISY05W2(0, i) '0年度　
                JISY05W2(1, i) = JISY05W2(1, i) '1都道府県番号
                JISY05W2(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISY05W2(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISY05W2(1, i))).ToString("000"), JISY05W2(2, i)) '2保険者番号
                JISY05W2(3, i) = JISY05W2(3, i) '3連番
                JISY05W2(4, i) = JISY05W2(4, i) '4保健事業コード
                JISY05W2(5, i) = JISY05W2(5, i) '5実施状況
            Next i

            DJRY04002 = True
        Catch ex As Exception
            Throw New Exception("DJRY04002 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Applies the same conversion to JISY05W3, bounded by the width of JISYFDW2.
    ''' </summary>
    Public Function DJRY04003() As Boolean
        DJRY04003 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISY05W3(2, i))

                JISY05W3(0, i) = JISY05W3(0, i) '0年度　
                JISY05W3(1, i) = JISY05W3(1, i) '1都道府県番号
                JISY05W3(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISY05W3(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISY05W3(1, i))).ToString("000"), JISY05W3(2, i)) '2保険者番号
                JISY05W3(3, i) = JISY05W3(3, i) '3連番
                JISY05W3(4, i) = JISY05W3(4, i) '4保健事業コード
                JISY05W3(5, i) = JISY05W3(5, i) '5実施状況
            Next i

            DJRY04003 = True
        Catch ex As Exception
            Throw New Exception("DJRY04003 " + ex.Message, ex)
        Finally
        End Try
    End Function
    ''' <summary>
    ''' Applies the same conversion to JISY05W4, bounded by the width of JISYFDW2.
    ''' </summary>
    Public Function DJRY04004() As Boolean
        DJRY04004 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISY05W4(2, i))

                JISY05W4(0, i) = JISY05W4(0, i) '0年度　
                JISY05W4(1, i) = JISY05W4(1, i) '1都道府県番号
                JISY05W4(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISY05W4(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISY05W4(1, i))).ToString("000"), JISY05W4(2, i)) '2保険者番号
                JISY05W4(3, i) = JISY05W4(3, i) '3連番
                JISY05W4(4, i) = JISY05W4(4, i) '4保健事業コード
                JISY05W4(5, i) = JISY05W4(5, i) '5実施状況
            Next i

            DJRY04004 = True
        Catch ex As Exception
            Throw New Exception("DJRY04004 " + ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Converts JISYFDW2 itself, so here the loop bound and the converted array are the same and
    ''' each column is visited once.
    ''' </summary>
    Public Function DJRYFDW2() As Boolean
        DJRYFDW2 = False
        Try
            For i = 0 To JISYFDW2.GetLength(1) - 1

                Dim 旧保険者番号 As Integer
                旧保険者番号 = Integer.Parse(JISYFDW2(2, i))

                JISYFDW2(0, i) = JISYFDW2(0, i) '0年度　
                JISYFDW2(1, i) = JISYFDW2(1, i) '1都道府県番号
                JISYFDW2(2, i) = If(Exist(1, 旧保険者番号, "保険者マスタ", "OLDHCD", "OLDKBN=1 " + " and " + " TCD=" + JISYFDW2(1, i)), Val(Refer("保険者マスタ", "HCD", "OLDKBN=1 AND OLDHCD=" & 旧保険者番号 & " and TCD=" & JISYFDW2(1, i))).ToString("000"), JISYFDW2(2, i)) '2保険者番号
                JISYFDW2(3, i) = JISYFDW2(3, i) '3連番
                JISYFDW2(4, i) = JISYFDW2(4, i) '4保健事業コード
                JISYFDW2(5, i) = JISYFDW2(5, i) '5実施状況
            Next i

            DJRYFDW2 = True
        Catch ex As Exception
            Throw New Exception("DJRYFDW2 " + ex.Message, ex)
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Writes report 01 records to pPATH, one line per matching row, replacing any existing file.
    ''' Returns True after a normal finish; a failure is rethrown after the cleanup in Finally.
    ''' </summary>
    Public Function J01公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sb As String = ""
        Dim flgSTR As Boolean = False
        Dim tyushi As Boolean = False
        '-----<<< SQL分 >>>-----
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0061 As tb1_J0061"
        strSQL = strSQL & ",tb1.J0062 As tb1_J0062"
        strSQL = strSQL & ",tb1.J0063 As tb1_J0063"
        strSQL = strSQL & ",tb1.J0064 As tb1_J0064"
        strSQL = strSQL & ",tb1.J0065 As tb1_J0065"
        strSQL = strSQL & ",tb1.J0066 As tb1_J0066"
        strSQL = strSQL & " from JISY01公 As tb1 "
        ' The year is embedded as a quoted string with single quotes doubled. The prefecture goes
        ' through Val, so non-numeric text becomes 0. Only rows with HCD=999 are selected.
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-----<<< 出力ファイル >>>-----
        J01公FD01 = False
        ' Code page 932 is Shift_JIS, the encoding used for every line written below.
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Append is False, so this call creates or truncates the file. FD02 to FD04 reopen the
        ' same path in append mode, so this routine must run first for the file to start empty.
        Dim sw As New StreamWriter(pPATH, False, sjis)
        ' flgSTR marks the writer as open so that Finally closes it if the Try block exits early.
        flgSTR = True
        Try
            ' OUTCNT is a shared field reset for each call. It counts only this call's lines and
            ' feeds both the empty-file check and JISCNT.
            OUTCNT = 0
            '-----<<< データ取得 >>>-----
            dr = dbj.ExecuteSql2(strSQL)
            '-----<<< 出力処理 >>>-----
            If dr.HasRows Then
                Do While dr.Read()
                    Dim s_年度 As Date = dr("tb1_NENDO")
                    ' Only the four-digit year of NENDO is kept. NENDO must parse as a date, or
                    ' the row throws.
                    Dim s_年 As String = System.DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Pads the prefecture to two digits, so TCD 5 gives "05".
                    Dim s_都道府県 As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s_様式番号 As String = "9"
                    Dim s_帳票番号 As String = "01"
                    '-----<<< 出力項目 >>>-----
                    sb = ""
                    ' データ区分
                    sb = sb & s_年 '年度
                    ' The first field runs year, prefecture, "9" and report number together with
                    ' no separator. For TCD 13 it is the year followed by "13901", nine characters
                    ' in all.
                    sb = sb & s_都道府県 '都道府県コード
                    sb = sb & s_様式番号 '様式番号
                    sb = sb & s_帳票番号 '帳票番号
                    ' Each count goes through Val and follows a comma, so a report 01 line has the
                    ' prefix field plus six numeric fields.
                    sb = sb & "," & Val(dr("tb1_J0061")) '特定健診(表彰)受診勧奨対象者(40～74歳)数
                    sb = sb & "," & Val(dr("tb1_J0062")) '特定保健指導(積極的[動機付け])該当者数(40～74歳)
                    sb = sb & "," & Val(dr("tb1_J0063")) '特定保健指導(積極的[動機付け])終了者数(40～74歳)
                    sb = sb & "," & Val(dr("tb1_J0064")) '特定保健指導(積極的[支援])該当者数(40～74歳)
                    sb = sb & "," & Val(dr("tb1_J0065")) '特定保健指導(積極的[支援])終了者数(40～74歳)
                    sb = sb & "," & Val(dr("tb1_J0066")) '特定保健指導(積極的)対象者数(40～74歳)
                    ' OUTCNT grows only after WriteLine returns, so a failed write is not counted.
                    sw.WriteLine(CNM_CUT(sb))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closes the writer on the normal path and clears flgSTR, so Finally does not close it
            ' a second time.
            sw.Close()
            flgSTR = False
        Catch ex As Exception
            Throw New Exception("J01公FD01 " + ex.Message, ex)
        Finally
            ' After an exception the writer is still open; it is closed here before the exception
            ' leaves the method.
            If flgSTR = True Then sw.Close()
            ' tyushi stays False only in this routine, so only report 01 deletes a file that ended
            ' with no lines. That happens when no HCD=999 row matched or an exception came before
            ' the first row.
            If tyushi = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total across calls. It also grows when an exception
                ' interrupted writing after some lines were written.
                JISCNT = JISCNT + OUTCNT
            End If
            ' dr stays Nothing if ExecuteSql2 threw, hence the check before Dispose.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Reached only when no exception left the Try block.
        J01公FD01 = True
    End Function

    ''' <summary>
    ''' Writes report 02 records in the same prefix layout as J01公FD01, appending them to pPATH.
    ''' </summary>
    Public Function J01公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sb As String = ""
        Dim flgSTR As Boolean = False
        Dim tyushi As Boolean = False
        '-----<<< SQL分 >>>-----
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0071 As tb1_J0071"
        strSQL = strSQL & ",tb1.J0072 As tb1_J0072"
        strSQL = strSQL & ",tb1.J0073 As tb1_J0073"
        strSQL = strSQL & ",tb1.J0074 As tb1_J0074"
        strSQL = strSQL & " from JISY01公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-----<<< 出力ファイル >>>-----
        J01公FD02 = False
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Append is True, so these lines follow whatever FD01 or an earlier call left; a missing
        ' file is created.
        Dim sw As New StreamWriter(pPATH, True, sjis)
        flgSTR = True
        ' Setting tyushi to True stops Finally from deleting the file even when this call wrote
        ' nothing, because earlier reports may already be in it.
        tyushi = True
        Try
            OUTCNT = 0
            '-----<<< データ取得 >>>-----
            dr = dbj.ExecuteSql2(strSQL)
            '-----<<< 出力処理 >>>-----
            If dr.HasRows Then
                Do While dr.Read()
                    Dim s_年度 As Date = dr("tb1_NENDO")
                    Dim s_年 As String = System.DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim s_都道府県 As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s_様式番号 As String = "9"
                    Dim s_帳票番号 As String = "02"
                    '-----<<< 出力項目 >>>-----
                    sb = ""
                    ' データ区分
                    sb = sb & s_年 '年度
                    sb = sb & s_都道府県 '都道府県コード
                    sb = sb & s_様式番号 '様式番号
                    sb = sb & s_帳票番号 '帳票番号
                    ' Four counts follow the prefix, so a report 02 line has five comma-separated
                    ' fields, against seven for report 01.
                    sb = sb & "," & Val(dr("tb1_J0071")) '人間ドック又は脳ドックを受診した受診券対象者数(40～74歳)
                    sb = sb & "," & Val(dr("tb1_J0072")) '人間ドック又は脳ドックを受診の領収書を確認した件数(40～74歳)_1
                    sb = sb & "," & Val(dr("tb1_J0073")) '人間ドック又は脳ドックを受診の領収書を確認した件数(40～74歳)_2
                    sb = sb & "," & Val(dr("tb1_J0074")) '人間ドック又は脳ドックを受診の領収書を確認した件数(40～74歳)_総計
                    sw.WriteLine(CNM_CUT(sb))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            flgSTR = False
        Catch ex As Exception
            Throw New Exception("J01公FD02 " + ex.Message, ex)
        Finally
            If flgSTR = True Then sw.Close()
            ' Always False here because tyushi is True, so OUTCNT, even 0, is added to JISCNT and
            ' the file is kept.
            If tyushi = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J01公FD02 = True
    End Function

    ''' <summary>
    ''' Writes report 03 records, four counts per line, appended to pPATH under the same rules as
    ''' J01公FD02.
    ''' </summary>
    Public Function J01公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sb As String = ""
        Dim flgSTR As Boolean = False
        Dim tyushi As Boolean = False
        '-----<<< SQL分 >>>-----
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0081 As tb1_J0081"
        strSQL = strSQL & ",tb1.J0082 As tb1_J0082"
        strSQL = strSQL & ",tb1.J0083 As tb1_J0083"
        strSQL = strSQL & ",tb1.J0084 As tb1_J0084"
        strSQL = strSQL & " from JISY01公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-----<<< 出力ファイル >>>-----
        J01公FD03 = False
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Append mode again, so lines land after report 01 and 02 records already in the file.
        Dim sw As New StreamWriter(pPATH, True, sjis)
        flgSTR = True
        ' As in FD02, tyushi prevents deleting a file that earlier calls filled.
        tyushi = True
        Try
            OUTCNT = 0
            '-----<<< データ取得 >>>-----
            dr = dbj.ExecuteSql2(strSQL)
            '-----<<< 出力処理 >>>-----
            If dr.HasRows Then
                Do While dr.Read()
                    Dim s_年度 As Date = dr("tb1_NENDO")
                    Dim s_年 As String = System.DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim s_都道府県 As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s_様式番号 As String = "9"
                    Dim s_帳票番号 As String = "03"
                    '-----<<< 出力項目 >>>-----
                    sb = ""
                    ' データ区分
                    sb = sb & s_年 '年度
                    sb = sb & s_都道府県 '都道府県コード
                    sb = sb & s_様式番号 '様式番号
                    sb = sb & s_帳票番号 '帳票番号
                    ' The four counts keep the column order J0081 to J0084, giving five fields per
                    ' line.
                    sb = sb & "," & Val(dr("tb1_J0081")) '国保ヘルスアップ事業等(メニュー方式)の対象者延べ数
                    sb = sb & "," & Val(dr("tb1_J0082")) '国保ヘルスアップ事業等(メニュー方式)の実施延べ数
                    sb = sb & "," & Val(dr("tb1_J0083")) '国保ヘルスアップ事業のウォーキング事業(歩測を伴うウォーキング(個別))対象者延べ数
                    sb = sb & "," & Val(dr("tb1_J0084")) '国保ヘルスアップ事業のウォーキング事業(歩測を伴うウォーキング(個別))参加者延べ数
                    sw.WriteLine(CNM_CUT(sb))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            flgSTR = False
        Catch ex As Exception
            Throw New Exception("J01公FD03 " + ex.Message, ex)
        Finally
            If flgSTR = True Then sw.Close()
            If tyushi = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        J01公FD03 = True
    End Function

    ''' <summary>
    ''' Writes report 04 records, four counts per line, appended to pPATH; the last of the four
    ''' writers sharing one file.
    ''' </summary>
    Public Function J01公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim sb As String = ""
        Dim flgSTR As Boolean = False
        Dim tyushi As Boolean = False
        '-----<<< SQL分 >>>-----
        strSQL = "select "
        strSQL = strSQL & " tb1.NENDO As tb1_NENDO"
        strSQL = strSQL & ",tb1.TCD As tb1_TCD"
        strSQL = strSQL & ",tb1.J0091 As tb1_J0091"
        strSQL = strSQL & ",tb1.J0092 As tb1_J0092"
        strSQL = strSQL & ",tb1.J0093 As tb1_J0093"
        strSQL = strSQL & ",tb1.J0094 As tb1_J0094"
        strSQL = strSQL & " from JISY01公 As tb1 "
        strSQL = strSQL & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "   and   tb1.HCD=999 "
        '-----<<< 出力ファイル >>>-----
        J01公FD04 = False
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        ' Append mode; a missing file is created rather than causing an error.
        Dim sw As New StreamWriter(pPATH, True, sjis)
        flgSTR = True
        ' tyushi keeps Finally from deleting the file when no row matched.
        tyushi = True
        Try
            OUTCNT = 0
            '-----<<< データ取得 >>>-----
            dr = dbj.ExecuteSql2(strSQL)
            '-----<<< 出力処理 >>>-----
            If dr.HasRows Then
                Do While dr.Read()
                    Dim s_年度 As Date = dr("tb1_NENDO")
                    Dim s_年 As String = System.DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim s_都道府県 As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim s_様式番号 As String = "9"
                    Dim s_帳票番号 As String = "04"
                    '-----<<< 出力項目 >>>-----
                    sb = ""
                    ' データ区分
                    sb = sb & s_年 '年度
                    sb = sb & s_都道府県 '都道府県コード
                    sb = sb & s_様式番号 '様式番号
                    sb = sb & s_帳票番号 '帳票番号
                    ' The counts follow J0091 to J0094 after the prefix ending in "904".
                    sb = sb & "," & Val(dr("tb1_J0091")) '(重複・頻回受診者訪問指導対象世帯数)
                    sb = sb & "," & Val(dr("tb1_J0092")) '(重複・頻回受診者訪問指導し、相談のあった世帯数)
                    sb = sb & "," & Val(dr("tb1_J0093")) '(重複・頻回受診者訪問指導立入調査を行った世帯数)
                    sb = sb & "," & Val(dr("tb1_J0094")) '(重複・頻回受診者訪問指導訪問指導結果が「その他」の世帯数)
                    sw.WriteLine(CNM_CUT(sb))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            sw.Close()
            flgSTR = False
        Catch ex As Exception
            Throw New Exception("J01公FD04 " + ex.Message, ex)
        Finally
            If flgSTR = True Then sw.Close()
            ' Never deletes here, because tyushi was set to True before the Try block.
            If tyushi = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' Returns True only when the query and every write finished without an exception.
        J01公FD04 = True
    End Function
End Class
