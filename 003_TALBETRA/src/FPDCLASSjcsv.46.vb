' Exports rows of JISY07021 for one year and prefecture to a CSV file at pPATH, one line per
' insurer code in the range 300 to 887 with DIV 02. JY06021ZCV builds the SQL, writes a header
' line and then one formatted line per row. It adds the number of lines written to the class-level
' JISCNT, or deletes the file when no rows were written. ToSqlIntegerLiteral checks the two
' numeric codes before they are placed into the SQL text.
Imports System.Data.Odbc
Imports System.Text
Imports System.IO
Imports System.Globalization

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True whenever it completes. Errors inside the Try are rethrown with the method name
    ''' as a prefix. Errors raised while building the SQL or opening the writer are not wrapped.
    ''' </summary>
    Public Function JY06021ZCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim retBln As Boolean
        Dim dsReader As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim OutData As String = ""
        Dim Fileline As Boolean = False
        ' Counts data lines only, not the header. It decides in Finally whether the file is kept
        ' and what is added to JISCNT.
        Dim JCNT As Integer = 0

        '件数情報
        SQLtxt = "SELECT "
        SQLtxt &= " tb1.TCD As tb1_TCD"
        SQLtxt &= ",tb1.NENDO As tb1_NENDO"
        SQLtxt &= ",tb1.HCD As tb1_HCD"
        SQLtxt &= ",tb1.J204001 As tb1_J204001"
        SQLtxt &= ",tb1.J204101 As tb1_J204101"
        SQLtxt &= ",tb1.J204401 As tb1_J204401"
        SQLtxt &= ",tb1.J204501 As tb1_J204501"
        SQLtxt &= ",tb1.J204002 As tb1_J204002"
        SQLtxt &= ",tb1.J204102 As tb1_J204102"
        SQLtxt &= ",tb1.J204402 As tb1_J204402"
        SQLtxt &= ",tb1.J204502 As tb1_J204502"
        SQLtxt &= ",tb1.J204003 As tb1_J204003"
        SQLtxt &= ",tb1.J204103 As tb1_J204103"
        SQLtxt &= ",tb1.J204403 As tb1_J204403"
        SQLtxt &= ",tb1.J204503 As tb1_J204503"
        SQLtxt &= ",tb1.J204004 As tb1_J204004"
        SQLtxt &= ",tb1.J204104 As tb1_J204104"
        SQLtxt &= ",tb1.J204404 As tb1_J204404"
        SQLtxt &= ",tb1.J204504 As tb1_J204504"
        SQLtxt &= ",tb1.J204005 As tb1_J204005"
        SQLtxt &= ",tb1.J204105 As tb1_J204105"
        SQLtxt &= ",tb1.J204405 As tb1_J204405"
        SQLtxt &= ",tb1.J204505 As tb1_J204505"
        SQLtxt &= ",tb1.J204006 As tb1_J204006"
        SQLtxt &= ",tb1.J204106 As tb1_J204106"
        SQLtxt &= ",tb1.J204406 As tb1_J204406"
        SQLtxt &= ",tb1.J204506 As tb1_J204506"
        SQLtxt &= ",tb1.J204007 As tb1_J204007"
        SQLtxt &= ",tb1.J204107 As tb1_J204107"
        SQLtxt &= ",tb1.J204407 As tb1_J204407"
        SQLtxt &= ",tb1.J204507 As tb1_J204507"
        SQLtxt &= ",tb1.J204008 As tb1_J204008"
        SQLtxt &= ",tb1.J204108 As tb1_J204108"
        SQLtxt &= ",tb1.J204408 As tb1_J204408"
        SQLtxt &= ",tb1.J204508 As tb1_J204508"
        SQLtxt &= ",tb1.J204009 As tb1_J204009"
        SQLtxt &= ",tb1.J204109 As tb1_J204109"
        SQLtxt &= ",tb1.J204409 As tb1_J204409"
        SQLtxt &= ",tb1.J204509 As tb1_J204509"
        SQLtxt &= ",tb1.J2201 As tb1_J2201"
        SQLtxt &= ",tb1.J2205 As tb1_J2205"
        SQLtxt &= " from JISY07021 As tb1 "
        ' g選択 is written into the SQL as a literal, so it picks the branch. With 0, "0=0" holds
        ' and only the row whose HCD matches pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. With 1, "1=1" holds and every
        ' insurer whose master SEL is 1 is kept. Any other value matches no row, so the file ends
        ' up deleted. The year is quoted with single quotes doubled. The codes are parsed as
        ' integers first, so a non-numeric code throws before any file is opened.
        SQLtxt &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " " & " tb1.TCD=" & ToSqlIntegerLiteral(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " " & " ((tb1.HCD=" & ToSqlIntegerLiteral(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " " & " HCD=tb1.HCD)=1 " & " and " & " " & g選択 & "=1))" & " and " & "tb1.HCD between 300 and 887 " & " and " & " tb1.DIV=02 "
        SQLtxt &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        retBln = False
        ' Writes the file in code page 932 rather than the StreamWriter default encoding.
        Dim objEncoding As Encoding = Encoding.GetEncoding(932)
        ' Append is False, so an existing file at pPATH is overwritten.
        Dim sw As New StreamWriter(pPATH, False, objEncoding)
        ' Marks the writer as open so Finally closes it if an exception leaves the Try early.
        Fileline = True
        Try
            '見出し項目書き込み
            OutData = ""
            ' The header has 41 columns: year, insurer number, insurer name, nine groups of four
            ' columns, and J2201 and J2205. Each data line must keep this order.
            OutData &= """年度"""
            OutData &= ",""保険者番号"""
            OutData &= ",""保険者名"""
            OutData &= ",""J2040"""
            OutData &= ",""J2041"""
            OutData &= ",""J2044"""
            OutData &= ",""J2045"""
            OutData &= ",""J2050"""
            OutData &= ",""J2051"""
            OutData &= ",""J2054"""
            OutData &= ",""J2055"""
            OutData &= ",""J2060"""
            OutData &= ",""J2061"""
            OutData &= ",""J2064"""
            OutData &= ",""J2065"""
            OutData &= ",""J2070"""
            OutData &= ",""J2071"""
            OutData &= ",""J2074"""
            OutData &= ",""J2075"""
            OutData &= ",""J2080"""
            OutData &= ",""J2081"""
            OutData &= ",""J2084"""
            OutData &= ",""J2085"""
            OutData &= ",""J2090"""
            OutData &= ",""J2091"""
            OutData &= ",""J2094"""
            OutData &= ",""J2095"""
            OutData &= ",""J2100"""
            OutData &= ",""J2101"""
            OutData &= ",""J2104"""
            OutData &= ",""J2105"""
            OutData &= ",""J2110"""
            OutData &= ",""J2111"""
            OutData &= ",""J2114"""
            OutData &= ",""J2115"""
            OutData &= ",""J2120"""
            OutData &= ",""J2121"""
            OutData &= ",""J2124"""
            OutData &= ",""J2125"""
            OutData &= ",""J2201"""
            OutData &= ",""J2205"""
            sw.WriteLine(OutData)

            ' The -1 argument is passed through to DBJ.ExecuteSql2 as given.
            dsReader = DBJ.ExecuteSql2(SQLtxt, -1)
            ' With no rows nothing follows the header, and JCNT stays 0 so the file is removed in
            ' Finally.
            If dsReader.HasRows Then
                Do Until dsReader.Read() = False

                    OutData = ""
                    ' The year is written as a quoted string in the "ggJJ年度" format produced by
                    ' GetWareki2.
                    OutData &= """" & GetWareki2(dsReader("tb1_NENDO"), "ggJJ年度") & """"
                    ' Pads the insurer code to three digits, for example 5 becomes "005". Codes
                    ' from the query are 300 to 887, so they already have three digits.
                    OutData &= "," & Val(dsReader("tb1_HCD")).ToString("000")
                    ' Looks up the insurer name from 保険者マスタ by TCD and HCD. A non-empty name is
                    ' quoted with embedded double quotes doubled. An empty result gives an empty
                    ' unquoted field.
                    OutData &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & dsReader("tb1_TCD") & " AND " & "HCD" & "=" & dsReader("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & dsReader("tb1_TCD") & " AND " & "HCD" & "=" & dsReader("tb1_HCD")), """", """""") & """", "")
                    ' Text columns follow the same rule: quoted with doubled inner quotes, or an
                    ' empty unquoted field.
                    OutData &= "," & If(dsReader("tb1_J204001") <> "", """" & Replace(dsReader("tb1_J204001"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204101")
                    ' Truncates to four decimal places toward zero. For example, 12.345678 times
                    ' 10000 is 123456.78, Fix gives 123456, and dividing gives "12.3456". The
                    ' value -1.23456 gives "-1.2345". A value that Decimal.Parse cannot read
                    ' throws and ends the export.
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204501")
                    OutData &= "," & If(dsReader("tb1_J204002") <> "", """" & Replace(dsReader("tb1_J204002"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204102")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204502")
                    OutData &= "," & If(dsReader("tb1_J204003") <> "", """" & Replace(dsReader("tb1_J204003"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204103")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204503")
                    OutData &= "," & If(dsReader("tb1_J204004") <> "", """" & Replace(dsReader("tb1_J204004"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204104")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204504")
                    OutData &= "," & If(dsReader("tb1_J204005") <> "", """" & Replace(dsReader("tb1_J204005"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204105")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204505")
                    OutData &= "," & If(dsReader("tb1_J204006") <> "", """" & Replace(dsReader("tb1_J204006"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204106")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204506")
                    OutData &= "," & If(dsReader("tb1_J204007") <> "", """" & Replace(dsReader("tb1_J204007"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204107")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204507")
                    OutData &= "," & If(dsReader("tb1_J204008") <> "", """" & Replace(dsReader("tb1_J204008"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204108")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204408"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204508")
                    OutData &= "," & If(dsReader("tb1_J204009") <> "", """" & Replace(dsReader("tb1_J204009"), """", """""") & """", "")
                    OutData &= "," & dsReader("tb1_J204109")
                    OutData &= "," & CDec(Fix(Decimal.Parse(CStr(dsReader("tb1_J204409"))) * 10000) / 10000).ToString("0.0000")
                    OutData &= "," & dsReader("tb1_J204509")
                    OutData &= "," & dsReader("tb1_J2201")
                    OutData &= "," & dsReader("tb1_J2205")
                    ' Each line passes through CNM_CUT before it is written.
                    sw.WriteLine(CNM_CUT(OutData))
                    JCNT = JCNT + 1
                Loop
            End If
            ' Sets Fileline to False after closing so Finally does not close the writer a second
            ' time.
            sw.Close()
            Fileline = False
        Catch ex As Exception
            Throw New Exception("JY06021ZCV " & ex.Message, ex)
        Finally
            If Fileline = True Then
                sw.Close()
            End If
            ' A file holding only the header is deleted instead of being left behind. Otherwise
            ' this call's line count is added to the running JISCNT total.
            If JCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + JCNT
            End If
            ' dsReader is still Nothing when the query was never reached, so Dispose is only
            ' called on a reader that was returned.
            If Not (dsReader Is Nothing) Then
                dsReader.Dispose()
            End If
        End Try
        retBln = True

        Return retBln

    End Function

    ''' <summary>
    ''' Parses with invariant culture and NumberStyles.Integer, so surrounding spaces and a leading
    ''' sign are accepted: " 12" becomes "12". Non-numeric text throws FormatException, values
    ''' beyond Long throw OverflowException, and Nothing throws ArgumentNullException, so only
    ''' digits reach the SQL.
    ''' </summary>
    Private Shared Function ToSqlIntegerLiteral(ByVal value As String) As String
        Return Long.Parse(value, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function
End Class
