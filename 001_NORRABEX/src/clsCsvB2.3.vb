' Exports rows of HENKT02 for one prefecture code and one fiscal-year value to a CSV file written
' in code page 932, then adds the number of data rows written to BETCNT. A query string is built
' first, a header line is written, and each reader row becomes one comma-joined line: an
' era-formatted year, a zero-padded number, a name looked up through Refer, and the raw column
' values. In the Finally block the file is deleted when it got no data rows or when an error left
' it open; BETCNT is increased only on a clean run. Any exception is rethrown with the method name
' as a prefix.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc
Imports System.Text
Imports System.IO

Partial Public Class ClsCsvB2


    '保険者データ呼び出し関数
    Public Function HB02CV2(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim dbReader As OdbcDataReader = Nothing
        Dim sql As String = ""
        Dim buf As String = ""
        ' Stays True from the moment the writer exists until the normal close, so the Finally
        ' block can tell a failed run (close the writer, delete the file) from a clean one.
        Dim fileOpened As Boolean = False
        ' Counts data lines only, not the header; it decides whether the file is kept and how much
        ' BETCNT grows.
        Dim outCnt As Integer = 0
        sql = "SELECT "
        sql = sql & " tb1.TCD As tb1_TCD"
        sql = sql & ",tb1.NENDO As tb1_NENDO"
        sql = sql & ",tb1.HCD As tb1_HCD"
        sql = sql & ",tb1.H0004 As tb1_H0004"
        sql = sql & ",tb1.H0014 As tb1_H0014"
        sql = sql & ",tb1.H0101 As tb1_H0101"
        sql = sql & ",tb1.H0105 As tb1_H0105"
        sql = sql & ",tb1.H0102 As tb1_H0102"
        sql = sql & ",tb1.H0103 As tb1_H0103"
        sql = sql & ",tb1.H0294 As tb1_H0294"
        sql = sql & ",tb1.H0005 As tb1_H0005"
        sql = sql & ",tb1.H0015 As tb1_H0015"
        sql = sql & ",tb1.H0121 As tb1_H0121"
        sql = sql & ",tb1.H0122 As tb1_H0122"
        sql = sql & ",tb1.H0123 As tb1_H0123"
        sql = sql & ",tb1.H0124 As tb1_H0124"
        sql = sql & ",tb1.H0295 As tb1_H0295"
        sql = sql & ",tb1.H0061 As tb1_H0061"
        sql = sql & ",tb1.H0062 As tb1_H0062"
        sql = sql & ",tb1.H0063 As tb1_H0063"
        sql = sql & ",tb1.H0064 As tb1_H0064"
        sql = sql & ",tb1.H0065 As tb1_H0065"
        sql = sql & ",tb1.H0071 As tb1_H0071"
        sql = sql & ",tb1.H0072 As tb1_H0072"
        sql = sql & ",tb1.H0073 As tb1_H0073"
        sql = sql & ",tb1.H0074 As tb1_H0074"
        sql = sql & ",tb1.H0075 As tb1_H0075"
        sql = sql & ",tb1.H0081 As tb1_H0081"
        sql = sql & ",tb1.H0082 As tb1_H0082"
        sql = sql & ",tb1.H0083 As tb1_H0083"
        sql = sql & ",tb1.H0084 As tb1_H0084"
        sql = sql & ",tb1.H0085 As tb1_H0085"
        sql = sql & ",tb1.H0141 As tb1_H0141"
        sql = sql & ",tb1.H0142 As tb1_H0142"
        sql = sql & ",tb1.H0143 As tb1_H0143"
        sql = sql & ",tb1.H0144 As tb1_H0144"
        sql = sql & ",tb1.H0145 As tb1_H0145"
        sql = sql & ",tb1.H0091 As tb1_H0091"
        sql = sql & ",tb1.H0092 As tb1_H0092"
        sql = sql & ",tb1.H0093 As tb1_H0093"
        sql = sql & ",tb1.H0094 As tb1_H0094"
        sql = sql & ",tb1.H0095 As tb1_H0095"

        sql = sql & " from HENKT02 As tb1 "

        ' The year text has its single quotes doubled before it is embedded, while both codes go
        ' through Val, so non-numeric input becomes 0. With g選択 = 0 only the given HCD matches;
        ' with g選択 = 1 the given HCD is ignored and every HCD whose 保険者マスタ row has SEL = 1 is
        ' taken. For example, g選択 = 1 turns the clause into "(... and 1=0) or (... and 1=1)".
        ' Either way HCD must fall between 300 and 887 inclusive.
        sql = sql & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " and " & g選択 & "=0) or " & " ((select SEL from 保険者マスタ where TCD=tb1.TCD " & " and " & " HCD=tb1.HCD)=1 " & " and " & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        ' Rows come out grouped by year and, within a year, in ascending HCD order, which is the
        ' order of the CSV lines.
        sql = sql & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        HB02CV2 = False

        ' False overwrites any existing file. The writer is created outside the Try, so if opening
        ' fails the exception is not wrapped and the Finally cleanup does not run.
        Dim sw1 As New System.IO.StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))

        fileOpened = True
        Try
            ' The header has 42 labels, one for each value written per data row.
            buf = ""
            buf = buf & """年度"""
            buf = buf & ",""保険者番号"""
            buf = buf & ",""保険者名"""
            buf = buf & ",""H0014"""
            buf = buf & ",""H0024"""
            buf = buf & ",""H0101"""
            buf = buf & ",""H0105"""
            buf = buf & ",""H0102"""
            buf = buf & ",""H0103"""
            buf = buf & ",""H0054"""
            buf = buf & ",""H0015"""
            buf = buf & ",""H0025"""
            buf = buf & ",""H0121"""
            buf = buf & ",""H0122"""
            buf = buf & ",""H0123"""
            buf = buf & ",""H0124"""
            buf = buf & ",""H0055"""
            buf = buf & ",""H0061"""
            buf = buf & ",""H0062"""
            buf = buf & ",""H0063"""
            buf = buf & ",""H0064"""
            buf = buf & ",""H0065"""
            buf = buf & ",""H0071"""
            buf = buf & ",""H0072"""
            buf = buf & ",""H0073"""
            buf = buf & ",""H0074"""
            buf = buf & ",""H0075"""
            buf = buf & ",""H0081"""
            buf = buf & ",""H0082"""
            buf = buf & ",""H0083"""
            buf = buf & ",""H0084"""
            buf = buf & ",""H0085"""
            buf = buf & ",""H0141"""
            buf = buf & ",""H0142"""
            buf = buf & ",""H0143"""
            buf = buf & ",""H0144"""
            buf = buf & ",""H0145"""
            buf = buf & ",""H0091"""
            buf = buf & ",""H0092"""
            buf = buf & ",""H0093"""
            buf = buf & ",""H0094"""
            buf = buf & ",""H0095"""

            sw1.WriteLine(buf)

            ' The second argument is passed as -1 to ExecuteSql2 on dbj; the reader it returns is
            ' read forward once.
            dbReader = dbj.ExecuteSql2(sql, -1)
            If dbReader.HasRows = True Then
                Do While dbReader.Read = True
                    ' The name field calls Refer on 保険者マスタ up to three times with the same TCD and
                    ' HCD. A DBNull or empty result leaves the field empty; any other result is
                    ' wrapped in double quotes.
                    buf = ""

                    '年度
                    If dbReader("tb1_NENDO") = "2019/01/01" Then
                        ' Only a year value equal to 2019/01/01 is moved five months forward, to
                        ' 2019/06/01, before GetWareki2 formats it with "ggJJ年度". Every other year
                        ' value is formatted as read.
                        buf = buf & """" & GetWareki2(DateAdd("M", 5, dbReader("tb1_NENDO")), "ggJJ年度") & """"
                    Else
                        buf = buf & """" & GetWareki2(dbReader("tb1_NENDO"), "ggJJ年度") & """"
                    End If
                    '保険者番号
                    buf = buf & "," & Val(dbReader("tb1_HCD")).ToString("000")
                    '保険者名
                    buf = buf & "," & If(Not IsDBNull(Refer("保険者マスタ", "HNM", "TCD=" & dbReader("tb1_TCD") & " AND " & "HCD" & "=" & dbReader("tb1_HCD"))), If(Refer("保険者マスタ", "HNM", "TCD=" & dbReader("tb1_TCD") & " AND " & "HCD" & "=" & dbReader("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & dbReader("tb1_TCD") & " AND " & "HCD" & "=" & dbReader("tb1_HCD")) & """", ""), "")
                    ' These values are appended as the reader returns them, with no quoting and no
                    ' padding. Their order matches the SELECT list, except that the HCD column is
                    ' written earlier as a three-digit string, so 300 becomes "300".
                    buf = buf & "," & dbReader("tb1_H0004")
                    buf = buf & "," & dbReader("tb1_H0014")
                    buf = buf & "," & dbReader("tb1_H0101")
                    buf = buf & "," & dbReader("tb1_H0105")
                    buf = buf & "," & dbReader("tb1_H0102")
                    buf = buf & "," & dbReader("tb1_H0103")
                    buf = buf & "," & dbReader("tb1_H0294")


                    buf = buf & "," & dbReader("tb1_H0005")
                    buf = buf & "," & dbReader("tb1_H0015")
                    buf = buf & "," & dbReader("tb1_H0121")
                    buf = buf & "," & dbReader("tb1_H0122")
                    buf = buf & "," & dbReader("tb1_H0123")
                    buf = buf & "," & dbReader("tb1_H0124")
                    buf = buf & "," & dbReader("tb1_H0295")

                    buf = buf & "," & dbReader("tb1_H0061")
                    buf = buf & "," & dbReader("tb1_H0062")
                    buf = buf & "," & dbReader("tb1_H0063")
                    buf = buf & "," & dbReader("tb1_H0064")
                    buf = buf & "," & dbReader("tb1_H0065")
                    buf = buf & "," & dbReader("tb1_H0071")
                    buf = buf & "," & dbReader("tb1_H0072")
                    buf = buf & "," & dbReader("tb1_H0073")
                    buf = buf & "," & dbReader("tb1_H0074")
                    buf = buf & "," & dbReader("tb1_H0075")
                    buf = buf & "," & dbReader("tb1_H0081")
                    buf = buf & "," & dbReader("tb1_H0082")
                    buf = buf & "," & dbReader("tb1_H0083")
                    buf = buf & "," & dbReader("tb1_H0084")
                    buf = buf & "," & dbReader("tb1_H0085")
                    buf = buf & "," & dbReader("tb1_H0141")
                    buf = buf & "," & dbReader("tb1_H0142")
                    buf = buf & "," & dbReader("tb1_H0143")
                    buf = buf & "," & dbReader("tb1_H0144")
                    buf = buf & "," & dbReader("tb1_H0145")
                    buf = buf & "," & dbReader("tb1_H0091")
                    buf = buf & "," & dbReader("tb1_H0092")
                    buf = buf & "," & dbReader("tb1_H0093")
                    buf = buf & "," & dbReader("tb1_H0094")
                    buf = buf & "," & dbReader("tb1_H0095")

                    ' The whole assembled line goes through CNM_CUT before it is written. The
                    ' header line is written without it.
                    sw1.WriteLine(CNM_CUT(buf))
                    outCnt += 1
                Loop
            End If
            ' After the normal close fileOpened becomes False, so the Finally block neither closes
            ' the writer again nor treats the run as failed. The reader is disposed again there,
            ' which is harmless after this first call.
            dbReader.Dispose()
            sw1.Close()
            fileOpened = False

        Catch ex As Exception
            ' The original exception is kept as the inner exception. Control still passes through
            ' Finally, which removes the file.
            Throw New Exception("HB02CV2 " & ex.Message, ex)
        Finally
            If dbReader IsNot Nothing Then
                dbReader.Dispose()
            End If
            ' The flag is copied before the close below, because the decision to delete the file
            ' or count the rows depends on whether the run ended early.
            Dim wErr As Boolean = fileOpened
            If fileOpened = True Then
                sw1.Close()
            End If
            ' When no data row was written, the file, which holds only the header, is deleted and
            ' BETCNT is left unchanged. If an error comes after some rows, the partial file is
            ' deleted too and those rows are not counted.
            If (outCnt = 0 Or wErr) And System.IO.File.Exists(pPATH) Then
                System.IO.File.Delete(pPATH)
            ElseIf Not wErr Then
                BETCNT = BETCNT + outCnt
            End If

        End Try

        ' This line is reached only when no exception escaped, so the caller gets True even when
        ' no row matched and the file was deleted.
        HB02CV2 = True


    End Function

End Class
