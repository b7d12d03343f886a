' Exports rows of table JISY062 for one fiscal year and one prefecture code into a CSV file
' encoded with code page 932. JY0502CV takes rows whose DIV is 00 and JY0502HCV takes rows whose
' DIV is 01; apart from that, the two functions are line-for-line the same. Each builds a SELECT
' string and writes a quoted header line. It then reads rows through DBJ.ExecuteSql2 and writes
' one line per row, looking up the insurer name with Refer and passing the line through CNM_CUT.
' Both add their written row count to the shared JISCNT counter, and both delete the output file
' when no data row was written, so a caller cannot count on the file existing afterwards.
Option Strict Off
Imports System.Data.Odbc
Imports System.IO
Imports System.Text
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.HttpContext

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the DIV=00 rows for year pﾈﾝﾄﾞ and prefecture pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ to pPATH. g選択 picks the
    ''' insurer filter: 0 keeps only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 keeps every insurer whose 保険者マスタ
    ''' row has SEL=1 and ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. Any other value matches no row.
    ''' </summary>
    Public Function JY0502CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '/// <summary>
        '//受診率（保険者別)
        '/// </summary>

        Dim LORDT As OdbcDataReader = Nothing
        Dim WHERE As String = ""
        Dim buf As String = ""
        Dim wstopFlg As Boolean = False
        Dim KENSU As Integer = 0

        ' In the where clause the year is quoted with its single quotes doubled, while the
        ' prefecture and insurer codes go through Val, so "13" becomes 13 and text with no leading
        ' digits becomes 0. g選択 is inlined as a literal and SQL binds AND before OR, so with g選択=0
        ' and insurer 312 the test reads "HCD=312 and 0=0 or (…)=1 and 0=1" and keeps insurer 312
        ' alone; with g選択=1 only the subquery branch can hold. HCD is also limited to 300–887
        ' inclusive.
        WHERE = "SELECT "
        WHERE += " tb1.TCD As tb1_TCD"
        WHERE += ",tb1.NENDO As tb1_NENDO"
        WHERE += ",tb1.HCD As tb1_HCD"
        WHERE += ",tb1.J0011 As tb1_J0011"
        WHERE += ",tb1.J0012 As tb1_J0012"
        WHERE += ",tb1.J0013 As tb1_J0013"
        WHERE += ",tb1.J0016 As tb1_J0016"
        WHERE += ",tb1.J0021 As tb1_J0021"
        WHERE += ",tb1.J0022 As tb1_J0022"
        WHERE += ",tb1.J0023 As tb1_J0023"
        WHERE += ",tb1.J0026 As tb1_J0026"
        WHERE += ",tb1.J0032 As tb1_J0032"
        WHERE += ",tb1.J0042 As tb1_J0042"
        WHERE += ",tb1.J0051 As tb1_J0051"
        WHERE += ",tb1.J0052 As tb1_J0052"
        WHERE += ",tb1.J0053 As tb1_J0053"
        WHERE += ",tb1.J0056 As tb1_J0056"
        WHERE += ",tb1.J0061 As tb1_J0061"
        WHERE += ",tb1.J0062 As tb1_J0062"
        WHERE += ",tb1.J0063 As tb1_J0063"
        WHERE += ",tb1.J0066 As tb1_J0066"
        WHERE += ",tb1.J0071 As tb1_J0071"
        WHERE += ",tb1.J0072 As tb1_J0072"
        WHERE += ",tb1.J0073 As tb1_J0073"
        WHERE += ",tb1.J0076 As tb1_J0076"
        WHERE += ",tb1.J0081 As tb1_J0081"
        WHERE += ",tb1.J0082 As tb1_J0082"
        WHERE += ",tb1.J0083 As tb1_J0083"
        WHERE += ",tb1.J0086 As tb1_J0086"
        WHERE += ",tb1.J0091 As tb1_J0091"
        WHERE += ",tb1.J0092 As tb1_J0092"
        WHERE += ",tb1.J0093 As tb1_J0093"
        WHERE += ",tb1.J0096 As tb1_J0096"
        WHERE += ",tb1.J0101 As tb1_J0101"
        WHERE += ",tb1.J0102 As tb1_J0102"
        WHERE += ",tb1.J0103 As tb1_J0103"
        WHERE += ",tb1.J0106 As tb1_J0106"
        WHERE += " from JISY062 As tb1 "
        WHERE += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and " _
            & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and " _
            & " (" _
            & "(" _
            & "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & " and  " _
            & g選択 & "=0" _
            & " or " _
            & " " _
            & "(select SEL from 保険者マスタ where TCD=tb1.TCD " _
            & " and " _
            & "HCD=tb1.HCD)=1 " _
            & " and  " _
            & g選択 & "=1" _
            & ")" _
            & ")" _
            & " and tb1.HCD between 300 and 887" _
            & " " _
            & " and " _
            & " tb1.DIV=00" _
            & " "
        WHERE += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' The result starts False and becomes True only after the Try finishes; since the Catch
        ' rethrows, every normal return is True, even when the file held no rows and was deleted.
        JY0502CV = False

        'CSV出力ファイル指定
        Dim writer As StreamWriter
        ' With append set to False, an existing file at pPATH is overwritten. The writer is opened
        ' before the Try, so an open failure propagates unwrapped and the Finally cleanup does not
        ' run.
        Dim Enc As Encoding = Encoding.GetEncoding(932)
        writer = New StreamWriter(pPATH, False, Enc)

        ' The flag stays True until the writer is closed on the success path, so the Finally
        ' closes the file exactly once whether or not an error occurred.
        wstopFlg = True '出力ファイルクローズフラグ

        Try

            ' Header order must match the select list and the per-row field order: year, insurer
            ' number, insurer name, then 34 J columns, 37 fields in all.
            buf = ""
            buf += """年度"""
            buf += ",""保険者番号"""
            buf += ",""保険者名"""
            buf += ",""J0011"""
            buf += ",""J0012"""
            buf += ",""J0013"""
            buf += ",""J0016"""
            buf += ",""J0021"""
            buf += ",""J0022"""
            buf += ",""J0023"""
            buf += ",""J0026"""
            buf += ",""J0032"""
            buf += ",""J0042"""
            buf += ",""J0051"""
            buf += ",""J0052"""
            buf += ",""J0053"""
            buf += ",""J0056"""
            buf += ",""J0061"""
            buf += ",""J0062"""
            buf += ",""J0063"""
            buf += ",""J0066"""
            buf += ",""J0071"""
            buf += ",""J0072"""
            buf += ",""J0073"""
            buf += ",""J0076"""
            buf += ",""J0081"""
            buf += ",""J0082"""
            buf += ",""J0083"""
            buf += ",""J0086"""
            buf += ",""J0091"""
            buf += ",""J0092"""
            buf += ",""J0093"""
            buf += ",""J0096"""
            buf += ",""J0101"""
            buf += ",""J0102"""
            buf += ",""J0103"""
            buf += ",""J0106"""
            writer.WriteLine(buf)
            'ヘッダー
            LORDT = DBJ.ExecuteSql2(WHERE, -1)
            ' When the query returns nothing, only the header has been written and KENSU stays 0,
            ' so the Finally deletes the file.
            If LORDT.HasRows = True Then
                While LORDT.Read

                    buf = ""

                    ' The year goes through GetWareki2 with pattern ggJJ年度 and is written as a
                    ' quoted field.
                    buf += """" & GetWareki2(LORDT("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val returns a Double, and format "000" pads to three digits, e.g. 5 would
                    ' give "005". The 300–887 filter means values here already have three digits,
                    ' e.g. 312 gives "312".
                    buf += "," & Val(LORDT("tb1_HCD")).ToString("000")
                    ' Refer is called twice with the same TCD and HCD condition: once to test for
                    ' an empty name and once to write it. A non-empty name is quoted with inner
                    ' double quotes doubled, so 田"中 becomes "田""中". An empty result leaves the
                    ' field blank but keeps the comma.
                    buf += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & LORDT("tb1_TCD") & " AND " & "HCD" & "=" & LORDT("tb1_HCD")) <> "", """" & Replace((Refer("保険者マスタ", "HNM", "TCD=" & LORDT("tb1_TCD") & " AND " & "HCD" & "=" & LORDT("tb1_HCD"))), """", """""") & """", "")

                    ' J values are written unquoted, in select order.
                    buf += "," & LORDT("tb1_J0011")
                    buf += "," & LORDT("tb1_J0012")
                    buf += "," & LORDT("tb1_J0013")
                    buf += "," & LORDT("tb1_J0016")
                    buf += "," & LORDT("tb1_J0021")
                    buf += "," & LORDT("tb1_J0022")
                    buf += "," & LORDT("tb1_J0023")
                    buf += "," & LORDT("tb1_J0026")
                    buf += "," & LORDT("tb1_J0032")
                    buf += "," & LORDT("tb1_J0042")
                    buf += "," & LORDT("tb1_J0051")
                    buf += "," & LORDT("tb1_J0052")
                    buf += "," & LORDT("tb1_J0053")
                    buf += "," & LORDT("tb1_J0056")
                    buf += "," & LORDT("tb1_J0061")
                    buf += "," & LORDT("tb1_J0062")
                    buf += "," & LORDT("tb1_J0063")
                    buf += "," & LORDT("tb1_J0066")
                    buf += "," & LORDT("tb1_J0071")
                    buf += "," & LORDT("tb1_J0072")
                    buf += "," & LORDT("tb1_J0073")
                    buf += "," & LORDT("tb1_J0076")
                    buf += "," & LORDT("tb1_J0081")
                    buf += "," & LORDT("tb1_J0082")
                    buf += "," & LORDT("tb1_J0083")
                    buf += "," & LORDT("tb1_J0086")
                    buf += "," & LORDT("tb1_J0091")
                    buf += "," & LORDT("tb1_J0092")
                    buf += "," & LORDT("tb1_J0093")
                    buf += "," & LORDT("tb1_J0096")
                    buf += "," & LORDT("tb1_J0101")
                    buf += "," & LORDT("tb1_J0102")
                    buf += "," & LORDT("tb1_J0103")
                    buf += "," & LORDT("tb1_J0106")
                    ' Only data lines pass through CNM_CUT; the header is written as is. KENSU
                    ' counts written lines and drives the cleanup below.
                    writer.WriteLine(CNM_CUT(buf))
                    KENSU = KENSU + 1
                End While
            End If
            writer.Close()
            wstopFlg = False
        Catch ex As Exception
            ' The method name is prefixed to the message and the original is kept as the inner
            ' exception.
            Throw New Exception("JY0502CV " + ex.Message, ex)
        Finally
            If wstopFlg = True Then
                writer.Close()
            End If
            ' This runs on the error path too. If the failure came after at least one data line,
            ' the partial file is kept and its count still goes into JISCNT. With zero lines the
            ' file is removed and JISCNT is unchanged.
            If (KENSU = 0) And (System.IO.File.Exists(pPATH) = True) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + KENSU
            End If
            ' The reader is disposed on both the success and the error path.
            If Not LORDT Is Nothing Then
                LORDT.Dispose()
                LORDT = Nothing
            End If
        End Try

        JY0502CV = True

    End Function

    ''' <summary>
    ''' Same export, parameters and file layout as JY0502CV, except that rows are taken with DIV=01.
    ''' Changes to columns, header or cleanup must be repeated in both functions to keep the two
    ''' files alike.
    ''' </summary>
    Public Function JY0502HCV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '/// <summary>
        '//受診率（保険者別)
        '/// </summary>

        Dim LORDT As OdbcDataReader = Nothing
        Dim WHERE As String = ""
        Dim buf As String = ""
        Dim wstopFlg As Boolean = False
        Dim KENSU As Integer = 0

        ' The where clause matches JY0502CV's except for the DIV literal near its end, which here
        ' is 01.
        WHERE = "SELECT "
        WHERE += " tb1.TCD As tb1_TCD"
        WHERE += ",tb1.NENDO As tb1_NENDO"
        WHERE += ",tb1.HCD As tb1_HCD"
        WHERE += ",tb1.J0011 As tb1_J0011"
        WHERE += ",tb1.J0012 As tb1_J0012"
        WHERE += ",tb1.J0013 As tb1_J0013"
        WHERE += ",tb1.J0016 As tb1_J0016"
        WHERE += ",tb1.J0021 As tb1_J0021"
        WHERE += ",tb1.J0022 As tb1_J0022"
        WHERE += ",tb1.J0023 As tb1_J0023"
        WHERE += ",tb1.J0026 As tb1_J0026"
        WHERE += ",tb1.J0032 As tb1_J0032"
        WHERE += ",tb1.J0042 As tb1_J0042"
        WHERE += ",tb1.J0051 As tb1_J0051"
        WHERE += ",tb1.J0052 As tb1_J0052"
        WHERE += ",tb1.J0053 As tb1_J0053"
        WHERE += ",tb1.J0056 As tb1_J0056"
        WHERE += ",tb1.J0061 As tb1_J0061"
        WHERE += ",tb1.J0062 As tb1_J0062"
        WHERE += ",tb1.J0063 As tb1_J0063"
        WHERE += ",tb1.J0066 As tb1_J0066"
        WHERE += ",tb1.J0071 As tb1_J0071"
        WHERE += ",tb1.J0072 As tb1_J0072"
        WHERE += ",tb1.J0073 As tb1_J0073"
        WHERE += ",tb1.J0076 As tb1_J0076"
        WHERE += ",tb1.J0081 As tb1_J0081"
        WHERE += ",tb1.J0082 As tb1_J0082"
        WHERE += ",tb1.J0083 As tb1_J0083"
        WHERE += ",tb1.J0086 As tb1_J0086"
        WHERE += ",tb1.J0091 As tb1_J0091"
        WHERE += ",tb1.J0092 As tb1_J0092"
        WHERE += ",tb1.J0093 As tb1_J0093"
        WHERE += ",tb1.J0096 As tb1_J0096"
        WHERE += ",tb1.J0101 As tb1_J0101"
        WHERE += ",tb1.J0102 As tb1_J0102"
        WHERE += ",tb1.J0103 As tb1_J0103"
        WHERE += ",tb1.J0106 As tb1_J0106"
        WHERE += " from JISY062 As tb1 "
        WHERE += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and " _
            & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and " _
            & " (" _
            & "(" _
            & "tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & " and  " _
            & g選択 & "=0" _
            & " or " _
            & " " _
            & "(select SEL from 保険者マスタ where TCD=tb1.TCD " _
            & " and " _
            & "HCD=tb1.HCD)=1 " _
            & " and  " _
            & g選択 & "=1" _
            & ")" _
            & ")" _
            & " and tb1.HCD between 300 and 887" _
            & " " _
            & " and " _
            & " tb1.DIV=01" _
            & " "

        WHERE += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' As in JY0502CV, a normal return is always True and failures arrive as exceptions.
        JY0502HCV = False

        'CSV出力ファイル指定
        Dim writer As StreamWriter
        Dim Enc As Encoding = Encoding.GetEncoding(932)
        ' The file at pPATH is overwritten, and an open failure escapes before the Try.
        writer = New StreamWriter(pPATH, False, Enc)

        wstopFlg = True '出力ファイルクローズフラグ

        Try

            buf = ""
            buf += """年度"""
            buf += ",""保険者番号"""
            buf += ",""保険者名"""
            buf += ",""J0011"""
            buf += ",""J0012"""
            buf += ",""J0013"""
            buf += ",""J0016"""
            buf += ",""J0021"""
            buf += ",""J0022"""
            buf += ",""J0023"""
            buf += ",""J0026"""
            buf += ",""J0032"""
            buf += ",""J0042"""
            buf += ",""J0051"""
            buf += ",""J0052"""
            buf += ",""J0053"""
            buf += ",""J0056"""
            buf += ",""J0061"""
            buf += ",""J0062"""
            buf += ",""J0063"""
            buf += ",""J0066"""
            buf += ",""J0071"""
            buf += ",""J0072"""
            buf += ",""J0073"""
            buf += ",""J0076"""
            buf += ",""J0081"""
            buf += ",""J0082"""
            buf += ",""J0083"""
            buf += ",""J0086"""
            buf += ",""J0091"""
            buf += ",""J0092"""
            buf += ",""J0093"""
            buf += ",""J0096"""
            buf += ",""J0101"""
            buf += ",""J0102"""
            buf += ",""J0103"""
            buf += ",""J0106"""
            writer.WriteLine(buf)
            'ヘッダー
            LORDT = DBJ.ExecuteSql2(WHERE, -1)
            ' An empty result again leaves a header-only file, which the Finally deletes.
            If LORDT.HasRows = True Then
                While LORDT.Read

                    buf = ""

                    buf += """" & GetWareki2(LORDT("tb1_NENDO"), "ggJJ年度") & """"
                    buf += "," & Val(LORDT("tb1_HCD")).ToString("000")
                    ' The name lookup, quoting and blank-on-empty rule are the same as in
                    ' JY0502CV.
                    buf += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & LORDT("tb1_TCD") & " AND " & "HCD" & "=" & LORDT("tb1_HCD")) <> "", """" & Replace((Refer("保険者マスタ", "HNM", "TCD=" & LORDT("tb1_TCD") & " AND " & "HCD" & "=" & LORDT("tb1_HCD"))), """", """""") & """", "")

                    buf += "," & LORDT("tb1_J0011")
                    buf += "," & LORDT("tb1_J0012")
                    buf += "," & LORDT("tb1_J0013")
                    buf += "," & LORDT("tb1_J0016")
                    buf += "," & LORDT("tb1_J0021")
                    buf += "," & LORDT("tb1_J0022")
                    buf += "," & LORDT("tb1_J0023")
                    buf += "," & LORDT("tb1_J0026")
                    buf += "," & LORDT("tb1_J0032")
                    buf += "," & LORDT("tb1_J0042")
                    buf += "," & LORDT("tb1_J0051")
                    buf += "," & LORDT("tb1_J0052")
                    buf += "," & LORDT("tb1_J0053")
                    buf += "," & LORDT("tb1_J0056")
                    buf += "," & LORDT("tb1_J0061")
                    buf += "," & LORDT("tb1_J0062")
                    buf += "," & LORDT("tb1_J0063")
                    buf += "," & LORDT("tb1_J0066")
                    buf += "," & LORDT("tb1_J0071")
                    buf += "," & LORDT("tb1_J0072")
                    buf += "," & LORDT("tb1_J0073")
                    buf += "," & LORDT("tb1_J0076")
                    buf += "," & LORDT("tb1_J0081")
                    buf += "," & LORDT("tb1_J0082")
                    buf += "," & LORDT("tb1_J0083")
                    buf += "," & LORDT("tb1_J0086")
                    buf += "," & LORDT("tb1_J0091")
                    buf += "," & LORDT("tb1_J0092")
                    buf += "," & LORDT("tb1_J0093")
                    buf += "," & LORDT("tb1_J0096")
                    buf += "," & LORDT("tb1_J0101")
                    buf += "," & LORDT("tb1_J0102")
                    buf += "," & LORDT("tb1_J0103")
                    buf += "," & LORDT("tb1_J0106")
                    ' KENSU decides below whether the file is kept and how much JISCNT grows.
                    writer.WriteLine(CNM_CUT(buf))
                    KENSU = KENSU + 1
                End While
            End If
            writer.Close()
            wstopFlg = False
        Catch ex As Exception
            ' The JY0502HCV prefix tells the caller which of the two exports failed.
            Throw New Exception("JY0502HCV " + ex.Message, ex)
        Finally
            If wstopFlg = True Then
                writer.Close()
            End If
            ' JISCNT is shared with JY0502CV, so calling both adds both totals. For example, 12
            ' DIV=00 rows and 0 DIV=01 rows raise JISCNT by 12 and leave only the first file on
            ' disk when the two paths differ.
            If (KENSU = 0) And (System.IO.File.Exists(pPATH) = True) Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + KENSU
            End If
            If Not LORDT Is Nothing Then
                ' The reader is released on both the success and the error path.
                LORDT.Dispose()
                LORDT = Nothing
            End If
        End Try

        JY0502HCV = True

    End Function

End Class
