' Builds comma-separated text lines from the JISY0812公 table for one NENDO value and one TCD, with
' one method for each record kind 04 through 09, and appends them to the file at the given path in
' code page 932. Every method follows the same path. It builds a SELECT limited to HCD=999, opens
' an appending StreamWriter and reads the rows through dbj.ExecuteSql2. Each row becomes a fixed
' key plus numeric fields, which pass through CNM_CUT and are written as one line. The methods
' share the class-level counters OUTCNT, which each call resets and uses to count its own lines,
' and JISCNT, which gains each call's OUTCNT and so grows across successive calls. Because the
' writer appends, several methods can target one path and their lines build up in call order.
Partial Public Class FPDCLASSjH30
    '------------------------------------------------------------------------------------------------
    'J07021公FD04ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD04(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        ' The reader stays Nothing until ExecuteSql2 returns, so the Finally disposes it only when
        ' the query was actually issued.
        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        ' The result stays False until the exit label is reached, and any failure leaves as an
        ' exception rather than a False return, so a caller only ever sees True.
        J07021公FD04 = False
        ' OPENH為 tells the Finally whether the writer still needs closing; FH為 takes part in the
        ' test there that chooses between deleting the file and adding to JISCNT.
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        ' The aliases built here must match the dr("tb1_...") lookups in the loop, because a
        ' renamed alias makes the reader's indexer throw when the row is read.
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        SQLtxt = SQLtxt & ",tb1.J0031 As tb1_J0031" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0032 As tb1_J0032" '事正正
        SQLtxt = SQLtxt & ",tb1.J0033 As tb1_J0033" '事正補
        SQLtxt = SQLtxt & ",tb1.J0035 As tb1_J0035" '単予総額
        SQLtxt = SQLtxt & ",tb1.J0036 As tb1_J0036" '単正正
        SQLtxt = SQLtxt & ",tb1.J0037 As tb1_J0037" '単正補
        SQLtxt = SQLtxt & ",tb1.J0038 As tb1_J0038" '包予総額
        SQLtxt = SQLtxt & ",tb1.J0039 As tb1_J0039" '包正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        ' NENDO is embedded as a quoted literal with single quotes doubled, so O'x becomes 'O''x';
        ' the TCD text goes through Val, so "13" becomes 13 and non-numeric text such as "ab"
        ' becomes 0.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD04 = False

        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        ' The writer opens in append mode with code page 932 (Shift_JIS), so an existing file
        ' keeps its content and this call's lines follow it; the writer is created outside the
        ' Try, so a failure to open the path propagates unwrapped and no Finally runs.
        OPENH為 = True
        ' Both flags are raised only once the writer exists, which lets the Finally rely on
        ' objStreamWriter being set.
        FH為 = True

        Try

            ' OUTCNT is class-level, so it must be reset here for it to hold only this call's
            ' lines afterwards.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            ' With no matching rows the loop is skipped, OUTCNT stays 0 and the file keeps
            ' whatever it already held.
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    ' NENDO is reduced to a four-digit year, so a column value that parses as
                    ' 2016-04-01 gives "2016"; a value Date.Parse cannot read throws and ends the
                    ' whole call through the Catch.
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    ' TCD is padded to at least two digits, so 3 becomes "03" while 13 stays "13".
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    ' With the fixed "9" and the two-digit kind code, the key is 4 + 2 + 1 + 2 = 9
                    ' characters whenever TCD is below 100.
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' KBN4 is the only key part that differs between these methods; here it is 04.
                    KBN4 = "04" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    ' Example: year 2016 and TCD 3 give the key "201603904".
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Each amount passes through Val and is written in its default string form, so
                    ' 1500 appears as 1500 and text with a leading number such as "12x" as 12;
                    ' J0034 is not selected, which leaves eight values after the key.
                    WK1 = WK1 & "," & Val(dr("tb1_J0031")) _
                              & "," & Val(dr("tb1_J0032")) _
                              & "," & Val(dr("tb1_J0033")) _
                              & "," & Val(dr("tb1_J0035")) _
                              & "," & Val(dr("tb1_J0036")) _
                              & "," & Val(dr("tb1_J0037")) _
                              & "," & Val(dr("tb1_J0038")) _
                              & "," & Val(dr("tb1_J0039"))

                    ' WriteLine adds the line terminator after the CNM_CUT result, so each row
                    ' takes exactly one line of the file.
                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If

            ' Closing here flushes the buffered lines to disk, and clearing the flag just after
            ' keeps the Finally from closing the writer a second time.
            objStreamWriter.Close()
            OPENH為 = False
            ' The GoTo leaves the Try normally, so the Finally still runs before the exit label
            ' sets the result.
            GoTo EXIT_J07021公FD04
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        Catch ex As Exception

            ' The method name is prefixed to the message and the original is kept as
            ' InnerException, so a caller running several of these methods can tell which one
            ' failed.
            Throw New Exception("J07021公FD04 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                ' This runs only when an exception skipped the normal Close; closing here releases
                ' the file so a later method appending to the same path can open it.
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT collects OUTCNT from every method of the class, so it becomes the running
                ' total of lines written across a series of calls.
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD04:
        ' Reached only after the Finally has run on the normal path.
        J07021公FD04 = True

    End Function
    '------------------------------------------------------------------------------------------------
    'J07021公FD05ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD05(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        J07021公FD05 = False
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        ' Same layout as FD04 shifted one column group: J0041–J0043 and J0045–J0049, again leaving
        ' out J0044.
        SQLtxt = SQLtxt & ",tb1.J0041 As tb1_J0041" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0042 As tb1_J0042" '事正正
        SQLtxt = SQLtxt & ",tb1.J0043 As tb1_J0043" '事正補
        SQLtxt = SQLtxt & ",tb1.J0045 As tb1_J0045" '単予総額
        SQLtxt = SQLtxt & ",tb1.J0046 As tb1_J0046" '単正正
        SQLtxt = SQLtxt & ",tb1.J0047 As tb1_J0047" '単正補
        SQLtxt = SQLtxt & ",tb1.J0048 As tb1_J0048" '包予総額
        SQLtxt = SQLtxt & ",tb1.J0049 As tb1_J0049" '包正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        ' The filter matches FD04's exactly, so both kinds are drawn from the same HCD=999 rows
        ' for the given year and TCD.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD05 = False

        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        ' Because of append mode, calling this after FD04 with the same path puts the 05 lines
        ' after the 04 lines.
        OPENH為 = True
        FH為 = True
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        Try

            ' The previous method has already added its OUTCNT to JISCNT in its own Finally, so
            ' resetting here loses no count.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    ' As in FD04, an unparseable NENDO value aborts the loop partway, and lines
                    ' already written stay in the file.
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' Kind 05: year 2016 and TCD 13 give the key "201613905".
                    KBN4 = "05" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Eight values follow the key, in the order of the SELECT list.
                    WK1 = WK1 & "," & Val(dr("tb1_J0041")) _
                              & "," & Val(dr("tb1_J0042")) _
                              & "," & Val(dr("tb1_J0043")) _
                              & "," & Val(dr("tb1_J0045")) _
                              & "," & Val(dr("tb1_J0046")) _
                              & "," & Val(dr("tb1_J0047")) _
                              & "," & Val(dr("tb1_J0048")) _
                              & "," & Val(dr("tb1_J0049"))

                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            objStreamWriter.Close()
            ' Cleared only after a successful Close, so the Finally closes the writer only on the
            ' exception path.
            OPENH為 = False
            GoTo EXIT_J07021公FD05
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        Catch ex As Exception

            ' The wrapped message starts with "J07021公FD05 ", which tells this failure apart from
            ' the other kinds.
            Throw New Exception("J07021公FD05 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' Lines written before an exception are counted here as well, because OUTCNT is
                ' incremented after each WriteLine.
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD05:
        J07021公FD05 = True

    End Function
    '------------------------------------------------------------------------------------------------
    'J07021公FD06ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD06(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        J07021公FD06 = False
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        ' The 5x column group reads J0051–J0053 and J0055–J0059, so the tens digit of each column
        ' is one less than the kind code 06.
        SQLtxt = SQLtxt & ",tb1.J0051 As tb1_J0051" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0052 As tb1_J0052" '事正正
        SQLtxt = SQLtxt & ",tb1.J0053 As tb1_J0053" '事正補
        SQLtxt = SQLtxt & ",tb1.J0055 As tb1_J0055" '単予総額
        SQLtxt = SQLtxt & ",tb1.J0056 As tb1_J0056" '単正正
        SQLtxt = SQLtxt & ",tb1.J0057 As tb1_J0057" '単正補
        SQLtxt = SQLtxt & ",tb1.J0058 As tb1_J0058" '包予総額
        SQLtxt = SQLtxt & ",tb1.J0059 As tb1_J0059" '包正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        ' Val also drops anything after the digits, so a TCD text of "13x" still filters on 13.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD06 = False

        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        OPENH為 = True
        FH為 = True
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            ' HasRows guards the loop, so an empty result writes nothing and the return value is
            ' still True.
            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    ' The four-digit year comes from the column value, not from the pﾈﾝﾄﾞ
                    ' argument, so the key shows the year exactly as stored.
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' Kind 06 gives keys such as "201603906" for year 2016 and TCD 3.
                    KBN4 = "06" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Eight values, matching the J005x columns selected above.
                    WK1 = WK1 & "," & Val(dr("tb1_J0051")) _
                              & "," & Val(dr("tb1_J0052")) _
                              & "," & Val(dr("tb1_J0053")) _
                              & "," & Val(dr("tb1_J0055")) _
                              & "," & Val(dr("tb1_J0056")) _
                              & "," & Val(dr("tb1_J0057")) _
                              & "," & Val(dr("tb1_J0058")) _
                              & "," & Val(dr("tb1_J0059"))

                    ' One line per row, so OUTCNT ends up equal to the number of rows read.
                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If

            objStreamWriter.Close()
            OPENH為 = False
            ' Jumping to the exit label after the Finally is the only path that sets the result to
            ' True.
            GoTo EXIT_J07021公FD06
            '2016/10/19 課題対応(#203) ----------------------------------------------------


        Catch ex As Exception

            Throw New Exception("J07021公FD06 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT keeps growing with each of FD04 through FD09, so a caller reading it
                ' after a series of calls gets their combined line count.
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD06:
        J07021公FD06 = True

    End Function
    '------------------------------------------------------------------------------------------------
    'J07021公FD07ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD07(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        J07021公FD07 = False
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        ' Only three amount columns, J0061 to J0063, are read for kind 07.
        SQLtxt = SQLtxt & ",tb1.J0061 As tb1_J0061" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0062 As tb1_J0062" '事正正
        SQLtxt = SQLtxt & ",tb1.J0063 As tb1_J0063" '事正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD07 = False

        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        OPENH為 = True
        FH為 = True
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    ' Val of the stored TCD turns text such as "7" into 7, which "00" formats as
                    ' "07".
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' Kind 07 gives keys such as "201607907" for year 2016 and TCD 7.
                    KBN4 = "07" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Only three values follow the key here, so kind 07 lines are shorter than the
                    ' others, e.g. key,100,50,50.
                    WK1 = WK1 & "," & Val(dr("tb1_J0061")) _
                              & "," & Val(dr("tb1_J0062")) _
                              & "," & Val(dr("tb1_J0063"))

                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If

            objStreamWriter.Close()
            OPENH為 = False
            GoTo EXIT_J07021公FD07
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        Catch ex As Exception

            ' The original exception stays reachable through InnerException for diagnosis.
            Throw New Exception("J07021公FD07 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                ' The writer is closed before the file test below, so the file is no longer held
                ' open when it is checked or removed.
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD07:
        J07021公FD07 = True

    End Function
    '------------------------------------------------------------------------------------------------
    'J07021公FD08ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD08(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        J07021公FD08 = False
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        ' The 7x group here skips J0074 and J0077, so kind 08 lines carry seven values instead of
        ' eight.
        SQLtxt = SQLtxt & ",tb1.J0071 As tb1_J0071" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0072 As tb1_J0072" '事正正
        SQLtxt = SQLtxt & ",tb1.J0073 As tb1_J0073" '事正補
        SQLtxt = SQLtxt & ",tb1.J0075 As tb1_J0075" '単予総額
        SQLtxt = SQLtxt & ",tb1.J0076 As tb1_J0076" '単正正
        SQLtxt = SQLtxt & ",tb1.J0078 As tb1_J0078" '包予総額
        SQLtxt = SQLtxt & ",tb1.J0079 As tb1_J0079" '包正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD08 = False
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        OPENH為 = True
        ' Both flags are set before the Try, ahead of any file writes.
        FH為 = True
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        Try

            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' Kind 08 gives keys such as "201613908" for year 2016 and TCD 13.
                    KBN4 = "08" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Seven values in SELECT order: J0071–J0073, J0075, J0076, J0078, J0079.
                    WK1 = WK1 & "," & Val(dr("tb1_J0071")) _
                              & "," & Val(dr("tb1_J0072")) _
                              & "," & Val(dr("tb1_J0073")) _
                              & "," & Val(dr("tb1_J0075")) _
                              & "," & Val(dr("tb1_J0076")) _
                              & "," & Val(dr("tb1_J0078")) _
                              & "," & Val(dr("tb1_J0079"))

                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If

            ' An exception thrown by Close itself skips the flag reset, so the Finally tries Close
            ' once more.
            objStreamWriter.Close()
            OPENH為 = False
            GoTo EXIT_J07021公FD08
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        Catch ex As Exception

            Throw New Exception("J07021公FD08 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                ' As in the other methods, this call's OUTCNT is added to the shared total here.
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD08:
        J07021公FD08 = True

    End Function
    '------------------------------------------------------------------------------------------------
    'J07021公FD09ファイル作成処理
    '------------------------------------------------------------------------------------------------
    Public Function J07021公FD09(pPATH As String _
                               , pﾈﾝﾄﾞ As String _
                               , pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String _
                               ) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing '2016/10/19 課題対応(#203)
        Dim SQLtxt As String = ""
        Dim WK1 As String = ""
        J07021公FD09 = False
        Dim FH為 As Boolean = False
        Dim OPENH為 As Boolean = False
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO As tb1_NENDO" '年度
        SQLtxt = SQLtxt & ",tb1.TCD As tb1_TCD" '都道府県
        ' Kind 09 reads the 8x group without J0084 and J0087, so its lines carry seven values like
        ' those of kind 08.
        SQLtxt = SQLtxt & ",tb1.J0081 As tb1_J0081" '事予総額
        SQLtxt = SQLtxt & ",tb1.J0082 As tb1_J0082" '事正正
        SQLtxt = SQLtxt & ",tb1.J0083 As tb1_J0083" '事正補
        SQLtxt = SQLtxt & ",tb1.J0085 As tb1_J0085" '単予総額
        SQLtxt = SQLtxt & ",tb1.J0086 As tb1_J0086" '単正正
        SQLtxt = SQLtxt & ",tb1.J0088 As tb1_J0088" '包正総額
        SQLtxt = SQLtxt & ",tb1.J0089 As tb1_J0089" '包正補
        SQLtxt = SQLtxt & " from JISY0812公 As tb1 "
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'" _
                        & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
                        & "   and   tb1.HCD=999 "

        J07021公FD09 = False

        '2016/10/19 課題対応(#203) ----------------------------------------------------
        'FileStream(ファイルパス, FileMode.Create)だと排他制御が為されていないため
        'バッティングが発生する可能性が大きくなって不味いので、一旦やめて
        'System.IO.StreamWriter(パス, 追記かどうか, 使用文字エンコード)使用に変更
        Dim objStreamWriter As New System.IO.StreamWriter(pPATH _
                                                        , True _
                                                        , System.Text.Encoding.GetEncoding(932))
        OPENH為 = True
        FH為 = True
        '2016/10/19 課題対応(#203) ----------------------------------------------------
        Try

            ' Reset before the query runs, so even a failed query leaves OUTCNT at 0 for this
            ' call.
            OUTCNT = 0

            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then

                Do Until dr.Read() = False

                    Dim WKNENDO As Date
                    WKNENDO = dr("tb1_NENDO")
                    Dim NENDO As String
                    NENDO = (Date.Parse(dr("tb1_NENDO"))).ToString("yyyy")

                    Dim TCD As String
                    TCD = Val(dr("tb1_TCD")).ToString("00")

                    Dim MB事務 As String
                    MB事務 = "9"

                    Dim KBN4 As String
                    ' Kind 09 is the last code written by these methods; year 2016 and TCD 3 give
                    ' "201603909".
                    KBN4 = "09" '「事　　　業　　　類　　　型　　　別」


                    WK1 = ""
                    WK1 = WK1 & NENDO & TCD & MB事務 & KBN4
                    ' Values follow the SELECT order, with J0088 and J0089 at the end of each
                    ' line.
                    WK1 = WK1 & "," & Val(dr("tb1_J0081")) _
                              & "," & Val(dr("tb1_J0082")) _
                              & "," & Val(dr("tb1_J0083")) _
                              & "," & Val(dr("tb1_J0085")) _
                              & "," & Val(dr("tb1_J0086")) _
                              & "," & Val(dr("tb1_J0088")) _
                              & "," & Val(dr("tb1_J0089"))

                    objStreamWriter.WriteLine(CNM_CUT(WK1))
                    OUTCNT = OUTCNT + 1 '登録件数

                Loop  'データリーダーループ (Do Until dc.Read = False)

            End If

            objStreamWriter.Close()
            OPENH為 = False
            GoTo EXIT_J07021公FD09
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        Catch ex As Exception

            ' The wrapped message starts with "J07021公FD09 ", which identifies this kind.
            Throw New Exception("J07021公FD09 " & ex.Message, ex)

        Finally
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            If OPENH為 Then
                objStreamWriter.Close()
            End If

            If FH為 = False And OUTCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If
            '2016/10/18 課題対応(#203) ----------------------------------------------------
            '2016/10/19 課題対応(#203) ----------------------------------------------------
            If (dr IsNot Nothing) Then dr.Dispose()
            '2016/10/19 課題対応(#203) ----------------------------------------------------

        End Try '2015/03/06

EXIT_J07021公FD09:
        ' True here means the query ran and every row read was written to the file.
        J07021公FD09 = True

    End Function
End Class
