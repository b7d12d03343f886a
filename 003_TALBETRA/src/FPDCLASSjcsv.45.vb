' Exports one year's joined rows from JISY07021 and JISY07022 for one TCD into a quoted,
' comma-separated text file. JY06021CV builds a SELECT over both tables and writes a fixed header
' line. It then streams each reader row into one record, converting the year through GetWareki2
' and fetching the name field from 保険者マスタ through Refer. Header labels and record fields are built
' in two separate long sequences that must keep the same order and count. After the loop the
' method deletes an output file that got no data rows; otherwise it adds the row count to the
' shared JISCNT total.
Imports TALBETRA.clsCOMFNC
Imports TALBETRA.clsDBCTL
Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' The method ends either by returning True or by throwing. True comes back even when no row
    ''' matched and the file was deleted. g選択 switches the filter between one given HCD (0) and
    ''' every HCD whose 保険者マスタ SEL is 1 (1). pPATH receives the CSV output and is overwritten.
    ''' </summary>
    Public Function JY06021CV(ByVal g選択 As Integer, ByVal pPATH As String,
                             ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' The result stays False until the end of the method. Every failure leaves through an
        ' exception, so the only value a caller ever receives is the True assigned at the end.
        JY06021CV = False
        ' readr stays Nothing until the query has run. The Finally block relies on that to decide
        ' whether there is a reader to dispose.
        Dim readr As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        Dim strRec As String = ""
        ' sw is True from the moment the writer exists until its normal Close. This lets the
        ' Finally block close the writer only when the Try block was left early.
        Dim sw As Boolean = False     'OPEN FLG
        ' i counts data rows only, not the header. A final value of zero makes the Finally block
        ' delete the file; any other value is added to JISCNT.
        Dim i As Integer = 0
        ' Each column gets an alias prefixed with its table alias, tb1_ or tb2_, and the reader
        ' loop looks fields up by that alias. Renaming or adding a column here needs the matching
        ' readr key, and a matching header label, in the same position below.
        strSQL = "SELECT "
        ' TCD, NENDO and HCD are read from tb1 only; the join condition makes tb2's values equal
        ' to them.
        strSQL &= " tb1.TCD As tb1_TCD"
        strSQL &= ",tb1.NENDO As tb1_NENDO"
        strSQL &= ",tb1.HCD As tb1_HCD"
        ' Each tb1 block (J1 and J2) has the same layout: two scalar columns (021, 031), then nine
        ' groups of four columns, then four trailing columns (201, 205, 211, 215).
        strSQL &= ",tb1.J1021 As tb1_J1021"
        strSQL &= ",tb1.J1031 As tb1_J1031"
        ' In a group column name, J104001 splits as block 1, sub-column 0, group 01; the
        ' sub-columns are 0, 1, 4 and 5. The header renames the group: label = 040 + 10 × (group −
        ' 1). Group 01 becomes J1040–J1045, group 02 becomes J1050–J1055, and group 09 becomes
        ' J1120–J1125.
        strSQL &= ",tb1.J104001 As tb1_J104001"
        strSQL &= ",tb1.J104101 As tb1_J104101"
        strSQL &= ",tb1.J104401 As tb1_J104401"
        strSQL &= ",tb1.J104501 As tb1_J104501"
        strSQL &= ",tb1.J104002 As tb1_J104002"
        strSQL &= ",tb1.J104102 As tb1_J104102"
        strSQL &= ",tb1.J104402 As tb1_J104402"
        strSQL &= ",tb1.J104502 As tb1_J104502"
        strSQL &= ",tb1.J104003 As tb1_J104003"
        strSQL &= ",tb1.J104103 As tb1_J104103"
        strSQL &= ",tb1.J104403 As tb1_J104403"
        strSQL &= ",tb1.J104503 As tb1_J104503"
        strSQL &= ",tb1.J104004 As tb1_J104004"
        strSQL &= ",tb1.J104104 As tb1_J104104"
        strSQL &= ",tb1.J104404 As tb1_J104404"
        strSQL &= ",tb1.J104504 As tb1_J104504"
        strSQL &= ",tb1.J104005 As tb1_J104005"
        strSQL &= ",tb1.J104105 As tb1_J104105"
        strSQL &= ",tb1.J104405 As tb1_J104405"
        strSQL &= ",tb1.J104505 As tb1_J104505"
        strSQL &= ",tb1.J104006 As tb1_J104006"
        strSQL &= ",tb1.J104106 As tb1_J104106"
        strSQL &= ",tb1.J104406 As tb1_J104406"
        strSQL &= ",tb1.J104506 As tb1_J104506"
        strSQL &= ",tb1.J104007 As tb1_J104007"
        strSQL &= ",tb1.J104107 As tb1_J104107"
        strSQL &= ",tb1.J104407 As tb1_J104407"
        strSQL &= ",tb1.J104507 As tb1_J104507"
        strSQL &= ",tb1.J104008 As tb1_J104008"
        strSQL &= ",tb1.J104108 As tb1_J104108"
        strSQL &= ",tb1.J104408 As tb1_J104408"
        strSQL &= ",tb1.J104508 As tb1_J104508"
        strSQL &= ",tb1.J104009 As tb1_J104009"
        strSQL &= ",tb1.J104109 As tb1_J104109"
        strSQL &= ",tb1.J104409 As tb1_J104409"
        strSQL &= ",tb1.J104509 As tb1_J104509"
        ' These four trailing block-1 columns have no per-group structure and are exported exactly
        ' as the reader returns them.
        strSQL &= ",tb1.J1201 As tb1_J1201"
        strSQL &= ",tb1.J1205 As tb1_J1205"
        strSQL &= ",tb1.J1211 As tb1_J1211"
        strSQL &= ",tb1.J1215 As tb1_J1215"
        ' Block 2 in tb1 mirrors block 1 column for column, with the J2 prefix in place of J1; its
        ' labels and record fields follow the same pattern.
        strSQL &= ",tb1.J2021 As tb1_J2021"
        strSQL &= ",tb1.J2031 As tb1_J2031"
        strSQL &= ",tb1.J204001 As tb1_J204001"
        strSQL &= ",tb1.J204101 As tb1_J204101"
        strSQL &= ",tb1.J204401 As tb1_J204401"
        strSQL &= ",tb1.J204501 As tb1_J204501"
        strSQL &= ",tb1.J204002 As tb1_J204002"
        strSQL &= ",tb1.J204102 As tb1_J204102"
        strSQL &= ",tb1.J204402 As tb1_J204402"
        strSQL &= ",tb1.J204502 As tb1_J204502"
        strSQL &= ",tb1.J204003 As tb1_J204003"
        strSQL &= ",tb1.J204103 As tb1_J204103"
        strSQL &= ",tb1.J204403 As tb1_J204403"
        strSQL &= ",tb1.J204503 As tb1_J204503"
        strSQL &= ",tb1.J204004 As tb1_J204004"
        strSQL &= ",tb1.J204104 As tb1_J204104"
        strSQL &= ",tb1.J204404 As tb1_J204404"
        strSQL &= ",tb1.J204504 As tb1_J204504"
        strSQL &= ",tb1.J204005 As tb1_J204005"
        strSQL &= ",tb1.J204105 As tb1_J204105"
        strSQL &= ",tb1.J204405 As tb1_J204405"
        strSQL &= ",tb1.J204505 As tb1_J204505"
        strSQL &= ",tb1.J204006 As tb1_J204006"
        strSQL &= ",tb1.J204106 As tb1_J204106"
        strSQL &= ",tb1.J204406 As tb1_J204406"
        strSQL &= ",tb1.J204506 As tb1_J204506"
        strSQL &= ",tb1.J204007 As tb1_J204007"
        strSQL &= ",tb1.J204107 As tb1_J204107"
        strSQL &= ",tb1.J204407 As tb1_J204407"
        strSQL &= ",tb1.J204507 As tb1_J204507"
        strSQL &= ",tb1.J204008 As tb1_J204008"
        strSQL &= ",tb1.J204108 As tb1_J204108"
        strSQL &= ",tb1.J204408 As tb1_J204408"
        strSQL &= ",tb1.J204508 As tb1_J204508"
        strSQL &= ",tb1.J204009 As tb1_J204009"
        strSQL &= ",tb1.J204109 As tb1_J204109"
        strSQL &= ",tb1.J204409 As tb1_J204409"
        strSQL &= ",tb1.J204509 As tb1_J204509"
        strSQL &= ",tb1.J2201 As tb1_J2201"
        strSQL &= ",tb1.J2205 As tb1_J2205"
        strSQL &= ",tb1.J2211 As tb1_J2211"
        strSQL &= ",tb1.J2215 As tb1_J2215"
        ' The tb2 blocks J3 and J4 have only seven groups each (01–07), so their header labels run
        ' from 040 to 100 instead of to 120.
        strSQL &= ",tb2.J3021 As tb2_J3021"
        strSQL &= ",tb2.J3031 As tb2_J3031"
        strSQL &= ",tb2.J304001 As tb2_J304001"
        strSQL &= ",tb2.J304101 As tb2_J304101"
        strSQL &= ",tb2.J304401 As tb2_J304401"
        strSQL &= ",tb2.J304501 As tb2_J304501"
        strSQL &= ",tb2.J304002 As tb2_J304002"
        strSQL &= ",tb2.J304102 As tb2_J304102"
        strSQL &= ",tb2.J304402 As tb2_J304402"
        strSQL &= ",tb2.J304502 As tb2_J304502"
        strSQL &= ",tb2.J304003 As tb2_J304003"
        strSQL &= ",tb2.J304103 As tb2_J304103"
        strSQL &= ",tb2.J304403 As tb2_J304403"
        strSQL &= ",tb2.J304503 As tb2_J304503"
        strSQL &= ",tb2.J304004 As tb2_J304004"
        strSQL &= ",tb2.J304104 As tb2_J304104"
        strSQL &= ",tb2.J304404 As tb2_J304404"
        strSQL &= ",tb2.J304504 As tb2_J304504"
        strSQL &= ",tb2.J304005 As tb2_J304005"
        strSQL &= ",tb2.J304105 As tb2_J304105"
        strSQL &= ",tb2.J304405 As tb2_J304405"
        strSQL &= ",tb2.J304505 As tb2_J304505"
        strSQL &= ",tb2.J304006 As tb2_J304006"
        strSQL &= ",tb2.J304106 As tb2_J304106"
        strSQL &= ",tb2.J304406 As tb2_J304406"
        strSQL &= ",tb2.J304506 As tb2_J304506"
        strSQL &= ",tb2.J304007 As tb2_J304007"
        strSQL &= ",tb2.J304107 As tb2_J304107"
        strSQL &= ",tb2.J304407 As tb2_J304407"
        strSQL &= ",tb2.J304507 As tb2_J304507"
        strSQL &= ",tb2.J3201 As tb2_J3201"
        strSQL &= ",tb2.J3205 As tb2_J3205"
        strSQL &= ",tb2.J3211 As tb2_J3211"
        strSQL &= ",tb2.J3215 As tb2_J3215"
        ' Block 4 repeats block 3's layout of two scalars, seven groups of four and four trailing
        ' columns.
        strSQL &= ",tb2.J4021 As tb2_J4021"
        strSQL &= ",tb2.J4031 As tb2_J4031"
        strSQL &= ",tb2.J404001 As tb2_J404001"
        strSQL &= ",tb2.J404101 As tb2_J404101"
        strSQL &= ",tb2.J404401 As tb2_J404401"
        strSQL &= ",tb2.J404501 As tb2_J404501"
        strSQL &= ",tb2.J404002 As tb2_J404002"
        strSQL &= ",tb2.J404102 As tb2_J404102"
        strSQL &= ",tb2.J404402 As tb2_J404402"
        strSQL &= ",tb2.J404502 As tb2_J404502"
        strSQL &= ",tb2.J404003 As tb2_J404003"
        strSQL &= ",tb2.J404103 As tb2_J404103"
        strSQL &= ",tb2.J404403 As tb2_J404403"
        strSQL &= ",tb2.J404503 As tb2_J404503"
        strSQL &= ",tb2.J404004 As tb2_J404004"
        strSQL &= ",tb2.J404104 As tb2_J404104"
        strSQL &= ",tb2.J404404 As tb2_J404404"
        strSQL &= ",tb2.J404504 As tb2_J404504"
        strSQL &= ",tb2.J404005 As tb2_J404005"
        strSQL &= ",tb2.J404105 As tb2_J404105"
        strSQL &= ",tb2.J404405 As tb2_J404405"
        strSQL &= ",tb2.J404505 As tb2_J404505"
        strSQL &= ",tb2.J404006 As tb2_J404006"
        strSQL &= ",tb2.J404106 As tb2_J404106"
        strSQL &= ",tb2.J404406 As tb2_J404406"
        strSQL &= ",tb2.J404506 As tb2_J404506"
        strSQL &= ",tb2.J404007 As tb2_J404007"
        strSQL &= ",tb2.J404107 As tb2_J404107"
        strSQL &= ",tb2.J404407 As tb2_J404407"
        strSQL &= ",tb2.J404507 As tb2_J404507"
        strSQL &= ",tb2.J4201 As tb2_J4201"
        strSQL &= ",tb2.J4205 As tb2_J4205"
        strSQL &= ",tb2.J4211 As tb2_J4211"
        strSQL &= ",tb2.J4215 As tb2_J4215"
        ' Block J5 adds only its 211 and 215 columns. There are no scalar or group columns for it.
        strSQL &= ",tb2.J5211 As tb2_J5211"
        strSQL &= ",tb2.J5215 As tb2_J5215"
        ' All five ...191 columns, J1 through J5, come from tb2. They are written last, in this
        ' order, in both the header and each record.
        strSQL &= ",tb2.J1191 As tb2_J1191"
        strSQL &= ",tb2.J2191 As tb2_J2191"
        strSQL &= ",tb2.J3191 As tb2_J3191"
        strSQL &= ",tb2.J4191 As tb2_J4191"
        strSQL &= ",tb2.J5191 As tb2_J5191"
        ' This is an inner join, so a tb1 row with no tb2 row of equal NENDO, TCD and HCD is not
        ' exported at all.
        strSQL &= " from JISY07021 As tb1 "
        ' The join compares all three key columns. A tb2 row that matches on year and TCD but not
        ' on HCD cannot pair with the wrong tb1 row.
        strSQL &= " inner join JISY07022 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' The year is inlined as a quoted literal with single quotes doubled. TCD and HCD pass
        ' through Val, so "13" gives 13 and text with no leading digits gives 0. g選択 is inlined as
        ' a bare number, and AND binds tighter than OR. With 0 the filter becomes (HCD = given and
        ' 0=0) or (SEL=1 and 0=1), leaving only the HCD match. With 1 it keeps the rows whose SEL
        ' is 1 and ignores the given HCD. Any other value matches nothing.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                       & " and " _
                       & " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                       & " and " _
                       & " ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                        & " and " _
                        & " " & g選択 & "=0 or " _
                        & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                                  & " and  HCD=tb1.HCD)=1 " _
                                  & " and " _
                                  & " " & g選択 & "=1)) and tb1.HCD between 300 and 887 " _
                        & " and " _
                           & " tb1.DIV=00 " _
                        & " and " _
                            & " tb2.DIV=00 "
        ' The WHERE clause fixes a single year, so the order in practice is ascending HCD. The
        ' NENDO key keeps the order stable if that filter is ever widened.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        JY06021CV = False
        ' Code page 932 is the Japanese Windows Shift JIS code page. The Japanese header labels,
        ' names and era-year text are encoded with it rather than with the writer's default UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Append is False, so any existing file at pPATH is replaced. The writer is created
        ' outside the Try block: if creation fails, the exception escapes unwrapped and neither
        ' the cleanup nor the JISCNT update runs.
        Dim sw1 As New System.IO.StreamWriter(pPATH, False, enc)
        ' The flag is set only once the writer exists, so the Finally block never calls Close on a
        ' writer that was not created.
        sw = True
        Try
            ' Every header label is wrapped in double quotes. The first three label the year, the
            ' HCD number and the name looked up from 保険者マスタ, in that order.
            strRec = ""
            strRec &= """" & "年度" & """"
            strRec &= "," & """" & "保険者番号" & """"
            strRec &= "," & """" & "保険者名" & """"
            ' The two scalar columns of each block keep their own column names as labels. Only the
            ' group columns are renamed.
            strRec &= "," & """" & "J1021" & """"
            strRec &= "," & """" & "J1031" & """"
            ' These four labels belong to J104001, J104101, J104401 and J104501 of group 01, in
            ' that order, which is the order the record loop appends them.
            strRec &= "," & """" & "J1040" & """"
            strRec &= "," & """" & "J1041" & """"
            strRec &= "," & """" & "J1044" & """"
            strRec &= "," & """" & "J1045" & """"
            strRec &= "," & """" & "J1050" & """"
            strRec &= "," & """" & "J1051" & """"
            strRec &= "," & """" & "J1054" & """"
            strRec &= "," & """" & "J1055" & """"
            strRec &= "," & """" & "J1060" & """"
            strRec &= "," & """" & "J1061" & """"
            strRec &= "," & """" & "J1064" & """"
            strRec &= "," & """" & "J1065" & """"
            strRec &= "," & """" & "J1070" & """"
            strRec &= "," & """" & "J1071" & """"
            strRec &= "," & """" & "J1074" & """"
            strRec &= "," & """" & "J1075" & """"
            strRec &= "," & """" & "J1080" & """"
            strRec &= "," & """" & "J1081" & """"
            strRec &= "," & """" & "J1084" & """"
            strRec &= "," & """" & "J1085" & """"
            strRec &= "," & """" & "J1090" & """"
            strRec &= "," & """" & "J1091" & """"
            strRec &= "," & """" & "J1094" & """"
            strRec &= "," & """" & "J1095" & """"
            strRec &= "," & """" & "J1100" & """"
            strRec &= "," & """" & "J1101" & """"
            strRec &= "," & """" & "J1104" & """"
            strRec &= "," & """" & "J1105" & """"
            strRec &= "," & """" & "J1110" & """"
            strRec &= "," & """" & "J1111" & """"
            strRec &= "," & """" & "J1114" & """"
            strRec &= "," & """" & "J1115" & """"
            strRec &= "," & """" & "J1120" & """"
            strRec &= "," & """" & "J1121" & """"
            strRec &= "," & """" & "J1124" & """"
            strRec &= "," & """" & "J1125" & """"
            ' The trailing columns keep their own names as labels, matching the four unformatted
            ' fields that close block 1 in each record.
            strRec &= "," & """" & "J1201" & """"
            strRec &= "," & """" & "J1205" & """"
            strRec &= "," & """" & "J1211" & """"
            strRec &= "," & """" & "J1215" & """"
            ' Block 2's labels repeat block 1's pattern with the J2 prefix, nine groups from J2040
            ' to J2125.
            strRec &= "," & """" & "J2021" & """"
            strRec &= "," & """" & "J2031" & """"
            strRec &= "," & """" & "J2040" & """"
            strRec &= "," & """" & "J2041" & """"
            strRec &= "," & """" & "J2044" & """"
            strRec &= "," & """" & "J2045" & """"
            strRec &= "," & """" & "J2050" & """"
            strRec &= "," & """" & "J2051" & """"
            strRec &= "," & """" & "J2054" & """"
            strRec &= "," & """" & "J2055" & """"
            strRec &= "," & """" & "J2060" & """"
            strRec &= "," & """" & "J2061" & """"
            strRec &= "," & """" & "J2064" & """"
            strRec &= "," & """" & "J2065" & """"
            strRec &= "," & """" & "J2070" & """"
            strRec &= "," & """" & "J2071" & """"
            strRec &= "," & """" & "J2074" & """"
            strRec &= "," & """" & "J2075" & """"
            strRec &= "," & """" & "J2080" & """"
            strRec &= "," & """" & "J2081" & """"
            strRec &= "," & """" & "J2084" & """"
            strRec &= "," & """" & "J2085" & """"
            strRec &= "," & """" & "J2090" & """"
            strRec &= "," & """" & "J2091" & """"
            strRec &= "," & """" & "J2094" & """"
            strRec &= "," & """" & "J2095" & """"
            strRec &= "," & """" & "J2100" & """"
            strRec &= "," & """" & "J2101" & """"
            strRec &= "," & """" & "J2104" & """"
            strRec &= "," & """" & "J2105" & """"
            strRec &= "," & """" & "J2110" & """"
            strRec &= "," & """" & "J2111" & """"
            strRec &= "," & """" & "J2114" & """"
            strRec &= "," & """" & "J2115" & """"
            strRec &= "," & """" & "J2120" & """"
            strRec &= "," & """" & "J2121" & """"
            strRec &= "," & """" & "J2124" & """"
            strRec &= "," & """" & "J2125" & """"
            strRec &= "," & """" & "J2201" & """"
            strRec &= "," & """" & "J2205" & """"
            strRec &= "," & """" & "J2211" & """"
            strRec &= "," & """" & "J2215" & """"
            ' Block 3's labels stop at J3105 because tb2 holds only seven groups per block.
            strRec &= "," & """" & "J3021" & """"
            strRec &= "," & """" & "J3031" & """"
            strRec &= "," & """" & "J3040" & """"
            strRec &= "," & """" & "J3041" & """"
            strRec &= "," & """" & "J3044" & """"
            strRec &= "," & """" & "J3045" & """"
            strRec &= "," & """" & "J3050" & """"
            strRec &= "," & """" & "J3051" & """"
            strRec &= "," & """" & "J3054" & """"
            strRec &= "," & """" & "J3055" & """"
            strRec &= "," & """" & "J3060" & """"
            strRec &= "," & """" & "J3061" & """"
            strRec &= "," & """" & "J3064" & """"
            strRec &= "," & """" & "J3065" & """"
            strRec &= "," & """" & "J3070" & """"
            strRec &= "," & """" & "J3071" & """"
            strRec &= "," & """" & "J3074" & """"
            strRec &= "," & """" & "J3075" & """"
            strRec &= "," & """" & "J3080" & """"
            strRec &= "," & """" & "J3081" & """"
            strRec &= "," & """" & "J3084" & """"
            strRec &= "," & """" & "J3085" & """"
            strRec &= "," & """" & "J3090" & """"
            strRec &= "," & """" & "J3091" & """"
            strRec &= "," & """" & "J3094" & """"
            strRec &= "," & """" & "J3095" & """"
            strRec &= "," & """" & "J3100" & """"
            strRec &= "," & """" & "J3101" & """"
            strRec &= "," & """" & "J3104" & """"
            strRec &= "," & """" & "J3105" & """"
            strRec &= "," & """" & "J3201" & """"
            strRec &= "," & """" & "J3205" & """"
            strRec &= "," & """" & "J3211" & """"
            strRec &= "," & """" & "J3215" & """"
            strRec &= "," & """" & "J4021" & """"
            strRec &= "," & """" & "J4031" & """"
            strRec &= "," & """" & "J4040" & """"
            strRec &= "," & """" & "J4041" & """"
            strRec &= "," & """" & "J4044" & """"
            strRec &= "," & """" & "J4045" & """"
            strRec &= "," & """" & "J4050" & """"
            strRec &= "," & """" & "J4051" & """"
            strRec &= "," & """" & "J4054" & """"
            strRec &= "," & """" & "J4055" & """"
            strRec &= "," & """" & "J4060" & """"
            strRec &= "," & """" & "J4061" & """"
            strRec &= "," & """" & "J4064" & """"
            strRec &= "," & """" & "J4065" & """"
            strRec &= "," & """" & "J4070" & """"
            strRec &= "," & """" & "J4071" & """"
            strRec &= "," & """" & "J4074" & """"
            strRec &= "," & """" & "J4075" & """"
            strRec &= "," & """" & "J4080" & """"
            strRec &= "," & """" & "J4081" & """"
            strRec &= "," & """" & "J4084" & """"
            strRec &= "," & """" & "J4085" & """"
            strRec &= "," & """" & "J4090" & """"
            strRec &= "," & """" & "J4091" & """"
            strRec &= "," & """" & "J4094" & """"
            strRec &= "," & """" & "J4095" & """"
            strRec &= "," & """" & "J4100" & """"
            strRec &= "," & """" & "J4101" & """"
            strRec &= "," & """" & "J4104" & """"
            strRec &= "," & """" & "J4105" & """"
            strRec &= "," & """" & "J4201" & """"
            strRec &= "," & """" & "J4205" & """"
            strRec &= "," & """" & "J4211" & """"
            strRec &= "," & """" & "J4215" & """"
            ' Only two J5 labels exist, matching the two J5 columns selected above.
            strRec &= "," & """" & "J5211" & """"
            strRec &= "," & """" & "J5215" & """"
            ' The ...191 labels come last, in the same J1-to-J5 order as the selection and the
            ' record fields.
            strRec &= "," & """" & "J1191" & """"
            strRec &= "," & """" & "J2191" & """"
            strRec &= "," & """" & "J3191" & """"
            strRec &= "," & """" & "J4191" & """"
            strRec &= "," & """" & "J5191" & """"
            ' The header is written before the query runs, so even a run with no matching rows
            ' first produces a header-only file. The Finally block then removes it.
            sw1.WriteLine(strRec)
            ' DBJ runs the finished SQL and returns an ODBC reader. readr is assigned only here,
            ' so an exception in the header code leaves it Nothing.
            readr = DBJ.ExecuteSql2(strSQL, -1)
            ' The HasRows guard skips the loop entirely for an empty result, leaving i at 0 so the
            ' file is deleted.
            If readr.HasRows Then
                Do While readr.Read()
                    strRec = ""
                    ' The NENDO value goes through GetWareki2 with the format "ggJJ年度", and the
                    ' result is quoted, so the first field matches the 年度 label.
                    strRec &= """" & GetWareki2(readr("tb1_NENDO"), "ggJJ年度") & """"
                    ' HCD goes through Val and is padded to three digits with leading zeros, so 5
                    ' would become "005". The WHERE range 300–887 means the values are normally
                    ' three digits already.
                    strRec &= "," & Val(readr("tb1_HCD")).ToString("000")
                    ' Refer looks up HNM in 保険者マスタ by this row's TCD and HCD; it is called once
                    ' for the empty test and again for the value. A non-empty name is quoted with
                    ' embedded quotes doubled, so A"B becomes "A""B". An empty result leaves the
                    ' field empty without quotes.
                    strRec &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & readr("tb1_TCD") & " AND " & "HCD" & "=" & readr("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & readr("tb1_TCD") & " AND " & "HCD" & "=" & readr("tb1_HCD")), """", """""") & """", "")
                    ' Scalar columns are concatenated as the reader returns them, with no quoting
                    ' or number formatting.
                    strRec &= "," & readr("tb1_J1021")
                    strRec &= "," & readr("tb1_J1031")
                    ' Each group's first field is text. A non-empty value is quoted with inner
                    ' double quotes doubled; an empty string leaves the field bare, so no "" pair
                    ' appears in the file.
                    strRec &= "," & If(readr("tb1_J104001") <> "", """" & Replace(readr("tb1_J104001"), """", """""") & """", "")            '1
                    ' The second field of each group is written unquoted and unformatted.
                    strRec &= "," & readr("tb1_J104101")                                            '1
                    ' The third field is parsed as Decimal and truncated, not rounded, to four
                    ' decimals. For example, 1.23456 becomes 12345.6, Fix gives 12345, and the
                    ' output is "1.2345". Fix moves toward zero, so -1.23456 gives "-1.2345"; 3
                    ' gives "3.0000". A value that fails Decimal.Parse throws, which aborts the
                    ' whole export through the Catch block.
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104401")) * 10000) / 10000).ToString("0.0000")    '1
                    ' The fourth field of each group is written as read, which completes the four
                    ' values labelled J1040, J1041, J1044 and J1045 for group 01.
                    strRec &= "," & readr("tb1_J104501")                                            '1
                    strRec &= "," & If(readr("tb1_J104002") <> "", """" & Replace(readr("tb1_J104002"), """", """""") & """", "")            '2
                    strRec &= "," & readr("tb1_J104102")                                            '2
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104402")) * 10000) / 10000).ToString("0.0000")    '2
                    strRec &= "," & readr("tb1_J104502")                                            '2
                    strRec &= "," & If(readr("tb1_J104003") <> "", """" & Replace(readr("tb1_J104003"), """", """""") & """", "")            '3
                    strRec &= "," & readr("tb1_J104103")                                            '3
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104403")) * 10000) / 10000).ToString("0.0000")    '3
                    strRec &= "," & readr("tb1_J104503")                                            '3
                    strRec &= "," & If(readr("tb1_J104004") <> "", """" & Replace(readr("tb1_J104004"), """", """""") & """", "")            '4
                    strRec &= "," & readr("tb1_J104104")                                            '4
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104404")) * 10000) / 10000).ToString("0.0000")    '4
                    strRec &= "," & readr("tb1_J104504")                                            '4
                    strRec &= "," & If(readr("tb1_J104005") <> "", """" & Replace(readr("tb1_J104005"), """", """""") & """", "")            '5
                    strRec &= "," & readr("tb1_J104105")                                            '5
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104405")) * 10000) / 10000).ToString("0.0000")    '5
                    strRec &= "," & readr("tb1_J104505")                                            '5
                    strRec &= "," & If(readr("tb1_J104006") <> "", """" & Replace(readr("tb1_J104006"), """", """""") & """", "")            '6
                    strRec &= "," & readr("tb1_J104106")                                            '6
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104406")) * 10000) / 10000).ToString("0.0000")    '6
                    strRec &= "," & readr("tb1_J104506")                                            '6
                    strRec &= "," & If(readr("tb1_J104007") <> "", """" & Replace(readr("tb1_J104007"), """", """""") & """", "")            '7
                    strRec &= "," & readr("tb1_J104107")                                            '7
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104407")) * 10000) / 10000).ToString("0.0000")    '7
                    strRec &= "," & readr("tb1_J104507")                                            '7
                    strRec &= "," & If(readr("tb1_J104008") <> "", """" & Replace(readr("tb1_J104008"), """", """""") & """", "")            '8
                    strRec &= "," & readr("tb1_J104108")                                            '8
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104408")) * 10000) / 10000).ToString("0.0000")    '8
                    strRec &= "," & readr("tb1_J104508")                                            '8
                    strRec &= "," & If(readr("tb1_J104009") <> "", """" & Replace(readr("tb1_J104009"), """", """""") & """", "")            '9
                    strRec &= "," & readr("tb1_J104109")                                            '9
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J104409")) * 10000) / 10000).ToString("0.0000")    '9
                    strRec &= "," & readr("tb1_J104509")                                            '9
                    ' Block 1's trailing columns go out unformatted, in the same order as their
                    ' header labels.
                    strRec &= "," & readr("tb1_J1201")
                    strRec &= "," & readr("tb1_J1205")
                    strRec &= "," & readr("tb1_J1211")
                    strRec &= "," & readr("tb1_J1215")
                    ' Block 2 starts with its two unformatted scalars and then repeats the
                    ' four-field group pattern nine times.
                    strRec &= "," & readr("tb1_J2021")
                    strRec &= "," & readr("tb1_J2031")
                    ' The group encoding is identical to block 1: quoted text, raw value,
                    ' four-decimal truncated Decimal, raw value.
                    strRec &= "," & If(readr("tb1_J204001") <> "", """" & Replace(readr("tb1_J204001"), """", """""") & """", "")            '1
                    strRec &= "," & readr("tb1_J204101")                                            '1
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204401")) * 10000) / 10000).ToString("0.0000")    '1
                    strRec &= "," & readr("tb1_J204501")                                            '1
                    strRec &= "," & If(readr("tb1_J204002") <> "", """" & Replace(readr("tb1_J204002"), """", """""") & """", "")            '2
                    strRec &= "," & readr("tb1_J204102")                                            '2
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204402")) * 10000) / 10000).ToString("0.0000")    '2
                    strRec &= "," & readr("tb1_J204502")                                            '2
                    strRec &= "," & If(readr("tb1_J204003") <> "", """" & Replace(readr("tb1_J204003"), """", """""") & """", "")            '3
                    strRec &= "," & readr("tb1_J204103")                                            '3
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204403")) * 10000) / 10000).ToString("0.0000")    '3
                    strRec &= "," & readr("tb1_J204503")                                            '3
                    strRec &= "," & If(readr("tb1_J204004") <> "", """" & Replace(readr("tb1_J204004"), """", """""") & """", "")            '4
                    strRec &= "," & readr("tb1_J204104")                                            '4
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204404")) * 10000) / 10000).ToString("0.0000")    '4
                    strRec &= "," & readr("tb1_J204504")                                            '4
                    strRec &= "," & If(readr("tb1_J204005") <> "", """" & Replace(readr("tb1_J204005"), """", """""") & """", "")            '5
                    strRec &= "," & readr("tb1_J204105")                                            '5
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204405")) * 10000) / 10000).ToString("0.0000")    '5
                    strRec &= "," & readr("tb1_J204505")                                            '5
                    strRec &= "," & If(readr("tb1_J204006") <> "", """" & Replace(readr("tb1_J204006"), """", """""") & """", "")            '6
                    strRec &= "," & readr("tb1_J204106")                                            '6
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204406")) * 10000) / 10000).ToString("0.0000")    '6
                    strRec &= "," & readr("tb1_J204506")                                            '6
                    strRec &= "," & If(readr("tb1_J204007") <> "", """" & Replace(readr("tb1_J204007"), """", """""") & """", "")            '7
                    strRec &= "," & readr("tb1_J204107")                                            '7
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204407")) * 10000) / 10000).ToString("0.0000")    '7
                    strRec &= "," & readr("tb1_J204507")                                            '7
                    strRec &= "," & If(readr("tb1_J204008") <> "", """" & Replace(readr("tb1_J204008"), """", """""") & """", "")            '8
                    strRec &= "," & readr("tb1_J204108")                                            '8
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204408")) * 10000) / 10000).ToString("0.0000")    '8
                    strRec &= "," & readr("tb1_J204508")                                            '8
                    strRec &= "," & If(readr("tb1_J204009") <> "", """" & Replace(readr("tb1_J204009"), """", """""") & """", "")            '9
                    strRec &= "," & readr("tb1_J204109")                                            '9
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb1_J204409")) * 10000) / 10000).ToString("0.0000")    '9
                    strRec &= "," & readr("tb1_J204509")                                            '9
                    ' Block 2's trailing columns are appended unformatted, closing the tb1 part of
                    ' the record.
                    strRec &= "," & readr("tb1_J2201")
                    strRec &= "," & readr("tb1_J2205")
                    strRec &= "," & readr("tb1_J2211")
                    strRec &= "," & readr("tb1_J2215")
                    ' The tb2 fields start here. Block 3 has two scalars and then only seven
                    ' groups, matching the J3040–J3105 labels.
                    strRec &= "," & readr("tb2_J3021")
                    strRec &= "," & readr("tb2_J3031")
                    ' Same four-field group encoding as the tb1 blocks; only the tb2_ alias prefix
                    ' differs.
                    strRec &= "," & If(readr("tb2_J304001") <> "", """" & Replace(readr("tb2_J304001"), """", """""") & """", "")            '1
                    strRec &= "," & readr("tb2_J304101")                                            '1
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304401")) * 10000) / 10000).ToString("0.0000")    '1
                    strRec &= "," & readr("tb2_J304501")                                            '1
                    strRec &= "," & If(readr("tb2_J304002") <> "", """" & Replace(readr("tb2_J304002"), """", """""") & """", "")            '2
                    strRec &= "," & readr("tb2_J304102")                                            '2
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304402")) * 10000) / 10000).ToString("0.0000")    '2
                    strRec &= "," & readr("tb2_J304502")                                            '2
                    strRec &= "," & If(readr("tb2_J304003") <> "", """" & Replace(readr("tb2_J304003"), """", """""") & """", "")            '3
                    strRec &= "," & readr("tb2_J304103")                                            '3
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304403")) * 10000) / 10000).ToString("0.0000")    '3
                    strRec &= "," & readr("tb2_J304503")                                            '3
                    strRec &= "," & If(readr("tb2_J304004") <> "", """" & Replace(readr("tb2_J304004"), """", """""") & """", "")            '4
                    strRec &= "," & readr("tb2_J304104")                                            '4
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304404")) * 10000) / 10000).ToString("0.0000")    '4
                    strRec &= "," & readr("tb2_J304504")                                            '4
                    strRec &= "," & If(readr("tb2_J304005") <> "", """" & Replace(readr("tb2_J304005"), """", """""") & """", "")            '5
                    strRec &= "," & readr("tb2_J304105")                                            '5
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304405")) * 10000) / 10000).ToString("0.0000")    '5
                    strRec &= "," & readr("tb2_J304505")                                            '5
                    strRec &= "," & If(readr("tb2_J304006") <> "", """" & Replace(readr("tb2_J304006"), """", """""") & """", "")            '6
                    strRec &= "," & readr("tb2_J304106")                                            '6
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304406")) * 10000) / 10000).ToString("0.0000")    '6
                    strRec &= "," & readr("tb2_J304506")                                            '6
                    strRec &= "," & If(readr("tb2_J304007") <> "", """" & Replace(readr("tb2_J304007"), """", """""") & """", "")            '7
                    strRec &= "," & readr("tb2_J304107")                                            '7
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J304407")) * 10000) / 10000).ToString("0.0000")    '7
                    strRec &= "," & readr("tb2_J304507")                                            '7
                    ' Block 3's trailing columns are unformatted and precede block 4's scalars.
                    strRec &= "," & readr("tb2_J3201")
                    strRec &= "," & readr("tb2_J3205")
                    strRec &= "," & readr("tb2_J3211")
                    strRec &= "," & readr("tb2_J3215")
                    ' Block 4 follows block 3's layout, seven groups encoded the same way.
                    strRec &= "," & readr("tb2_J4021")
                    strRec &= "," & readr("tb2_J4031")
                    strRec &= "," & If(readr("tb2_J404001") <> "", """" & Replace(readr("tb2_J404001"), """", """""") & """", "")            '1
                    strRec &= "," & readr("tb2_J404101")                                            '1
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404401")) * 10000) / 10000).ToString("0.0000")    '1
                    strRec &= "," & readr("tb2_J404501")                                            '1
                    strRec &= "," & If(readr("tb2_J404002") <> "", """" & Replace(readr("tb2_J404002"), """", """""") & """", "")            '2
                    strRec &= "," & readr("tb2_J404102")                                            '2
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404402")) * 10000) / 10000).ToString("0.0000")    '2
                    strRec &= "," & readr("tb2_J404502")                                            '2
                    strRec &= "," & If(readr("tb2_J404003") <> "", """" & Replace(readr("tb2_J404003"), """", """""") & """", "")            '3
                    strRec &= "," & readr("tb2_J404103")                                            '3
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404403")) * 10000) / 10000).ToString("0.0000")    '3
                    strRec &= "," & readr("tb2_J404503")                                            '3
                    strRec &= "," & If(readr("tb2_J404004") <> "", """" & Replace(readr("tb2_J404004"), """", """""") & """", "")            '4
                    strRec &= "," & readr("tb2_J404104")                                            '4
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404404")) * 10000) / 10000).ToString("0.0000")    '4
                    strRec &= "," & readr("tb2_J404504")                                            '4
                    strRec &= "," & If(readr("tb2_J404005") <> "", """" & Replace(readr("tb2_J404005"), """", """""") & """", "")            '5
                    strRec &= "," & readr("tb2_J404105")                                            '5
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404405")) * 10000) / 10000).ToString("0.0000")    '5
                    strRec &= "," & readr("tb2_J404505")                                            '5
                    strRec &= "," & If(readr("tb2_J404006") <> "", """" & Replace(readr("tb2_J404006"), """", """""") & """", "")            '6
                    strRec &= "," & readr("tb2_J404106")                                            '6
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404406")) * 10000) / 10000).ToString("0.0000")    '6
                    strRec &= "," & readr("tb2_J404506")                                            '6
                    strRec &= "," & If(readr("tb2_J404007") <> "", """" & Replace(readr("tb2_J404007"), """", """""") & """", "")            '7
                    strRec &= "," & readr("tb2_J404107")                                            '7
                    strRec &= "," & (Fix(Decimal.Parse(readr("tb2_J404407")) * 10000) / 10000).ToString("0.0000")    '7
                    strRec &= "," & readr("tb2_J404507")                                            '7
                    strRec &= "," & readr("tb2_J4201")
                    strRec &= "," & readr("tb2_J4205")
                    strRec &= "," & readr("tb2_J4211")
                    strRec &= "," & readr("tb2_J4215")
                    ' The two J5 columns are written raw, right after block 4's trailing columns.
                    strRec &= "," & readr("tb2_J5211")
                    strRec &= "," & readr("tb2_J5215")
                    ' The five ...191 fields end the record in the same order as their header
                    ' labels.
                    strRec &= "," & readr("tb2_J1191")
                    strRec &= "," & readr("tb2_J2191")
                    strRec &= "," & readr("tb2_J3191")
                    strRec &= "," & readr("tb2_J4191")
                    strRec &= "," & readr("tb2_J5191")
                    ' Only data records pass through CNM_CUT before writing; the header line was
                    ' written without it.
                    sw1.WriteLine(CNM_CUT(strRec))
                    ' i is incremented only after the record has been handed to the writer, so a
                    ' failure partway through a row does not count that row.
                    i += 1
                Loop
            End If
            ' On the normal path the writer is closed, which flushes it, before the Finally block
            ' inspects the file. Clearing sw then stops the Finally block from closing it a second
            ' time.
            sw1.Close()
            sw = False
        Catch ex As Exception
            ' Any failure inside the Try block is rethrown with the method name as a prefix, and
            ' the original exception is kept as InnerException. The caller receives this exception
            ' instead of a return value.
            Throw New Exception("JY06021CV " & ex.Message, ex)
        Finally
            ' The writer is closed here only if the Try block was left before the normal Close.
            ' The file handle is then released before the delete below.
            If sw Then sw1.Close()
            ' When no data row was written, the header-only file is deleted, including when the
            ' Try block failed before the first row. When rows were written, the file is kept and
            ' counted even if a later row threw.
            If i = 0 And IO.File.Exists(pPATH) Then
                IO.File.Delete(pPATH)
            Else
                ' JISCNT is a running total shared outside this method; the method only adds this
                ' call's row count to it and never resets it.
                JISCNT += i
            End If
            ' The reader is disposed whenever it was obtained, on both the normal and the failing
            ' path.
            If Not readr Is Nothing Then readr.Dispose()
        End Try
        ' This is reached only when no exception escaped, so it also returns True when nothing
        ' matched and the file was deleted.
        JY06021CV = True

    End Function

End Class
