' Each function exports one section of a public enterprise settlement survey from table JISY06公
' into a Shift-JIS (code page 932) text file, writing one line per matching row. A line is a fixed
' prefix (year, organization code, "9", section code) followed by comma-separated numeric columns.
' J05公FD01 opens the file in overwrite mode, and the other four append to it, so for one path FD01
' must run before the rest. All five reset the class field OutCnt, add their row count to JISCNT,
' and wrap any failure in an exception that starts with the function's name.
Option Explicit On

Imports System.IO

Partial Public Class FPDCLASSjH30

    '公営事業会計決算状況調（水利事業） 	subrec.756	s033
    Public Function J05H公FD09(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' The reader comes from dbj.ExecuteSql2 and is disposed in Finally, so it is released even
        ' when reading fails.
        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim cmj1 As String = ""
        Dim cmj2 As String = ""

        ' wbln is True while the writer is open and not yet closed. Finally uses it so the writer
        ' is closed exactly once, on both the normal path and the error path.
        Dim sw As IO.StreamWriter
        Dim wbln As Boolean = False
        ' blnJis decides in Finally whether an empty result may delete the output file. It stays
        ' False only in J05公FD01.
        Dim blnJis As Boolean = False


        'テーブル JISY06Dum_公 
        cmj1 = "select "
        ' The select list is in the same order as the fields written to the line, so adding a
        ' column means changing both lists in the same position.
        cmj1 = cmj1 & " tb1.NENDO As tb1_NENDO"
        cmj1 = cmj1 & ",tb1.TCD As tb1_TCD"
        cmj1 = cmj1 & ",tb1.J0171 As tb1_J0171"         '利益剰余金
        cmj1 = cmj1 & ",tb1.J0172 As tb1_J0172"         '法定準備金
        cmj1 = cmj1 & ",tb1.J0173 As tb1_J0173"         '資本剰余金
        cmj1 = cmj1 & ",tb1.J0174 As tb1_J0174"         '繰越剰余金
        cmj1 = cmj1 & ",tb1.J0175 As tb1_J0175"         '（うち純損失）
        cmj1 = cmj1 & ",tb1.J0181 As tb1_J0181"         '７　減債積立金
        cmj1 = cmj1 & ",tb1.J0182 As tb1_J0182"         '８　利益積立金
        cmj1 = cmj1 & ",tb1.J0183 As tb1_J0183"         '９　建設改良積立金
        cmj1 = cmj1 & ",tb1.J0184 As tb1_J0184"         '10　その他利益積立金
        cmj1 = cmj1 & ",tb1.J0185 As tb1_J0185"         '11　未処分利益剰余金（または未処理欠損金）（△）

        cmj1 = cmj1 & " from JISY06公 As tb1 "

        ' NENDO is compared as a quoted string with any apostrophe doubled. The code is passed
        ' through Val, so the TCD clause is always numeric, for example "13" gives 13 and "abc"
        ' gives 0.
        cmj1 = cmj1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cmj1 = cmj1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        ' DIV=01 is a numeric literal equal to 1. This selects different rows from J05公FD01 to
        ' FD03, which filter on DIV=00.
        cmj1 = cmj1 & "   and   tb1.HCD=999"
        cmj1 = cmj1 & "   and   tb1.DIV=01 "

        ' On failure the Catch rethrows, so callers get either True or an exception and never see
        ' this False.
        J05H公FD09 = False

        ' ファイルオープン
        sw = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        ' The writer opens in append mode, adding these lines after anything J05公FD01 or earlier
        ' sections already wrote to pPATH.
        wbln = True
        ' With blnJis True, the Finally block never deletes the file, which would otherwise remove
        ' other sections' lines from the shared file.
        blnJis = True
        Try
            ' OutCnt is a class field that counts only this call's lines. It is added to JISCNT
            ' afterwards.
            OutCnt = 0

            drj = dbj.ExecuteSql2(cmj1)
            If drj.HasRows Then
                Do Until drj.Read = False
                    ' NENDO is parsed as a date using the current culture and reduced to its
                    ' four-digit year. For example, a value that parses to a date in 2018 gives
                    ' "2018". A value that does not parse throws and ends up in the Catch.
                    Dim Nendo As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    ' The code is converted to a number and padded to at least two digits, so 1
                    ' becomes "01" and 13 stays "13". A three-digit value stays three characters
                    ' and shifts the fixed prefix.
                    Dim cdTcd As String = Val(drj("tb1_TCD")).ToString("00")
                    ' The combined-indicator digit is fixed at "9" in every function here, not one
                    ' of the 1 to 3 values listed beside it.
                    Dim cdGouKbn As String = "9"  '1：連結　2：法非適　3：法適
                    Dim cdDataKbn As String = "09"

                    ' The line is rebuilt for each row. With year 2018 and code 1, the prefix is
                    ' "2018"&"01"&"9"&"09" = "20180199", followed by ten comma-separated values.
                    cmj2 = ""
                    cmj2 = cmj2 & Nendo            '年度
                    cmj2 = cmj2 & cdTcd            '団体コード
                    cmj2 = cmj2 & cdGouKbn         '合算指標区分
                    cmj2 = cmj2 & cdDataKbn
                    ' Val returns a Double, so the text written is its string form: "12.5" stays
                    ' 12.5, and text that does not start with a number becomes 0.
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0171"))       '1　利益剰余金(△)
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0172"))       '２　法定準備金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0173"))       '３　資本剰余金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0174"))       '４　繰越剰余金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0175"))       '５　（うち純損失）
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0181"))       '７　減債積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0182"))       '８　利益積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0183"))       '９　建設改良積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0184"))       '10　その他利益積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0185"))       '11　未処分利益剰余金（または未処理欠損金）（△）
                    ' CNM_CUT is applied to the whole assembled line before WriteLine, so each row
                    ' produces exactly one output line.
                    sw.WriteLine(CNM_CUT(cmj2))
                    OutCnt += 1
                Loop
            End If
            ' Closing here flushes the buffered text before the count is added. Clearing wbln
            ' stops Finally from closing again.
            sw.Close()
            wbln = False

        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("J05H公FD09 " & ex.Message, ex)
        Finally
            ' Only true when the Try failed before the normal Close.
            If wbln = True Then sw.Close()
            ' VB's And evaluates every operand, so File.Exists is checked even when blnJis is
            ' True. Deletion can happen only in J05公FD01, when no rows were written.
            If blnJis = False And OutCnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is a class-level running total, so it keeps growing across the section
                ' functions called for one export.
                JISCNT += OutCnt
            End If

            ' drj stays Nothing if ExecuteSql2 threw, so the check avoids disposing a reader that
            ' was never created.
            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try
        ' Reached only when no exception escaped, including when the query returned no rows.
        J05H公FD09 = True

    End Function

    '公営事業会計決算状況調（宅地造成事業） 	subrec.757	s034
    Public Function J05H公FD10(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                           ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Same flow as J05H公FD09, reading the J019x and J020x columns instead and tagging lines
        ' with section "10".
        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim cmj1 As String = ""
        Dim cmj2 As String = ""

        Dim sw As IO.StreamWriter
        Dim wbln As Boolean = False
        Dim blnJis As Boolean = False


        'テーブル JISY06Dum_公 
        cmj1 = "select "
        cmj1 = cmj1 & " tb1.NENDO As tb1_NENDO"
        cmj1 = cmj1 & ",tb1.TCD As tb1_TCD"
        ' Ten columns are selected here and written in the same order below.
        cmj1 = cmj1 & ",tb1.J0191 As tb1_J0191"         '利益剰余金
        cmj1 = cmj1 & ",tb1.J0192 As tb1_J0192"         '法定準備金
        cmj1 = cmj1 & ",tb1.J0193 As tb1_J0193"         '資本剰余金
        cmj1 = cmj1 & ",tb1.J0194 As tb1_J0194"         '繰越剰余金
        cmj1 = cmj1 & ",tb1.J0195 As tb1_J0195"         '（うち純損失）
        cmj1 = cmj1 & ",tb1.J0201 As tb1_J0201"         '７　減債積立金
        cmj1 = cmj1 & ",tb1.J0202 As tb1_J0202"         '８　利益積立金
        cmj1 = cmj1 & ",tb1.J0203 As tb1_J0203"         '９　建設改良積立金
        cmj1 = cmj1 & ",tb1.J0204 As tb1_J0204"         '10　その他利益積立金
        cmj1 = cmj1 & ",tb1.J0205 As tb1_J0205"         '11　未処分利益剰余金（または未処理欠損金）（△）

        cmj1 = cmj1 & " from JISY06公 As tb1 "

        cmj1 = cmj1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
        cmj1 = cmj1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
        cmj1 = cmj1 & "   and   tb1.HCD=999"
        ' Same DIV=1 and HCD=999 filter as J05H公FD09, so both sections read the same rows and
        ' differ only in their columns.
        cmj1 = cmj1 & "   and   tb1.DIV=01 "

        J05H公FD10 = False

        ' ファイルオープン
        sw = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
        ' Opened in append mode like J05H公FD09, so this section's lines follow earlier sections in
        ' the same file.
        wbln = True
        blnJis = True
        Try
            OutCnt = 0

            drj = dbj.ExecuteSql2(cmj1)
            If drj.HasRows Then
                Do Until drj.Read = False
                    Dim Nendo As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                    Dim cdTcd As String = Val(drj("tb1_TCD")).ToString("00")
                    Dim cdGouKbn As String = "9"  '1：連結　2：法非適　3：法適
                    ' The section code makes the prefix end in "10". For example, year 2018 and
                    ' code 13 give "201813910".
                    Dim cdDataKbn As String = "10"

                    cmj2 = ""
                    cmj2 = cmj2 & Nendo            '年度
                    cmj2 = cmj2 & cdTcd            '団体コード
                    cmj2 = cmj2 & cdGouKbn         '合算指標区分
                    cmj2 = cmj2 & cdDataKbn
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0191"))       '1　利益剰余金(△)
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0192"))       '２　法定準備金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0193"))       '３　資本剰余金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0194"))       '４　繰越剰余金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0195"))       '５　（うち純損失）
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0201"))       '７　減債積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0202"))       '８　利益積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0203"))       '９　建設改良積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0204"))       '10　その他利益積立金
                    cmj2 = cmj2 & "," & Val(drj("tb1_J0205"))       '11　未処分利益剰余金（または未処理欠損金）（△）
                    ' One line per returned row. With no rows nothing is written, but the appended
                    ' file is kept.
                    sw.WriteLine(CNM_CUT(cmj2))
                    OutCnt += 1
                Loop
            End If
            sw.Close()
            wbln = False

        Catch ex As Exception
            Throw New Exception("J05H公FD10 " & ex.Message, ex)
        Finally
            If wbln = True Then sw.Close()
            ' blnJis is True here, so this condition is always false and only the JISCNT update
            ' runs.
            If blnJis = False And OutCnt = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += OutCnt
            End If

            If Not drj Is Nothing Then
                drj.Dispose()
            End If
        End Try
        ' True means the section was processed, even if it wrote nothing.
        J05H公FD10 = True

    End Function

        '公営事業会計決算状況調（公共施設整備事業以外） 	subrec.750	s023
        Public Function J05公FD01(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

            Dim drj As Odbc.OdbcDataReader = Nothing
            Dim cmj1 As String = ""
            Dim cmj2 As String = ""

            Dim sw As IO.StreamWriter
            Dim wbln As Boolean = False
            ' blnJis is never set to True in this function, which leaves empty-output deletion
            ' enabled.
            Dim blnJis As Boolean = False


            'テーブル JISY06Dum_公 
            cmj1 = "select "
            cmj1 = cmj1 & " tb1.NENDO As tb1_NENDO"
            cmj1 = cmj1 & ",tb1.TCD As tb1_TCD"
            ' These eight columns are written in the order selected, giving eight values after the
            ' prefix.
            cmj1 = cmj1 & ",tb1.J0011 As tb1_J0011"
            cmj1 = cmj1 & ",tb1.J0012 As tb1_J0012"
            cmj1 = cmj1 & ",tb1.J0013 As tb1_J0013"
            cmj1 = cmj1 & ",tb1.J0016 As tb1_J0016"
            cmj1 = cmj1 & ",tb1.J0021 As tb1_J0021"
            cmj1 = cmj1 & ",tb1.J0022 As tb1_J0022"
            cmj1 = cmj1 & ",tb1.J0023 As tb1_J0023"
            cmj1 = cmj1 & ",tb1.J0026 As tb1_J0026"

            cmj1 = cmj1 & " from JISY06公 As tb1 "

            cmj1 = cmj1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            cmj1 = cmj1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cmj1 = cmj1 & "   and   tb1.HCD=999"
            ' DIV=00 is numeric 0, shared with J05公FD02 and FD03.
            cmj1 = cmj1 & "   and   tb1.DIV=00 "

            J05公FD01 = False

            ' ファイルオープン
            sw = New StreamWriter(pPATH, False, System.Text.Encoding.GetEncoding(932))
            ' The append argument here is False, so this call truncates or creates pPATH. Running
            ' it after an appending section would discard that section's lines.
            wbln = True
            Try
                OutCnt = 0

                drj = dbj.ExecuteSql2(cmj1)
                If drj.HasRows Then
                    Do Until drj.Read = False
                        Dim Nendo As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                        Dim cdTcd As String = Val(drj("tb1_TCD")).ToString("00")
                        Dim cdGouKbn As String = "9"  '1：連結　2：法非適　3：法適
                        ' The section code "01" makes a prefix such as "20180191" for year 2018
                        ' and code 1.
                        Dim cdDataKbn As String = "01"

                        cmj2 = ""
                        cmj2 = cmj2 & Nendo            '年度
                        cmj2 = cmj2 & cdTcd            '団体コード
                        cmj2 = cmj2 & cdGouKbn         '合算指標区分
                        cmj2 = cmj2 & cdDataKbn
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0011"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0012"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0013"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0016"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0021"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0022"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0023"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0026"))
                        ' OutCnt counts the lines written, and Finally uses it to decide whether
                        ' the file is kept.
                        sw.WriteLine(CNM_CUT(cmj2))
                        OutCnt += 1
                    Loop
                End If
                sw.Close()
                wbln = False

            Catch ex As Exception
                Throw New Exception("J05公FD01 " & ex.Message, ex)
            Finally
                If wbln = True Then sw.Close()
                ' The writer is already closed, so the file can be deleted when the query matched
                ' no rows. A later appending section would then create a new file containing only
                ' its own lines.
                If blnJis = False And OutCnt = 0 And File.Exists(pPATH) Then
                    File.Delete(pPATH)
                Else
                    ' Reached when at least one line was written, adding this call's count to the
                    ' running total.
                    JISCNT += OutCnt
                End If

                If Not drj Is Nothing Then
                    drj.Dispose()
                End If
            End Try
            ' Returns True even after the empty file has been deleted.
            J05公FD01 = True

        End Function

        '公営事業会計決算状況調（国民健康保険事業） 	subrec.751	s024
        Public Function J05公FD02(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                               ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

            Dim drj As Odbc.OdbcDataReader = Nothing
            Dim cmj1 As String = ""
            Dim cmj2 As String = ""

            Dim sw As IO.StreamWriter
            Dim wbln As Boolean = False
            Dim blnJis As Boolean = False


            'テーブル JISY06Dum_公 
            cmj1 = "select "
            cmj1 = cmj1 & " tb1.NENDO As tb1_NENDO"
            cmj1 = cmj1 & ",tb1.TCD As tb1_TCD"
            ' Only two columns are selected, so each line has just two values after the prefix.
            cmj1 = cmj1 & ",tb1.J0032 As tb1_J0032"     '７　減債積立金（公営企業型地方独立行政法人に適用する部分事業以外）
            cmj1 = cmj1 & ",tb1.J0042 As tb1_J0042"     '８　利益積立金（公営企業型地方独立行政法人に適用する部分事業以外）

            cmj1 = cmj1 & " from JISY06公 As tb1 "

            cmj1 = cmj1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            cmj1 = cmj1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cmj1 = cmj1 & "   and   tb1.HCD=999"
            ' Reads the same DIV=0 rows as J05公FD01 and FD03, writing a different subset of
            ' columns.
            cmj1 = cmj1 & "   and   tb1.DIV=00 "

            J05公FD02 = False

            ' ファイルオープン
            sw = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
            wbln = True
            ' Appending with blnJis True keeps J05公FD01's lines and prevents deletion when this
            ' section is empty.
            blnJis = True
            Try
                OutCnt = 0

                drj = dbj.ExecuteSql2(cmj1)
                If drj.HasRows Then
                    Do Until drj.Read = False
                        Dim Nendo As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                        Dim cdTcd As String = Val(drj("tb1_TCD")).ToString("00")
                        Dim cdGouKbn As String = "9"  '1：連結　2：法非適　3：法適
                        ' The section code "02" gives, for example, "20181392" for year 2018 and
                        ' code 13, followed by two values.
                        Dim cdDataKbn As String = "02"

                        cmj2 = ""
                        cmj2 = cmj2 & Nendo            '年度
                        cmj2 = cmj2 & cdTcd            '団体コード
                        cmj2 = cmj2 & cdGouKbn         '合算指標区分
                        cmj2 = cmj2 & cdDataKbn
                        ' Non-numeric text becomes 0 through Val, so each line always has exactly
                        ' two numeric fields.
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0032"))       '７　減債積立金（公営企業型地方独立行政法人に適用する部分事業以外）
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0042"))       '８　利益積立金（公営企業型地方独立行政法人に適用する部分事業以外）
                        sw.WriteLine(CNM_CUT(cmj2))
                        OutCnt += 1
                    Loop
                End If
                sw.Close()
                wbln = False

            Catch ex As Exception
                Throw New Exception("J05公FD02 " & ex.Message, ex)
            Finally
                If wbln = True Then sw.Close()
                ' Never deletes here, because blnJis was set to True before the Try.
                If blnJis = False And OutCnt = 0 And File.Exists(pPATH) Then
                    File.Delete(pPATH)
                Else
                    JISCNT += OutCnt
                End If

                If Not drj Is Nothing Then
                    drj.Dispose()
                End If
            End Try
            ' Reached after Finally has closed the writer and disposed the reader.
            J05公FD02 = True

        End Function

        '公営事業会計決算状況調（介護保険事業(保険事業勘定)） 	subrec.752	s025
        Public Function J05公FD03(ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String) As Boolean

            Dim drj As Odbc.OdbcDataReader = Nothing
            Dim cmj1 As String = ""
            Dim cmj2 As String = ""

            Dim sw As IO.StreamWriter
            Dim wbln As Boolean = False
            Dim blnJis As Boolean = False


            'テーブル JISY06Dum_公 
            cmj1 = "select "
            cmj1 = cmj1 & " tb1.NENDO As tb1_NENDO"
            cmj1 = cmj1 & ",tb1.TCD As tb1_TCD"
            ' Eight columns are selected and written in this order, matching J05公FD01's layout but
            ' taken from the J005x and J006x fields.
            cmj1 = cmj1 & ",tb1.J0051 As tb1_J0051"
            cmj1 = cmj1 & ",tb1.J0052 As tb1_J0052"
            cmj1 = cmj1 & ",tb1.J0053 As tb1_J0053"
            cmj1 = cmj1 & ",tb1.J0056 As tb1_J0056"
            cmj1 = cmj1 & ",tb1.J0061 As tb1_J0061"
            cmj1 = cmj1 & ",tb1.J0062 As tb1_J0062"
            cmj1 = cmj1 & ",tb1.J0063 As tb1_J0063"
            cmj1 = cmj1 & ",tb1.J0066 As tb1_J0066"

            cmj1 = cmj1 & " from JISY06公 As tb1 "

            cmj1 = cmj1 & "  where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "'"
            cmj1 = cmj1 & "   and   tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)
            cmj1 = cmj1 & "   and   tb1.HCD=999"
            ' Same DIV=0 and HCD=999 filter as the other DIV=0 sections.
            cmj1 = cmj1 & "   and   tb1.DIV=00 "

            J05公FD03 = False

            ' ファイルオープン
            sw = New StreamWriter(pPATH, True, System.Text.Encoding.GetEncoding(932))
            wbln = True
            ' Append mode with blnJis True places this section after the earlier ones in the
            ' shared file.
            blnJis = True
            Try
                OutCnt = 0

                drj = dbj.ExecuteSql2(cmj1)
                If drj.HasRows Then
                    Do Until drj.Read = False
                        Dim Nendo As String = Date.Parse(drj("tb1_NENDO")).ToString("yyyy")
                        Dim cdTcd As String = Val(drj("tb1_TCD")).ToString("00")
                        Dim cdGouKbn As String = "9"  '1：連結　2：法非適　3：法適
                        ' The section code "03" ends the prefix. For example, year 2018 and code 1
                        ' give "20180193".
                        Dim cdDataKbn As String = "03"

                        cmj2 = ""
                        cmj2 = cmj2 & Nendo            '年度
                        cmj2 = cmj2 & cdTcd            '団体コード
                        cmj2 = cmj2 & cdGouKbn         '合算指標区分
                        cmj2 = cmj2 & cdDataKbn
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0051"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0052"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0053"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0056"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0061"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0062"))
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0063"))
                        ' The last value closes the line. No trailing comma is added, because each
                        ' value is prefixed by its own comma.
                        cmj2 = cmj2 & "," & Val(drj("tb1_J0066"))
                        sw.WriteLine(CNM_CUT(cmj2))
                        OutCnt += 1
                    Loop
                End If
                sw.Close()
                wbln = False

            Catch ex As Exception
                Throw New Exception("J05公FD03 " & ex.Message, ex)
            Finally
                If wbln = True Then sw.Close()
                ' Never deletes here, because blnJis is True.
                If blnJis = False And OutCnt = 0 And File.Exists(pPATH) Then
                    File.Delete(pPATH)
                Else
                    JISCNT += OutCnt
                End If

                If Not drj Is Nothing Then
                    drj.Dispose()
                End If
            End Try
            ' Returns True after this section's count has been added to JISCNT.
            J05公FD03 = True

        End Function

    End Class
