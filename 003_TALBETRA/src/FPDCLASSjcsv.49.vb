' Exports rows of JISY07031 for one year and one prefecture number to a CSV file in code page 932
' (Japanese Shift_JIS). The rows are either those of one insurer number, or those of every insurer
' flagged SEL=1 in 保険者マスタ, depending on the selection flag. The method first builds the query and
' opens the file, then writes a quoted header. It then reads the rows through DBJ.ExecuteSql2,
' formats each into 71 fields, passes the line through CNM_CUT, writes it and counts it. In
' Finally, a file with no data rows is deleted; otherwise the class-level JISCNT is increased by
' the row count.
Option Explicit On

Imports System.Web
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Imports UfCom.Net

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' g選択 picks the filter: 0 selects only the insurer number pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 selects every
    ''' insurer whose 保険者マスタ row has SEL=1. Any other value matches no rows, so the file ends up
    ''' deleted. pPATH is overwritten.
    ''' </summary>
    Public Function JY06031ZCV(g選択 As Integer,
                             pPATH As String,
                             pﾈﾝﾄﾞ As String,
                             pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                             pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The reader is disposed in Finally, whether or not the export succeeds.
        Dim drj As Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim CSVOUTLINE As String = ""
        ' Set to True while the writer is open and cleared after the normal close, so Finally
        ' closes the writer only when an exception skipped that close.
        Dim blnOutFile As Boolean = False
        ' Counts written data rows; Finally uses it both to delete an empty file and to add to
        ' JISCNT.
        Dim cntOutLine As Integer = 0

        ' Each of the nine suffixes 01 to 09 selects seven columns in the order J2040, J2041,
        ' J2042, J2047, J2048, J2044, J2045. The header and the row builder below follow this same
        ' order, so reordering one means reordering all three.
        strSQL = "SELECT "
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J204001 As tb1_J204001"
        strSQL += ",tb1.J204101 As tb1_J204101"
        strSQL += ",tb1.J204201 As tb1_J204201"
        strSQL += ",tb1.J204701 As tb1_J204701"
        strSQL += ",tb1.J204801 As tb1_J204801"
        strSQL += ",tb1.J204401 As tb1_J204401"
        strSQL += ",tb1.J204501 As tb1_J204501"
        strSQL += ",tb1.J204002 As tb1_J204002"
        strSQL += ",tb1.J204102 As tb1_J204102"
        strSQL += ",tb1.J204202 As tb1_J204202"
        strSQL += ",tb1.J204702 As tb1_J204702"
        strSQL += ",tb1.J204802 As tb1_J204802"
        strSQL += ",tb1.J204402 As tb1_J204402"
        strSQL += ",tb1.J204502 As tb1_J204502"
        strSQL += ",tb1.J204003 As tb1_J204003"
        strSQL += ",tb1.J204103 As tb1_J204103"
        strSQL += ",tb1.J204203 As tb1_J204203"
        strSQL += ",tb1.J204703 As tb1_J204703"
        strSQL += ",tb1.J204803 As tb1_J204803"
        strSQL += ",tb1.J204403 As tb1_J204403"
        strSQL += ",tb1.J204503 As tb1_J204503"
        strSQL += ",tb1.J204004 As tb1_J204004"
        strSQL += ",tb1.J204104 As tb1_J204104"
        strSQL += ",tb1.J204204 As tb1_J204204"
        strSQL += ",tb1.J204704 As tb1_J204704"
        strSQL += ",tb1.J204804 As tb1_J204804"
        strSQL += ",tb1.J204404 As tb1_J204404"
        strSQL += ",tb1.J204504 As tb1_J204504"
        strSQL += ",tb1.J204005 As tb1_J204005"
        strSQL += ",tb1.J204105 As tb1_J204105"
        strSQL += ",tb1.J204205 As tb1_J204205"
        strSQL += ",tb1.J204705 As tb1_J204705"
        strSQL += ",tb1.J204805 As tb1_J204805"
        strSQL += ",tb1.J204405 As tb1_J204405"
        strSQL += ",tb1.J204505 As tb1_J204505"
        strSQL += ",tb1.J204006 As tb1_J204006"
        strSQL += ",tb1.J204106 As tb1_J204106"
        strSQL += ",tb1.J204206 As tb1_J204206"
        strSQL += ",tb1.J204706 As tb1_J204706"
        strSQL += ",tb1.J204806 As tb1_J204806"
        strSQL += ",tb1.J204406 As tb1_J204406"
        strSQL += ",tb1.J204506 As tb1_J204506"
        strSQL += ",tb1.J204007 As tb1_J204007"
        strSQL += ",tb1.J204107 As tb1_J204107"
        strSQL += ",tb1.J204207 As tb1_J204207"
        strSQL += ",tb1.J204707 As tb1_J204707"
        strSQL += ",tb1.J204807 As tb1_J204807"
        strSQL += ",tb1.J204407 As tb1_J204407"
        strSQL += ",tb1.J204507 As tb1_J204507"
        strSQL += ",tb1.J204008 As tb1_J204008"
        strSQL += ",tb1.J204108 As tb1_J204108"
        strSQL += ",tb1.J204208 As tb1_J204208"
        strSQL += ",tb1.J204708 As tb1_J204708"
        strSQL += ",tb1.J204808 As tb1_J204808"
        strSQL += ",tb1.J204408 As tb1_J204408"
        strSQL += ",tb1.J204508 As tb1_J204508"
        strSQL += ",tb1.J204009 As tb1_J204009"
        strSQL += ",tb1.J204109 As tb1_J204109"
        strSQL += ",tb1.J204209 As tb1_J204209"
        strSQL += ",tb1.J204709 As tb1_J204709"
        strSQL += ",tb1.J204809 As tb1_J204809"
        strSQL += ",tb1.J204409 As tb1_J204409"
        strSQL += ",tb1.J204509 As tb1_J204509"
        ' The five trailing columns appear in this same order as the last five header cells and
        ' the last five row fields.
        strSQL += ",tb1.J2201 As tb1_J2201"
        strSQL += ",tb1.J2202 As tb1_J2202"
        strSQL += ",tb1.J2207 As tb1_J2207"
        strSQL += ",tb1.J2208 As tb1_J2208"
        strSQL += ",tb1.J2205 As tb1_J2205"
        strSQL += " from JISY07031 As tb1 "
        ' The year is quoted with apostrophes doubled, and Nothing becomes an empty string. The
        ' prefecture and insurer numbers go through Val, so "13" becomes 13 and non-numeric text
        ' becomes 0. Since AND binds tighter than OR, the filter reads as (HCD=insurer and flag=0)
        ' or (SEL=1 and flag=1). Only HCD 300 to 887 with DIV=02 are kept.
        strSQL += " where tb1.NENDO='" & If(pﾈﾝﾄﾞ, "").Replace("'", "''") & "' " & _
            " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
            " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " & _
            " and  " & g選択 & "=0 or " & _
            " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
            " and  HCD=tb1.HCD)=1 " & _
            " and  " & g選択 & "=1))" & _
            " and tb1.HCD between 300 and 887 " & _
            " and  tb1.DIV=02 "

        ' Rows come out grouped by year, each year ascending by insurer number.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        JY06031ZCV = False
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try, so a path that cannot be opened raises directly,
        ' without the method-name prefix or the Finally cleanup.
        Dim sw As StreamWriter = New System.IO.StreamWriter(pPATH, False, enc)
        blnOutFile = True

        Try
            '列名出力
            Dim csvColNameline As String = ""
            ' The header has 71 cells: three leading cells, 63 group cells and five trailing
            ' cells, all quoted. The group cells relabel the selected columns: suffix 01 becomes
            ' J2040 to J2045, and each later suffix adds ten, ending at J2120 for suffix 09. For
            ' example, J204102 is written under J2051.
            csvColNameline += """" & "年度" & """"
            csvColNameline += ",""" & "保険者番号" & """"
            csvColNameline += ",""" & "保険者名" & """"
            csvColNameline += ",""" & "J2040" & """"
            csvColNameline += ",""" & "J2041" & """"
            csvColNameline += ",""" & "J2042" & """"
            csvColNameline += ",""" & "J2047" & """"
            csvColNameline += ",""" & "J2048" & """"
            csvColNameline += ",""" & "J2044" & """"
            csvColNameline += ",""" & "J2045" & """"
            csvColNameline += ",""" & "J2050" & """"
            csvColNameline += ",""" & "J2051" & """"
            csvColNameline += ",""" & "J2052" & """"
            csvColNameline += ",""" & "J2057" & """"
            csvColNameline += ",""" & "J2058" & """"
            csvColNameline += ",""" & "J2054" & """"
            csvColNameline += ",""" & "J2055" & """"
            csvColNameline += ",""" & "J2060" & """"
            csvColNameline += ",""" & "J2061" & """"
            csvColNameline += ",""" & "J2062" & """"
            csvColNameline += ",""" & "J2067" & """"
            csvColNameline += ",""" & "J2068" & """"
            csvColNameline += ",""" & "J2064" & """"
            csvColNameline += ",""" & "J2065" & """"
            csvColNameline += ",""" & "J2070" & """"
            csvColNameline += ",""" & "J2071" & """"
            csvColNameline += ",""" & "J2072" & """"
            csvColNameline += ",""" & "J2077" & """"
            csvColNameline += ",""" & "J2078" & """"
            csvColNameline += ",""" & "J2074" & """"
            csvColNameline += ",""" & "J2075" & """"
            csvColNameline += ",""" & "J2080" & """"
            csvColNameline += ",""" & "J2081" & """"
            csvColNameline += ",""" & "J2082" & """"
            csvColNameline += ",""" & "J2087" & """"
            csvColNameline += ",""" & "J2088" & """"
            csvColNameline += ",""" & "J2084" & """"
            csvColNameline += ",""" & "J2085" & """"
            csvColNameline += ",""" & "J2090" & """"
            csvColNameline += ",""" & "J2091" & """"
            csvColNameline += ",""" & "J2092" & """"
            csvColNameline += ",""" & "J2097" & """"
            csvColNameline += ",""" & "J2098" & """"
            csvColNameline += ",""" & "J2094" & """"
            csvColNameline += ",""" & "J2095" & """"
            csvColNameline += ",""" & "J2100" & """"
            csvColNameline += ",""" & "J2101" & """"
            csvColNameline += ",""" & "J2102" & """"
            csvColNameline += ",""" & "J2107" & """"
            csvColNameline += ",""" & "J2108" & """"
            csvColNameline += ",""" & "J2104" & """"
            csvColNameline += ",""" & "J2105" & """"
            csvColNameline += ",""" & "J2110" & """"
            csvColNameline += ",""" & "J2111" & """"
            csvColNameline += ",""" & "J2112" & """"
            csvColNameline += ",""" & "J2117" & """"
            csvColNameline += ",""" & "J2118" & """"
            csvColNameline += ",""" & "J2114" & """"
            csvColNameline += ",""" & "J2115" & """"
            csvColNameline += ",""" & "J2120" & """"
            csvColNameline += ",""" & "J2121" & """"
            csvColNameline += ",""" & "J2122" & """"
            csvColNameline += ",""" & "J2127" & """"
            csvColNameline += ",""" & "J2128" & """"
            csvColNameline += ",""" & "J2124" & """"
            csvColNameline += ",""" & "J2125" & """"
            ' The five trailing columns keep their own names in the header.
            csvColNameline += ",""" & "J2201" & """"
            csvColNameline += ",""" & "J2202" & """"
            csvColNameline += ",""" & "J2207" & """"
            csvColNameline += ",""" & "J2208" & """"
            csvColNameline += ",""" & "J2205" & """"
            ' The header is written before the query runs, so a run with no rows leaves a
            ' header-only file, which Finally then removes.
            sw.WriteLine(csvColNameline)
            drj = DBJ.ExecuteSql2(strSQL, -1)
            'データあり
            If drj.HasRows Then

                '一覧表出力
                Do While drj.Read()
                    ' Each row starts from an empty line. The year is converted by GetWareki2 with
                    ' the format ggJJ年度 and quoted. The insurer number goes through Val and
                    ' ToString("000"), so 305 gives "305" with no decimals. The insurer name is
                    ' looked up in 保険者マスタ through Refer, using TCD and HCD twice. It is quoted,
                    ' with inner quotes doubled, only when the lookup is non-empty; otherwise the
                    ' field is left empty.
                    CSVOUTLINE = ""
                    '各行
                    '年度
                    CSVOUTLINE += """" & GetWareki2(CStr(drj("tb1_NENDO")), "ggJJ年度") & """"
                    '保険者番号
                    CSVOUTLINE += "," & Val(drj("tb1_HCD")).ToString("000")
                    '保険者名
                    CSVOUTLINE += "," & If(Refer("保険者マスタ", "HNM", "TCD=" & drj("tb1_TCD") & " AND " & "HCD" & "=" & drj("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & drj("tb1_TCD") & " AND " & "HCD" & "=" & drj("tb1_HCD")), """", """""") & """", "")
                    ' The first column of each group is text: when non-empty it is wrapped in
                    ' quotes with inner quotes doubled, so a"b becomes "a""b". An empty value
                    ' yields an empty unquoted field.
                    CSVOUTLINE += "," & If(drj("tb1_J204001") <> "", """" & Replace(drj("tb1_J204001"), """", """""") & """", "")
                    ' These columns are appended as their plain string form without quotes or
                    ' formatting.
                    CSVOUTLINE += "," & drj("tb1_J204101")
                    CSVOUTLINE += "," & drj("tb1_J204201")
                    CSVOUTLINE += "," & drj("tb1_J204701")
                    CSVOUTLINE += "," & drj("tb1_J204801")
                    ' The J2044 value is parsed as Decimal and truncated, not rounded, to four
                    ' places. For example, 12.34567 times 10000 gives 123456.7, Fix gives 123456,
                    ' and dividing back gives "12.3456". A value Decimal.Parse cannot read raises
                    ' an exception, which the Catch wraps.
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204401")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204501")
                    CSVOUTLINE += "," & If(drj("tb1_J204002") <> "", """" & Replace(drj("tb1_J204002"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204102")
                    CSVOUTLINE += "," & drj("tb1_J204202")
                    CSVOUTLINE += "," & drj("tb1_J204702")
                    CSVOUTLINE += "," & drj("tb1_J204802")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204402")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204502")
                    CSVOUTLINE += "," & If(drj("tb1_J204003") <> "", """" & Replace(drj("tb1_J204003"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204103")
                    CSVOUTLINE += "," & drj("tb1_J204203")
                    CSVOUTLINE += "," & drj("tb1_J204703")
                    CSVOUTLINE += "," & drj("tb1_J204803")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204403")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204503")
                    CSVOUTLINE += "," & If(drj("tb1_J204004") <> "", """" & Replace(drj("tb1_J204004"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204104")
                    CSVOUTLINE += "," & drj("tb1_J204204")
                    CSVOUTLINE += "," & drj("tb1_J204704")
                    CSVOUTLINE += "," & drj("tb1_J204804")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204404")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204504")
                    CSVOUTLINE += "," & If(drj("tb1_J204005") <> "", """" & Replace(drj("tb1_J204005"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204105")
                    CSVOUTLINE += "," & drj("tb1_J204205")
                    CSVOUTLINE += "," & drj("tb1_J204705")
                    CSVOUTLINE += "," & drj("tb1_J204805")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204405")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204505")
                    CSVOUTLINE += "," & If(drj("tb1_J204006") <> "", """" & Replace(drj("tb1_J204006"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204106")
                    CSVOUTLINE += "," & drj("tb1_J204206")
                    CSVOUTLINE += "," & drj("tb1_J204706")
                    CSVOUTLINE += "," & drj("tb1_J204806")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204406")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204506")
                    CSVOUTLINE += "," & If(drj("tb1_J204007") <> "", """" & Replace(drj("tb1_J204007"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204107")
                    CSVOUTLINE += "," & drj("tb1_J204207")
                    CSVOUTLINE += "," & drj("tb1_J204707")
                    CSVOUTLINE += "," & drj("tb1_J204807")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204407")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204507")
                    CSVOUTLINE += "," & If(drj("tb1_J204008") <> "", """" & Replace(drj("tb1_J204008"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204108")
                    CSVOUTLINE += "," & drj("tb1_J204208")
                    CSVOUTLINE += "," & drj("tb1_J204708")
                    CSVOUTLINE += "," & drj("tb1_J204808")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204408")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204508")
                    CSVOUTLINE += "," & If(drj("tb1_J204009") <> "", """" & Replace(drj("tb1_J204009"), """", """""") & """", "")
                    CSVOUTLINE += "," & drj("tb1_J204109")
                    CSVOUTLINE += "," & drj("tb1_J204209")
                    CSVOUTLINE += "," & drj("tb1_J204709")
                    CSVOUTLINE += "," & drj("tb1_J204809")
                    CSVOUTLINE += "," & (Fix(Decimal.Parse(drj("tb1_J204409")) * 10000D) / 10000D).ToString("0.0000")
                    CSVOUTLINE += "," & drj("tb1_J204509")
                    ' The five trailing columns are appended raw, in the order of the header's
                    ' last five cells.
                    CSVOUTLINE += "," & drj("tb1_J2201")
                    CSVOUTLINE += "," & drj("tb1_J2202")
                    CSVOUTLINE += "," & drj("tb1_J2207")
                    CSVOUTLINE += "," & drj("tb1_J2208")
                    CSVOUTLINE += "," & drj("tb1_J2205")
                    ' CNM_CUT is applied to the finished line before writing, and the row is
                    ' counted only after the write succeeds.
                    sw.WriteLine(CNM_CUT(CSVOUTLINE))
                    cntOutLine = cntOutLine + 1
                Loop
            End If
            ' This is the normal close; clearing the flag stops Finally from closing the writer a
            ' second time.
            sw.Close()
            blnOutFile = False
        Catch ex As Exception
            ' Any failure in the query, row reading, lookups or parsing is rethrown with the
            ' method name prefixed and the original kept as the inner exception.
            Throw New Exception("JY06031ZCV " &
                                 ex.Message, ex)
        Finally
            ' This close runs only when an exception left the writer open.
            If blnOutFile = True Then
                sw.Close()
            End If
            ' With no data rows the header-only file is deleted. Otherwise the rows written are
            ' added to JISCNT.
            If cntOutLine = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT = JISCNT + cntOutLine
            End If
            'クローズ
            If Not drj Is Nothing Then
                ' The reader exists only if DBJ.ExecuteSql2 returned; an earlier failure leaves it
                ' Nothing.
                drj.Dispose()
            End If
        End Try
        ' The method returns True whenever it completes; failures reach the caller as exceptions,
        ' not as False.
        Return True
    End Function
End Class
