' Exports rows of the JISKT02 and JISK042B tables to CSV files in code page 932 (Shift_JIS), one
' function per table, both built the same way. Each function builds a SELECT filtered by year,
' prefecture code and insurer, writes a quoted header row, then streams each database row as one
' CSV line through CNM_CUT. Rows come from DBJ.ExecuteSql2, and each row's insurer name is looked
' up in 保険者マスタ with Refer. Afterwards a file with no data rows is deleted; otherwise its row count
' is added to the class field JISCNT, which both functions add to and neither resets.
Option Explicit On
Option Strict Off

Imports System.Math
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Data.Odbc
Imports System.Web.UI


Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the JISKT02 rows for one year and prefecture code to pPATH. g選択 picks the insurer
    ''' filter: 0 exports only the insurer whose code is pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 exports every insurer
    ''' whose 保険者マスタ row has SEL=1. Any other value matches no rows, so the file is removed. The
    ''' function returns True or throws; False is never returned.
    ''' </summary>
    Public Function JB02CV2(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RecData2 As OdbcDataReader = Nothing
        Dim strSQLjcsv As String = ""
        Dim strWRK As String = ""
        ' True while the writer is open and the normal path has not yet closed it, so Finally
        ' knows whether it must still close it.
        Dim tp As Boolean = False
        ' Counts data rows only, not the header; Finally uses it to decide between deleting the
        ' file and adding to JISCNT.
        Dim nRID As Integer = 0
        Dim Sr As StreamWriter
        JB02CV2 = False

        ' Every column gets a tb1_ alias, and the loop reads each value by that alias, so a column
        ' added here must be read there under the same name.
        strSQLjcsv = "SELECT "
        strSQLjcsv = strSQLjcsv & " tb1.TCD As tb1_TCD"
        strSQLjcsv = strSQLjcsv & ",tb1.NENDO As tb1_NENDO"
        strSQLjcsv = strSQLjcsv & ",tb1.HCD As tb1_HCD"
        strSQLjcsv = strSQLjcsv & ",tb1.J0004 As tb1_J0004"
        strSQLjcsv = strSQLjcsv & ",tb1.J0014 As tb1_J0014"
        strSQLjcsv = strSQLjcsv & ",tb1.J0101 As tb1_J0101"
        strSQLjcsv = strSQLjcsv & ",tb1.J0105 As tb1_J0105"
        strSQLjcsv = strSQLjcsv & ",tb1.J0102 As tb1_J0102"
        strSQLjcsv = strSQLjcsv & ",tb1.J0103 As tb1_J0103"
        strSQLjcsv = strSQLjcsv & ",tb1.J0294 As tb1_J0294"
        strSQLjcsv = strSQLjcsv & ",tb1.J0005 As tb1_J0005"
        strSQLjcsv = strSQLjcsv & ",tb1.J0015 As tb1_J0015"
        strSQLjcsv = strSQLjcsv & ",tb1.J0121 As tb1_J0121"
        strSQLjcsv = strSQLjcsv & ",tb1.J0122 As tb1_J0122"
        strSQLjcsv = strSQLjcsv & ",tb1.J0123 As tb1_J0123"
        strSQLjcsv = strSQLjcsv & ",tb1.J0124 As tb1_J0124"
        strSQLjcsv = strSQLjcsv & ",tb1.J0295 As tb1_J0295"
        strSQLjcsv = strSQLjcsv & ",tb1.J0061 As tb1_J0061"
        strSQLjcsv = strSQLjcsv & ",tb1.J0062 As tb1_J0062"
        strSQLjcsv = strSQLjcsv & ",tb1.J0063 As tb1_J0063"
        strSQLjcsv = strSQLjcsv & ",tb1.J0064 As tb1_J0064"
        strSQLjcsv = strSQLjcsv & ",tb1.J0065 As tb1_J0065"
        strSQLjcsv = strSQLjcsv & ",tb1.J0071 As tb1_J0071"
        strSQLjcsv = strSQLjcsv & ",tb1.J0072 As tb1_J0072"
        strSQLjcsv = strSQLjcsv & ",tb1.J0073 As tb1_J0073"
        strSQLjcsv = strSQLjcsv & ",tb1.J0074 As tb1_J0074"
        strSQLjcsv = strSQLjcsv & ",tb1.J0075 As tb1_J0075"
        strSQLjcsv = strSQLjcsv & ",tb1.J0081 As tb1_J0081"
        strSQLjcsv = strSQLjcsv & ",tb1.J0082 As tb1_J0082"
        strSQLjcsv = strSQLjcsv & ",tb1.J0083 As tb1_J0083"
        strSQLjcsv = strSQLjcsv & ",tb1.J0084 As tb1_J0084"
        strSQLjcsv = strSQLjcsv & ",tb1.J0085 As tb1_J0085"
        strSQLjcsv = strSQLjcsv & ",tb1.J0141 As tb1_J0141"
        strSQLjcsv = strSQLjcsv & ",tb1.J0142 As tb1_J0142"
        strSQLjcsv = strSQLjcsv & ",tb1.J0143 As tb1_J0143"
        strSQLjcsv = strSQLjcsv & ",tb1.J0144 As tb1_J0144"
        strSQLjcsv = strSQLjcsv & ",tb1.J0145 As tb1_J0145"
        strSQLjcsv = strSQLjcsv & ",tb1.J0091 As tb1_J0091"
        strSQLjcsv = strSQLjcsv & ",tb1.J0092 As tb1_J0092"
        strSQLjcsv = strSQLjcsv & ",tb1.J0093 As tb1_J0093"
        strSQLjcsv = strSQLjcsv & ",tb1.J0094 As tb1_J0094"
        strSQLjcsv = strSQLjcsv & ",tb1.J0095 As tb1_J0095"
        strSQLjcsv = strSQLjcsv & " from JISKT02 As tb1 "
        ' NENDO is compared as text with single quotes doubled, e.g. a'b becomes 'a''b'. TCD and
        ' HCD pass through Val, which keeps the leading number or yields 0, e.g. "13" gives 13 and
        ' "ab" gives 0. g選択 is inlined as a constant, so with 1 the text reads 1=0 and 1=1: the
        ' HCD parameter is ignored and the SEL subquery decides. The 300–887 range applies in both
        ' modes.
        strSQLjcsv = strSQLjcsv & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & _
                                  " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & _
                                  " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & g選択 & "=0) or " & _
                                  " ((select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                  " and " & " HCD=tb1.HCD)=1 " & " and " & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        ' Sorting by year, then insurer code, fixes the line order in the file.
        strSQLjcsv = strSQLjcsv & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        Dim myEncoding_jcsv As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opened before the Try with append False, so an existing file at pPATH is overwritten
        ' even if the query later fails; if this constructor throws, Finally is not entered.
        Sr = New StreamWriter(pPATH, False, myEncoding_jcsv)
        tp = True
        Try

            strWRK = ""
            ' The header is written before the query runs and is not counted in nRID.
            strWRK = strWRK & """年度"""
            strWRK = strWRK & ",""保険者番号"""
            strWRK = strWRK & ",""保険者名"""

            ' Each label pairs by position with the value appended at the same place in the row
            ' loop.
            strWRK = strWRK & ",""J0014"""
            strWRK = strWRK & ",""J0024"""
            strWRK = strWRK & ",""J0101"""
            strWRK = strWRK & ",""J0105"""
            strWRK = strWRK & ",""J0102"""
            strWRK = strWRK & ",""J0103"""
            strWRK = strWRK & ",""J0054"""
            strWRK = strWRK & ",""J0015"""
            strWRK = strWRK & ",""J0025"""
            strWRK = strWRK & ",""J0121"""
            strWRK = strWRK & ",""J0122"""
            strWRK = strWRK & ",""J0123"""
            strWRK = strWRK & ",""J0124"""
            strWRK = strWRK & ",""J0055"""
            strWRK = strWRK & ",""J0061"""
            strWRK = strWRK & ",""J0062"""
            strWRK = strWRK & ",""J0063"""
            strWRK = strWRK & ",""J0064"""
            strWRK = strWRK & ",""J0065"""
            strWRK = strWRK & ",""J0071"""
            strWRK = strWRK & ",""J0072"""
            strWRK = strWRK & ",""J0073"""
            strWRK = strWRK & ",""J0074"""
            strWRK = strWRK & ",""J0075"""
            strWRK = strWRK & ",""J0081"""
            strWRK = strWRK & ",""J0082"""
            strWRK = strWRK & ",""J0083"""
            strWRK = strWRK & ",""J0084"""
            strWRK = strWRK & ",""J0085"""
            strWRK = strWRK & ",""J0141"""
            strWRK = strWRK & ",""J0142"""
            strWRK = strWRK & ",""J0143"""
            strWRK = strWRK & ",""J0144"""
            strWRK = strWRK & ",""J0145"""
            strWRK = strWRK & ",""J0091"""
            strWRK = strWRK & ",""J0092"""
            strWRK = strWRK & ",""J0093"""
            strWRK = strWRK & ",""J0094"""
            strWRK = strWRK & ",""J0095"""

            Sr.WriteLine(strWRK)

            ' The reader is disposed in Finally whether or not the loop completes.
            RecData2 = DBJ.ExecuteSql2(strSQLjcsv, -1)

            ' With no rows the loop is skipped, nRID stays 0, and Finally removes the header-only
            ' file.
            If RecData2.HasRows Then

                Do Until RecData2.Read() = False


                    strWRK = ""
                    ' The year is quoted and formatted by GetWareki2 with the ggJJ年度 pattern.
                    strWRK = strWRK & """" & GetWareki2(RecData2("tb1_NENDO"), "ggJJ年度") & """"
                    ' Pads to at least three digits, unquoted; within the 300–887 filter codes
                    ' already have three, e.g. 312 stays "312".
                    strWRK = strWRK & "," & Val(RecData2("tb1_HCD")).ToString("000")
                    ' Refer runs twice for the same row, once to test for an empty name and once
                    ' to write it. A non-empty name is quoted with inner double quotes doubled,
                    ' e.g. A"B becomes "A""B"; an empty name leaves an empty field.
                    strWRK = strWRK & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RecData2("tb1_TCD") & " AND " & "HCD" & "=" & RecData2("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RecData2("tb1_TCD") & " AND " & "HCD" & "=" & RecData2("tb1_HCD")), """", """""") & """", "")

                    ' Data columns are appended unquoted, as the reader returns them.
                    strWRK = strWRK & "," & RecData2("tb1_J0004")
                    strWRK = strWRK & "," & RecData2("tb1_J0014")
                    strWRK = strWRK & "," & RecData2("tb1_J0101")
                    strWRK = strWRK & "," & RecData2("tb1_J0105")
                    strWRK = strWRK & "," & RecData2("tb1_J0102")
                    strWRK = strWRK & "," & RecData2("tb1_J0103")
                    strWRK = strWRK & "," & RecData2("tb1_J0294")
                    strWRK = strWRK & "," & RecData2("tb1_J0005")
                    strWRK = strWRK & "," & RecData2("tb1_J0015")
                    strWRK = strWRK & "," & RecData2("tb1_J0121")
                    strWRK = strWRK & "," & RecData2("tb1_J0122")
                    strWRK = strWRK & "," & RecData2("tb1_J0123")
                    strWRK = strWRK & "," & RecData2("tb1_J0124")
                    strWRK = strWRK & "," & RecData2("tb1_J0295")
                    strWRK = strWRK & "," & RecData2("tb1_J0061")
                    strWRK = strWRK & "," & RecData2("tb1_J0062")
                    strWRK = strWRK & "," & RecData2("tb1_J0063")
                    strWRK = strWRK & "," & RecData2("tb1_J0064")
                    strWRK = strWRK & "," & RecData2("tb1_J0065")
                    strWRK = strWRK & "," & RecData2("tb1_J0071")
                    strWRK = strWRK & "," & RecData2("tb1_J0072")
                    strWRK = strWRK & "," & RecData2("tb1_J0073")
                    strWRK = strWRK & "," & RecData2("tb1_J0074")
                    strWRK = strWRK & "," & RecData2("tb1_J0075")
                    strWRK = strWRK & "," & RecData2("tb1_J0081")
                    strWRK = strWRK & "," & RecData2("tb1_J0082")
                    strWRK = strWRK & "," & RecData2("tb1_J0083")
                    strWRK = strWRK & "," & RecData2("tb1_J0084")
                    strWRK = strWRK & "," & RecData2("tb1_J0085")
                    strWRK = strWRK & "," & RecData2("tb1_J0141")
                    strWRK = strWRK & "," & RecData2("tb1_J0142")
                    strWRK = strWRK & "," & RecData2("tb1_J0143")
                    strWRK = strWRK & "," & RecData2("tb1_J0144")
                    strWRK = strWRK & "," & RecData2("tb1_J0145")
                    strWRK = strWRK & "," & RecData2("tb1_J0091")
                    strWRK = strWRK & "," & RecData2("tb1_J0092")
                    strWRK = strWRK & "," & RecData2("tb1_J0093")
                    strWRK = strWRK & "," & RecData2("tb1_J0094")
                    strWRK = strWRK & "," & RecData2("tb1_J0095")

                    ' Only data lines pass through CNM_CUT; the header line is written as built.
                    Sr.WriteLine(CNM_CUT(strWRK))

                    ' Incremented only after WriteLine returns, so a failing row is not counted.
                    nRID += 1


                Loop

            End If

            ' Closing on the normal path flushes the file before Finally checks nRID, and clearing
            ' tp stops Finally from closing it again.
            Sr.Close()
            tp = False

            Exit Try

        Catch ex As Exception
            ' The message is prefixed with the function name and the original is kept as
            ' InnerException; Finally still runs before the exception leaves.
            Throw New Exception("JB02CV2 " & ex.Message, ex)
        Finally
            ' Reached only after an exception before the normal close, so the file is released
            ' before it may be deleted.
            If tp = True Then
                Sr.Close()
            End If

            'CSVファイルが作成されてない時は削除
            If nRID = 0 And System.IO.File.Exists(pPATH) = True Then
                ' Runs when no data rows were written, including when the query throws before the
                ' first row.
                System.IO.File.Delete(pPATH)
            Else
                ' After an exception past the first row this branch also runs, so the file with
                ' the rows written so far stays and those rows still go into JISCNT.
                JISCNT += nRID
            End If

            If RecData2 Is Nothing = False Then
                RecData2.Dispose()
            End If
        End Try
        JB02CV2 = True
    End Function

    ''' <summary>
    ''' Writes the JISK042B rows to pPATH with the same parameters, filter modes, result and cleanup
    ''' as JB02CV2, but with its own column set.
    ''' </summary>
    Public Function JK0402BCV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        Dim RecData2 As OdbcDataReader = Nothing
        Dim strSQLjcsv As String = ""
        Dim strWRK As String = ""
        Dim tp As Boolean = False
        Dim nRID As Integer = 0
        Dim Sr As StreamWriter
        JK0402BCV = False

        strSQLjcsv = "SELECT "
        strSQLjcsv = strSQLjcsv & " tb1.TCD As tb1_TCD"
        strSQLjcsv = strSQLjcsv & ",tb1.NENDO As tb1_NENDO"
        strSQLjcsv = strSQLjcsv & ",tb1.HCD As tb1_HCD"
        strSQLjcsv = strSQLjcsv & ",tb1.J0011 As tb1_J0011"
        strSQLjcsv = strSQLjcsv & ",tb1.J0012 As tb1_J0012"
        strSQLjcsv = strSQLjcsv & ",tb1.J0021 As tb1_J0021"
        strSQLjcsv = strSQLjcsv & ",tb1.J0022 As tb1_J0022"
        strSQLjcsv = strSQLjcsv & ",tb1.J0071 As tb1_J0071"
        strSQLjcsv = strSQLjcsv & ",tb1.J0072 As tb1_J0072"
        strSQLjcsv = strSQLjcsv & ",tb1.J0051 As tb1_J0051"
        strSQLjcsv = strSQLjcsv & ",tb1.J0052 As tb1_J0052"
        strSQLjcsv = strSQLjcsv & ",tb1.J0031 As tb1_J0031"
        strSQLjcsv = strSQLjcsv & ",tb1.J0032 As tb1_J0032"
        strSQLjcsv = strSQLjcsv & ",tb1.J0041 As tb1_J0041"
        strSQLjcsv = strSQLjcsv & ",tb1.J0042 As tb1_J0042"
        strSQLjcsv = strSQLjcsv & ",tb1.J0091 As tb1_J0091"
        strSQLjcsv = strSQLjcsv & ",tb1.J0092 As tb1_J0092"
        strSQLjcsv = strSQLjcsv & ",tb1.J0061 As tb1_J0061"
        strSQLjcsv = strSQLjcsv & ",tb1.J0062 As tb1_J0062"
        strSQLjcsv = strSQLjcsv & " from JISK042B As tb1 "
        ' These parentheses differ from JB02CV2's, but the result is the same because SQL applies
        ' AND before OR.
        strSQLjcsv = strSQLjcsv & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & " and " & _
                                  " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & " and " & _
                                  " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & " and " & " " & g選択 & "=0 or " & _
                                  " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                  " and " & " HCD=tb1.HCD)=1 " & " and " & " " & g選択 & "=1)) and tb1.HCD between 300 and 887 "
        strSQLjcsv = strSQLjcsv & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        Dim myEncoding_jcsv As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        Sr = New StreamWriter(pPATH, False, myEncoding_jcsv)
        tp = True
        Try

            strWRK = ""
            strWRK = strWRK & """年度"""
            strWRK = strWRK & ",""保険者番号"""
            strWRK = strWRK & ",""保険者名"""

            ' Here the labels are the same codes as the selected columns, in the same order, so a
            ' column change means editing both lists and the row loop.
            strWRK = strWRK & ",""J0011"""
            strWRK = strWRK & ",""J0012"""
            strWRK = strWRK & ",""J0021"""
            strWRK = strWRK & ",""J0022"""
            strWRK = strWRK & ",""J0071"""
            strWRK = strWRK & ",""J0072"""
            strWRK = strWRK & ",""J0051"""
            strWRK = strWRK & ",""J0052"""
            strWRK = strWRK & ",""J0031"""
            strWRK = strWRK & ",""J0032"""
            strWRK = strWRK & ",""J0041"""
            strWRK = strWRK & ",""J0042"""
            strWRK = strWRK & ",""J0091"""
            strWRK = strWRK & ",""J0092"""
            strWRK = strWRK & ",""J0061"""
            strWRK = strWRK & ",""J0062"""

            Sr.WriteLine(strWRK)

            ' Executed only after the header is written, so a query error leaves a header-only
            ' file that Finally then deletes.
            RecData2 = DBJ.ExecuteSql2(strSQLjcsv, -1)

            If RecData2.HasRows Then

                Do Until RecData2.Read() = False


                    strWRK = ""
                    ' Year, padded insurer code and quoted insurer name are built the same way as
                    ' in JB02CV2.
                    strWRK = strWRK & """" & GetWareki2(RecData2("tb1_NENDO"), "ggJJ年度") & """"
                    strWRK = strWRK & "," & Val(RecData2("tb1_HCD")).ToString("000")
                    strWRK = strWRK & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RecData2("tb1_TCD") & " AND " & "HCD" & "=" & RecData2("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RecData2("tb1_TCD") & " AND " & "HCD" & "=" & RecData2("tb1_HCD")), """", """""") & """", "")

                    strWRK = strWRK & "," & RecData2("tb1_J0011")
                    strWRK = strWRK & "," & RecData2("tb1_J0012")
                    strWRK = strWRK & "," & RecData2("tb1_J0021")
                    strWRK = strWRK & "," & RecData2("tb1_J0022")
                    strWRK = strWRK & "," & RecData2("tb1_J0071")
                    strWRK = strWRK & "," & RecData2("tb1_J0072")
                    strWRK = strWRK & "," & RecData2("tb1_J0051")
                    strWRK = strWRK & "," & RecData2("tb1_J0052")
                    strWRK = strWRK & "," & RecData2("tb1_J0031")
                    strWRK = strWRK & "," & RecData2("tb1_J0032")
                    strWRK = strWRK & "," & RecData2("tb1_J0041")
                    strWRK = strWRK & "," & RecData2("tb1_J0042")
                    strWRK = strWRK & "," & RecData2("tb1_J0091")
                    strWRK = strWRK & "," & RecData2("tb1_J0092")
                    strWRK = strWRK & "," & RecData2("tb1_J0061")
                    strWRK = strWRK & "," & RecData2("tb1_J0062")

                    ' CNM_CUT is applied to each data line, as in JB02CV2.
                    Sr.WriteLine(CNM_CUT(strWRK))

                    nRID += 1


                Loop

            End If

            ' Flushes and closes before Finally decides whether to keep the file.
            Sr.Close()
            tp = False

            Exit Try

        Catch ex As Exception
            ' Prefixes the function name and keeps the original as InnerException.
            Throw New Exception("JK0402BCV " & ex.Message, ex)
        Finally
            If tp = True Then
                Sr.Close()
            End If

            'CSVファイルが作成されてない時は削除
            If nRID = 0 And System.IO.File.Exists(pPATH) = True Then
                ' Removes the file when no data rows were written.
                System.IO.File.Delete(pPATH)
            Else
                ' Adds this file's row count to the total that JB02CV2 also adds to.
                JISCNT += nRID
            End If

            ' The reader stays Nothing if the writer or the header fails before the query runs,
            ' hence the check.
            If RecData2 Is Nothing = False Then
                RecData2.Dispose()
            End If
        End Try
        JK0402BCV = True
    End Function


End Class
