' Exports one year's rows of JISY01 for one prefecture code to a CSV file at pPATH, written in
' code page 932 (Japanese Shift_JIS). JY01CV builds the SQL text, writes a fixed header row, then
' streams each reader row into one CSV line, looking up the insurer name in 保険者マスタ along the way.
' The header and the per-row appends must stay in the same column order, because nothing ties a
' column to its header except position. When no data line is written the file is deleted;
' otherwise the number of lines written is added to the shared JISCNT counter.
Option Explicit On

Imports System
Imports System.IO
Imports System.Math

Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Returns True when the export completes; any failure inside the Try reaches the caller as an
    ''' exception, so False is never actually returned. g選択 chooses between one insurer (0) and the
    ''' insurers flagged in the master (1).
    ''' </summary>
    Public Function JY01CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim DB_READER As System.Data.Odbc.OdbcDataReader = Nothing
        Dim W_SQL As String = ""
        Dim LINE As String = ""
        ' Tracks whether sw1 still needs closing, so Finally closes it only when the normal path
        ' did not.
        Dim bOpen As Boolean = False
        ' Counts data lines written; it decides both whether the file is deleted and how much
        ' JISCNT grows.
        Dim bCount As Integer = 0

        W_SQL = "SELECT "
        W_SQL &= " tb1.TCD As tb1_TCD"
        W_SQL &= ",tb1.NENDO As tb1_NENDO"
        W_SQL &= ",tb1.HCD As tb1_HCD"
        W_SQL &= ",tb1.J0021 As tb1_J0021"
        W_SQL &= ",tb1.J0031 As tb1_J0031"
        W_SQL &= ",tb1.J0022 As tb1_J0022"
        W_SQL &= ",tb1.J0032_A As tb1_J0032_A"
        W_SQL &= ",tb1.J0023_A As tb1_J0023_A"
        W_SQL &= ",tb1.J0024 As tb1_J0024"
        W_SQL &= ",tb1.J0034 As tb1_J0034"
        W_SQL &= ",tb1.J0035_A As tb1_J0035_A"
        W_SQL &= ",tb1.J0036_A As tb1_J0036_A"
        W_SQL &= ",tb1.J0101 As tb1_J0101"
        W_SQL &= ",tb1.J0111 As tb1_J0111"
        W_SQL &= ",tb1.J0131 As tb1_J0131"
        W_SQL &= ",tb1.J0134 As tb1_J0134"
        W_SQL &= ",tb1.J0132 As tb1_J0132"
        W_SQL &= ",tb1.J0133 As tb1_J0133"
        W_SQL &= ",tb1.J0136 As tb1_J0136"
        W_SQL &= ",tb1.J0137 As tb1_J0137"
        W_SQL &= ",tb1.J0138 As tb1_J0138"
        W_SQL &= ",tb1.J0139 As tb1_J0139"
        W_SQL &= ",tb1.J0041_A As tb1_J0041_A"
        W_SQL &= ",tb1.J0042_A As tb1_J0042_A"
        W_SQL &= ",tb1.J0043 As tb1_J0043"
        W_SQL &= ",tb1.J0160 As tb1_J0160"
        W_SQL &= ",tb1.J0051 As tb1_J0051"
        W_SQL &= ",tb1.J0052 As tb1_J0052"
        W_SQL &= ",tb1.J0053 As tb1_J0053"
        W_SQL &= ",tb1.J0054 As tb1_J0054"
        W_SQL &= ",tb1.J0061 As tb1_J0061"
        W_SQL &= ",tb1.J0062 As tb1_J0062"
        W_SQL &= ",tb1.J0063 As tb1_J0063"
        W_SQL &= ",tb1.J0064 As tb1_J0064"
        W_SQL &= ",tb1.J0065 As tb1_J0065"
        W_SQL &= ",tb1.J0066 As tb1_J0066"
        W_SQL &= ",tb1.J0071 As tb1_J0071"
        W_SQL &= ",tb1.J0072 As tb1_J0072"
        W_SQL &= ",tb1.J0073 As tb1_J0073"
        W_SQL &= ",tb1.J0074 As tb1_J0074"
        W_SQL &= ",tb1.J0081 As tb1_J0081"
        W_SQL &= ",tb1.J0082 As tb1_J0082"
        W_SQL &= ",tb1.J0083 As tb1_J0083"
        W_SQL &= ",tb1.J0084 As tb1_J0084"
        W_SQL &= ",tb1.J0091 As tb1_J0091"
        W_SQL &= ",tb1.J0092 As tb1_J0092"
        W_SQL &= ",tb1.J0093 As tb1_J0093"
        W_SQL &= ",tb1.J0094 As tb1_J0094"
        W_SQL &= ",tb1.J0141 As tb1_J0141"
        W_SQL &= ",tb1.J0142 As tb1_J0142"
        W_SQL &= ",tb1.J0143 As tb1_J0143"
        W_SQL &= ",tb1.J0144 As tb1_J0144"
        W_SQL &= ",tb1.J0121 As tb1_J0121"
        W_SQL &= ",tb1.J0122 As tb1_J0122"
        W_SQL &= ",tb1.J0123 As tb1_J0123"
        W_SQL &= ",tb1.J0124 As tb1_J0124"
        W_SQL &= ",tb1.J0171 As tb1_J0171"
        W_SQL &= ",tb1.J0172 As tb1_J0172"
        W_SQL &= ",tb1.J0173 As tb1_J0173"
        W_SQL &= ",tb1.J0174 As tb1_J0174"
        W_SQL &= " from JISY01 As tb1 "
        ' NENDO is compared as a quoted string with single quotes doubled. TCD goes through Val,
        ' so "13" becomes 13 and a non-numeric code such as "ab" becomes 0.
        W_SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
                " and " & _
                " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
                " and "

        ' g選択 is pasted in as a constant, so exactly one branch can be true: with 0 only the row
        ' whose HCD equals Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) matches; with 1 every HCD whose master row has SEL=1
        ' matches and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored; any other value matches nothing. AND binds tighter
        ' than OR, so each pair forms one branch.
        W_SQL &= " ((" & _
                "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                " and " & " " & g選択 & "=0 or " &
                " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                " and " & " HCD=tb1.HCD)=1 " &
                " and " & " " & g選択 & "=1" &
                ")"
        ' The closing parenthesis ends the branch group, so the HCD range 1 to 887 inclusive
        ' applies to both branches.
        W_SQL &= ") and tb1.HCD between 001 and 887 "

        ' Rows come out by year, then by insurer code, and are written in that order.
        W_SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY01CV = False

        ' The writer is created before the Try with append set to False, so an existing file is
        ' overwritten. A failure while opening it escapes without the JY01CV prefix and without
        ' running the Finally block.
        Dim objEncording = System.Text.Encoding.GetEncoding(932)
        Dim sw1 As New System.IO.StreamWriter(pPATH, False, objEncording)
        bOpen = True

        Try

            ' The header's J columns drop the _A suffix that some selected columns carry, for
            ' example J0032 for J0032_A.
            LINE = ""
            LINE &= """年度"""
            LINE &= ",""保険者番号"""
            LINE &= ",""保険者名"""
            LINE &= ",""J0021"""
            LINE &= ",""J0031"""
            LINE &= ",""J0022"""
            LINE &= ",""J0032"""
            LINE &= ",""J0023"""
            LINE &= ",""J0024"""
            LINE &= ",""J0034"""
            LINE &= ",""J0035"""
            LINE &= ",""J0036"""
            LINE &= ",""J0101"""
            LINE &= ",""J0111"""
            LINE &= ",""J0131"""
            LINE &= ",""J0134"""
            LINE &= ",""J0132"""
            LINE &= ",""J0133"""
            LINE &= ",""J0136"""
            LINE &= ",""J0137"""
            LINE &= ",""J0138"""
            LINE &= ",""J0139"""
            LINE &= ",""J0041"""
            LINE &= ",""J0042"""
            LINE &= ",""J0043"""
            LINE &= ",""J0160"""
            LINE &= ",""J0051"""
            LINE &= ",""J0052"""
            LINE &= ",""J0053"""
            LINE &= ",""J0054"""
            LINE &= ",""J0061"""
            LINE &= ",""J0062"""
            LINE &= ",""J0063"""
            LINE &= ",""J0064"""
            LINE &= ",""J0065"""
            LINE &= ",""J0066"""
            LINE &= ",""J0071"""
            LINE &= ",""J0072"""
            LINE &= ",""J0073"""
            LINE &= ",""J0074"""
            LINE &= ",""J0081"""
            LINE &= ",""J0082"""
            LINE &= ",""J0083"""
            LINE &= ",""J0084"""
            LINE &= ",""J0091"""
            LINE &= ",""J0092"""
            LINE &= ",""J0093"""
            LINE &= ",""J0094"""
            LINE &= ",""J0141"""
            LINE &= ",""J0142"""
            LINE &= ",""J0143"""
            LINE &= ",""J0144"""
            LINE &= ",""J0121"""
            LINE &= ",""J0122"""
            LINE &= ",""J0123"""
            LINE &= ",""J0124"""
            LINE &= ",""J0171"""
            LINE &= ",""J0172"""
            LINE &= ",""J0173"""
            LINE &= ",""J0174"""

            sw1.WriteLine(LINE)

            ' The SQL and -1 are handed to DBJ.ExecuteSql2, which supplies the reader that is read
            ' below.
            DB_READER = DBJ.ExecuteSql2(W_SQL, -1)

            If DB_READER.HasRows Then
                While (DB_READER.Read())

                    LINE = ""
                    ' The year is passed through GetWareki2 with the format "ggJJ年度" and written
                    ' as a quoted field.
                    LINE &= """" & _
                            GetWareki2(DB_READER("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer code is padded to three digits: 5 gives "005", and 123 stays
                    ' "123".
                    LINE &= "," & _
                            Val(DB_READER("tb1_HCD")).ToString("000")
                    ' The name is looked up by TCD and HCD. When it is found, embedded double
                    ' quotes are doubled and the field is quoted, so ab"c becomes "ab""c". When
                    ' nothing is found the field is left empty. Refer is called a second time to
                    ' get the text it just tested.
                    LINE &= "," & _
                            If(Refer("保険者マスタ", "HNM", "TCD=" & DB_READER("tb1_TCD") & " AND " & "HCD" & "=" & DB_READER("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DB_READER("tb1_TCD") & " AND " & "HCD" & "=" & DB_READER("tb1_HCD")), """", """""") & """", "")
                    ' Columns without special handling are appended unquoted, in their default
                    ' string form.
                    LINE &= "," & _
                            DB_READER("tb1_J0021")
                    LINE &= "," & _
                            DB_READER("tb1_J0031")
                    LINE &= "," & _
                            DB_READER("tb1_J0022")
                    LINE &= "," & _
                            DB_READER("tb1_J0032_A")
                    ' J0023_A is quoted only when it is non-empty; otherwise the field stays
                    ' empty.
                    LINE &= "," & _
                            If(DB_READER("tb1_J0023_A") <> "", """" & DB_READER("tb1_J0023_A") & """", "")
                    LINE &= "," & _
                            DB_READER("tb1_J0024")
                    ' Fix truncates toward zero, so 12.7 becomes 12 and -3.5 becomes -3.
                    LINE &= "," & _
                            Fix(DB_READER("tb1_J0034"))
                    LINE &= "," & _
                            DB_READER("tb1_J0035_A")
                    LINE &= "," & _
                            DB_READER("tb1_J0036_A")
                    LINE &= "," & _
                            DB_READER("tb1_J0101")
                    LINE &= "," & _
                            DB_READER("tb1_J0111")
                    LINE &= "," & _
                            DB_READER("tb1_J0131")
                    LINE &= "," & _
                            DB_READER("tb1_J0134")
                    ' The DBNull test comes first, and AndAlso skips Length on a null value; empty
                    ' or null both give an empty field.
                    LINE &= "," & _
                            If(Not IsDBNull(DB_READER("tb1_J0132")) AndAlso DB_READER("tb1_J0132").Length > 0, """" & DB_READER("tb1_J0132") & """", "")
                    LINE &= "," & _
                            DB_READER("tb1_J0133")
                    LINE &= "," & _
                            DB_READER("tb1_J0136")
                    LINE &= "," & _
                            DB_READER("tb1_J0137")
                    LINE &= "," & _
                            DB_READER("tb1_J0138")
                    LINE &= "," & _
                            DB_READER("tb1_J0139")
                    LINE &= "," & _
                            DB_READER("tb1_J0041_A")
                    LINE &= "," & _
                            DB_READER("tb1_J0042_A")
                    LINE &= "," & _
                            DB_READER("tb1_J0043")
                    LINE &= "," & _
                            DB_READER("tb1_J0160")
                    LINE &= "," & _
                            DB_READER("tb1_J0051")
                    LINE &= "," & _
                            DB_READER("tb1_J0052")
                    LINE &= "," & _
                            DB_READER("tb1_J0053")
                    LINE &= "," & _
                            DB_READER("tb1_J0054")
                    LINE &= "," & _
                            DB_READER("tb1_J0061")
                    LINE &= "," & _
                            DB_READER("tb1_J0062")
                    LINE &= "," & _
                            DB_READER("tb1_J0063")
                    LINE &= "," & _
                            DB_READER("tb1_J0064")
                    LINE &= "," & _
                            DB_READER("tb1_J0065")
                    LINE &= "," & _
                            DB_READER("tb1_J0066")
                    LINE &= "," & _
                            DB_READER("tb1_J0071")
                    LINE &= "," & _
                            DB_READER("tb1_J0072")
                    LINE &= "," & _
                            DB_READER("tb1_J0073")
                    LINE &= "," & _
                            DB_READER("tb1_J0074")
                    LINE &= "," & _
                            DB_READER("tb1_J0081")
                    LINE &= "," & _
                            DB_READER("tb1_J0082")
                    LINE &= "," & _
                            DB_READER("tb1_J0083")
                    LINE &= "," & _
                            DB_READER("tb1_J0084")
                    LINE &= "," & _
                            DB_READER("tb1_J0091")
                    LINE &= "," & _
                            DB_READER("tb1_J0092")
                    LINE &= "," & _
                            DB_READER("tb1_J0093")
                    LINE &= "," & _
                            DB_READER("tb1_J0094")
                    LINE &= "," & _
                            DB_READER("tb1_J0141")
                    LINE &= "," & _
                            DB_READER("tb1_J0142")
                    LINE &= "," & _
                            DB_READER("tb1_J0143")
                    LINE &= "," & _
                            DB_READER("tb1_J0144")
                    LINE &= "," & _
                            DB_READER("tb1_J0121")
                    LINE &= "," & _
                            DB_READER("tb1_J0122")
                    LINE &= "," & _
                            DB_READER("tb1_J0123")
                    LINE &= "," & _
                            DB_READER("tb1_J0124")
                    LINE &= "," & _
                            DB_READER("tb1_J0171")
                    LINE &= "," & _
                            DB_READER("tb1_J0172")
                    LINE &= "," & _
                            DB_READER("tb1_J0173")
                    LINE &= "," & _
                            DB_READER("tb1_J0174")

                    ' Each finished line passes through CNM_CUT before being written, and only
                    ' then is it counted.
                    sw1.WriteLine(CNM_CUT(LINE))

                    bCount = bCount + 1
                End While
            End If

            ' The normal path closes the file here and clears bOpen, so Finally does not close it
            ' again.
            sw1.Close()
            bOpen = False

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("JY01CV" & " " & ex.Message, ex)
        Finally
            If bOpen Then
                sw1.Close()
            End If

            ' This also runs after a failure. If the failure came before any data line was
            ' written, the file is deleted. If lines were already written, the partial file is
            ' kept and those lines are still added to JISCNT.
            If (bCount = 0) And (System.IO.File.Exists(pPATH) = True) Then System.IO.File.Delete(pPATH) Else JISCNT = JISCNT + bCount

            ' The reader is released whether or not the export succeeded; it stays Nothing if the
            ' query was never run.
            If DB_READER IsNot Nothing Then
                DB_READER.Dispose()
            End If
        End Try

        ' This is reached only when no exception was raised, since the Catch block always
        ' rethrows.
        JY01CV = True

    End Function
End Class
