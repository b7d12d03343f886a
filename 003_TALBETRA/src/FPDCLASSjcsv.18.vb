' Exports rows of table JISY012 for one year and one TCD value to a CSV file encoded with code
' page 932, adding a name looked up in 保険者マスタ for each row. JY0102CV builds the SELECT, using
' ToSqlInteger to check the two numeric parameters before they are put into the SQL text. It then
' creates the file, writes a header, and streams the reader rows through CNM_CUT into the file.
' Finally it deletes the file if no data rows were written, or else adds the row count to JISCNT.
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True when the export finishes; any failure inside the Try is rethrown, so False is
    ''' never returned to the caller. g選択=0 exports only the given HCD, and g選択=1 exports every HCD
    ''' whose master row has SEL=1.
    ''' </summary>
    Function JY0102CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim rs As OdbcDataReader = Nothing
        Dim sqlstr As String = ""
        Dim strWrite As String = ""

        Dim file_open As Boolean = False
        Dim file_record As Integer = 0

        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        sqlstr = "SELECT "
        sqlstr = sqlstr & " tb1.TCD As tb1_TCD"
        sqlstr = sqlstr & ",tb1.NENDO As tb1_NENDO"
        sqlstr = sqlstr & ",tb1.HCD As tb1_HCD"
        sqlstr = sqlstr & ",tb1.J0061 As tb1_J0061"
        sqlstr = sqlstr & ",tb1.J0062 As tb1_J0062"
        sqlstr = sqlstr & ",tb1.J0063 As tb1_J0063"
        sqlstr = sqlstr & ",tb1.J0064 As tb1_J0064"
        sqlstr = sqlstr & ",tb1.J0065 As tb1_J0065"
        sqlstr = sqlstr & ",tb1.J0066 As tb1_J0066"
        sqlstr = sqlstr & ",tb1.J0071 As tb1_J0071"
        sqlstr = sqlstr & ",tb1.J0072 As tb1_J0072"
        sqlstr = sqlstr & ",tb1.J0073 As tb1_J0073"
        sqlstr = sqlstr & ",tb1.J0074 As tb1_J0074"
        sqlstr = sqlstr & ",tb1.J0081 As tb1_J0081"
        sqlstr = sqlstr & ",tb1.J0082 As tb1_J0082"
        sqlstr = sqlstr & ",tb1.J0083 As tb1_J0083"
        sqlstr = sqlstr & ",tb1.J0084 As tb1_J0084"
        sqlstr = sqlstr & ",tb1.J0091 As tb1_J0091"
        sqlstr = sqlstr & ",tb1.J0092 As tb1_J0092"
        sqlstr = sqlstr & ",tb1.J0093 As tb1_J0093"
        sqlstr = sqlstr & ",tb1.J0094 As tb1_J0094"
        sqlstr = sqlstr & ",tb1.J0141 As tb1_J0141"
        sqlstr = sqlstr & ",tb1.J0142 As tb1_J0142"
        sqlstr = sqlstr & ",tb1.J0143 As tb1_J0143"
        sqlstr = sqlstr & ",tb1.J0144 As tb1_J0144"
        sqlstr = sqlstr & ",tb1.J0121 As tb1_J0121"
        sqlstr = sqlstr & ",tb1.J0122 As tb1_J0122"
        sqlstr = sqlstr & ",tb1.J0123 As tb1_J0123"
        sqlstr = sqlstr & ",tb1.J0124 As tb1_J0124"
        sqlstr = sqlstr & ",tb1.J0171 As tb1_J0171"
        sqlstr = sqlstr & ",tb1.J0172 As tb1_J0172"
        sqlstr = sqlstr & ",tb1.J0173 As tb1_J0173"
        sqlstr = sqlstr & ",tb1.J0174 As tb1_J0174"
        sqlstr = sqlstr & " from JISY012 As tb1 "

        ' Single quotes in the year are doubled so that the value stays inside its string literal.
        sqlstr = sqlstr & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        sqlstr = sqlstr & " and "
        ' ToSqlInteger throws on a non-numeric value here, before the file is created, so no file
        ' is left behind. Both numeric parameters are checked even when g選択=1 ignores the HCD
        ' argument.
        sqlstr = sqlstr & " tb1.TCD=" & ToSqlInteger(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        '保険者
        sqlstr = sqlstr & " and  ("
        ' g選択 is joined into the SQL as a literal, and each branch is switched on by comparing it
        ' with 0 or 1. Any other value matches no rows, which gives a header-only file that is
        ' then deleted.
        sqlstr = sqlstr & "(tb1.HCD=" & ToSqlInteger(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0"
        sqlstr = sqlstr & " or "
        '選択
        sqlstr = sqlstr & " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1"
        sqlstr = sqlstr & ")"
        sqlstr = sqlstr & ")"

        ' This range applies in both modes. For example, HCD 250 is never exported, even when it
        ' is selected or passed in.
        sqlstr = sqlstr & " and tb1.HCD between 300 and 887 "

        sqlstr = sqlstr & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY0102CV = False

        Dim csv_writer As System.IO.StreamWriter

        ' Passing False overwrites any existing file. The writer is created outside the Try, so a
        ' failure here skips the Finally block and the JY0102CV message prefix.
        csv_writer = New System.IO.StreamWriter(pPATH, False, enc)

        file_open = True

        Try
            Dim csvstring As String = ""

            csvstring = ""
            ' The header has 33 columns. Its J columns follow the same order as the row code
            ' below, where J014x comes before J012x, so the two must be changed together.
            csvstring = csvstring & """年度"""
            csvstring = csvstring & ",""保険者番号"""
            csvstring = csvstring & ",""保険者名"""
            csvstring = csvstring & ",""J0061"""
            csvstring = csvstring & ",""J0062"""
            csvstring = csvstring & ",""J0063"""
            csvstring = csvstring & ",""J0064"""
            csvstring = csvstring & ",""J0065"""
            csvstring = csvstring & ",""J0066"""
            csvstring = csvstring & ",""J0071"""
            csvstring = csvstring & ",""J0072"""
            csvstring = csvstring & ",""J0073"""
            csvstring = csvstring & ",""J0074"""
            csvstring = csvstring & ",""J0081"""
            csvstring = csvstring & ",""J0082"""
            csvstring = csvstring & ",""J0083"""
            csvstring = csvstring & ",""J0084"""
            csvstring = csvstring & ",""J0091"""
            csvstring = csvstring & ",""J0092"""
            csvstring = csvstring & ",""J0093"""
            csvstring = csvstring & ",""J0094"""
            csvstring = csvstring & ",""J0141"""
            csvstring = csvstring & ",""J0142"""
            csvstring = csvstring & ",""J0143"""
            csvstring = csvstring & ",""J0144"""
            csvstring = csvstring & ",""J0121"""
            csvstring = csvstring & ",""J0122"""
            csvstring = csvstring & ",""J0123"""
            csvstring = csvstring & ",""J0124"""
            csvstring = csvstring & ",""J0171"""
            csvstring = csvstring & ",""J0172"""
            csvstring = csvstring & ",""J0173"""
            csvstring = csvstring & ",""J0174"""

            csv_writer.WriteLine(csvstring)

            rs = DBJ.ExecuteSql2(sqlstr, -1)

            If rs.HasRows = True Then
                While rs.Read = True

                    strWrite = ""

                    strWrite = strWrite & """" & GetWareki2(rs("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the code into a number before padding. For example, "305" gives
                    ' 305 and then "305". Any code below 100 would gain leading zeros.
                    strWrite = strWrite & "," & Val(rs("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same key. A non-empty name is quoted with its
                    ' embedded double quotes doubled, so 東"A becomes "東""A". An empty result
                    ' leaves the field empty and unquoted.
                    strWrite = strWrite & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & rs("tb1_TCD") & " AND " & "HCD" & "=" & rs("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & rs("tb1_TCD") & " AND " & "HCD" & "=" & rs("tb1_HCD")), """", """""") & """", "")
                    ' The J values are appended unquoted, exactly as the reader's values convert
                    ' to strings.
                    strWrite = strWrite & "," & rs("tb1_J0061")
                    strWrite = strWrite & "," & rs("tb1_J0062")
                    strWrite = strWrite & "," & rs("tb1_J0063")
                    strWrite = strWrite & "," & rs("tb1_J0064")
                    strWrite = strWrite & "," & rs("tb1_J0065")
                    strWrite = strWrite & "," & rs("tb1_J0066")

                    strWrite = strWrite & "," & rs("tb1_J0071")
                    strWrite = strWrite & "," & rs("tb1_J0072")
                    strWrite = strWrite & "," & rs("tb1_J0073")
                    strWrite = strWrite & "," & rs("tb1_J0074")

                    strWrite = strWrite & "," & rs("tb1_J0081")
                    strWrite = strWrite & "," & rs("tb1_J0082")
                    strWrite = strWrite & "," & rs("tb1_J0083")
                    strWrite = strWrite & "," & rs("tb1_J0084")

                    strWrite = strWrite & "," & rs("tb1_J0091")
                    strWrite = strWrite & "," & rs("tb1_J0092")
                    strWrite = strWrite & "," & rs("tb1_J0093")
                    strWrite = strWrite & "," & rs("tb1_J0094")

                    strWrite = strWrite & "," & rs("tb1_J0141")
                    strWrite = strWrite & "," & rs("tb1_J0142")
                    strWrite = strWrite & "," & rs("tb1_J0143")
                    strWrite = strWrite & "," & rs("tb1_J0144")

                    strWrite = strWrite & "," & rs("tb1_J0121")
                    strWrite = strWrite & "," & rs("tb1_J0122")
                    strWrite = strWrite & "," & rs("tb1_J0123")
                    strWrite = strWrite & "," & rs("tb1_J0124")

                    strWrite = strWrite & "," & rs("tb1_J0171")
                    strWrite = strWrite & "," & rs("tb1_J0172")
                    strWrite = strWrite & "," & rs("tb1_J0173")
                    strWrite = strWrite & "," & rs("tb1_J0174")

                    ' The finished line is passed through CNM_CUT before it is written, so the
                    ' line in the file may differ from strWrite.
                    csv_writer.WriteLine(CNM_CUT(strWrite))

                    file_record = file_record + 1

                End While
            End If

            ' Clearing file_open after Close stops the Finally block from closing the writer a
            ' second time.
            csv_writer.Close()
            file_open = False

        Catch ex As Exception
            ' The method name is added to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("JY0102CV " & ex.Message, ex)
        Finally
            If file_open = True Then
                csv_writer.Close()
            End If
            ' A file holding only the header is deleted, so an empty result leaves no file. This
            ' also runs after an exception: rows written before the failure stay in the file and
            ' are still added to JISCNT.
            If file_record = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + file_record
            End If
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        JY0102CV = True
        Exit Function

    End Function

    ''' <summary>
    ''' The value is parsed with the invariant culture and NumberStyles.Integer, so surrounding
    ''' spaces and a sign are accepted. For example, " +07 " becomes "7". Nothing, non-digits, or a
    ''' value outside the Long range raises ArgumentException, so only a plain integer reaches the
    ''' SQL.
    ''' </summary>
    Private Shared Function ToSqlInteger(ByVal value As String) As String
        Dim n As Long
        If value Is Nothing OrElse Not Long.TryParse(value, System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, n) Then
            Throw New ArgumentException("数値ではありません: " & value)
        End If
        Return n.ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function


End Class
