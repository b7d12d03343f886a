' Exports rows of the JISY10 table for one fiscal year and prefecture into Shift-JIS CSV files,
' with one function for DIV 2 rows and one for DIV 3 rows. Each function builds its SELECT text,
' opens the output file and writes a quoted header. It then reads rows through DBJ.ExecuteSql2 and
' looks up each insurer name with Refer before writing each line through CNM_CUT. The two
' functions share the JISCNT counter, which grows by the number of data rows written. A file that
' ends up with no data rows is deleted.
Option Explicit On
Imports System.Data.Odbc
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.Security
Imports System.IO
Imports Microsoft.VisualBasic
Partial Public Class FPDCLASSjcsv

    'JY09003CV
    ''' <summary>
    ''' Writes the DIV 2 rows of JISY10 for one fiscal year and prefecture to a CSV at pPATH. With
    ''' g選択=0 it writes a single insurer, and with g選択=1 it writes every insurer whose master row
    ''' has SEL=1.
    ''' </summary>
    Function JY09003CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block disposes the reader only if the query actually
        ' ran.
        Dim myReader1 As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim wstr As String = ""
        ' True while writer1 still needs closing; the normal path closes it and clears this, so
        ' Finally closes it only when an exception interrupted the Try.
        Dim OpenFlag As Boolean
        ' Counts data rows written, excluding the header; Finally uses zero to decide whether the
        ' file is deleted.
        Dim Cnt As Integer
        OpenFlag = False
        Cnt = 0
        SQLtxt = "SELECT "
        SQLtxt = SQLtxt & " tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.J0111 As tb1_J0111"
        SQLtxt = SQLtxt & ",tb1.J0121 As tb1_J0121"
        SQLtxt = SQLtxt & ",tb1.J0131 As tb1_J0131"
        SQLtxt = SQLtxt & ",tb1.J0132 As tb1_J0132"
        SQLtxt = SQLtxt & ",tb1.J0133 As tb1_J0133"
        SQLtxt = SQLtxt & ",tb1.J0211 As tb1_J0211"
        SQLtxt = SQLtxt & ",tb1.J0221 As tb1_J0221"
        SQLtxt = SQLtxt & ",tb1.J0231 As tb1_J0231"
        SQLtxt = SQLtxt & ",tb1.J0232 As tb1_J0232"
        SQLtxt = SQLtxt & ",tb1.J0233 As tb1_J0233"
        SQLtxt = SQLtxt & ",tb1.J0311 As tb1_J0311"
        SQLtxt = SQLtxt & ",tb1.J0321 As tb1_J0321"
        SQLtxt = SQLtxt & ",tb1.J0331 As tb1_J0331"
        SQLtxt = SQLtxt & ",tb1.J0332 As tb1_J0332"
        SQLtxt = SQLtxt & ",tb1.J0333 As tb1_J0333"
        SQLtxt = SQLtxt & ",tb1.J0411 As tb1_J0411"
        SQLtxt = SQLtxt & ",tb1.J0421 As tb1_J0421"
        SQLtxt = SQLtxt & ",tb1.J0431 As tb1_J0431"
        SQLtxt = SQLtxt & ",tb1.J0432 As tb1_J0432"
        SQLtxt = SQLtxt & ",tb1.J0433 As tb1_J0433"
        SQLtxt = SQLtxt & ",tb1.J0511 As tb1_J0511"
        SQLtxt = SQLtxt & ",tb1.J0521 As tb1_J0521"
        SQLtxt = SQLtxt & ",tb1.J0531 As tb1_J0531"
        SQLtxt = SQLtxt & ",tb1.J0532 As tb1_J0532"
        SQLtxt = SQLtxt & ",tb1.J0533 As tb1_J0533"

        SQLtxt = SQLtxt & " from JISY10 As tb1 "
        ' The year is embedded as a quoted literal with single quotes doubled; the prefecture and
        ' insurer numbers go through Val, so "13abc" becomes 13 and non-numeric text becomes 0.
        SQLtxt = SQLtxt & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' g選択 is written into the SQL as a literal, so the database picks the branch. Because AND
        ' binds tighter than OR, with g選択=0 and insurer "5" the text reads "HCD=5 and 0=0 or
        ' (...)=1 and 0=1", and only the first branch can match. With g選択=1, a row matches only
        ' when 保険者マスタ has SEL=1 for the same TCD and HCD.
        SQLtxt = SQLtxt & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))"
        ' Applies in both modes, so a single insurer number outside 1 to 299 returns no rows and
        ' its file is removed.
        SQLtxt = SQLtxt & " and tb1.HCD between 001 and 299 "
        SQLtxt = SQLtxt & " and  tb1.DIV=02"
        SQLtxt = SQLtxt & " "

        ' NENDO is fixed by the filter, so rows effectively come out in insurer-number order.
        SQLtxt = SQLtxt & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Failures surface as exceptions rather than a False result; the function returns True
        ' whenever it returns normally.
        JY09003CV = False
        'CSVファイル設定 
        Dim CsvFileEncod As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        ' Overwrites any existing file, and code page 932 is Shift-JIS. The constructor is outside
        ' the Try, so a bad path throws without the function-name prefix and skips the Finally
        ' cleanup.
        Dim writer1 As New System.IO.StreamWriter(pPATH, False, CsvFileEncod)
        OpenFlag = True


        Try
            'ヘッダーの作成

            wstr = ""

            ' The header order must match the field order built per row below: year, insurer
            ' number, insurer name, then the J columns in the same sequence.
            wstr = wstr & """年度"""
            wstr = wstr & "," & """保険者番号"""
            wstr = wstr & "," & """保険者名"""
            wstr = wstr & "," & """J0111"""
            wstr = wstr & "," & """J0121"""
            wstr = wstr & "," & """J0131"""
            wstr = wstr & "," & """J0132"""
            wstr = wstr & "," & """J0133"""
            wstr = wstr & "," & """J0211"""
            wstr = wstr & "," & """J0221"""
            wstr = wstr & "," & """J0231"""
            wstr = wstr & "," & """J0232"""
            wstr = wstr & "," & """J0233"""
            wstr = wstr & "," & """J0311"""
            wstr = wstr & "," & """J0321"""
            wstr = wstr & "," & """J0331"""
            wstr = wstr & "," & """J0332"""
            wstr = wstr & "," & """J0333"""
            wstr = wstr & "," & """J0411"""
            wstr = wstr & "," & """J0421"""
            wstr = wstr & "," & """J0431"""
            wstr = wstr & "," & """J0432"""
            wstr = wstr & "," & """J0433"""
            wstr = wstr & "," & """J0511"""
            wstr = wstr & "," & """J0521"""

            wstr = wstr & "," & """J0531"""
            wstr = wstr & "," & """J0532"""
            wstr = wstr & "," & """J0533"""


            ' The header is written before querying, so an empty result still creates the file
            ' until Finally deletes it.
            writer1.WriteLine(wstr)

            myReader1 = DBJ.ExecuteSql2(SQLtxt, -1)

            If myReader1.HasRows Then
                '対象データあり
                Do While (myReader1.Read())
                    wstr = ""
                    ' GetWareki2 renders the year text with the era format ggJJ年度, and the result
                    ' is quoted.
                    wstr = wstr & """" & GetWareki2(CStr(myReader1("tb1_NENDO")), "ggJJ年度") & """"

                    ' Pads to three digits, so HCD 7 is written as 007.
                    wstr = wstr & "," & Val(myReader1("tb1_HCD")).ToString("000")
                    ' Refer runs twice with the same condition, once to test for a non-empty name
                    ' and once to fetch it. Embedded double quotes are doubled, so a"b becomes
                    ' "a""b". A missing name leaves an empty, unquoted field.
                    wstr = wstr & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader1("tb1_TCD") & " AND " & "HCD" & "=" & myReader1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader1("tb1_TCD") & " AND " & "HCD" & "=" & myReader1("tb1_HCD")), """", """""") & """", "")

                    wstr = wstr & "," & myReader1("tb1_J0111")
                    wstr = wstr & "," & myReader1("tb1_J0121")
                    wstr = wstr & "," & myReader1("tb1_J0131")
                    ' Truncates toward zero at eight decimals, then always prints eight digits.
                    ' For example, 0.123456789 × 1e8 gives 12345678.9, Fix gives 12345678, and the
                    ' output is 0.12345678. A value of 0.5 prints as 0.50000000, and -0.123456789
                    ' prints as -0.12345678. The other J fields are written exactly as the reader
                    ' returns them.
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0132")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0133")


                    wstr = wstr & "," & myReader1("tb1_J0211")
                    wstr = wstr & "," & myReader1("tb1_J0221")
                    wstr = wstr & "," & myReader1("tb1_J0231")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0232")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0233")

                    wstr = wstr & "," & myReader1("tb1_J0311")
                    wstr = wstr & "," & myReader1("tb1_J0321")
                    wstr = wstr & "," & myReader1("tb1_J0331")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0332")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0333")

                    wstr = wstr & "," & myReader1("tb1_J0411")
                    wstr = wstr & "," & myReader1("tb1_J0421")
                    wstr = wstr & "," & myReader1("tb1_J0431")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0432")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0433")

                    wstr = wstr & "," & myReader1("tb1_J0511")
                    wstr = wstr & "," & myReader1("tb1_J0521")
                    wstr = wstr & "," & myReader1("tb1_J0531")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0532")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0533")


                    ' Only data rows pass through CNM_CUT; the header line is written unchanged.
                    writer1.WriteLine(CNM_CUT(wstr))
                    Cnt = Cnt + 1
                Loop
            End If
            ' Closing here flushes the file, and clearing OpenFlag stops Finally from closing it a
            ' second time.
            writer1.Close()
            OpenFlag = False
        Catch ex As Exception
            ' Prefixes the function name and keeps the original exception as InnerException.
            Throw New Exception("JY09003CV " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                writer1.Close()     'Fileクローズ
            End If
            ' Also runs after an exception. A file with some rows already written is then kept,
            ' and those rows still count toward JISCNT.
            If Cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + Cnt
            End If
            'オブジェクトの解放
            If myReader1 IsNot Nothing Then
                myReader1.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the Try.
        JY09003CV = True
    End Function

    'JY09004CV
    Function JY09004CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Follows the same flow as JY09003CV but selects DIV 3 rows and exports only the J02, J03
        ' and J05 column groups; the J01 and J04 groups appear nowhere in the query, header or
        ' rows.
        Dim myReader1 As OdbcDataReader = Nothing
        Dim SQLtxt As String = ""
        Dim wstr As String = ""
        Dim OpenFlag As Boolean
        Dim Cnt As Integer
        OpenFlag = False
        Cnt = 0
        SQLtxt = "SELECT "
        SQLtxt = SQLtxt & " tb1.TCD As tb1_TCD"
        SQLtxt = SQLtxt & ",tb1.NENDO As tb1_NENDO"
        SQLtxt = SQLtxt & ",tb1.HCD As tb1_HCD"
        SQLtxt = SQLtxt & ",tb1.J0211 As tb1_J0211"
        SQLtxt = SQLtxt & ",tb1.J0221 As tb1_J0221"
        SQLtxt = SQLtxt & ",tb1.J0231 As tb1_J0231"
        SQLtxt = SQLtxt & ",tb1.J0232 As tb1_J0232"
        SQLtxt = SQLtxt & ",tb1.J0233 As tb1_J0233"
        SQLtxt = SQLtxt & ",tb1.J0311 As tb1_J0311"
        SQLtxt = SQLtxt & ",tb1.J0321 As tb1_J0321"
        SQLtxt = SQLtxt & ",tb1.J0331 As tb1_J0331"
        SQLtxt = SQLtxt & ",tb1.J0332 As tb1_J0332"
        SQLtxt = SQLtxt & ",tb1.J0333 As tb1_J0333"
        SQLtxt = SQLtxt & ",tb1.J0511 As tb1_J0511"
        SQLtxt = SQLtxt & ",tb1.J0521 As tb1_J0521"
        SQLtxt = SQLtxt & ",tb1.J0531 As tb1_J0531"
        SQLtxt = SQLtxt & ",tb1.J0532 As tb1_J0532"
        SQLtxt = SQLtxt & ",tb1.J0533 As tb1_J0533"

        SQLtxt = SQLtxt & " from JISY10 As tb1 "
        SQLtxt = SQLtxt & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQLtxt = SQLtxt & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' Uses the same single-insurer versus SEL=1 selection as JY09003CV, driven by the g選択
        ' literal.
        SQLtxt = SQLtxt & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0 or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))"
        SQLtxt = SQLtxt & " and tb1.HCD between 001 and 299 "
        ' Only the DIV value differs from JY09003CV; the year, prefecture, insurer and HCD range
        ' filters are identical.
        SQLtxt = SQLtxt & " and  tb1.DIV=03"
        SQLtxt = SQLtxt & " "

        SQLtxt = SQLtxt & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY09004CV = False
        'CSVファイル設定 
        Dim CsvFileEncod As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)

        Dim writer1 As New System.IO.StreamWriter(pPATH, False, CsvFileEncod)
        OpenFlag = True


        Try
            'ヘッダーの作成

            wstr = ""

            wstr = wstr & """年度"""
            wstr = wstr & "," & """保険者番号"""
            wstr = wstr & "," & """保険者名"""
            ' These header groups must stay in the same order as the fields appended from the
            ' reader below.
            wstr = wstr & "," & """J0211"""
            wstr = wstr & "," & """J0221"""
            wstr = wstr & "," & """J0231"""
            wstr = wstr & "," & """J0232"""
            wstr = wstr & "," & """J0233"""
            wstr = wstr & "," & """J0311"""
            wstr = wstr & "," & """J0321"""
            wstr = wstr & "," & """J0331"""
            wstr = wstr & "," & """J0332"""
            wstr = wstr & "," & """J0333"""

            wstr = wstr & "," & """J0511"""
            wstr = wstr & "," & """J0521"""
            wstr = wstr & "," & """J0531"""
            wstr = wstr & "," & """J0532"""
            wstr = wstr & "," & """J0533"""


            writer1.WriteLine(wstr)

            ' Like the header, the query runs inside the Try, so its errors are wrapped with the
            ' JY09004CV prefix.
            myReader1 = DBJ.ExecuteSql2(SQLtxt, -1)

            If myReader1.HasRows Then
                '対象データあり
                Do While (myReader1.Read())
                    wstr = ""
                    wstr = wstr & """" & GetWareki2(CStr(myReader1("tb1_NENDO")), "ggJJ年度") & """"

                    wstr = wstr & "," & Val(myReader1("tb1_HCD")).ToString("000")
                    wstr = wstr & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & myReader1("tb1_TCD") & " AND " & "HCD" & "=" & myReader1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & myReader1("tb1_TCD") & " AND " & "HCD" & "=" & myReader1("tb1_HCD")), """", """""") & """", "")

                    wstr = wstr & "," & myReader1("tb1_J0211")
                    wstr = wstr & "," & myReader1("tb1_J0221")
                    wstr = wstr & "," & myReader1("tb1_J0231")
                    ' Uses the same eight-decimal truncation as JY09003CV, applied to the fifth
                    ' column of each group.
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0232")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0233")

                    wstr = wstr & "," & myReader1("tb1_J0311")
                    wstr = wstr & "," & myReader1("tb1_J0321")
                    wstr = wstr & "," & myReader1("tb1_J0331")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0332")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0333")

                    wstr = wstr & "," & myReader1("tb1_J0511")
                    wstr = wstr & "," & myReader1("tb1_J0521")
                    wstr = wstr & "," & myReader1("tb1_J0531")
                    wstr = wstr & "," & (Fix(Decimal.Parse(myReader1("tb1_J0532")) * 100000000D) / 100000000D).ToString("0.00000000")
                    wstr = wstr & "," & myReader1("tb1_J0533")


                    ' Cnt is only incremented after the line is written, so a row whose formatting
                    ' throws is not counted.
                    writer1.WriteLine(CNM_CUT(wstr))
                    Cnt = Cnt + 1
                Loop
            End If
            writer1.Close()
            OpenFlag = False
        Catch ex As Exception
            Throw New Exception("JY09004CV " & ex.Message, ex)
        Finally
            If OpenFlag = True Then
                writer1.Close()     'Fileクローズ
            End If
            ' JISCNT is shared with JY09003CV, so a caller running both exporters gets their
            ' combined row count.
            If Cnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT = JISCNT + Cnt
            End If
            'オブジェクトの解放
            If myReader1 IsNot Nothing Then
                myReader1.Dispose()
            End If

        End Try

        ' Reached only when no exception escaped the Try.
        JY09004CV = True
    End Function

End Class
