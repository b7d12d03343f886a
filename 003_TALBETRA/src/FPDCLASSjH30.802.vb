' Writes yearly landfill intake and cost figures, one section per method, from the JISY082公 table
' into a comma-separated text file encoded in code page 932. Each J07015公FD0x method queries the
' rows for one year and one prefecture code, with HCD fixed at 999. For each row it writes a line
' that begins with a key built from the year, a two-digit code, the constant "9" and the section
' number 02 to 07, followed by that section's columns. The file is opened in append mode, so
' calling several methods with the same path builds one file in call order. Every method resets
' the shared counter OUTCNT to its own line count and adds it into the running total JISCNT.
Partial Public Class FPDCLASSjH30

    '''<summary>
    '''●J07015公FD02 埋立物等受入量・費用（建設混合）　※建設汚泥を除く(処理委託)
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks>引き渡し品目追加による修正 2019/09/18</remarks>
    Public Function J07015公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader
        ' before disposing it.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        ' The selected columns run J0011 to J0013 and then J0015 to J0019, so J0014 is not output;
        ' the select order is the field order of each output line.
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.J0011" & " As tb1_J0011"
        SQLtxt = SQLtxt & ",tb1.J0012" & " As tb1_J0012"
        SQLtxt = SQLtxt & ",tb1.J0013" & " As tb1_J0013"
        SQLtxt = SQLtxt & ",tb1.J0015" & " As tb1_J0015"
        SQLtxt = SQLtxt & ",tb1.J0016" & " As tb1_J0016"
        SQLtxt = SQLtxt & ",tb1.J0017" & " As tb1_J0017"
        SQLtxt = SQLtxt & ",tb1.J0018" & " As tb1_J0018"
        SQLtxt = SQLtxt & ",tb1.J0019" & " As tb1_J0019"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' Single quotes in the year are doubled so they stay inside the string literal, while the
        ' prefecture code goes through Val and becomes a bare number: "2018" and "01" give
        ' NENDO='2018' and TCD=1, and a non-numeric code such as "ab" gives TCD=0.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        ' The function either reaches the True assignment at the end or throws, so callers never
        ' receive this False.
        J07015公FD02 = False
        ' Code page 932 is the Japanese Shift-JIS page, so full-width text is written as
        ' double-byte characters.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' With append set to True, an existing file keeps its content and a missing file is
        ' created. The writer is opened before the Try, so an error here propagates unwrapped and
        ' the Finally block does not run.
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        ' Because this flag is already True when the Finally runs, the delete branch there is
        ' never taken; the file stays even with no lines written, and OUTCNT is always added to
        ' JISCNT.
        trailerCreated = True

        Try
            ' OUTCNT counts only this call's lines; JISCNT carries the total across calls.
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            ' With no matching row nothing is written, but the file has still been created or
            ' opened by the writer above.
            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    ' NENDO must parse as a date; its year becomes the four-digit prefix, e.g. a
                    ' stored 2018/04/01 gives "2018".
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' The code is padded to two digits: 1 becomes "01", while 13 stays "13".
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    Dim REPPRF As String = "02"
                    wkstr = ""
                    ' The key is a plain concatenation: "2018" & "01" & "9" & "02" gives
                    ' "20180192".
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    ' Val turns each value into a number before concatenation, so a stored text of
                    ' "0012.50" is written as ",12.5".
                    wkstr = wkstr & "," & Val(dr("tb1_J0011"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0012"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0013"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0015"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0016"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0017"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0018"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0019"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    ' Incremented only after the line is written, so OUTCNT equals the number of
                    ' lines this call added.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            ' Closing here flushes the buffered lines; clearing the flag stops the Finally block
            ' from closing the writer a second time.
            foutWrite.Close()
            foutOpen = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original error is kept as the
            ' inner exception, so the caller can tell which section failed.
            Throw New Exception("J07015公FD02 " & ex.Message, ex)
        Finally
            ' Only true when the Try was left by an exception before the normal close.
            If foutOpen Then
                foutWrite.Close()
            End If
            ' Per the trace above, this condition is false, so execution falls to the Else branch.
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' Skipped when ExecuteSql2 threw, because dr is then still Nothing.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        ' Reached only when the Try finished without an exception.
        J07015公FD02 = True
        Exit Function

    End Function

    '''<summary>
    '''●J07015公FD03 埋立物等受入量・費用（建設汚泥）　※処理委託
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks></remarks>
    Public Function J07015公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Same reader handling as J07015公FD02: Nothing until the query returns.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        ' Section 03 selects J0021 to J0023 and J0025 to J0029, skipping J0024, in this field
        ' order.
        SQLtxt = SQLtxt & ",tb1.J0021" & " As tb1_J0021"
        SQLtxt = SQLtxt & ",tb1.J0022" & " As tb1_J0022"
        SQLtxt = SQLtxt & ",tb1.J0023" & " As tb1_J0023"
        SQLtxt = SQLtxt & ",tb1.J0025" & " As tb1_J0025"
        SQLtxt = SQLtxt & ",tb1.J0026" & " As tb1_J0026"
        SQLtxt = SQLtxt & ",tb1.J0027" & " As tb1_J0027"
        SQLtxt = SQLtxt & ",tb1.J0028" & " As tb1_J0028"
        SQLtxt = SQLtxt & ",tb1.J0029" & " As tb1_J0029"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' Same filter as the other sections: quoted year, numeric prefecture code via Val, and
        ' HCD=999.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        J07015公FD03 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends to pPATH in code page 932; opened outside the Try, so an open failure is not
        ' wrapped.
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        ' Set before the Try, so the Finally never deletes the file and always adds OUTCNT to
        ' JISCNT.
        trailerCreated = True

        Try
            ' Reset here so OUTCNT reflects section 03 alone.
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    ' Pads the prefecture code to two digits, e.g. 7 becomes "07".
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    Dim REPPRF As String = "03"
                    wkstr = ""
                    ' The key differs from section 02 only in its last two characters: "2018",
                    ' "07", "9", "03" give "20180793".
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    wkstr = wkstr & "," & Val(dr("tb1_J0021"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0022"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0023"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0025"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0026"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0027"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0028"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0029"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    ' One count per written line.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            foutWrite.Close()
            foutOpen = False

        Catch ex As Exception
            ' Wrapped with this method's name, so the caller sees which section failed.
            Throw New Exception("J07015公FD03 " & ex.Message, ex)
        Finally
            If foutOpen Then
                foutWrite.Close()
            End If
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        ' Returned only after a successful write and cleanup.
        J07015公FD03 = True
        Exit Function

    End Function

    '''<summary>
    '''●J07015公FD04 埋立物等受入量・費用（廃プラスチック類）　※処理委託
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks></remarks>
    Public Function J07015公FD04(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Nothing until the query returns, so the Finally can skip Dispose after a query error.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        ' Section 04 selects J0031 to J0033 and J0035 to J0039; J0034 is not included.
        SQLtxt = SQLtxt & ",tb1.J0031" & " As tb1_J0031"
        SQLtxt = SQLtxt & ",tb1.J0032" & " As tb1_J0032"
        SQLtxt = SQLtxt & ",tb1.J0033" & " As tb1_J0033"
        SQLtxt = SQLtxt & ",tb1.J0035" & " As tb1_J0035"
        SQLtxt = SQLtxt & ",tb1.J0036" & " As tb1_J0036"
        SQLtxt = SQLtxt & ",tb1.J0037" & " As tb1_J0037"
        SQLtxt = SQLtxt & ",tb1.J0038" & " As tb1_J0038"
        SQLtxt = SQLtxt & ",tb1.J0039" & " As tb1_J0039"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' The year is quoted with single quotes doubled; the code goes through Val, so "13" gives
        ' TCD=13.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        J07015公FD04 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append mode, so lines follow whatever earlier sections wrote to the same path.
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        trailerCreated = True

        Try
            ' Counter reset per section call.
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    ' Section number 04 ends the key, e.g. "20181394" for year 2018 and code 13.
                    Dim REPPRF As String = "04"
                    wkstr = ""
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    ' Val drops leading and trailing zeros, so a stored text of "0100" is written
                    ' as ",100".
                    wkstr = wkstr & "," & Val(dr("tb1_J0031"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0032"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0033"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0035"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0036"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0037"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0038"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0039"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            foutWrite.Close()
            ' Flushes and closes the writer; clearing the flag prevents a second close in the
            ' Finally.
            foutOpen = False

        Catch ex As Exception
            Throw New Exception("J07015公FD04 " & ex.Message, ex)
        Finally
            If foutOpen Then
                foutWrite.Close()
            End If
            ' With trailerCreated already True, this goes to the Else branch and accumulates the
            ' count.
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        J07015公FD04 = True
        Exit Function

    End Function

    '''<summary>
    '''●J07015公FD05 埋立物等受入量・費用（一般廃棄物）　※処理委託
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks></remarks>
    Public Function J07015公FD05(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so disposal in the Finally is conditional.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        ' Section 05 selects J0041 to J0043 and J0045 to J0049, leaving out J0044.
        SQLtxt = SQLtxt & ",tb1.J0041" & " As tb1_J0041"
        SQLtxt = SQLtxt & ",tb1.J0042" & " As tb1_J0042"
        SQLtxt = SQLtxt & ",tb1.J0043" & " As tb1_J0043"
        SQLtxt = SQLtxt & ",tb1.J0045" & " As tb1_J0045"
        SQLtxt = SQLtxt & ",tb1.J0046" & " As tb1_J0046"
        SQLtxt = SQLtxt & ",tb1.J0047" & " As tb1_J0047"
        SQLtxt = SQLtxt & ",tb1.J0048" & " As tb1_J0048"
        SQLtxt = SQLtxt & ",tb1.J0049" & " As tb1_J0049"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' Same year, code and HCD=999 filter as the other sections.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        J07015公FD05 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        ' Set before the Try; as a result the empty-file delete in the Finally does not happen.
        trailerCreated = True

        Try
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    ' Section number 05 gives keys ending in "905".
                    Dim REPPRF As String = "05"
                    wkstr = ""
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    wkstr = wkstr & "," & Val(dr("tb1_J0041"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0042"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0043"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0045"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0046"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0047"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0048"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0049"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    ' Counted after each write, so OUTCNT equals the lines appended by this call.
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            foutWrite.Close()
            foutOpen = False

        Catch ex As Exception
            ' Adds the method name to the message and keeps the cause as the inner exception.
            Throw New Exception("J07015公FD05 " & ex.Message, ex)
        Finally
            If foutOpen Then
                foutWrite.Close()
            End If
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT grows by this section's lines, including zero when no row matched.
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        J07015公FD05 = True
        Exit Function

    End Function

    '''<summary>
    '''●J07015公FD06 埋立物等受入量・費用（特定家電■）　※処理委託
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks></remarks>
    Public Function J07015公FD06(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Nothing until the query runs.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        ' Section 06 selects J0051 to J0053 and J0055 to J0059; J0054 is skipped.
        SQLtxt = SQLtxt & ",tb1.J0051" & " As tb1_J0051"
        SQLtxt = SQLtxt & ",tb1.J0052" & " As tb1_J0052"
        SQLtxt = SQLtxt & ",tb1.J0053" & " As tb1_J0053"
        SQLtxt = SQLtxt & ",tb1.J0055" & " As tb1_J0055"
        SQLtxt = SQLtxt & ",tb1.J0056" & " As tb1_J0056"
        SQLtxt = SQLtxt & ",tb1.J0057" & " As tb1_J0057"
        SQLtxt = SQLtxt & ",tb1.J0058" & " As tb1_J0058"
        SQLtxt = SQLtxt & ",tb1.J0059" & " As tb1_J0059"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' Same filter as the other sections; a non-numeric prefecture code turns into TCD=0.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        J07015公FD06 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Appends in code page 932 to the shared output path.
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        trailerCreated = True

        Try
            ' Reset so this call's count is separate from earlier sections.
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    ' Section number 06 gives keys ending in "906".
                    Dim REPPRF As String = "06"
                    wkstr = ""
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    wkstr = wkstr & "," & Val(dr("tb1_J0051"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0052"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0053"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0055"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0056"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0057"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0058"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0059"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            foutWrite.Close()
            ' Marks the writer as closed so the Finally leaves it alone.
            foutOpen = False

        Catch ex As Exception
            ' The wrapped message starts with this method's name.
            Throw New Exception("J07015公FD06 " & ex.Message, ex)
        Finally
            If foutOpen Then
                foutWrite.Close()
            End If
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            ' Disposes the reader only when the query produced one.
            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        J07015公FD06 = True
        Exit Function

    End Function

    '''<summary>
    '''●J07015公FD07 埋立物等受入量・費用（特定家電◇）　※処理委託
    '''</summary>
    '''<param name="pPATH">出力対象ﾌｧｲﾙのPATH</param>
    '''<param name="pﾈﾝﾄﾞ">出力対象とする年度の西暦4桁</param>
    '''<param name="pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ">出力対象とする都道府県コード</param>
    '''<remarks></remarks>
    Public Function J07015公FD07(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Nothing until the query returns.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing

        Dim SQLtxt As String = ""
        Dim wkstr As String = ""
        Dim foutOpen As Boolean = False
        Dim trailerCreated As Boolean = False

        '出力SQL文の作成
        SQLtxt = "select "
        SQLtxt = SQLtxt & " tb1.NENDO" & " As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.TCD" & " As tb1_TCD"
        ' Section 07 selects only J0061 and J0062, so each of its lines has the key followed by
        ' two values.
        SQLtxt = SQLtxt & ",tb1.J0061" & " As tb1_J0061"
        SQLtxt = SQLtxt & ",tb1.J0062" & " As tb1_J0062"
        SQLtxt = SQLtxt & " from JISY082公" & " As tb1 "
        ' Same filter: quoted year, Val-converted prefecture code, HCD=999.
        SQLtxt = SQLtxt & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & "  and " & "  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  " & " tb1.HCD=999 "
        J07015公FD07 = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try in append mode, like the other sections.
        Dim foutWrite As New System.IO.StreamWriter(pPATH, True, enc)
        foutOpen = True
        trailerCreated = True

        Try
            ' OUTCNT counts this section only.
            OUTCNT = 0

            '実行
            dr = dbj.ExecuteSql2(SQLtxt)

            If dr.HasRows Then
                '出力処理
                Do While dr.Read()

                    '数値の頭0なし、末尾0なし
                    Dim DenNendo As DateTime = dr("tb1_NENDO")
                    Dim NENDO As String = DateTime.Parse(dr("tb1_NENDO")).ToString("yyyy")
                    Dim SCD As String = Val(dr("tb1_TCD")).ToString("00")
                    Dim KIND As String = "9"
                    Dim REPPRF As String = "07"
                    wkstr = ""
                    ' A key such as "20180197" for year 2018 and code 01, followed by
                    ' ",J0061,J0062".
                    wkstr = wkstr & NENDO & SCD & KIND & REPPRF
                    wkstr = wkstr & "," & Val(dr("tb1_J0061"))
                    wkstr = wkstr & "," & Val(dr("tb1_J0062"))
                    ' 頭全角対応
                    foutWrite.WriteLine(CNM_CUT(wkstr))
                    OUTCNT = OUTCNT + 1
                Loop
            End If
            foutWrite.Close()
            ' Normal close; the flag stops a second close in the Finally.
            foutOpen = False

        Catch ex As Exception
            ' The method name prefix identifies section 07 as the failing section.
            Throw New Exception("J07015公FD07 " & ex.Message, ex)
        Finally
            If foutOpen Then
                foutWrite.Close()
            End If
            ' As in the other sections, the flag set before the Try routes this to the Else
            ' branch.
            If Not (trailerCreated) And OUTCNT = 0 And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + OUTCNT
            End If

            If Not (dr Is Nothing) Then
                dr.Dispose()
            End If

        End Try
        ' Set only when no exception was raised.
        J07015公FD07 = True
        Exit Function

    End Function

End Class
