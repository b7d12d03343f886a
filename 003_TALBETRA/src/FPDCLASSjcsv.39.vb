' Exports one CSV file per call to pPATH: a header row followed by one row per JISY07011 record
' that matches the given year, prefecture code and either one insurer or every insurer flagged in
' 保険者マスタ. The query is built as a string, run through DBJ.ExecuteSql2, and each row is formatted
' field by field into CSVBUF before being passed through CNM_CUT and written. The Finally block
' decides what survives: an empty export deletes the file, otherwise the row count is added to
' JISCNT.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    'JY060101 CSV
    Public Function JY06011ZCV(ByVal g選択 As Integer, ByVal pPATH As String,
                                 ByVal pﾈﾝﾄﾞ As String,
                                 ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String,
                                 ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean


        Dim RS0 As OdbcDataReader = Nothing
        Dim stSQL As String = ""
        Dim CSVBUF As String = ""
        ' True while objFile is open and still needs closing, so the Finally block closes it only
        ' when the Try did not already do so.
        Dim CSV_WRIST As Boolean = False
        ' Number of data rows written; it decides in Finally whether the file is deleted or its
        ' count is added to JISCNT.
        Dim RECSU As Integer = 0

        ' Selects 36 columns as nine groups of four (J2040nn, J2041nn, J2044nn, J2045nn for nn 01
        ' to 09) plus J2201 and J2205; the column order here fixes the CSV column order below.
        stSQL = "SELECT "
        stSQL += " tb1.TCD As tb1_TCD"
        stSQL += ",tb1.NENDO As tb1_NENDO"
        stSQL += ",tb1.HCD As tb1_HCD"
        stSQL += ",tb1.J204001 As tb1_J204001"
        stSQL += ",tb1.J204101 As tb1_J204101"
        stSQL += ",tb1.J204401 As tb1_J204401"
        stSQL += ",tb1.J204501 As tb1_J204501"
        stSQL += ",tb1.J204002 As tb1_J204002"
        stSQL += ",tb1.J204102 As tb1_J204102"
        stSQL += ",tb1.J204402 As tb1_J204402"
        stSQL += ",tb1.J204502 As tb1_J204502"
        stSQL += ",tb1.J204003 As tb1_J204003"
        stSQL += ",tb1.J204103 As tb1_J204103"
        stSQL += ",tb1.J204403 As tb1_J204403"
        stSQL += ",tb1.J204503 As tb1_J204503"
        stSQL += ",tb1.J204004 As tb1_J204004"
        stSQL += ",tb1.J204104 As tb1_J204104"
        stSQL += ",tb1.J204404 As tb1_J204404"
        stSQL += ",tb1.J204504 As tb1_J204504"
        stSQL += ",tb1.J204005 As tb1_J204005"
        stSQL += ",tb1.J204105 As tb1_J204105"
        stSQL += ",tb1.J204405 As tb1_J204405"
        stSQL += ",tb1.J204505 As tb1_J204505"
        stSQL += ",tb1.J204006 As tb1_J204006"
        stSQL += ",tb1.J204106 As tb1_J204106"
        stSQL += ",tb1.J204406 As tb1_J204406"
        stSQL += ",tb1.J204506 As tb1_J204506"
        stSQL += ",tb1.J204007 As tb1_J204007"
        stSQL += ",tb1.J204107 As tb1_J204107"
        stSQL += ",tb1.J204407 As tb1_J204407"
        stSQL += ",tb1.J204507 As tb1_J204507"
        stSQL += ",tb1.J204008 As tb1_J204008"
        stSQL += ",tb1.J204108 As tb1_J204108"
        stSQL += ",tb1.J204408 As tb1_J204408"
        stSQL += ",tb1.J204508 As tb1_J204508"
        stSQL += ",tb1.J204009 As tb1_J204009"
        stSQL += ",tb1.J204109 As tb1_J204109"
        stSQL += ",tb1.J204409 As tb1_J204409"
        stSQL += ",tb1.J204509 As tb1_J204509"
        stSQL += ",tb1.J2201 As tb1_J2201"
        stSQL += ",tb1.J2205 As tb1_J2205"
        stSQL += " from JISY07011 As tb1 "
        ' AND binds tighter than OR, so the filter reads (HCD = insurer AND g選択=0) OR (SEL=1 AND
        ' g選択=1). For example, with pﾎｹﾝｼｬﾊﾞﾝｼｬﾊﾞﾝｺﾞｳ "305" and g選択 0 only HCD 305 passes; with
        ' g選択 1 the insurer argument is ignored. Any other g選択 matches no rows. Val turns
        ' non-numeric codes into 0, and the year is quoted with doubled single quotes.
        stSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
            & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
            & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
            & " and  " & g選択 & "=0 or " _
                & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                    & " and  HCD=tb1.HCD)=1 " _
                & " and  " & g選択 & "=1)) " _
            & "and tb1.HCD between 300 and 887 " _
            & " and  tb1.DIV=02 "
        ' Rows come out grouped by year, then in ascending insurer code.
        stSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY06011ZCV = False

        '出力ファイルオープン
        Dim objEnc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Passing False overwrites any existing file, encoded with code page 932. The writer is
        ' opened before the Try, so a failure here escapes without the wrapped message.
        Dim objFile As New System.IO.StreamWriter _
            (pPATH, False, objEnc)
        CSV_WRIST = True
        Try
            '---- 項目行
            CSVBUF = ""
            ' The header has 41 labels: year, insurer number, insurer name, nine groups of four,
            ' then J2201 and J2205. Each data row below must add fields in this exact order.
            CSVBUF = CSVBUF & """" & "年度" & """"
            CSVBUF = CSVBUF & "," & """" & "保険者番号" & """"
            CSVBUF = CSVBUF & "," & """" & "保険者名" & """"
            CSVBUF = CSVBUF & "," & """" & "J2040" & """"
            CSVBUF = CSVBUF & "," & """" & "J2041" & """"
            CSVBUF = CSVBUF & "," & """" & "J2044" & """"
            CSVBUF = CSVBUF & "," & """" & "J2045" & """"
            CSVBUF = CSVBUF & "," & """" & "J2050" & """"
            CSVBUF = CSVBUF & "," & """" & "J2051" & """"
            CSVBUF = CSVBUF & "," & """" & "J2054" & """"
            CSVBUF = CSVBUF & "," & """" & "J2055" & """"
            CSVBUF = CSVBUF & "," & """" & "J2060" & """"
            CSVBUF = CSVBUF & "," & """" & "J2061" & """"
            CSVBUF = CSVBUF & "," & """" & "J2064" & """"
            CSVBUF = CSVBUF & "," & """" & "J2065" & """"
            CSVBUF = CSVBUF & "," & """" & "J2070" & """"
            CSVBUF = CSVBUF & "," & """" & "J2071" & """"
            CSVBUF = CSVBUF & "," & """" & "J2074" & """"
            CSVBUF = CSVBUF & "," & """" & "J2075" & """"
            CSVBUF = CSVBUF & "," & """" & "J2080" & """"
            CSVBUF = CSVBUF & "," & """" & "J2081" & """"
            CSVBUF = CSVBUF & "," & """" & "J2084" & """"
            CSVBUF = CSVBUF & "," & """" & "J2085" & """"
            CSVBUF = CSVBUF & "," & """" & "J2090" & """"
            CSVBUF = CSVBUF & "," & """" & "J2091" & """"
            CSVBUF = CSVBUF & "," & """" & "J2094" & """"
            CSVBUF = CSVBUF & "," & """" & "J2095" & """"
            CSVBUF = CSVBUF & "," & """" & "J2100" & """"
            CSVBUF = CSVBUF & "," & """" & "J2101" & """"
            CSVBUF = CSVBUF & "," & """" & "J2104" & """"
            CSVBUF = CSVBUF & "," & """" & "J2105" & """"
            CSVBUF = CSVBUF & "," & """" & "J2110" & """"
            CSVBUF = CSVBUF & "," & """" & "J2111" & """"
            CSVBUF = CSVBUF & "," & """" & "J2114" & """"
            CSVBUF = CSVBUF & "," & """" & "J2115" & """"
            CSVBUF = CSVBUF & "," & """" & "J2120" & """"
            CSVBUF = CSVBUF & "," & """" & "J2121" & """"
            CSVBUF = CSVBUF & "," & """" & "J2124" & """"
            CSVBUF = CSVBUF & "," & """" & "J2125" & """"
            CSVBUF = CSVBUF & "," & """" & "J2201" & """"
            CSVBUF = CSVBUF & "," & """" & "J2205" & """"

            objFile.WriteLine(CSVBUF)

            ' HasRows guards the loop; with no rows only the header is written and Finally removes
            ' the file.
            RS0 = DBJ.ExecuteSql2(stSQL, -1)
            If RS0.HasRows = True Then
                Do Until RS0.Read() = False
                    CSVBUF = ""
                    ' The year is written through GetWareki2 with the pattern ggJJ年度 and wrapped
                    ' in double quotes.
                    CSVBUF = CSVBUF & """" & GetWareki2(RS0("tb1_NENDO"), "ggJJ年度") & """"
                    ' The insurer code is zero-padded to three digits, e.g. 5 becomes "005"; the
                    ' query range 300 to 887 already gives three digits.
                    CSVBUF = CSVBUF & "," & Val(RS0("tb1_HCD")).ToString("000")
                    ' The insurer name comes from 保険者マスタ by TCD and HCD. A non-empty name is
                    ' quoted with embedded quotes doubled, e.g. A"B becomes "A""B"; an empty
                    ' result leaves the field empty.
                    CSVBUF = CSVBUF & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS0("tb1_TCD") & " AND " & "HCD" & "=" & RS0("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS0("tb1_TCD") & " AND " & "HCD" & "=" & RS0("tb1_HCD")), """", """""") & """", "")
                    ' Text fields follow the same quoting rule as the name; the second and fourth
                    ' fields of each group are written unquoted as returned.
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204001") <> "", """" & Replace(RS0("tb1_J204001"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204101")
                    ' Truncates toward zero to four decimals, not rounding: 12.34567 gives
                    ' 123456.7, Fix gives 123456, and the output is "12.3456"; -1.23459 gives
                    ' "-1.2345". A value Decimal.Parse rejects ends up in the Catch.
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204501")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204002") <> "", """" & Replace(RS0("tb1_J204002"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204102")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204502")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204003") <> "", """" & Replace(RS0("tb1_J204003"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204103")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204503")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204004") <> "", """" & Replace(RS0("tb1_J204004"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204104")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204504")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204005") <> "", """" & Replace(RS0("tb1_J204005"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204105")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204505")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204006") <> "", """" & Replace(RS0("tb1_J204006"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204106")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204506")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204007") <> "", """" & Replace(RS0("tb1_J204007"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204107")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204507")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204008") <> "", """" & Replace(RS0("tb1_J204008"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204108")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204508")
                    CSVBUF = CSVBUF & "," & If(RS0("tb1_J204009") <> "", """" & Replace(RS0("tb1_J204009"), """", """""") & """", "")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204109")
                    CSVBUF = CSVBUF & "," & (Fix(Decimal.Parse(RS0("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J204509")
                    ' The two trailing fields are appended unquoted and unformatted.
                    CSVBUF = CSVBUF & "," & RS0("tb1_J2201")
                    CSVBUF = CSVBUF & "," & RS0("tb1_J2205")

                    ' Each finished row passes through CNM_CUT before being written, and only then
                    ' is the row counted.
                    objFile.WriteLine(CNM_CUT(CSVBUF))
                    RECSU += 1
                Loop
            End If

            ' Closing here and clearing the flag keeps Finally from closing the writer a second
            ' time.
            objFile.Close()
            CSV_WRIST = False
        Catch ex As Exception
            ' The original exception is kept as InnerException, with the function name prefixed to
            ' its message.
            Throw New Exception("JY06011ZCV " & ex.Message, ex)
        Finally
            ' Reached only when the Try ended early, so the file is released before the delete
            ' check below.
            If CSV_WRIST = True Then
                objFile.Close()
            End If
            ' A run with no data rows leaves no header-only file behind; otherwise the rows
            ' written are added to the shared JISCNT total.
            If (RECSU = 0 And System.IO.File.Exists(pPATH) = True) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += RECSU
            End If
            ' RS0 stays Nothing when the failure happens before ExecuteSql2 returns, hence the
            ' check.
            If RS0 IsNot Nothing Then
                RS0.Dispose()
            End If
        End Try
        ' Reached only when no exception propagated, so True means the export finished, whether or
        ' not a file remains.
        JY06011ZCV = True

    End Function

End Class
