' Writes a CSV file of per-insurer figures for one year and one prefecture, taken from the tables
' JISY07011 and JISY07012 joined on NENDO, TCD and HCD. JY06012CV builds the SELECT text, opens
' the output file and writes a fixed header line. It then reads the rows from DBJ.ExecuteSql2 and
' turns each one into a CSV line that passes through CNM_CUT before it is written. The header
' columns and the per-row fields are built in the same order, so both lists must change together.
' When no data line is written the file is removed again; otherwise the row count is added to the
' class-level counter JISCNT.
Option Explicit On 

Imports System.Data.Odbc
Imports System.Math
Imports System.IO

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Returns True once the export finishes, including when no rows matched and the file was
    ''' deleted; failures reach the caller as exceptions rather than as a return value. g選択 picks
    ''' the insurer filter: 0 takes the single insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer
    ''' marked SEL=1 in 保険者マスタ. pPATH is the file to overwrite, and pﾈﾝﾄﾞ and pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ select
    ''' the year and prefecture.
    ''' </summary>
    Public Function JY06012CV(g選択 As Integer, pPATH As String, pﾈﾝﾄﾞ As String, pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '       ********************************************************************************
        '       *  機能      : CSV作成
        '       ********************************************************************************
        Dim odr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim pSQL As String = ""
        Dim pSTR As String = ""
        ' True while hFile is open and not yet closed in the Try block, so the Finally block knows
        ' it still has to close the writer after an exception.
        Dim sw1 As Boolean = False
        ' Number of data lines written; the Finally block uses it to decide whether the file is
        ' deleted or the count is added to JISCNT.
        Dim i As Integer = 0
        '帳票ＳＱＬ
        pSQL = ""
        ' Each selected column gets an alias that starts with its table alias (tb1_ or tb2_), so
        ' the reader loop fetches every field by a name that shows which table it came from.
        pSQL = pSQL & "SELECT "
        pSQL = pSQL & " tb1.TCD As tb1_TCD"                      '都道府県
        pSQL = pSQL & ",tb1.NENDO As tb1_NENDO"                'NENDO
        pSQL = pSQL & ",tb1.HCD As tb1_HCD"                      '保険者

        ' The tb1 block holds the form type and creation date, then four fields for each of the
        ' seven kinds, then four dental fields; the tb2 block below repeats this layout with J3
        ' columns.
        pSQL = pSQL & ",tb1.J2021 As tb1_J2021"                '様式種別
        pSQL = pSQL & ",tb1.J2031 As tb1_J2031"                '作成日
        pSQL = pSQL & ",tb1.J204001 As tb1_J204001"            '第1種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204101 As tb1_J204101"            '第1種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204401 As tb1_J204401"            '第1種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204501 As tb1_J204501"            '第1種	 内､受診率	
        pSQL = pSQL & ",tb1.J204002 As tb1_J204002"            '第2種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204102 As tb1_J204102"            '第2種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204402 As tb1_J204402"            '第2種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204502 As tb1_J204502"            '第2種	 内､受診率	
        pSQL = pSQL & ",tb1.J204003 As tb1_J204003"            '第3種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204103 As tb1_J204103"            '第3種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204403 As tb1_J204403"            '第3種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204503 As tb1_J204503"            '第3種	 内､受診率	
        pSQL = pSQL & ",tb1.J204004 As tb1_J204004"            '第4種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204104 As tb1_J204104"            '第4種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204404 As tb1_J204404"            '第4種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204504 As tb1_J204504"            '第4種	 内､受診率	
        pSQL = pSQL & ",tb1.J204005 As tb1_J204005"            '第5種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204105 As tb1_J204105"            '第5種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204405 As tb1_J204405"            '第5種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204505 As tb1_J204505"            '第5種	 内､受診率	
        pSQL = pSQL & ",tb1.J204006 As tb1_J204006"            '第6種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204106 As tb1_J204106"            '第6種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204406 As tb1_J204406"            '第6種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204506 As tb1_J204506"            '第6種	 内､受診率	
        pSQL = pSQL & ",tb1.J204007 As tb1_J204007"            '第7種	 事業所受診者数	
        pSQL = pSQL & ",tb1.J204107 As tb1_J204107"            '第7種	 内､被扶養者数	
        pSQL = pSQL & ",tb1.J204407 As tb1_J204407"            '第7種	 事業所加入率	
        pSQL = pSQL & ",tb1.J204507 As tb1_J204507"            '第7種	 内､受診率	
        pSQL = pSQL & ",tb1.J2201 As tb1_J2201"                '歯科受診者数	
        pSQL = pSQL & ",tb1.J2205 As tb1_J2205"                '内､被扶養者数(歯科)	
        pSQL = pSQL & ",tb1.J2211 As tb1_J2211"                '歯科受診率	
        pSQL = pSQL & ",tb1.J2215 As tb1_J2215"                '内､被扶養者の受診率	


        pSQL = pSQL & ",tb2.J3021 As tb2_J3021"                '様式種別
        pSQL = pSQL & ",tb2.J3031 As tb2_J3031"                '作成日
        pSQL = pSQL & ",tb2.J304001 As tb2_J304001"            '第1種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304101 As tb2_J304101"            '第1種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304401 As tb2_J304401"            '第1種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304501 As tb2_J304501"            '第1種	 内､受診率	
        pSQL = pSQL & ",tb2.J304002 As tb2_J304002"            '第2種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304102 As tb2_J304102"            '第2種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304402 As tb2_J304402"            '第2種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304502 As tb2_J304502"            '第2種	 内､受診率	
        pSQL = pSQL & ",tb2.J304003 As tb2_J304003"            '第3種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304103 As tb2_J304103"            '第3種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304403 As tb2_J304403"            '第3種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304503 As tb2_J304503"            '第3種	 内､受診率	
        pSQL = pSQL & ",tb2.J304004 As tb2_J304004"            '第4種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304104 As tb2_J304104"            '第4種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304404 As tb2_J304404"            '第4種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304504 As tb2_J304504"            '第4種	 内､受診率	
        pSQL = pSQL & ",tb2.J304005 As tb2_J304005"            '第5種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304105 As tb2_J304105"            '第5種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304405 As tb2_J304405"            '第5種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304505 As tb2_J304505"            '第5種	 内､受診率	
        pSQL = pSQL & ",tb2.J304006 As tb2_J304006"            '第6種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304106 As tb2_J304106"            '第6種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304406 As tb2_J304406"            '第6種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304506 As tb2_J304506"            '第6種	 内､受診率	
        pSQL = pSQL & ",tb2.J304007 As tb2_J304007"            '第7種	 事業所受診者数	
        pSQL = pSQL & ",tb2.J304107 As tb2_J304107"            '第7種	 内､被扶養者数	
        pSQL = pSQL & ",tb2.J304407 As tb2_J304407"            '第7種	 事業所加入率	
        pSQL = pSQL & ",tb2.J304507 As tb2_J304507"            '第7種	 内､受診率	
        pSQL = pSQL & ",tb2.J3201 As tb2_J3201"                '歯科受診者数	
        pSQL = pSQL & ",tb2.J3205 As tb2_J3205"                '内､被扶養者数(歯科)	
        pSQL = pSQL & ",tb2.J3211 As tb2_J3211"                '歯科受診率	
        pSQL = pSQL & ",tb2.J3215 As tb2_J3215"                '内､被扶養者の受診率	
        ' These five tb2 columns have no Japanese comment; they are written unchanged at the end
        ' of each row, after the tb2 dental fields.
        pSQL = pSQL & ",tb2.J5211 As tb2_J5211"
        pSQL = pSQL & ",tb2.J5215 As tb2_J5215"
        pSQL = pSQL & ",tb2.J2191 As tb2_J2191"
        pSQL = pSQL & ",tb2.J3191 As tb2_J3191"
        pSQL = pSQL & ",tb2.J5191 As tb2_J5191"
        pSQL = pSQL & " from JISY07011 As tb1 "
        ' Because this is an inner join, an insurer appears only if both tables hold a row with
        ' the same NENDO, TCD and HCD; a row present in only one table is left out of the file.
        pSQL = pSQL & " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' The year goes in as a quoted string literal with every single quote doubled, so a value
        ' such as 20'1 becomes '20''1' and cannot close the literal early.
        pSQL = pSQL & " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' "
        ' Val reads the leading number of the text, so '13' becomes 13, and text with no leading
        ' digits becomes 0, which filters on TCD=0.
        pSQL = pSQL & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " "
        ' g選択 is spliced in as a literal, and AND binds tighter than OR. For pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ='305'
        ' and g選択=1 the clause reads ((tb1.HCD=305 and 1=0) or ((subquery)=1 and 1=1)), so every
        ' insurer whose SEL is 1 is taken. With g選択=0 only HCD 305 is taken, and any other g選択
        ' value matches nothing.
        pSQL = pSQL & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " "
        pSQL = pSQL & " and  " & g選択 & "=0 or "
        ' The subquery fetches SEL for the row's own TCD and HCD; an insurer with no master row
        ' yields NULL there and is dropped when g選択 is 1. Independent of g選択, HCD must lie between
        ' 300 and 887, and both tables must have DIV equal to 01.
        pSQL = pSQL & " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                     " and  HCD=tb1.HCD)=1 " & _
                     " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 " & _
                     " and  tb1.DIV=01 " & _
                     " and  tb2.DIV=01 "
        ' Sorting by NENDO then HCD fixes the line order of the file; since NENDO is a single
        ' value here, the lines run in ascending insurer number.
        pSQL = pSQL & " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY06012CV = False

        ' The output is encoded with the code page given to GetEncoding here, not the StreamWriter
        ' default, so the Japanese header names and all field text are written in that code page.
        Dim ENC As System.Text.Encoding = System.Text.Encoding.GetEncoding(&H3A4)
        ' Append is False, so an existing file at pPATH is overwritten. The writer is created
        ' before the Try, so an error opening the path propagates without the method-name prefix
        ' and without running the Finally block.
        Dim hFile As New IO.StreamWriter(pPATH, False, ENC)
        sw1 = True
        Try

            ' Each header name is wrapped in double quotes and joined with commas, giving 76
            ' columns in the same order as the fields appended per row below.
            pSTR = ""


            ' The first three headings match the year, insurer number and insurer name fields,
            ' which come from conversions and a master lookup rather than straight from a selected
            ' column.
            pSTR = pSTR & Chr(34) & "年度" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "保険者番号" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "保険者名" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J2021" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J2031" & Chr(34)
            ' The per-kind headings use shortened names (J2040 for the J204001 column, J2050 for
            ' J204002, and so on), so header text and SELECT aliases do not match one to one.
            pSTR = pSTR & "," & Chr(34) & "J2040" & Chr(34)    '第1種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2041" & Chr(34)    '第1種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2044" & Chr(34)    '第1種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2045" & Chr(34)    '第1種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2050" & Chr(34)    '第2種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2051" & Chr(34)    '第2種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2054" & Chr(34)    '第2種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2055" & Chr(34)    '第2種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2060" & Chr(34)    '第3種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2061" & Chr(34)    '第3種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2064" & Chr(34)    '第3種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2065" & Chr(34)    '第3種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2070" & Chr(34)    '第4種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2071" & Chr(34)    '第4種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2074" & Chr(34)    '第4種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2075" & Chr(34)    '第4種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2080" & Chr(34)    '第5種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2081" & Chr(34)    '第5種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2084" & Chr(34)    '第5種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2085" & Chr(34)    '第5種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2090" & Chr(34)    '第6種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2091" & Chr(34)    '第6種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2094" & Chr(34)    '第6種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2095" & Chr(34)    '第6種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2100" & Chr(34)    '第7種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2101" & Chr(34)    '第7種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J2104" & Chr(34)    '第7種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J2105" & Chr(34)    '第7種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J2201" & Chr(34)    '歯科受診者数	
            pSTR = pSTR & "," & Chr(34) & "J2205" & Chr(34)    '内､被扶養者数(歯科)	
            pSTR = pSTR & "," & Chr(34) & "J2211" & Chr(34)    '歯科受診率	
            pSTR = pSTR & "," & Chr(34) & "J2215" & Chr(34)    '内､被扶養者の受診率	
            ' The tb2 headings start here and follow the same kind-by-kind layout as the tb1 ones,
            ' with J3 in place of J2.
            pSTR = pSTR & "," & Chr(34) & "J3021" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J3031" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J3040" & Chr(34)    '第1種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3041" & Chr(34)    '第1種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3044" & Chr(34)    '第1種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3045" & Chr(34)    '第1種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3050" & Chr(34)    '第2種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3051" & Chr(34)    '第2種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3054" & Chr(34)    '第2種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3055" & Chr(34)    '第2種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3060" & Chr(34)    '第3種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3061" & Chr(34)    '第3種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3064" & Chr(34)    '第3種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3065" & Chr(34)    '第3種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3070" & Chr(34)    '第4種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3071" & Chr(34)    '第4種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3074" & Chr(34)    '第4種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3075" & Chr(34)    '第4種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3080" & Chr(34)    '第5種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3081" & Chr(34)    '第5種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3084" & Chr(34)    '第5種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3085" & Chr(34)    '第5種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3090" & Chr(34)    '第6種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3091" & Chr(34)    '第6種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3094" & Chr(34)    '第6種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3095" & Chr(34)    '第6種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3100" & Chr(34)    '第7種	 事業所受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3101" & Chr(34)    '第7種	 内､被扶養者数	
            pSTR = pSTR & "," & Chr(34) & "J3104" & Chr(34)    '第7種	 事業所加入率	
            pSTR = pSTR & "," & Chr(34) & "J3105" & Chr(34)    '第7種	 内､受診率	
            pSTR = pSTR & "," & Chr(34) & "J3201" & Chr(34)    '歯科受診者数	
            pSTR = pSTR & "," & Chr(34) & "J3205" & Chr(34)    '内､被扶養者数(歯科)	
            pSTR = pSTR & "," & Chr(34) & "J3211" & Chr(34)    '歯科受診率	
            pSTR = pSTR & "," & Chr(34) & "J3215" & Chr(34)    '内､被扶養者の受診率	
            ' The last five headings pair with the five uncommented tb2 columns appended at the
            ' end of each data row.
            pSTR = pSTR & "," & Chr(34) & "J5211" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J5215" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J2191" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J3191" & Chr(34)
            pSTR = pSTR & "," & Chr(34) & "J5191" & Chr(34)

            ' The header is written as built, while each data line below goes through CNM_CUT
            ' first.
            hFile.WriteLine(pSTR)


            ' The query runs only after the header is on disk, so a failed query leaves a
            ' header-only file, which the Finally block then deletes because i is still 0.
            odr = DBJ.ExecuteSql2(pSQL, -1)

            ' With no rows the loop is skipped, i stays 0 and the Finally block removes the file.
            If odr.HasRows = True Then
                While odr.Read = True

                        ' Each line starts with the year rendered by GetWareki2 with the pattern
                        ' ggJJ年度, in quotes. Next comes HCD formatted as "000", so 305 prints as
                        ' 305; the SQL range 300 to 887 means no padding occurs in practice. Last
                        ' is the insurer name, looked up twice through Refer (once to test, once
                        ' to write), quoted with embedded quotes doubled, or an empty field when
                        ' the lookup returns an empty string.
                        pSTR = ""

                        ''年度
                        pSTR = pSTR & Chr(34) & GetWareki2(odr("tb1_NENDO"), "ggJJ年度") & Chr(34)
                        ''保険者番号
                        pSTR = pSTR & "," & Val(odr("tb1_HCD")).ToString("000")
                        ''保険者名
                        pSTR = pSTR & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & odr("tb1_TCD") & " AND " & "HCD" & "=" & odr("tb1_HCD")) <> "", Chr(34) & Replace(Refer("保険者マスタ", "HNM", "TCD=" & odr("tb1_TCD") & " AND " & "HCD" & "=" & odr("tb1_HCD")), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")

                    ' Form type and creation date are appended as the reader returns them, with no
                    ' quoting, so a comma inside either value would shift every later column.
                    pSTR = pSTR & "," & odr("tb1_J2021")                        '様式種別	
                    pSTR = pSTR & "," & odr("tb1_J2031")                       '作成日	
                    ' Fields of this kind are quoted with embedded double quotes doubled, so ab"c
                    ' becomes "ab""c"; an empty value gives an empty unquoted field.
                    pSTR = pSTR & "," & If(odr("tb1_J204001") <> "", Chr(34) & Replace(odr("tb1_J204001"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")   '	第1種	 事業所受診者数	
                    ' Dependant counts and the 受診率 fields are written raw, as the reader's value
                    ' converts to text.
                    pSTR = pSTR & "," & odr("tb1_J204101")                       '	第1種	 内､被扶養者数	
                    ' The rate is cut to four decimals, not rounded: 12.34567 times 10000 is
                    ' 123456.7, Fix drops the fraction to 123456, and dividing back prints
                    ' 12.3456. Fix cuts toward zero, so -1.23456 gives -1.2345. A value that
                    ' Decimal.Parse cannot read throws, and the Catch turns that into the method's
                    ' exception.
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204501")                       '	第1種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204002") <> "", Chr(34) & Replace(odr("tb1_J204002"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第2種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204102")                       '	第2種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204502")                       '	第2種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204003") <> "", Chr(34) & Replace(odr("tb1_J204003"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第3種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204103")                       '	第3種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204503")                       '	第3種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204004") <> "", Chr(34) & Replace(odr("tb1_J204004"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第4種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204104")                       '	第4種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204504")                       '	第4種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204005") <> "", Chr(34) & Replace(odr("tb1_J204005"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第5種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204105")                       '	第5種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204505")                       '	第5種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204006") <> "", Chr(34) & Replace(odr("tb1_J204006"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第6種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204106")                       '	第6種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204506")                       '	第6種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb1_J204007") <> "", Chr(34) & Replace(odr("tb1_J204007"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第7種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb1_J204107")                       '	第7種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb1_J204507")                       '	第7種	 内､受診率	
                    ' The tb1 dental fields are written raw, with no quoting and no truncation of
                    ' the rates.
                    pSTR = pSTR & "," & odr("tb1_J2201")                         '歯科受診者数	
                    pSTR = pSTR & "," & odr("tb1_J2205")                         '内､被扶養者数(歯科)	
                    pSTR = pSTR & "," & odr("tb1_J2211")                         '歯科受診率	
                    pSTR = pSTR & "," & odr("tb1_J2215")                         '内､被扶養者の受診率	


                        ' The tb2 half of the line repeats the tb1 formatting rules field for
                        ' field: quoted text for the J3040xx counts, raw values for the others,
                        ' and rates cut to four decimals.
                        pSTR = pSTR & "," & odr("tb2_J3021")                        '様式種別	
                        pSTR = pSTR & "," & odr("tb2_J3031")                       '作成日	
                    pSTR = pSTR & "," & If(odr("tb2_J304001") <> "", Chr(34) & Replace(odr("tb2_J304001"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")   '	第1種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304101")                       '	第1種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304401"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304501")                       '	第1種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304002") <> "", Chr(34) & Replace(odr("tb2_J304002"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第2種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304102")                       '	第2種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304402"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304502")                       '	第2種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304003") <> "", Chr(34) & Replace(odr("tb2_J304003"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第3種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304103")                       '	第3種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304403"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304503")                       '	第3種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304004") <> "", Chr(34) & Replace(odr("tb2_J304004"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第4種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304104")                       '	第4種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304404"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304504")                       '	第4種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304005") <> "", Chr(34) & Replace(odr("tb2_J304005"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第5種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304105")                       '	第5種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304405"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304505")                       '	第5種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304006") <> "", Chr(34) & Replace(odr("tb2_J304006"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第6種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304106")                       '	第6種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304406"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304506")                       '	第6種	 内､受診率	
                    pSTR = pSTR & "," & If(odr("tb2_J304007") <> "", Chr(34) & Replace(odr("tb2_J304007"), Chr(34), Chr(34) & Chr(34)) & Chr(34), "")  '	第7種	 事業所受診者数	
                    pSTR = pSTR & "," & odr("tb2_J304107")                       '	第7種	 内､被扶養者数	
                    pSTR = pSTR & "," & (Fix(Decimal.Parse(CStr(odr("tb2_J304407"))) * 10000) / 10000).ToString("0.0000")
                    pSTR = pSTR & "," & odr("tb2_J304507")                       '	第7種	 内､受診率	
                    pSTR = pSTR & "," & odr("tb2_J3201")                         '歯科受診者数	
                    pSTR = pSTR & "," & odr("tb2_J3205")                         '内､被扶養者数(歯科)	
                    pSTR = pSTR & "," & odr("tb2_J3211")                         '歯科受診率	
                    pSTR = pSTR & "," & odr("tb2_J3215")                         '内､被扶養者の受診率	
                    ' The five extra tb2 columns close the line, written raw, matching the last
                    ' five headings.
                    pSTR = pSTR & "," & odr("tb2_J5211")
                    pSTR = pSTR & "," & odr("tb2_J5215")
                    pSTR = pSTR & "," & odr("tb2_J2191")
                    pSTR = pSTR & "," & odr("tb2_J3191")
                    pSTR = pSTR & "," & odr("tb2_J5191")

                    ' CNM_CUT is applied to the completed data line before it is written; the
                    ' header never passes through it.
                    hFile.WriteLine(CNM_CUT(pSTR))
                    ' The count is taken only after the line is written, so i equals the number of
                    ' data lines in the file.
                    i = i + 1
                End While
            End If
            ' Closing here flushes the file on the normal path, and clearing sw1 tells the Finally
            ' block not to close it again.
            hFile.Close()
            sw1 = False
        Catch ex As Exception
            ' Any error is rethrown with the method name added to the message and the original
            ' kept as InnerException; the Finally block still runs before control leaves.
            Throw New Exception("JY06012CV " + ex.Message, ex)
        Finally
            ' Closes the writer when the Try block ended before its own Close, so the file is no
            ' longer held open when the delete check below runs.
            If sw1 = True Then hFile.Close()

            '該当データなしの場合
            If i = 0 And File.Exists(pPATH) Then
                ' With no data lines the file holds only the header and is removed, so a missing
                ' file after the call means no rows matched.
                File.Delete(pPATH)
            Else
                ' JISCNT keeps its value across calls and grows by this call's row count.
                JISCNT = JISCNT + i
            End If

            ' The reader is disposed last, whether the loop finished or an exception was thrown;
            ' it is still Nothing if the query was never reached.
            If Not (odr Is Nothing) Then odr.Dispose()
        End Try
        ' Reached only when no exception escaped, so True means the export finished, whether or
        ' not a file remains at pPATH.
        JY06012CV = True

    End Function
End Class
