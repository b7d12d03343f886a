' Exports one year's rows from JISY07041 to a quoted CSV file for one prefecture code, covering
' either one insurer code or every insurer flagged in 保険者マスタ. JY0604CV builds a SELECT from its
' arguments, writes a header line, then reads each result row into one CSV line. The year is
' reformatted through GetWareki2, the insurer name is looked up per row through Refer, and each
' finished line passes through CNM_CUT before it is written. A run that writes no data rows
' deletes the file; otherwise the row count is added to the shared JISCNT total.
Imports System.Data.Odbc


Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the filter mode (0 matches the single insurer code pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 matches
    ''' insurers whose SEL is 1), pPATH is the output file, which is overwritten, and pﾈﾝﾄﾞ and
    ''' pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ fix the year and prefecture code.
    ''' </summary>
    Public Function JY0604CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        'CSV出力
        Dim SQLSTR As String = ""
        Dim 行 As String = ""
        Dim readerZ As OdbcDataReader = Nothing
        ' Counts data lines only, not the header. In Finally it decides whether the file is
        ' deleted and how much is added to JISCNT.
        Dim mCnt As Integer
        Dim EncodingMS932 As System.Text.Encoding
        Dim writer As System.IO.StreamWriter
        ' Set once the writer exists and cleared after the normal Close, so Finally closes the
        ' file only when an exception skipped that Close.
        Dim isfileOpen As Boolean = False

        Dim tempSTR1 As String

        ' A single double-quote character, used to wrap the year and name fields in each data
        ' line.
        Const SQ As String = """"

        mCnt = 0

        SQLSTR = "SELECT "

        ' The order of this column list must match the header labels and the order in which each
        ' line is assembled below, or values would land under the wrong heading.
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J5251 As tb1_J5251"
        SQLSTR &= ",tb1.J5252 As tb1_J5252"
        SQLSTR &= ",tb1.J5253 As tb1_J5253"
        SQLSTR &= ",tb1.J5291 As tb1_J5291"
        SQLSTR &= ",tb1.J5292 As tb1_J5292"
        SQLSTR &= ",tb1.J5293 As tb1_J5293"
        SQLSTR &= ",tb1.J5331 As tb1_J5331"
        SQLSTR &= ",tb1.J5332 As tb1_J5332"
        SQLSTR &= ",tb1.J5333 As tb1_J5333"
        SQLSTR &= ",tb1.J5441 As tb1_J5441"
        SQLSTR &= ",tb1.J5442 As tb1_J5442"
        SQLSTR &= ",tb1.J5443 As tb1_J5443"
        SQLSTR &= ",tb1.J5222 As tb1_J5222"
        SQLSTR &= ",tb1.J5232 As tb1_J5232"
        SQLSTR &= ",tb1.J5242 As tb1_J5242"
        SQLSTR &= ",tb1.J5301 As tb1_J5301"
        SQLSTR &= ",tb1.J5302 As tb1_J5302"
        SQLSTR &= ",tb1.J5303 As tb1_J5303"
        SQLSTR &= ",tb1.J5451 As tb1_J5451"
        SQLSTR &= ",tb1.J5452 As tb1_J5452"
        SQLSTR &= ",tb1.J5453 As tb1_J5453"
        SQLSTR &= ",tb1.J5321 As tb1_J5321"
        SQLSTR &= ",tb1.J5322 As tb1_J5322"
        SQLSTR &= ",tb1.J5323 As tb1_J5323"
        SQLSTR &= ",tb1.J5261 As tb1_J5261"
        SQLSTR &= ",tb1.J5262 As tb1_J5262"
        SQLSTR &= ",tb1.J5263 As tb1_J5263"
        SQLSTR &= ",tb1.J5471 As tb1_J5471"
        SQLSTR &= ",tb1.J5472 As tb1_J5472"
        SQLSTR &= ",tb1.J5473 As tb1_J5473"
        SQLSTR &= ",tb1.J5281 As tb1_J5281"
        SQLSTR &= ",tb1.J5282 As tb1_J5282"
        SQLSTR &= ",tb1.J5283 As tb1_J5283"
        SQLSTR &= ",tb1.J5371 As tb1_J5371"
        SQLSTR &= ",tb1.J5372 As tb1_J5372"
        SQLSTR &= ",tb1.J5373 As tb1_J5373"
        SQLSTR &= ",tb1.J5381 As tb1_J5381"
        SQLSTR &= ",tb1.J5382 As tb1_J5382"
        SQLSTR &= ",tb1.J5383 As tb1_J5383"
        SQLSTR &= ",tb1.J5391 As tb1_J5391"
        SQLSTR &= ",tb1.J5392 As tb1_J5392"
        SQLSTR &= ",tb1.J5393 As tb1_J5393"
        SQLSTR &= ",tb1.J5401 As tb1_J5401"
        SQLSTR &= ",tb1.J5402 As tb1_J5402"
        SQLSTR &= ",tb1.J5403 As tb1_J5403"
        SQLSTR &= ",tb1.J5411 As tb1_J5411"
        SQLSTR &= ",tb1.J5412 As tb1_J5412"
        SQLSTR &= ",tb1.J5413 As tb1_J5413"
        SQLSTR &= ",tb1.J5421 As tb1_J5421"
        SQLSTR &= ",tb1.J5422 As tb1_J5422"
        SQLSTR &= ",tb1.J5423 As tb1_J5423"
        SQLSTR &= ",tb1.J5501 As tb1_J5501"
        SQLSTR &= ",tb1.J5511 As tb1_J5511"
        SQLSTR &= ",tb1.J5521 As tb1_J5521"
        SQLSTR &= ",tb1.J5431 As tb1_J5431"
        SQLSTR &= ",tb1.J5432 As tb1_J5432"
        SQLSTR &= ",tb1.J5433 As tb1_J5433"
        SQLSTR &= ",tb1.J5434 As tb1_J5434"
        SQLSTR &= ",tb1.J5531 As tb1_J5531"
        SQLSTR &= ",tb1.J5532 As tb1_J5532"
        SQLSTR &= ",tb1.J5533 As tb1_J5533"
        SQLSTR &= ",tb1.J5534 As tb1_J5534"
        SQLSTR &= ",tb1.J5541 As tb1_J5541"
        SQLSTR &= ",tb1.J5551 As tb1_J5551"
        SQLSTR &= ",tb1.J5561 As tb1_J5561"

        SQLSTR &= " from JISY07041 As tb1 "
        ' AND binds tighter than OR, so this reads (HCD = insurer and g選択 = 0) OR (SEL = 1 and g選択
        ' = 1). With g選択 = 1 the insurer argument has no effect, and any value other than 0 or 1
        ' matches nothing. Val turns the codes into numbers, so "13" gives TCD=13 and text with no
        ' leading digits gives 0. The year is quoted with its apostrophes doubled. The HCD range
        ' applies in both modes.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & " and " _
                & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and " _
                & " ((" _
                & "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & " and " _
                & " " & g選択 & "=0 or " _
                & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                & " and " _
                & " HCD=tb1.HCD)=1 " _
                & " and " _
                & " " & g選択 & "=1" _
                & ")) and tb1.HCD between 300 and 887 "
        ' Rows come out grouped by year and then by ascending insurer code. This is the order of
        ' the CSV lines.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' An exception from the Try block is rethrown, so a caller never receives this False. The
        ' result is True when the method finishes, and an exception otherwise.
        JY0604CV = False

        ' Code page 932 is used for both the header and the data, including the Japanese labels
        ' and insurer names.
        EncodingMS932 = System.Text.Encoding.GetEncoding(932)

        ' Passing False overwrites any existing file. The constructor runs outside the Try, so if
        ' it fails the exception is not wrapped, and Finally, which would otherwise delete the
        ' file or update JISCNT, never runs.
        writer = New System.IO.StreamWriter(pPATH, False, EncodingMS932)
        isfileOpen = True
        Try
            tempSTR1 = ""
            ' Every header label is quoted, while the J columns in the data lines are written
            ' unquoted. There are three leading labels for year, insurer number and name, followed
            ' by one label per selected J column.
            tempSTR1 &= """年度"""
            tempSTR1 &= ",""保険者番号"""
            tempSTR1 &= ",""保険者名"""
            tempSTR1 &= ",""J5251"""
            tempSTR1 &= ",""J5252"""
            tempSTR1 &= ",""J5253"""
            tempSTR1 &= ",""J5291"""
            tempSTR1 &= ",""J5292"""
            tempSTR1 &= ",""J5293"""
            tempSTR1 &= ",""J5331"""
            tempSTR1 &= ",""J5332"""
            tempSTR1 &= ",""J5333"""
            tempSTR1 &= ",""J5441"""
            tempSTR1 &= ",""J5442"""
            tempSTR1 &= ",""J5443"""
            tempSTR1 &= ",""J5222"""
            tempSTR1 &= ",""J5232"""
            tempSTR1 &= ",""J5242"""
            tempSTR1 &= ",""J5301"""
            tempSTR1 &= ",""J5302"""
            tempSTR1 &= ",""J5303"""
            tempSTR1 &= ",""J5451"""
            tempSTR1 &= ",""J5452"""
            tempSTR1 &= ",""J5453"""
            tempSTR1 &= ",""J5321"""
            tempSTR1 &= ",""J5322"""
            tempSTR1 &= ",""J5323"""
            tempSTR1 &= ",""J5261"""
            tempSTR1 &= ",""J5262"""
            tempSTR1 &= ",""J5263"""
            tempSTR1 &= ",""J5471"""
            tempSTR1 &= ",""J5472"""
            tempSTR1 &= ",""J5473"""
            tempSTR1 &= ",""J5281"""
            tempSTR1 &= ",""J5282"""
            tempSTR1 &= ",""J5283"""
            tempSTR1 &= ",""J5371"""
            tempSTR1 &= ",""J5372"""
            tempSTR1 &= ",""J5373"""
            tempSTR1 &= ",""J5381"""
            tempSTR1 &= ",""J5382"""
            tempSTR1 &= ",""J5383"""
            tempSTR1 &= ",""J5391"""
            tempSTR1 &= ",""J5392"""
            tempSTR1 &= ",""J5393"""
            tempSTR1 &= ",""J5401"""
            tempSTR1 &= ",""J5402"""
            tempSTR1 &= ",""J5403"""
            tempSTR1 &= ",""J5411"""
            tempSTR1 &= ",""J5412"""
            tempSTR1 &= ",""J5413"""
            tempSTR1 &= ",""J5421"""
            tempSTR1 &= ",""J5422"""
            tempSTR1 &= ",""J5423"""
            tempSTR1 &= ",""J5501"""
            tempSTR1 &= ",""J5511"""
            tempSTR1 &= ",""J5521"""
            tempSTR1 &= ",""J5431"""
            tempSTR1 &= ",""J5432"""
            tempSTR1 &= ",""J5433"""
            tempSTR1 &= ",""J5434"""
            tempSTR1 &= ",""J5531"""
            tempSTR1 &= ",""J5532"""
            tempSTR1 &= ",""J5533"""
            tempSTR1 &= ",""J5534"""
            tempSTR1 &= ",""J5541"""
            tempSTR1 &= ",""J5551"""
            tempSTR1 &= ",""J5561"""
            writer.WriteLine(tempSTR1)

            ' The reader is disposed in Finally whether or not the loop completes.
            readerZ = DBJ.ExecuteSql2(SQLSTR, -1)

            ' When there are no rows, the file holds only the header line and mCnt stays 0, so
            ' Finally removes it.
            If readerZ.HasRows = True Then
                While readerZ.Read
                    行 = ""

                    行 &= SQ & GetWareki2(readerZ!tb1_NENDO, "ggJJ年度") & SQ

                    行 &= "," & Val(readerZ!tb1_HCD).ToString("000")

                    行 &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & readerZ!tb1_TCD & " AND " &
                     "HCD" & "=" & readerZ!tb1_HCD) <> "", SQ & Refer("保険者マスタ", "HNM", "TCD=" & readerZ!tb1_TCD & " AND " &
                                                                          "HCD" & "=" & readerZ!tb1_HCD) & SQ, "")
                    行 &= "," & readerZ!tb1_J5251
                    行 &= "," & readerZ!tb1_J5252
                    行 &= "," & readerZ!tb1_J5253
                    行 &= "," & readerZ!tb1_J5291
                    行 &= "," & readerZ!tb1_J5292
                    行 &= "," & readerZ!tb1_J5293
                    行 &= "," & readerZ!tb1_J5331
                    行 &= "," & readerZ!tb1_J5332
                    行 &= "," & readerZ!tb1_J5333
                    行 &= "," & readerZ!tb1_J5441
                    行 &= "," & readerZ!tb1_J5442
                    行 &= "," & readerZ!tb1_J5443
                    行 &= "," & readerZ!tb1_J5222
                    行 &= "," & readerZ!tb1_J5232
                    行 &= "," & readerZ!tb1_J5242
                    行 &= "," & readerZ!tb1_J5301
                    行 &= "," & readerZ!tb1_J5302
                    行 &= "," & readerZ!tb1_J5303
                    行 &= "," & readerZ!tb1_J5451
                    行 &= "," & readerZ!tb1_J5452
                    行 &= "," & readerZ!tb1_J5453
                    行 &= "," & readerZ!tb1_J5321
                    行 &= "," & readerZ!tb1_J5322
                    行 &= "," & readerZ!tb1_J5323
                    行 &= "," & readerZ!tb1_J5261
                    行 &= "," & readerZ!tb1_J5262
                    行 &= "," & readerZ!tb1_J5263
                    行 &= "," & readerZ!tb1_J5471
                    行 &= "," & readerZ!tb1_J5472
                    行 &= "," & readerZ!tb1_J5473
                    行 &= "," & readerZ!tb1_J5281
                    行 &= "," & readerZ!tb1_J5282
                    行 &= "," & readerZ!tb1_J5283
                    行 &= "," & readerZ!tb1_J5371
                    行 &= "," & readerZ!tb1_J5372
                    行 &= "," & readerZ!tb1_J5373
                    行 &= "," & readerZ!tb1_J5381
                    行 &= "," & readerZ!tb1_J5382
                    行 &= "," & readerZ!tb1_J5383
                    行 &= "," & readerZ!tb1_J5391
                    行 &= "," & readerZ!tb1_J5392
                    行 &= "," & readerZ!tb1_J5393
                    行 &= "," & readerZ!tb1_J5401
                    行 &= "," & readerZ!tb1_J5402
                    行 &= "," & readerZ!tb1_J5403
                    行 &= "," & readerZ!tb1_J5411
                    行 &= "," & readerZ!tb1_J5412
                    行 &= "," & readerZ!tb1_J5413
                    行 &= "," & readerZ!tb1_J5421
                    行 &= "," & readerZ!tb1_J5422
                    行 &= "," & readerZ!tb1_J5423
                    行 &= "," & readerZ!tb1_J5501
                    行 &= "," & readerZ!tb1_J5511
                    行 &= "," & readerZ!tb1_J5521
                    行 &= "," & readerZ!tb1_J5431
                    行 &= "," & readerZ!tb1_J5432
                    行 &= "," & readerZ!tb1_J5433
                    行 &= "," & readerZ!tb1_J5434
                    行 &= "," & readerZ!tb1_J5531
                    行 &= "," & readerZ!tb1_J5532
                    行 &= "," & readerZ!tb1_J5533
                    行 &= "," & readerZ!tb1_J5534
                    行 &= "," & readerZ!tb1_J5541
                    行 &= "," & readerZ!tb1_J5551
                    行 &= "," & readerZ!tb1_J5561

                    ' Each data line passes through CNM_CUT before it is written. The header line
                    ' does not.
                    writer.WriteLine(CNM_CUT(行))
                    ' The count is only incremented after WriteLine returns, so a line that fails
                    ' to write is not counted.
                    mCnt += 1
                End While
            End If

            ' This is the normal close. It flushes the buffered lines before Finally checks mCnt
            ' and may delete the file.
            writer.Close()
            isfileOpen = False
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JY0604CV " & ex.Message, ex)
        Finally

            ' This is reached only after an exception, because the normal path has already cleared
            ' the flag.
            If isfileOpen = True Then
                writer.Close()
            End If

            ' With zero data lines the header-only file is deleted, and the method still returns
            ' True. For example, a year with no matching rows leaves no file at pPATH.
            If (mCnt = 0) And (System.IO.File.Exists(pPATH)) Then
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls. If 12 lines are written, it grows by 12.
                JISCNT = JISCNT + mCnt
            End If
            ' readerZ stays Nothing if the writer failed before the query ran, or if ExecuteSql2
            ' threw.
            If readerZ IsNot Nothing Then
                'OdbcDataReaderオブジェクト破棄
                readerZ.Dispose()
            End If

        End Try
        ' The method reaches this point only when nothing was thrown, including the case where the
        ' file was removed for having no rows.
        JY0604CV = True
    End Function
End Class
