' Writes the JISK042 rows for one NENDO and one TCD to a CSV file at pPATH, using code page 932
' and overwriting any existing file. JK0405CV builds a SELECT whose insurer filter depends on g選択
' and writes a fixed header line. It then reads the rows through DBJ.ExecuteSql2 and turns each
' one into a CSV line, looking up the insurer name with Refer. The Finally block closes the writer
' if the normal path did not, deletes the file when no data row was written or otherwise adds the
' row count to the shared JISCNT, and disposes the reader.
Option Explicit On

Imports System.Data.Odbc
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' A failure inside the Try is rethrown wrapped. A failure opening the writer escapes
    ''' unwrapped. So callers get either True or an exception, never False.
    ''' </summary>
    Public Function JK0405CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                          ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        Dim Sdr1 As OdbcDataReader = Nothing
        Dim SSQL As String = ""

        ' True from just before the Try until the normal Close has run, so it tells the Finally
        ' block whether the writer still needs closing.
        Dim wSqlMake As Boolean = False
        ' Counts data rows only, not the header. Zero makes the Finally block delete the file
        ' instead of adding to JISCNT.
        Dim wCnt As Integer = 0

        Dim swStr As String = ""

        ' The 62 selected columns line up, in this order, with the 62 header fields and the 62
        ' fields built for each row. J0004 is written under the header J0004_5_6.
        SSQL = "SELECT "
        SSQL += " tb1.TCD As tb1_TCD"
        SSQL += ",tb1.NENDO As tb1_NENDO"
        SSQL += ",tb1.HCD As tb1_HCD"
        SSQL += ",tb1.J0011 As tb1_J0011"
        SSQL += ",tb1.J0012 As tb1_J0012"
        SSQL += ",tb1.J0013 As tb1_J0013"
        SSQL += ",tb1.J0014 As tb1_J0014"
        SSQL += ",tb1.J0021 As tb1_J0021"
        SSQL += ",tb1.J0022 As tb1_J0022"
        SSQL += ",tb1.J0023 As tb1_J0023"
        SSQL += ",tb1.J0024 As tb1_J0024"
        SSQL += ",tb1.J0031 As tb1_J0031"
        SSQL += ",tb1.J0032 As tb1_J0032"
        SSQL += ",tb1.J0033 As tb1_J0033"
        SSQL += ",tb1.J0034 As tb1_J0034"
        SSQL += ",tb1.J0041 As tb1_J0041"
        SSQL += ",tb1.J0042 As tb1_J0042"
        SSQL += ",tb1.J0043 As tb1_J0043"
        SSQL += ",tb1.J0044 As tb1_J0044"
        SSQL += ",tb1.J0111 As tb1_J0111"
        SSQL += ",tb1.J0112 As tb1_J0112"
        SSQL += ",tb1.J0113 As tb1_J0113"
        SSQL += ",tb1.J0114 As tb1_J0114"
        SSQL += ",tb1.J0121 As tb1_J0121"
        SSQL += ",tb1.J0122 As tb1_J0122"
        SSQL += ",tb1.J0123 As tb1_J0123"
        SSQL += ",tb1.J0124 As tb1_J0124"
        SSQL += ",tb1.J0131 As tb1_J0131"
        SSQL += ",tb1.J0132 As tb1_J0132"
        SSQL += ",tb1.J0133 As tb1_J0133"
        SSQL += ",tb1.J0134 As tb1_J0134"
        SSQL += ",tb1.J0081 As tb1_J0081"
        SSQL += ",tb1.J0082 As tb1_J0082"
        SSQL += ",tb1.J0083 As tb1_J0083"
        SSQL += ",tb1.J0084 As tb1_J0084"
        SSQL += ",tb1.J0091 As tb1_J0091"
        SSQL += ",tb1.J0092 As tb1_J0092"
        SSQL += ",tb1.J0093 As tb1_J0093"
        SSQL += ",tb1.J0094 As tb1_J0094"
        SSQL += ",tb1.J0101 As tb1_J0101"
        SSQL += ",tb1.J0102 As tb1_J0102"
        SSQL += ",tb1.J0103 As tb1_J0103"
        SSQL += ",tb1.J0104 As tb1_J0104"
        SSQL += ",tb1.J0181 As tb1_J0181"
        SSQL += ",tb1.J0182 As tb1_J0182"
        SSQL += ",tb1.J0183 As tb1_J0183"
        SSQL += ",tb1.J0184 As tb1_J0184"
        SSQL += ",tb1.J0191 As tb1_J0191"
        SSQL += ",tb1.J0192 As tb1_J0192"
        SSQL += ",tb1.J0193 As tb1_J0193"
        SSQL += ",tb1.J0194 As tb1_J0194"
        SSQL += ",tb1.J0201 As tb1_J0201"
        SSQL += ",tb1.J0202 As tb1_J0202"
        SSQL += ",tb1.J0203 As tb1_J0203"
        SSQL += ",tb1.J0204 As tb1_J0204"
        SSQL += ",tb1.J0002 As tb1_J0002"
        SSQL += ",tb1.J0003 As tb1_J0003"
        SSQL += ",tb1.J0004 As tb1_J0004"
        SSQL += ",tb1.J0151 As tb1_J0151"
        SSQL += ",tb1.J0152 As tb1_J0152"
        SSQL += ",tb1.J0153 As tb1_J0153"
        SSQL += ",tb1.J0154 As tb1_J0154"


        SSQL += " from JISK042 As tb1 "

        ' Single quotes in the year are doubled so the value stays one SQL string literal; for
        ' example, 20'1 becomes '20''1'.
        SSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "

        ' Val reads the leading number and CLng makes it an integer. So "13" gives 13, "13a" gives
        ' 13, and an empty or non-numeric string gives 0, which then matches only TCD 0.
        SSQL += " and  tb1.TCD=" & CLng(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) & "  and  "

        ' g選択 is inlined as a literal, and AND binds tighter than OR. With 0, only the HCD equal
        ' to pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ passes. With 1, every HCD whose 保険者マスタ row for the same TCD has SEL=1
        ' passes. Any other value selects nothing.
        SSQL += "((tb1.HCD=" & CLng(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) & "  and  " & g選択 & "=0 or " &
                    " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                                                " and  HCD=tb1.HCD)=1  and  " & g選択 & "=1))"

        ' This range applies on top of either branch, so with g選択=0 and an insurer number such as
        ' 120 the result is empty even if that row exists.
        SSQL += " and tb1.HCD between 300 and 887 "

        SSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ''注意！！全角の「　」を使うと分割ロードしないとファイルが壊れる

        JK0405CV = False

        ' The writer is created outside the Try, so a failure to open pPATH skips the wrapping and
        ' every Finally step. False as the second argument truncates an existing file.
        Dim objWriter As New StreamWriter(pPATH, False, Encoding.GetEncoding(932))

        wSqlMake = True '作成あり

        Try

            Dim CsvRecord As String = ""

            CsvRecord &= """年度"""
            CsvRecord &= ",""保険者番号"""
            CsvRecord &= ",""保険者名"""

            CsvRecord &= ",""J0011"""
            CsvRecord &= ",""J0012"""
            CsvRecord &= ",""J0013"""
            CsvRecord &= ",""J0014"""
            CsvRecord &= ",""J0021"""
            CsvRecord &= ",""J0022"""
            CsvRecord &= ",""J0023"""
            CsvRecord &= ",""J0024"""
            CsvRecord &= ",""J0031"""
            CsvRecord &= ",""J0032"""
            CsvRecord &= ",""J0033"""
            CsvRecord &= ",""J0034"""
            CsvRecord &= ",""J0041"""
            CsvRecord &= ",""J0042"""
            CsvRecord &= ",""J0043"""
            CsvRecord &= ",""J0044"""
            CsvRecord &= ",""J0111"""
            CsvRecord &= ",""J0112"""
            CsvRecord &= ",""J0113"""
            CsvRecord &= ",""J0114"""
            CsvRecord &= ",""J0121"""
            CsvRecord &= ",""J0122"""
            CsvRecord &= ",""J0123"""
            CsvRecord &= ",""J0124"""
            CsvRecord &= ",""J0131"""
            CsvRecord &= ",""J0132"""
            CsvRecord &= ",""J0133"""
            CsvRecord &= ",""J0134"""
            CsvRecord &= ",""J0081"""
            CsvRecord &= ",""J0082"""
            CsvRecord &= ",""J0083"""
            CsvRecord &= ",""J0084"""
            CsvRecord &= ",""J0091"""
            CsvRecord &= ",""J0092"""
            CsvRecord &= ",""J0093"""
            CsvRecord &= ",""J0094"""
            CsvRecord &= ",""J0101"""
            CsvRecord &= ",""J0102"""
            CsvRecord &= ",""J0103"""
            CsvRecord &= ",""J0104"""
            CsvRecord &= ",""J0181"""
            CsvRecord &= ",""J0182"""
            CsvRecord &= ",""J0183"""
            CsvRecord &= ",""J0184"""
            CsvRecord &= ",""J0191"""
            CsvRecord &= ",""J0192"""
            CsvRecord &= ",""J0193"""
            CsvRecord &= ",""J0194"""
            CsvRecord &= ",""J0201"""
            CsvRecord &= ",""J0202"""
            CsvRecord &= ",""J0203"""
            CsvRecord &= ",""J0204"""
            CsvRecord &= ",""J0002"""
            CsvRecord &= ",""J0003"""
            CsvRecord &= ",""J0004_5_6"""
            CsvRecord &= ",""J0151"""
            CsvRecord &= ",""J0152"""
            CsvRecord &= ",""J0153"""
            CsvRecord &= ",""J0154"""

            ' The header is written before the query runs, so a query error leaves a header-only
            ' file, which the Finally block deletes because wCnt is still 0.
            objWriter.WriteLine(CsvRecord)

            Sdr1 = DBJ.ExecuteSql2(SSQL, -1)

            ' With no rows the loop is skipped and wCnt stays 0, so the file holding only the
            ' header is removed in Finally.
            If Sdr1.HasRows = True Then

                Do While Sdr1.Read

                    swStr = ""
                    ' The year field is NENDO as text passed to GetWareki2 with the pattern
                    ' ggJJ年度, always quoted and not escaped.
                    swStr &= """" & GetWareki2(CStr(Sdr1.Item("tb1_NENDO")), "ggJJ年度") & """"
                    ' HCD is padded to at least three digits, so 305 stays 305 and 5 would become
                    ' 005. The query already limits HCD to 300 through 887.
                    swStr &= "," & Val(Sdr1.Item("tb1_HCD")).ToString("000")

                    '保険者マスタから保険者名称を取得
                    '一致レコードの名称

                    swStr &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & Sdr1("tb1_TCD") & " AND " & "HCD" & "=" & Sdr1("tb1_HCD")) <> "",
                                      """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & Sdr1("tb1_TCD") & " AND " & "HCD" & "=" & Sdr1("tb1_HCD")), """", """""") & """", "")

                    ' The insurer name just before this calls Refer twice with the same TCD and
                    ' HCD criterion. An empty result gives an empty unquoted field; anything else
                    ' is quoted with inner double quotes doubled. The J0011 to J0204 columns are
                    ' appended as the reader returns them, without quotes.
                    swStr &= "," & Sdr1.Item("tb1_J0011")
                    swStr &= "," & Sdr1.Item("tb1_J0012")
                    swStr &= "," & Sdr1.Item("tb1_J0013")
                    swStr &= "," & Sdr1.Item("tb1_J0014")
                    swStr &= "," & Sdr1.Item("tb1_J0021")
                    swStr &= "," & Sdr1.Item("tb1_J0022")
                    swStr &= "," & Sdr1.Item("tb1_J0023")
                    swStr &= "," & Sdr1.Item("tb1_J0024")
                    swStr &= "," & Sdr1.Item("tb1_J0031")
                    swStr &= "," & Sdr1.Item("tb1_J0032")
                    swStr &= "," & Sdr1.Item("tb1_J0033")
                    swStr &= "," & Sdr1.Item("tb1_J0034")
                    swStr &= "," & Sdr1.Item("tb1_J0041")
                    swStr &= "," & Sdr1.Item("tb1_J0042")
                    swStr &= "," & Sdr1.Item("tb1_J0043")
                    swStr &= "," & Sdr1.Item("tb1_J0044")
                    swStr &= "," & Sdr1.Item("tb1_J0111")
                    swStr &= "," & Sdr1.Item("tb1_J0112")
                    swStr &= "," & Sdr1.Item("tb1_J0113")
                    swStr &= "," & Sdr1.Item("tb1_J0114")
                    swStr &= "," & Sdr1.Item("tb1_J0121")
                    swStr &= "," & Sdr1.Item("tb1_J0122")
                    swStr &= "," & Sdr1.Item("tb1_J0123")
                    swStr &= "," & Sdr1.Item("tb1_J0124")
                    swStr &= "," & Sdr1.Item("tb1_J0131")
                    swStr &= "," & Sdr1.Item("tb1_J0132")
                    swStr &= "," & Sdr1.Item("tb1_J0133")
                    swStr &= "," & Sdr1.Item("tb1_J0134")
                    swStr &= "," & Sdr1.Item("tb1_J0081")
                    swStr &= "," & Sdr1.Item("tb1_J0082")
                    swStr &= "," & Sdr1.Item("tb1_J0083")
                    swStr &= "," & Sdr1.Item("tb1_J0084")
                    swStr &= "," & Sdr1.Item("tb1_J0091")
                    swStr &= "," & Sdr1.Item("tb1_J0092")
                    swStr &= "," & Sdr1.Item("tb1_J0093")
                    swStr &= "," & Sdr1.Item("tb1_J0094")
                    swStr &= "," & Sdr1.Item("tb1_J0101")
                    swStr &= "," & Sdr1.Item("tb1_J0102")
                    swStr &= "," & Sdr1.Item("tb1_J0103")
                    swStr &= "," & Sdr1.Item("tb1_J0104")
                    swStr &= "," & Sdr1.Item("tb1_J0181")
                    swStr &= "," & Sdr1.Item("tb1_J0182")
                    swStr &= "," & Sdr1.Item("tb1_J0183")
                    swStr &= "," & Sdr1.Item("tb1_J0184")
                    swStr &= "," & Sdr1.Item("tb1_J0191")
                    swStr &= "," & Sdr1.Item("tb1_J0192")
                    swStr &= "," & Sdr1.Item("tb1_J0193")
                    swStr &= "," & Sdr1.Item("tb1_J0194")
                    swStr &= "," & Sdr1.Item("tb1_J0201")
                    swStr &= "," & Sdr1.Item("tb1_J0202")
                    swStr &= "," & Sdr1.Item("tb1_J0203")
                    swStr &= "," & Sdr1.Item("tb1_J0204")

                    '文字列(住所)
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0002")) AndAlso Sdr1.Item("tb1_J0002").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0002"), """", """""") & """", "")

                    '文字列(事業所名）
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0003")) AndAlso Sdr1.Item("tb1_J0003").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0003"), """", """""") & """", "")

                    ' J0004 is the only date column. A value goes through GetWareki2 with a year,
                    ' month and day pattern and is quoted. A null writes a fixed quoted blank, so
                    ' the line keeps its 62 fields.
                    If Not IsDBNull(Sdr1.Item("tb1_J0004")) Then

                        swStr &= ",""" & GetWareki2(CStr(Sdr1.Item("tb1_J0004")), "ggJJ年ZM月ZD日") & """"

                    Else
                        swStr &= ",""　　  年  月  日"""
                    End If

                    ' J0002, J0003 and J0151 to J0154 share one rule. Null or empty gives an empty
                    ' unquoted field; anything else is quoted with each double quote doubled, so
                    ' ab"c is written as "ab""c".
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0151")) AndAlso Sdr1.Item("tb1_J0151").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0151"), """", """""") & """", "")

                    '文字列(事業所名　事務担当者)
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0152")) AndAlso Sdr1.Item("tb1_J0152").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0152"), """", """""") & """", "")

                    '文字列(事業所名　診療担当者)
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0153")) AndAlso Sdr1.Item("tb1_J0153").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0153"), """", """""") & """", "")

                    '文字列(事業所名　機関番号)
                    swStr &= "," &
                        If(Not IsDBNull(Sdr1.Item("tb1_J0154")) AndAlso Sdr1.Item("tb1_J0154").Length > 0,
                           """" & Replace(Sdr1.Item("tb1_J0154"), """", """""") & """", "")

                    ' CNM_CUT is applied to every data line before writing, but never to the
                    ' header line.
                    objWriter.WriteLine(CNM_CUT(swStr))

                    wCnt += 1

                Loop
            End If

            objWriter.Close()

            wSqlMake = False

        Catch ex As Exception

            ' The caught exception is kept as InnerException, and the message is prefixed with the
            ' method name.
            Throw New Exception("JK0405CV " & ex.Message, ex)

        Finally

            ' This is True only when an exception arrived before the normal Close, so the writer
            ' is still released on the error path without being closed twice.
            If wSqlMake = True Then
                objWriter.Close()
            End If

            ' This check runs on both paths. A file with no data rows is deleted, while rows
            ' already written, even before an error, are added to JISCNT.
            If wCnt = 0 And File.Exists(pPATH) = True Then
                File.Delete(pPATH)
            Else
                JISCNT += wCnt
            End If

            ' The reader is disposed last, after the file has been closed or deleted, whether or
            ' not the export succeeded.
            If Not Sdr1 Is Nothing Then
                Sdr1.Dispose()
            End If

        End Try

        ' This line is reached only when no exception escaped. So True means the file was written
        ' or, for zero rows, removed.
        JK0405CV = True

    End Function

End Class
