' Exports the JISY07011 rows for one NENDO and one TCD value to a CSV file at a caller-given path,
' encoded in Shift_JIS. The rows cover either a single insurer number or every insurer whose
' 保険者マスタ row has SEL=1. JY060111ZCV builds the SELECT text, writes a fixed header line, reads the
' rows through DBJ.ExecuteSql2 and turns each row into one CSV line in the same column order as
' the header. It counts the data lines it writes. If the count is zero the file is deleted;
' otherwise the count is added to JISCNT, a counter shared with the rest of the partial class.
' Errors are rethrown with the method name prefixed.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Data.Common
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the filter: 0 exports only the insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 exports every insurer
    ''' flagged SEL=1, and any other value matches no row, so only an empty file results and it is
    ''' deleted. The function returns True after the Finally block has run; failures reach the
    ''' caller as exceptions.
    ''' </summary>
    Public Function JY060111ZCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Stays Nothing until the query runs, so the Finally block can tell whether there is a
        ' reader to dispose.
        Dim myRed As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL文 As String = ""
        Dim strLine As String = ""

        ' Default result; it becomes True only at NormalEnd.
        JY060111ZCV = False
        Dim flgFileOpen As Boolean = False
        ' Number of data lines written. Finally uses it to decide whether to delete the file or
        ' add the count to JISCNT.
        Dim iCNT As Integer = 0
        SQL文 = "SELECT "

        ' Key columns: TCD and HCD are reused per row to look up the insurer name, and NENDO is
        ' printed as the year.
        SQL文 += " tb1.TCD As tb1_TCD"
        SQL文 += ",tb1.NENDO As tb1_NENDO"
        SQL文 += ",tb1.HCD As tb1_HCD"

        ' Nine groups of eight columns, with suffixes 01 to 09. In each group the first column is
        ' written as quoted text, the second as a number truncated to four decimals, and the other
        ' six as raw values, matching the per-row code below.
        SQL文 += ",tb1.J204001 As tb1_J204001"
        SQL文 += ",tb1.J204401 As tb1_J204401"
        SQL文 += ",tb1.J204101 As tb1_J204101"
        SQL文 += ",tb1.J204501 As tb1_J204501"
        SQL文 += ",tb1.J234101 As tb1_J234101"
        SQL文 += ",tb1.J234501 As tb1_J234501"
        SQL文 += ",tb1.J264101 As tb1_J264101"
        SQL文 += ",tb1.J264501 As tb1_J264501"

        SQL文 += ",tb1.J204002 As tb1_J204002"
        SQL文 += ",tb1.J204402 As tb1_J204402"
        SQL文 += ",tb1.J204102 As tb1_J204102"
        SQL文 += ",tb1.J204502 As tb1_J204502"
        SQL文 += ",tb1.J234102 As tb1_J234102"
        SQL文 += ",tb1.J234502 As tb1_J234502"
        SQL文 += ",tb1.J264102 As tb1_J264102"
        SQL文 += ",tb1.J264502 As tb1_J264502"

        SQL文 += ",tb1.J204003 As tb1_J204003"
        SQL文 += ",tb1.J204403 As tb1_J204403"
        SQL文 += ",tb1.J204103 As tb1_J204103"
        SQL文 += ",tb1.J204503 As tb1_J204503"
        SQL文 += ",tb1.J234103 As tb1_J234103"
        SQL文 += ",tb1.J234503 As tb1_J234503"
        SQL文 += ",tb1.J264103 As tb1_J264103"
        SQL文 += ",tb1.J264503 As tb1_J264503"

        SQL文 += ",tb1.J204004 As tb1_J204004"
        SQL文 += ",tb1.J204404 As tb1_J204404"
        SQL文 += ",tb1.J204104 As tb1_J204104"
        SQL文 += ",tb1.J204504 As tb1_J204504"
        SQL文 += ",tb1.J234104 As tb1_J234104"
        SQL文 += ",tb1.J234504 As tb1_J234504"
        SQL文 += ",tb1.J264104 As tb1_J264104"
        SQL文 += ",tb1.J264504 As tb1_J264504"

        SQL文 += ",tb1.J204005 As tb1_J204005"
        SQL文 += ",tb1.J204405 As tb1_J204405"
        SQL文 += ",tb1.J204105 As tb1_J204105"
        SQL文 += ",tb1.J204505 As tb1_J204505"
        SQL文 += ",tb1.J234105 As tb1_J234105"
        SQL文 += ",tb1.J234505 As tb1_J234505"
        SQL文 += ",tb1.J264105 As tb1_J264105"
        SQL文 += ",tb1.J264505 As tb1_J264505"

        SQL文 += ",tb1.J204006 As tb1_J204006"
        SQL文 += ",tb1.J204406 As tb1_J204406"
        SQL文 += ",tb1.J204106 As tb1_J204106"
        SQL文 += ",tb1.J204506 As tb1_J204506"
        SQL文 += ",tb1.J234106 As tb1_J234106"
        SQL文 += ",tb1.J234506 As tb1_J234506"
        SQL文 += ",tb1.J264106 As tb1_J264106"
        SQL文 += ",tb1.J264506 As tb1_J264506"

        SQL文 += ",tb1.J204007 As tb1_J204007"
        SQL文 += ",tb1.J204407 As tb1_J204407"
        SQL文 += ",tb1.J204107 As tb1_J204107"
        SQL文 += ",tb1.J204507 As tb1_J204507"
        SQL文 += ",tb1.J234107 As tb1_J234107"
        SQL文 += ",tb1.J234507 As tb1_J234507"
        SQL文 += ",tb1.J264107 As tb1_J264107"
        SQL文 += ",tb1.J264507 As tb1_J264507"

        SQL文 += ",tb1.J204008 As tb1_J204008"
        SQL文 += ",tb1.J204408 As tb1_J204408"
        SQL文 += ",tb1.J204108 As tb1_J204108"
        SQL文 += ",tb1.J204508 As tb1_J204508"
        SQL文 += ",tb1.J234108 As tb1_J234108"
        SQL文 += ",tb1.J234508 As tb1_J234508"
        SQL文 += ",tb1.J264108 As tb1_J264108"
        SQL文 += ",tb1.J264508 As tb1_J264508"

        SQL文 += ",tb1.J204009 As tb1_J204009"
        SQL文 += ",tb1.J204409 As tb1_J204409"
        SQL文 += ",tb1.J204109 As tb1_J204109"
        SQL文 += ",tb1.J204509 As tb1_J204509"
        SQL文 += ",tb1.J234109 As tb1_J234109"
        SQL文 += ",tb1.J234509 As tb1_J234509"
        SQL文 += ",tb1.J264109 As tb1_J264109"
        SQL文 += ",tb1.J264509 As tb1_J264509"

        ' Six trailing columns, written raw after the nine groups.
        SQL文 += ",tb1.J2201 As tb1_J2201"
        SQL文 += ",tb1.J2205 As tb1_J2205"
        SQL文 += ",tb1.J2501 As tb1_J2501"
        SQL文 += ",tb1.J2505 As tb1_J2505"
        SQL文 += ",tb1.J2801 As tb1_J2801"
        SQL文 += ",tb1.J2805 As tb1_J2805"

        ' The insurer name is not selected here; each row fetches it separately from 保険者マスタ.
        SQL文 += " from JISY07011 As tb1 "
        ' The year is embedded as a quoted string with single quotes doubled. TCD and HCD go
        ' through Val, which keeps only a leading number, so text such as "abc" becomes 0. g選択 is
        ' inserted as a literal, so "0=0" or "1=0" switches each OR branch on or off. Because AND
        ' binds tighter than OR, the condition reads (HCD matches and g選択=0) or (SEL=1 and g選択=1).
        ' Both branches are further limited to HCD 300 through 887 and DIV 04.
        SQL文 += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'  and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & "  and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1)) and tb1.HCD between 300 and 887  and  tb1.DIV=04 "

        ' Sorting by year and then HCD fixes the line order in the file.
        SQL文 += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        'ファイル書き込み
        Dim enc As Encoding = Encoding.GetEncoding(932)
        Dim sw As StreamWriter
        ' The writer overwrites any existing file using code page 932 (Shift_JIS). It is created
        ' before the Try, so a failure here propagates unwrapped and skips the cleanup and
        ' counting in Finally.
        sw = New StreamWriter(pPATH, False, enc)
        ' Tells Finally whether sw still needs closing; it is cleared once the normal path has
        ' closed the file.
        flgFileOpen = True
        Try
            strLine = ""

            ' Header fields are always quoted; the first three label the year, insurer number and
            ' insurer name.
            strLine = strLine & """年度"""
            strLine = strLine & ",""保険者番号"""
            strLine = strLine & ",""保険者名"""

            ' 72 labels, one per group column, in the same order as the values each row writes.
            ' Adding or removing a data column needs the matching label here.
            strLine = strLine & ",""J2040"""
            strLine = strLine & ",""J2044"""
            strLine = strLine & ",""J2041"""
            strLine = strLine & ",""J2045"""
            strLine = strLine & ",""J2341"""
            strLine = strLine & ",""J2345"""
            strLine = strLine & ",""J2641"""
            strLine = strLine & ",""J2645"""
            strLine = strLine & ",""J2050"""
            strLine = strLine & ",""J2054"""
            strLine = strLine & ",""J2051"""
            strLine = strLine & ",""J2055"""
            strLine = strLine & ",""J2351"""
            strLine = strLine & ",""J2355"""
            strLine = strLine & ",""J2651"""
            strLine = strLine & ",""J2655"""
            strLine = strLine & ",""J2060"""
            strLine = strLine & ",""J2064"""
            strLine = strLine & ",""J2061"""
            strLine = strLine & ",""J2065"""
            strLine = strLine & ",""J2361"""
            strLine = strLine & ",""J2365"""
            strLine = strLine & ",""J2661"""
            strLine = strLine & ",""J2665"""
            strLine = strLine & ",""J2070"""
            strLine = strLine & ",""J2074"""
            strLine = strLine & ",""J2071"""
            strLine = strLine & ",""J2075"""
            strLine = strLine & ",""J2371"""
            strLine = strLine & ",""J2375"""
            strLine = strLine & ",""J2671"""
            strLine = strLine & ",""J2675"""
            strLine = strLine & ",""J2080"""
            strLine = strLine & ",""J2084"""
            strLine = strLine & ",""J2081"""
            strLine = strLine & ",""J2085"""
            strLine = strLine & ",""J2381"""
            strLine = strLine & ",""J2385"""
            strLine = strLine & ",""J2681"""
            strLine = strLine & ",""J2685"""
            strLine = strLine & ",""J2090"""
            strLine = strLine & ",""J2094"""
            strLine = strLine & ",""J2091"""
            strLine = strLine & ",""J2095"""
            strLine = strLine & ",""J2391"""
            strLine = strLine & ",""J2395"""
            strLine = strLine & ",""J2691"""
            strLine = strLine & ",""J2695"""
            strLine = strLine & ",""J2100"""
            strLine = strLine & ",""J2104"""
            strLine = strLine & ",""J2101"""
            strLine = strLine & ",""J2105"""
            strLine = strLine & ",""J2401"""
            strLine = strLine & ",""J2405"""
            strLine = strLine & ",""J2701"""
            strLine = strLine & ",""J2705"""
            strLine = strLine & ",""J2110"""
            strLine = strLine & ",""J2114"""
            strLine = strLine & ",""J2111"""
            strLine = strLine & ",""J2115"""
            strLine = strLine & ",""J2411"""
            strLine = strLine & ",""J2415"""
            strLine = strLine & ",""J2711"""
            strLine = strLine & ",""J2715"""
            strLine = strLine & ",""J2120"""
            strLine = strLine & ",""J2124"""
            strLine = strLine & ",""J2121"""
            strLine = strLine & ",""J2125"""
            strLine = strLine & ",""J2421"""
            strLine = strLine & ",""J2425"""
            strLine = strLine & ",""J2721"""
            strLine = strLine & ",""J2725"""

            ' Labels for the six trailing columns.
            strLine = strLine & ",""J2201"""
            strLine = strLine & ",""J2205"""
            strLine = strLine & ",""J2501"""
            strLine = strLine & ",""J2505"""
            strLine = strLine & ",""J2801"""
            strLine = strLine & ",""J2805"""

            ' The header is written before the query runs, so an empty result still leaves a
            ' header-only file until Finally deletes it.
            sw.WriteLine(strLine)

            ' Rows arrive from DBJ.ExecuteSql2 in the ORDER BY order.
            myRed = DBJ.ExecuteSql2(SQL文, -1)
            ' With no rows the loop is skipped, iCNT stays 0, and Finally removes the header-only
            ' file.
            If myRed.HasRows Then
                Do While myRed.Read()
                    strLine = ""
                    ' The year is converted by GetWareki2 with the pattern ggJJ年度 and quoted.
                    strLine = strLine & """" & GetWareki2(myRed("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val followed by the "000" format pads the insurer number to three digits;
                    ' for example 5 would become 005, though the query's 300 to 887 range already
                    ' yields three digits.
                    strLine = strLine & "," & Val(myRed("tb1_HCD")).ToString("000")
                    ' The insurer name comes from 保険者マスタ via Refer for this row's TCD and HCD.
                    ' Embedded double quotes are doubled, so a"b is written as "a""b", and an
                    ' empty lookup result leaves an empty unquoted field. Refer is called twice:
                    ' once to test and once to write.
                    strLine = strLine & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myRed("tb1_TCD") & " AND " & "HCD" & "=" & myRed("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myRed("tb1_TCD") & " AND " & "HCD" & "=" & myRed("tb1_HCD")), """", """""") & """", "")
                    ' Text column: a non-empty value is quoted with inner quotes doubled, and an
                    ' empty value gives an empty field without quotes.
                    strLine = strLine & "," & If(myRed("tb1_J204001") <> "", """" & Replace(myRed("tb1_J204001"), """", """""") & """", "")
                    ' Truncates toward zero to four decimals. For example, 12.345678 times 10000
                    ' is 123456.78, Fix gives 123456, and dividing back prints "12.3456"; -1.23456
                    ' becomes -1.2345, not -1.2346. A value Decimal.Parse cannot read throws and
                    ' ends the export through Catch.
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    ' The remaining six columns of each group are appended as they come, without
                    ' quoting or formatting.
                    strLine = strLine & "," & myRed("tb1_J204101")
                    strLine = strLine & "," & myRed("tb1_J204501")
                    strLine = strLine & "," & myRed("tb1_J234101")
                    strLine = strLine & "," & myRed("tb1_J234501")
                    strLine = strLine & "," & myRed("tb1_J264101")
                    strLine = strLine & "," & myRed("tb1_J264501")
                    strLine = strLine & "," & If(myRed("tb1_J204002") <> "", """" & Replace(myRed("tb1_J204002"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204102")
                    strLine = strLine & "," & myRed("tb1_J204502")
                    strLine = strLine & "," & myRed("tb1_J234102")
                    strLine = strLine & "," & myRed("tb1_J234502")
                    strLine = strLine & "," & myRed("tb1_J264102")
                    strLine = strLine & "," & myRed("tb1_J264502")
                    strLine = strLine & "," & If(myRed("tb1_J204003") <> "", """" & Replace(myRed("tb1_J204003"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204103")
                    strLine = strLine & "," & myRed("tb1_J204503")
                    strLine = strLine & "," & myRed("tb1_J234103")
                    strLine = strLine & "," & myRed("tb1_J234503")
                    strLine = strLine & "," & myRed("tb1_J264103")
                    strLine = strLine & "," & myRed("tb1_J264503")
                    strLine = strLine & "," & If(myRed("tb1_J204004") <> "", """" & Replace(myRed("tb1_J204004"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204104")
                    strLine = strLine & "," & myRed("tb1_J204504")
                    strLine = strLine & "," & myRed("tb1_J234104")
                    strLine = strLine & "," & myRed("tb1_J234504")
                    strLine = strLine & "," & myRed("tb1_J264104")
                    strLine = strLine & "," & myRed("tb1_J264504")
                    strLine = strLine & "," & If(myRed("tb1_J204005") <> "", """" & Replace(myRed("tb1_J204005"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204105")
                    strLine = strLine & "," & myRed("tb1_J204505")
                    strLine = strLine & "," & myRed("tb1_J234105")
                    strLine = strLine & "," & myRed("tb1_J234505")
                    strLine = strLine & "," & myRed("tb1_J264105")
                    strLine = strLine & "," & myRed("tb1_J264505")
                    strLine = strLine & "," & If(myRed("tb1_J204006") <> "", """" & Replace(myRed("tb1_J204006"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204106")
                    strLine = strLine & "," & myRed("tb1_J204506")
                    strLine = strLine & "," & myRed("tb1_J234106")
                    strLine = strLine & "," & myRed("tb1_J234506")
                    strLine = strLine & "," & myRed("tb1_J264106")
                    strLine = strLine & "," & myRed("tb1_J264506")
                    strLine = strLine & "," & If(myRed("tb1_J204007") <> "", """" & Replace(myRed("tb1_J204007"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204107")
                    strLine = strLine & "," & myRed("tb1_J204507")
                    strLine = strLine & "," & myRed("tb1_J234107")
                    strLine = strLine & "," & myRed("tb1_J234507")
                    strLine = strLine & "," & myRed("tb1_J264107")
                    strLine = strLine & "," & myRed("tb1_J264507")
                    strLine = strLine & "," & If(myRed("tb1_J204008") <> "", """" & Replace(myRed("tb1_J204008"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204108")
                    strLine = strLine & "," & myRed("tb1_J204508")
                    strLine = strLine & "," & myRed("tb1_J234108")
                    strLine = strLine & "," & myRed("tb1_J234508")
                    strLine = strLine & "," & myRed("tb1_J264108")
                    strLine = strLine & "," & myRed("tb1_J264508")
                    strLine = strLine & "," & If(myRed("tb1_J204009") <> "", """" & Replace(myRed("tb1_J204009"), """", """""") & """", "")
                    strLine = strLine & "," & (Fix(Decimal.Parse(myRed("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    strLine = strLine & "," & myRed("tb1_J204109")
                    strLine = strLine & "," & myRed("tb1_J204509")
                    strLine = strLine & "," & myRed("tb1_J234109")
                    strLine = strLine & "," & myRed("tb1_J234509")
                    strLine = strLine & "," & myRed("tb1_J264109")
                    strLine = strLine & "," & myRed("tb1_J264509")
                    ' The trailing six columns are also written unquoted.
                    strLine = strLine & "," & myRed("tb1_J2201")
                    strLine = strLine & "," & myRed("tb1_J2205")
                    strLine = strLine & "," & myRed("tb1_J2501")
                    strLine = strLine & "," & myRed("tb1_J2505")
                    strLine = strLine & "," & myRed("tb1_J2801")
                    strLine = strLine & "," & myRed("tb1_J2805")
                    ' Each data line passes through CNM_CUT before it is written; the header line
                    ' does not.
                    sw.WriteLine(CNM_CUT(strLine))
                    ' Counted only after the line has been written.
                    iCNT = iCNT + 1
                Loop
            End If
            ' Closing here on the normal path flushes the file, and clearing the flag keeps
            ' Finally from closing it a second time.
            sw.Close()
            flgFileOpen = False

            ' Jumping out of the Try runs Finally first, then lands on NormalEnd.
            GoTo NormalEnd

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the message gains the
            ' method name as a prefix.
            Throw New Exception("JY060111ZCV " & ex.Message, ex)
        Finally
            ' On the exception path the writer is still open, so it is closed here before the file
            ' check below.
            If flgFileOpen Then sw.Close()

            ' A file with no data lines is deleted, both after an empty result and after an
            ' exception before the first row. A failure after some rows keeps the partial file and
            ' still counts its rows.
            If iCNT = 0 And File.Exists(pPATH) Then

                System.IO.File.Delete(pPATH)

            Else
                ' JISCNT accumulates the number of data lines across exports.
                JISCNT = JISCNT + iCNT
            End If

            ' The reader is disposed whether the export succeeded or failed.
            If Not myRed Is Nothing Then myRed.Dispose()
        End Try
NormalEnd:
        ' Reached only through the GoTo, after Finally has run.
        JY060111ZCV = True

    End Function


End Class
