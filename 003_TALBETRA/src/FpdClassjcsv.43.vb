' Writes one CSV file per call from rows of JISY07011 joined to JISY07012 on NENDO, TCD and HCD.
' The rows are filtered to one year and one TCD, and then either to one HCD or to every HCD
' flagged in 保険者マスタ. JY060124CV builds the query, writes a fixed header, turns each result row
' into a line in the header's column order, and passes each line through CNM_CUT. The Finally
' block links cleanup to the shared counter JISCNT: a file with no data rows is deleted, and
' otherwise its row count is added to JISCNT. Success returns True, and failures surface as
' exceptions tagged with the method name.
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 picks the HCD filter. With 0, only the HCD in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, that
    ''' argument is ignored and every HCD whose 保険者マスタ row has SEL=1 is kept. Any other value
    ''' matches no rows. The file at pPATH is replaced, not appended to.
    ''' </summary>
    Public Function JY060124CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Declared outside the Try so Finally can dispose it; it stays Nothing if the query call
        ' fails.
        Dim OdbcReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQLSTR As String = ""
        ' True while the writer is open and the normal path has not closed it; Finally closes the
        ' writer only in that case.
        Dim fl As Boolean = False
        ' Counts the data lines written; Finally uses it to decide whether the file is kept and
        ' how much to add to JISCNT.
        Dim rowCNT As Integer = 0
        ' Every column gets a tb1_ or tb2_ alias, and the reader below fetches each field by that
        ' prefixed name.
        SQLSTR = "SELECT "
        SQLSTR &= " tb1.TCD As tb1_TCD"
        SQLSTR &= ",tb1.NENDO As tb1_NENDO"
        SQLSTR &= ",tb1.HCD As tb1_HCD"
        SQLSTR &= ",tb1.J2021 As tb1_J2021"
        SQLSTR &= ",tb1.J2031 As tb1_J2031"
        ' Seven groups of four columns follow, numbered 01 to 07. In each group, the 40 column is
        ' text, the 44 column is a decimal truncated to four places on output, and the 41 and 45
        ' columns pass through unchanged.
        SQLSTR &= ",tb1.J204001 As tb1_J204001"
        SQLSTR &= ",tb1.J204401 As tb1_J204401"
        SQLSTR &= ",tb1.J204101 As tb1_J204101"
        SQLSTR &= ",tb1.J204501 As tb1_J204501"
        SQLSTR &= ",tb1.J204002 As tb1_J204002"
        SQLSTR &= ",tb1.J204402 As tb1_J204402"
        SQLSTR &= ",tb1.J204102 As tb1_J204102"
        SQLSTR &= ",tb1.J204502 As tb1_J204502"
        SQLSTR &= ",tb1.J204003 As tb1_J204003"
        SQLSTR &= ",tb1.J204403 As tb1_J204403"
        SQLSTR &= ",tb1.J204103 As tb1_J204103"
        SQLSTR &= ",tb1.J204503 As tb1_J204503"
        SQLSTR &= ",tb1.J204004 As tb1_J204004"
        SQLSTR &= ",tb1.J204404 As tb1_J204404"
        SQLSTR &= ",tb1.J204104 As tb1_J204104"
        SQLSTR &= ",tb1.J204504 As tb1_J204504"
        SQLSTR &= ",tb1.J204005 As tb1_J204005"
        SQLSTR &= ",tb1.J204405 As tb1_J204405"
        SQLSTR &= ",tb1.J204105 As tb1_J204105"
        SQLSTR &= ",tb1.J204505 As tb1_J204505"
        SQLSTR &= ",tb1.J204006 As tb1_J204006"
        SQLSTR &= ",tb1.J204406 As tb1_J204406"
        SQLSTR &= ",tb1.J204106 As tb1_J204106"
        SQLSTR &= ",tb1.J204506 As tb1_J204506"
        SQLSTR &= ",tb1.J204007 As tb1_J204007"
        SQLSTR &= ",tb1.J204407 As tb1_J204407"
        SQLSTR &= ",tb1.J204107 As tb1_J204107"
        SQLSTR &= ",tb1.J204507 As tb1_J204507"
        SQLSTR &= ",tb1.J2201 As tb1_J2201"
        SQLSTR &= ",tb1.J2205 As tb1_J2205"
        SQLSTR &= ",tb1.J2211 As tb1_J2211"
        SQLSTR &= ",tb1.J2215 As tb1_J2215"
        ' tb2 supplies its J304 columns in the same seven-group pattern, plus J5211, J5215 and the
        ' three 191 columns at the end.
        SQLSTR &= ",tb2.J3021 As tb2_J3021"
        SQLSTR &= ",tb2.J3031 As tb2_J3031"
        SQLSTR &= ",tb2.J304001 As tb2_J304001"
        SQLSTR &= ",tb2.J304401 As tb2_J304401"
        SQLSTR &= ",tb2.J304101 As tb2_J304101"
        SQLSTR &= ",tb2.J304501 As tb2_J304501"
        SQLSTR &= ",tb2.J304002 As tb2_J304002"
        SQLSTR &= ",tb2.J304402 As tb2_J304402"
        SQLSTR &= ",tb2.J304102 As tb2_J304102"
        SQLSTR &= ",tb2.J304502 As tb2_J304502"
        SQLSTR &= ",tb2.J304003 As tb2_J304003"
        SQLSTR &= ",tb2.J304403 As tb2_J304403"
        SQLSTR &= ",tb2.J304103 As tb2_J304103"
        SQLSTR &= ",tb2.J304503 As tb2_J304503"
        SQLSTR &= ",tb2.J304004 As tb2_J304004"
        SQLSTR &= ",tb2.J304404 As tb2_J304404"
        SQLSTR &= ",tb2.J304104 As tb2_J304104"
        SQLSTR &= ",tb2.J304504 As tb2_J304504"
        SQLSTR &= ",tb2.J304005 As tb2_J304005"
        SQLSTR &= ",tb2.J304405 As tb2_J304405"
        SQLSTR &= ",tb2.J304105 As tb2_J304105"
        SQLSTR &= ",tb2.J304505 As tb2_J304505"
        SQLSTR &= ",tb2.J304006 As tb2_J304006"
        SQLSTR &= ",tb2.J304406 As tb2_J304406"
        SQLSTR &= ",tb2.J304106 As tb2_J304106"
        SQLSTR &= ",tb2.J304506 As tb2_J304506"
        SQLSTR &= ",tb2.J304007 As tb2_J304007"
        SQLSTR &= ",tb2.J304407 As tb2_J304407"
        SQLSTR &= ",tb2.J304107 As tb2_J304107"
        SQLSTR &= ",tb2.J304507 As tb2_J304507"
        SQLSTR &= ",tb2.J3201 As tb2_J3201"
        SQLSTR &= ",tb2.J3205 As tb2_J3205"
        SQLSTR &= ",tb2.J3211 As tb2_J3211"
        SQLSTR &= ",tb2.J3215 As tb2_J3215"
        SQLSTR &= ",tb2.J5211 As tb2_J5211"
        SQLSTR &= ",tb2.J5215 As tb2_J5215"
        SQLSTR &= ",tb2.J2191 As tb2_J2191"
        SQLSTR &= ",tb2.J3191 As tb2_J3191"
        SQLSTR &= ",tb2.J5191 As tb2_J5191"
        SQLSTR &= " from JISY07011 As tb1 "
        ' Because this is an inner join, a tb1 row with no tb2 row matching all three keys is left
        ' out of the export.
        SQLSTR &= " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' NENDO is quoted with its apostrophes doubled. TCD and HCD go through Val, which reads
        ' only a leading number, so "abc" becomes 0. SQL evaluates AND before OR, so the test
        ' reads (HCD = given AND g選択 = 0) OR (SEL = 1 AND g選択 = 1). For example, g選択 = 1 with
        ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ "123" still exports every flagged HCD from 300 to 887.
        SQLSTR &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
               & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) _
               & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) _
               & "  and  " & g選択 & "=0" _
               & " or  (select SEL from 保険者マスタ where TCD=tb1.TCD " _
               & " and  HCD=tb1.HCD)=1" _
               & "  and  " & g選択 & "=1)) " _
               & "and tb1.HCD between 300 and 887" _
               & "  and  tb1.DIV=14" _
               & "  and  tb2.DIV=14 "
        ' This ordering, by year and then by HCD, is the line order in the file.
        SQLSTR &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Stays False unless the Try completes normally and execution reaches the end.
        JY060124CV = False
        ' Code page 932 is Shift_JIS, which is needed for the Japanese header text and names.
        Dim textEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' The file is opened before the Try. If opening fails, the exception escapes without the
        ' method-name prefix, and Finally does not run.
        Dim sw As New System.IO.StreamWriter(pPATH, False, textEncoding)
        fl = True
        Try
            Dim wheader As String = ""
            ' Header fields are quoted. The J204/J304 groups get sequential codes here: J204001,
            ' J204401, J204101 and J204501 become J2040, J2044, J2041 and J2045, and group 02
            ' becomes J2050 through J2055.
            wheader &= """年度"""
            wheader &= ",""保険者番号"""
            wheader &= ",""保険者名"""
            wheader &= ",""J2021"""
            wheader &= ",""J2031"""
            wheader &= ",""J2040"""
            wheader &= ",""J2044"""
            wheader &= ",""J2041"""
            wheader &= ",""J2045"""
            wheader &= ",""J2050"""
            wheader &= ",""J2054"""
            wheader &= ",""J2051"""
            wheader &= ",""J2055"""
            wheader &= ",""J2060"""
            wheader &= ",""J2064"""
            wheader &= ",""J2061"""
            wheader &= ",""J2065"""
            wheader &= ",""J2070"""
            wheader &= ",""J2074"""
            wheader &= ",""J2071"""
            wheader &= ",""J2075"""
            wheader &= ",""J2080"""
            wheader &= ",""J2084"""
            wheader &= ",""J2081"""
            wheader &= ",""J2085"""
            wheader &= ",""J2090"""
            wheader &= ",""J2094"""
            wheader &= ",""J2091"""
            wheader &= ",""J2095"""
            wheader &= ",""J2100"""
            wheader &= ",""J2104"""
            wheader &= ",""J2101"""
            wheader &= ",""J2105"""
            wheader &= ",""J2201"""
            wheader &= ",""J2205"""
            wheader &= ",""J2211"""
            wheader &= ",""J2215"""
            wheader &= ",""J3021"""
            wheader &= ",""J3031"""
            wheader &= ",""J3040"""
            wheader &= ",""J3044"""
            wheader &= ",""J3041"""
            wheader &= ",""J3045"""
            wheader &= ",""J3050"""
            wheader &= ",""J3054"""
            wheader &= ",""J3051"""
            wheader &= ",""J3055"""
            wheader &= ",""J3060"""
            wheader &= ",""J3064"""
            wheader &= ",""J3061"""
            wheader &= ",""J3065"""
            wheader &= ",""J3070"""
            wheader &= ",""J3074"""
            wheader &= ",""J3071"""
            wheader &= ",""J3075"""
            wheader &= ",""J3080"""
            wheader &= ",""J3084"""
            wheader &= ",""J3081"""
            wheader &= ",""J3085"""
            wheader &= ",""J3090"""
            wheader &= ",""J3094"""
            wheader &= ",""J3091"""
            wheader &= ",""J3095"""
            wheader &= ",""J3100"""
            wheader &= ",""J3104"""
            wheader &= ",""J3101"""
            wheader &= ",""J3105"""
            wheader &= ",""J3201"""
            wheader &= ",""J3205"""
            wheader &= ",""J3211"""
            wheader &= ",""J3215"""
            wheader &= ",""J5211"""
            wheader &= ",""J5215"""
            wheader &= ",""J2191"""
            wheader &= ",""J3191"""
            wheader &= ",""J5191"""
            ' The header is written even when the query returns nothing; in that case Finally
            ' deletes the file.
            sw.WriteLine(wheader)

            OdbcReader = DBJ.ExecuteSql2(SQLSTR, -1)
            ' With no rows the loop is skipped and rowCNT stays 0.
            If OdbcReader.HasRows = True Then
                Do Until OdbcReader.Read = False

                    Dim wstring As String = ""
                    ' The year is converted by GetWareki2 with the given format and written
                    ' quoted.
                    wstring &= """" & GetWareki2(OdbcReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD is padded to three digits. The WHERE clause already limits it to
                    ' 300–887, so 305 prints as 305.
                    wstring &= "," & Val(OdbcReader("tb1_HCD")).ToString("000")
                    ' The name comes from 保険者マスタ by TCD and HCD. A non-empty name is quoted, and
                    ' an empty result leaves the field blank so the column count stays the same.
                    ' When a name is found, the lookup runs twice.
                    wstring &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & OdbcReader("tb1_TCD") & " AND " & "HCD" & "=" & OdbcReader("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & OdbcReader("tb1_TCD") & " AND " & "HCD" & "=" & OdbcReader("tb1_HCD")) & """", "")
                    wstring &= "," & OdbcReader("tb1_J2021")
                    wstring &= "," & OdbcReader("tb1_J2031")
                    ' Text columns are wrapped in quotes only when non-empty.
                    wstring &= "," & If(OdbcReader("tb1_J204001") <> "", """" & OdbcReader("tb1_J204001") & """", "")
                    ' The value is truncated, not rounded, to four decimals. For example,
                    ' 12.345678 × 10000 = 123456.78, Fix gives 123456, and ÷ 10000 gives 12.3456.
                    ' Fix cuts toward zero, so -0.12345 prints as -0.1234. A value Decimal.Parse
                    ' rejects throws and ends the export through the Catch.
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204401")) * 10000), 10000).ToString("0.0000")
                    ' Numeric pass-through columns are written as the reader returns them, without
                    ' quotes.
                    wstring &= "," & OdbcReader("tb1_J204101")
                    wstring &= "," & OdbcReader("tb1_J204501")
                    wstring &= "," & If(OdbcReader("tb1_J204002") <> "", """" & OdbcReader("tb1_J204002") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204402")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204102")
                    wstring &= "," & OdbcReader("tb1_J204502")
                    wstring &= "," & If(OdbcReader("tb1_J204003") <> "", """" & OdbcReader("tb1_J204003") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204403")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204103")
                    wstring &= "," & OdbcReader("tb1_J204503")
                    wstring &= "," & If(OdbcReader("tb1_J204004") <> "", """" & OdbcReader("tb1_J204004") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204404")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204104")
                    wstring &= "," & OdbcReader("tb1_J204504")
                    wstring &= "," & If(OdbcReader("tb1_J204005") <> "", """" & OdbcReader("tb1_J204005") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204405")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204105")
                    wstring &= "," & OdbcReader("tb1_J204505")
                    wstring &= "," & If(OdbcReader("tb1_J204006") <> "", """" & OdbcReader("tb1_J204006") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204406")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204106")
                    wstring &= "," & OdbcReader("tb1_J204506")
                    wstring &= "," & If(OdbcReader("tb1_J204007") <> "", """" & OdbcReader("tb1_J204007") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb1_J204407")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb1_J204107")
                    wstring &= "," & OdbcReader("tb1_J204507")
                    wstring &= "," & OdbcReader("tb1_J2201")
                    wstring &= "," & OdbcReader("tb1_J2205")
                    wstring &= "," & OdbcReader("tb1_J2211")
                    wstring &= "," & OdbcReader("tb1_J2215")
                    wstring &= "," & OdbcReader("tb2_J3021")
                    wstring &= "," & OdbcReader("tb2_J3031")
                    ' The tb2 J304 groups use the same per-column formatting as the tb1 J204
                    ' groups above.
                    wstring &= "," & If(OdbcReader("tb2_J304001") <> "", """" & OdbcReader("tb2_J304001") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304401")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304101")
                    wstring &= "," & OdbcReader("tb2_J304501")
                    wstring &= "," & If(OdbcReader("tb2_J304002") <> "", """" & OdbcReader("tb2_J304002") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304402")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304102")
                    wstring &= "," & OdbcReader("tb2_J304502")
                    wstring &= "," & If(OdbcReader("tb2_J304003") <> "", """" & OdbcReader("tb2_J304003") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304403")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304103")
                    wstring &= "," & OdbcReader("tb2_J304503")
                    wstring &= "," & If(OdbcReader("tb2_J304004") <> "", """" & OdbcReader("tb2_J304004") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304404")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304104")
                    wstring &= "," & OdbcReader("tb2_J304504")
                    wstring &= "," & If(OdbcReader("tb2_J304005") <> "", """" & OdbcReader("tb2_J304005") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304405")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304105")
                    wstring &= "," & OdbcReader("tb2_J304505")
                    wstring &= "," & If(OdbcReader("tb2_J304006") <> "", """" & OdbcReader("tb2_J304006") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304406")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304106")
                    wstring &= "," & OdbcReader("tb2_J304506")
                    wstring &= "," & If(OdbcReader("tb2_J304007") <> "", """" & OdbcReader("tb2_J304007") & """", "")
                    wstring &= "," & Decimal.Divide(Fix(Decimal.Parse(OdbcReader("tb2_J304407")) * 10000), 10000).ToString("0.0000")
                    wstring &= "," & OdbcReader("tb2_J304107")
                    wstring &= "," & OdbcReader("tb2_J304507")
                    wstring &= "," & OdbcReader("tb2_J3201")
                    wstring &= "," & OdbcReader("tb2_J3205")
                    wstring &= "," & OdbcReader("tb2_J3211")
                    wstring &= "," & OdbcReader("tb2_J3215")
                    wstring &= "," & OdbcReader("tb2_J5211")
                    wstring &= "," & OdbcReader("tb2_J5215")
                    wstring &= "," & OdbcReader("tb2_J2191")
                    wstring &= "," & OdbcReader("tb2_J3191")
                    wstring &= "," & OdbcReader("tb2_J5191")
                    sw.WriteLine(CNM_CUT(wstring))

                    ' The counter is bumped only after the line is written, so it equals the
                    ' number of data lines in the file.
                    rowCNT += 1
                Loop
            End If
            ' Closing here and then clearing fl keeps Finally from closing the writer a second
            ' time.
            sw.Close()
            fl = False

            ' Jumping out of the Try still runs Finally before control reaches SKIP_EXIT.
            GoTo SKIP_EXIT
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as the inner one; on this
            ' path the result is never set to True.
            Throw New Exception("JY060124CV " & ex.Message, ex)
        Finally
            ' After an exception the writer is still open, and closing it releases the file so it
            ' can be deleted below.
            If fl = True Then
                sw.Close()
            End If
            ' A run with no data rows removes the header-only file, including after a failure
            ' before the first row. Otherwise rowCNT is added to the shared JISCNT, and if a
            ' failure came after some rows, that partial file is kept and counted.
            If rowCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += rowCNT
            End If
            ' The reader is disposed last, after the file has been closed and counted.
            If OdbcReader IsNot Nothing Then OdbcReader.Dispose()
        End Try
SKIP_EXIT:

        ' Reached only when the Try block completes without an exception.
        JY060124CV = True
    End Function
End Class
