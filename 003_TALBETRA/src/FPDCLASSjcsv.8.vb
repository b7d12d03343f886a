' Exports rows from the ODBC tables JISK04B and JISK04 as Shift-JIS (code page 932) CSV files, one
' method per table. Each method filters by year, prefecture code and either one insurer code or
' every insurer flagged SEL=1 in 保険者マスタ. Each builds its SQL, opens the output file, writes a
' quoted header line and then streams rows from DBJ.ExecuteSql2, looking up each insurer's name
' with Refer. Both methods add the number of data rows they wrote to the class-level JISCNT
' counter. Both delete the output file when no data row was written.
Imports System.Data.Odbc
Imports System.IO
Imports System.Web

Partial Public Class FPDCLASSjcsv
    '基本情報クラス
    ''' <summary>
    ''' Writes JISK04B rows for one year and prefecture to pPATH as Shift-JIS CSV, with 15 columns
    ''' per row.
    ''' </summary>
    Public Function JK0404BCV(ByVal g選択 As Integer, ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                              ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                              ) As Boolean

        ' Read stays Nothing until the query runs, so the Finally block disposes it only when
        ' ExecuteSql2 returned a reader.
        Dim Read As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim WW As String = ""
        Dim writer As StreamWriter
        ' flg_Open records whether writer still needs closing, so the success path and the Finally
        ' block never both close it.
        Dim flg_Open As Boolean = False
        ' CNT counts data lines only, not the header; Finally uses it to decide whether the file
        ' is kept and how much JISCNT grows.
        Dim CNT As Integer = 0

        '2015/07/16
        SQL = "SELECT "
        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0021 As tb1_J0021"
        SQL += ",tb1.J0071 As tb1_J0071"
        SQL += ",tb1.J0072 As tb1_J0072"
        SQL += ",tb1.J0081 As tb1_J0081"
        SQL += ",tb1.J0082 As tb1_J0082"
        SQL += ",tb1.J0061 As tb1_J0061"
        SQL += ",tb1.J0062 As tb1_J0062"
        SQL += ",tb1.J0101 As tb1_J0101"
        SQL += ",tb1.J0102 As tb1_J0102"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += " from JISK04B As tb1 "
        ' The year is quoted with any single quotes doubled, while the prefecture and insurer
        ' codes pass through Val, so non-numeric text becomes 0.
        SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQL += " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQL += " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        ' AND binds tighter than OR, so this reads (HCD = given code AND g選択 = 0) OR (master SEL =
        ' 1 AND g選択 = 1). With g選択 = 0 and code "305", only insurer 305 is selected. With g選択 = 1
        ' the code is ignored and every flagged insurer is taken. Any other value selects nothing.
        SQL += " and  " & g選択 & "=0 or "
        SQL += " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        SQL += " and  " & g選択 & "=1)) "
        ' The 300–887 insurer range applies in both selection modes.
        SQL += "and tb1.HCD between 300 and 887 "
        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' The method only ever returns True; failures reach the caller as exceptions instead of a
        ' False result.
        JK0404BCV = False

        '出力先
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is opened before Try, so a failure here is not prefixed with the method name
        ' and skips the Finally cleanup; passing False overwrites any existing file.
        writer = New StreamWriter(pPATH, False, sjis)
        flg_Open = True

        Try
            WW = ""
            ' The header is written before the query runs, so an empty result still produces a
            ' header-only file, which Finally then deletes.
            WW &= """年度"""
            WW &= ",""保険者番号"""
            WW &= ",""保険者名"""
            WW &= ",""J0011"""
            WW &= ",""J0012"""
            WW &= ",""J0071"""
            WW &= ",""J0072"""
            WW &= ",""J0081"""
            WW &= ",""J0082"""
            WW &= ",""J0061"""
            WW &= ",""J0062"""
            WW &= ",""J0101"""
            WW &= ",""J0102"""
            WW &= ",""J0041"""
            WW &= ",""J0042"""

            writer.WriteLine(WW)

            Read = DBJ.ExecuteSql2(SQL, -1)

            If Read.HasRows = True Then
                Do Until Read.Read = False
                    WW = ""

                    '年度
                    WW = WW & """" & GetWareki2(CStr(Read("tb1_NENDO")), "ggJJ年度") & """"

                    'P1999/12/14 セット時の分
                    WW = WW & "," & Val(Read("tb1_HCD")).ToString("000")
                    ' Refer runs up to twice per row. An empty name gives an empty unquoted field.
                    ' Otherwise, embedded quotes are doubled for CSV, so A"B is written as "A""B".
                    WW = WW & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & Read("tb1_TCD") & " AND " & "HCD" & "=" & Read("tb1_HCD") & "") <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & Read("tb1_TCD") & " AND " & "HCD" & "=" & Read("tb1_HCD") & ""), """", """""") & """", "")

                    ' The numeric columns are appended unquoted, in the same order as the header
                    ' labels.
                    WW &= "," & Read("tb1_J0011")
                    WW &= "," & Read("tb1_J0012")
                    WW &= "," & Read("tb1_J0071")
                    WW &= "," & Read("tb1_J0072")
                    WW &= "," & Read("tb1_J0081")
                    WW &= "," & Read("tb1_J0082")
                    WW &= "," & Read("tb1_J0061")
                    WW &= "," & Read("tb1_J0062")
                    WW &= "," & Read("tb1_J0101")
                    WW &= "," & Read("tb1_J0102")
                    WW &= "," & Read("tb1_J0041")
                    WW &= "," & Read("tb1_J0042")

                    ' CNM_CUT is applied to data lines only; the header line is written without
                    ' it.
                    writer.WriteLine(CNM_CUT(WW))

                    CNT += 1
                Loop
            End If

            ' Closing here and clearing the flag keeps the Finally block from closing the writer a
            ' second time.
            writer.Close()
            flg_Open = False

        Catch ex As Exception
            ' The exception is rethrown with the method name as a prefix, and the original is kept
            ' as the inner exception.
            Throw New Exception("JK0404BCV " & ex.Message, ex)
        Finally
            '本処理
            If flg_Open Then
                writer.Close()
            End If

            ' CNT = 0 covers both an empty result and a failure before the first row, and the file
            ' is removed in either case. A failure after some rows keeps the partial file and
            ' still adds those rows to JISCNT.
            If CNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                ' JISCNT is shared across calls, so it accumulates the rows written by every
                ' export run on this instance.
                JISCNT += CNT
            End If

            If Read IsNot Nothing Then
                Read.Dispose()
            End If
        End Try

        JK0404BCV = True
    End Function
    ''' <summary>
    ''' Follows the same flow as JK0404BCV but reads JISK04 and writes 34 columns per row. Besides
    ''' the unquoted numeric columns, it writes quoted text columns and a formatted date column.
    ''' </summary>
    Public Function JK0404CV(ByVal g選択 As Integer, ByVal pPATH As String, _
                              ByVal pﾈﾝﾄﾞ As String, _
                              ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, _
                              ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
                              ) As Boolean

        Dim Read As System.Data.Odbc.OdbcDataReader = Nothing
        Dim SQL As String = ""
        Dim WW As String = ""
        Dim writer As StreamWriter
        Dim flg_Open As Boolean = False
        Dim CNT As Integer = 0

        '2015/07/16
        SQL = "SELECT "

        SQL += " tb1.TCD As tb1_TCD"
        SQL += ",tb1.NENDO As tb1_NENDO"
        SQL += ",tb1.HCD As tb1_HCD"
        SQL += ",tb1.J0011 As tb1_J0011"
        SQL += ",tb1.J0012 As tb1_J0012"
        SQL += ",tb1.J0013 As tb1_J0013"
        SQL += ",tb1.J0014 As tb1_J0014"
        SQL += ",tb1.J0051 As tb1_J0051"
        SQL += ",tb1.J0052 As tb1_J0052"
        SQL += ",tb1.J0053 As tb1_J0053"
        SQL += ",tb1.J0054 As tb1_J0054"
        SQL += ",tb1.J0061 As tb1_J0061"
        SQL += ",tb1.J0062 As tb1_J0062"
        SQL += ",tb1.J0063 As tb1_J0063"
        SQL += ",tb1.J0064 As tb1_J0064"
        SQL += ",tb1.J0111 As tb1_J0111"
        SQL += ",tb1.J0112 As tb1_J0112"
        SQL += ",tb1.J0113 As tb1_J0113"
        SQL += ",tb1.J0114 As tb1_J0114"
        SQL += ",tb1.J0131 As tb1_J0131"
        SQL += ",tb1.J0132 As tb1_J0132"
        SQL += ",tb1.J0133 As tb1_J0133"
        SQL += ",tb1.J0134 As tb1_J0134"
        SQL += ",tb1.J0041 As tb1_J0041"
        SQL += ",tb1.J0042 As tb1_J0042"
        SQL += ",tb1.J0043 As tb1_J0043"
        SQL += ",tb1.J0044 As tb1_J0044"
        SQL += ",tb1.J0002 As tb1_J0002"
        SQL += ",tb1.J0003 As tb1_J0003"
        SQL += ",tb1.J0004 As tb1_J0004"
        SQL += ",tb1.J0151 As tb1_J0151"
        SQL += ",tb1.J0152 As tb1_J0152"
        SQL += ",tb1.J0153 As tb1_J0153"
        SQL += ",tb1.J0154 As tb1_J0154"
        ' The filter and ordering below match JK0404BCV exactly, so both exports select the same
        ' insurers for the same arguments.
        SQL += " from JISK04 As tb1 "
        SQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        SQL += " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        SQL += " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        SQL += " and  " & g選択 & "=0 or "
        SQL += " (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 "
        SQL += " and  " & g選択 & "=1)) "
        SQL += "and tb1.HCD between 300 and 887 "
        SQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JK0404CV = False

        '出力先
        Dim sjis As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        writer = New StreamWriter(pPATH, False, sjis)
        flg_Open = True

        Try
            WW = ""
            WW &= """年度"""
            WW &= ",""保険者番号"""
            WW &= ",""保険者名"""
            WW &= ",""J0011"""
            WW &= ",""J0012"""
            WW &= ",""J0013"""
            WW &= ",""J0014"""
            WW &= ",""J0051"""
            WW &= ",""J0052"""
            WW &= ",""J0053"""
            WW &= ",""J0054"""
            WW &= ",""J0061"""
            WW &= ",""J0062"""
            WW &= ",""J0063"""
            WW &= ",""J0064"""
            WW &= ",""J0111"""
            WW &= ",""J0112"""
            WW &= ",""J0113"""
            WW &= ",""J0114"""
            WW &= ",""J0131"""
            WW &= ",""J0132"""
            WW &= ",""J0133"""
            WW &= ",""J0134"""
            WW &= ",""J0041"""
            WW &= ",""J0042"""
            WW &= ",""J0043"""
            WW &= ",""J0044"""
            WW &= ",""J0002"""
            WW &= ",""J0003"""
            ' The single J0004 value is written under the label J0004_5_6.
            WW &= ",""J0004_5_6"""
            WW &= ",""J0151"""
            WW &= ",""J0152"""
            WW &= ",""J0153"""
            WW &= ",""J0154"""

            writer.WriteLine(WW)

            Read = DBJ.ExecuteSql2(SQL, -1)

            If Read.HasRows = True Then
                Do Until Read.Read = False
                    WW = ""

                    '年度
                    WW = WW & """" & GetWareki2(CStr(Read("tb1_NENDO")), "ggJJ年度") & """"

                    'P1999/12/14 セット時の分
                    WW = WW & "," & Val(Read("tb1_HCD")).ToString("000")
                    WW = WW & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & Read("tb1_TCD") & " AND " & "HCD" & "=" & Read("tb1_HCD") & "") <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & Read("tb1_TCD") & " AND " & "HCD" & "=" & Read("tb1_HCD") & ""), """", """""") & """", "")

                    WW &= "," & Read("tb1_J0011")
                    WW &= "," & Read("tb1_J0012")
                    WW &= "," & Read("tb1_J0013")
                    WW &= "," & Read("tb1_J0014")
                    WW &= "," & Read("tb1_J0051")
                    WW &= "," & Read("tb1_J0052")
                    WW &= "," & Read("tb1_J0053")
                    WW &= "," & Read("tb1_J0054")
                    WW &= "," & Read("tb1_J0061")
                    WW &= "," & Read("tb1_J0062")
                    WW &= "," & Read("tb1_J0063")
                    WW &= "," & Read("tb1_J0064")
                    WW &= "," & Read("tb1_J0111")
                    WW &= "," & Read("tb1_J0112")
                    WW &= "," & Read("tb1_J0113")
                    WW &= "," & Read("tb1_J0114")
                    WW &= "," & Read("tb1_J0131")
                    WW &= "," & Read("tb1_J0132")
                    WW &= "," & Read("tb1_J0133")
                    WW &= "," & Read("tb1_J0134")
                    WW &= "," & Read("tb1_J0041")
                    WW &= "," & Read("tb1_J0042")
                    WW &= "," & Read("tb1_J0043")
                    WW &= "," & Read("tb1_J0044")
                    ' Text columns are quoted with embedded quotes doubled only when they are
                    ' non-null and non-empty. Null and an empty string both give the same empty
                    ' unquoted field.
                    WW &= "," & If(IsDBNull(Read("tb1_J0002")) = False AndAlso Read("tb1_J0002").Length > 0, """" & Replace(Read("tb1_J0002"), """", """""") & """", "")
                    WW &= "," & If(IsDBNull(Read("tb1_J0003")) = False AndAlso Read("tb1_J0003").Length > 0, """" & Replace(Read("tb1_J0003"), """", """""") & """", "")

                    'P1765/issue/P0000074/20160825/add
                    If IsDBNull(Read("tb1_J0004")) = False Then
                        ' A non-null J0004 goes through GetWareki2 with a year, month and day
                        ' pattern.
                        WW = WW & ",""" & GetWareki2(CStr(Read("tb1_J0004")), "ggJJ年ZM月ZD日") & """"
                    Else
                        ' A null date is written as a quoted template of spaces with the 年, 月 and
                        ' 日 markers instead of an empty field.
                        WW &= ",""　　  年  月  日"""
                    End If
                    WW &= "," & If(IsDBNull(Read("tb1_J0151")) = False AndAlso Read("tb1_J0151").Length > 0, """" & Replace(Read("tb1_J0151"), """", """""") & """", "")
                    WW &= "," & If(IsDBNull(Read("tb1_J0152")) = False AndAlso Read("tb1_J0152").Length > 0, """" & Replace(Read("tb1_J0152"), """", """""") & """", "")
                    WW &= "," & If(IsDBNull(Read("tb1_J0153")) = False AndAlso Read("tb1_J0153").Length > 0, """" & Replace(Read("tb1_J0153"), """", """""") & """", "")
                    WW &= "," & If(IsDBNull(Read("tb1_J0154")) = False AndAlso Read("tb1_J0154").Length > 0, """" & Replace(Read("tb1_J0154"), """", """""") & """", "")


                    writer.WriteLine(CNM_CUT(WW))

                    CNT += 1
                Loop
            End If

            writer.Close()
            flg_Open = False

        Catch ex As Exception
            Throw New Exception("JK0404CV " & ex.Message, ex)
        Finally
            '本処理
            If flg_Open Then
                writer.Close()
            End If

            ' The same cleanup as JK0404BCV applies: a file with no data rows is deleted, and
            ' otherwise the row count is added to JISCNT.
            If CNT = 0 And File.Exists(pPATH) Then
                File.Delete(pPATH)
            Else
                JISCNT += CNT
            End If

            If Read IsNot Nothing Then
                Read.Dispose()
            End If
        End Try

        JK0404CV = True
    End Function

End Class
