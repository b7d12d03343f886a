' Exports one year's records from the JISY07031 and JISY07032 tables to a CSV file in code page
' 932, one line per joined row. JY060311CV builds a single joined SELECT and writes a fixed header
' line. It then reads the ODBC rows returned by DBJ.ExecuteSql2 and turns each row into a
' comma-separated line whose fields follow the header order exactly. Text fields are quoted with
' embedded quotes doubled, the year and dates go through GetWareki2, and some numbers are padded
' or truncated to fixed decimals. When no data line is written the file is deleted; otherwise the
' line count is added to the class field JISCNT. Option Strict Off is needed for the late-bound
' reader comparisons and conversions used throughout.
Option Strict Off
Imports System.Data.OleDb
Imports System.IO
Imports System.Text

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' A caller sees either True or an exception. g選択 selects either a single HCD (0) or every HCD
    ''' whose 保険者マスタ row has SEL set to 1 (1). pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ pass through Val, so
    ''' a non-numeric or empty string becomes 0 rather than raising an error. pﾈﾝﾄﾞ is compared as
    ''' quoted text. Any existing file at pPATH is overwritten.
    ''' </summary>
    Function JY060311CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                        ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever ran before it
        ' disposes the reader.
        Dim myReader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim strSQL As String = ""
        ' Reused first for the header and then for each data line; it holds one complete CSV line
        ' at a time.
        Dim strWRT As String = ""
        ' True while objSw is open and has not yet been closed by the normal path. The Finally
        ' block uses it to close the writer only when an exception skipped the Close inside the
        ' Try.
        Dim pBln As Boolean = False
        ' Counts the data lines written, excluding the header. At the end, zero means the file is
        ' deleted, and any other value is added to JISCNT.
        Dim fCNT As Integer = 0

        ' Every selected column gets a tb1_ or tb2_ alias, and the loop below reads values only by
        ' these aliases. Renaming an alias here therefore means changing the matching myReader
        ' lookup as well.
        strSQL = "SELECT "
        ' TCD and HCD are read back for the 保険者マスタ name lookup and for the formatted HCD field,
        ' and NENDO feeds the year field. None of the three is written raw.
        strSQL += " tb1.TCD As tb1_TCD"
        strSQL += ",tb1.NENDO As tb1_NENDO"
        strSQL += ",tb1.HCD As tb1_HCD"
        ' The J0 columns are not all written as they arrive: J0012 and J0021 become dates, and
        ' J0019 and J0020 are number-formatted.
        strSQL += ",tb1.J0011 As tb1_J0011"
        strSQL += ",tb1.J0019 As tb1_J0019"
        strSQL += ",tb1.J0012 As tb1_J0012"
        strSQL += ",tb1.J0015 As tb1_J0015"
        strSQL += ",tb1.J0020 As tb1_J0020"
        strSQL += ",tb1.J0021 As tb1_J0021"
        strSQL += ",tb1.J0024 As tb1_J0024"
        strSQL += ",tb1.J1021 As tb1_J1021"
        strSQL += ",tb1.J1031 As tb1_J1031"
        ' Seven columns repeat for each of nine groups, suffixes 01 to 09, in the order 040, 041,
        ' 042, 047, 048, 044, 045. The output keeps this order, with the text column first and the
        ' truncated decimal column sixth.
        strSQL += ",tb1.J104001 As tb1_J104001"
        strSQL += ",tb1.J104101 As tb1_J104101"
        strSQL += ",tb1.J104201 As tb1_J104201"
        strSQL += ",tb1.J104701 As tb1_J104701"
        strSQL += ",tb1.J104801 As tb1_J104801"
        strSQL += ",tb1.J104401 As tb1_J104401"
        strSQL += ",tb1.J104501 As tb1_J104501"
        strSQL += ",tb1.J104002 As tb1_J104002"
        strSQL += ",tb1.J104102 As tb1_J104102"
        strSQL += ",tb1.J104202 As tb1_J104202"
        strSQL += ",tb1.J104702 As tb1_J104702"
        strSQL += ",tb1.J104802 As tb1_J104802"
        strSQL += ",tb1.J104402 As tb1_J104402"
        strSQL += ",tb1.J104502 As tb1_J104502"
        strSQL += ",tb1.J104003 As tb1_J104003"
        strSQL += ",tb1.J104103 As tb1_J104103"
        strSQL += ",tb1.J104203 As tb1_J104203"
        strSQL += ",tb1.J104703 As tb1_J104703"
        strSQL += ",tb1.J104803 As tb1_J104803"
        strSQL += ",tb1.J104403 As tb1_J104403"
        strSQL += ",tb1.J104503 As tb1_J104503"
        strSQL += ",tb1.J104004 As tb1_J104004"
        strSQL += ",tb1.J104104 As tb1_J104104"
        strSQL += ",tb1.J104204 As tb1_J104204"
        strSQL += ",tb1.J104704 As tb1_J104704"
        strSQL += ",tb1.J104804 As tb1_J104804"
        strSQL += ",tb1.J104404 As tb1_J104404"
        strSQL += ",tb1.J104504 As tb1_J104504"
        strSQL += ",tb1.J104005 As tb1_J104005"
        strSQL += ",tb1.J104105 As tb1_J104105"
        strSQL += ",tb1.J104205 As tb1_J104205"
        strSQL += ",tb1.J104705 As tb1_J104705"
        strSQL += ",tb1.J104805 As tb1_J104805"
        strSQL += ",tb1.J104405 As tb1_J104405"
        strSQL += ",tb1.J104505 As tb1_J104505"
        strSQL += ",tb1.J104006 As tb1_J104006"
        strSQL += ",tb1.J104106 As tb1_J104106"
        strSQL += ",tb1.J104206 As tb1_J104206"
        strSQL += ",tb1.J104706 As tb1_J104706"
        strSQL += ",tb1.J104806 As tb1_J104806"
        strSQL += ",tb1.J104406 As tb1_J104406"
        strSQL += ",tb1.J104506 As tb1_J104506"
        strSQL += ",tb1.J104007 As tb1_J104007"
        strSQL += ",tb1.J104107 As tb1_J104107"
        strSQL += ",tb1.J104207 As tb1_J104207"
        strSQL += ",tb1.J104707 As tb1_J104707"
        strSQL += ",tb1.J104807 As tb1_J104807"
        strSQL += ",tb1.J104407 As tb1_J104407"
        strSQL += ",tb1.J104507 As tb1_J104507"
        strSQL += ",tb1.J104008 As tb1_J104008"
        strSQL += ",tb1.J104108 As tb1_J104108"
        strSQL += ",tb1.J104208 As tb1_J104208"
        strSQL += ",tb1.J104708 As tb1_J104708"
        strSQL += ",tb1.J104808 As tb1_J104808"
        strSQL += ",tb1.J104408 As tb1_J104408"
        strSQL += ",tb1.J104508 As tb1_J104508"
        strSQL += ",tb1.J104009 As tb1_J104009"
        strSQL += ",tb1.J104109 As tb1_J104109"
        strSQL += ",tb1.J104209 As tb1_J104209"
        strSQL += ",tb1.J104709 As tb1_J104709"
        strSQL += ",tb1.J104809 As tb1_J104809"
        strSQL += ",tb1.J104409 As tb1_J104409"
        strSQL += ",tb1.J104509 As tb1_J104509"
        ' Ten summary columns follow each group block in the order 01, 02, 07, 08, 05, 11, 12, 17,
        ' 18, 15. Both the header and the row code repeat this exact order.
        strSQL += ",tb1.J1201 As tb1_J1201"
        strSQL += ",tb1.J1202 As tb1_J1202"
        strSQL += ",tb1.J1207 As tb1_J1207"
        strSQL += ",tb1.J1208 As tb1_J1208"
        strSQL += ",tb1.J1205 As tb1_J1205"
        strSQL += ",tb1.J1211 As tb1_J1211"
        strSQL += ",tb1.J1212 As tb1_J1212"
        strSQL += ",tb1.J1217 As tb1_J1217"
        strSQL += ",tb1.J1218 As tb1_J1218"
        strSQL += ",tb1.J1215 As tb1_J1215"
        ' The J2 columns of tb1 repeat the J1 layout exactly: two leading columns, nine
        ' seven-column groups, then ten summary columns.
        strSQL += ",tb1.J2021 As tb1_J2021"
        strSQL += ",tb1.J2031 As tb1_J2031"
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
        strSQL += ",tb1.J2201 As tb1_J2201"
        strSQL += ",tb1.J2202 As tb1_J2202"
        strSQL += ",tb1.J2207 As tb1_J2207"
        strSQL += ",tb1.J2208 As tb1_J2208"
        strSQL += ",tb1.J2205 As tb1_J2205"
        strSQL += ",tb1.J2211 As tb1_J2211"
        strSQL += ",tb1.J2212 As tb1_J2212"
        strSQL += ",tb1.J2217 As tb1_J2217"
        strSQL += ",tb1.J2218 As tb1_J2218"
        strSQL += ",tb1.J2215 As tb1_J2215"
        ' From here the columns come from the joined JISY07032 row. Its J3 and J4 blocks have only
        ' seven groups, suffixes 01 to 07, instead of the nine of J1 and J2.
        strSQL += ",tb2.J3021 As tb2_J3021"
        strSQL += ",tb2.J3031 As tb2_J3031"
        strSQL += ",tb2.J304001 As tb2_J304001"
        strSQL += ",tb2.J304101 As tb2_J304101"
        strSQL += ",tb2.J304201 As tb2_J304201"
        strSQL += ",tb2.J304701 As tb2_J304701"
        strSQL += ",tb2.J304801 As tb2_J304801"
        strSQL += ",tb2.J304401 As tb2_J304401"
        strSQL += ",tb2.J304501 As tb2_J304501"
        strSQL += ",tb2.J304002 As tb2_J304002"
        strSQL += ",tb2.J304102 As tb2_J304102"
        strSQL += ",tb2.J304202 As tb2_J304202"
        strSQL += ",tb2.J304702 As tb2_J304702"
        strSQL += ",tb2.J304802 As tb2_J304802"
        strSQL += ",tb2.J304402 As tb2_J304402"
        strSQL += ",tb2.J304502 As tb2_J304502"
        strSQL += ",tb2.J304003 As tb2_J304003"
        strSQL += ",tb2.J304103 As tb2_J304103"
        strSQL += ",tb2.J304203 As tb2_J304203"
        strSQL += ",tb2.J304703 As tb2_J304703"
        strSQL += ",tb2.J304803 As tb2_J304803"
        strSQL += ",tb2.J304403 As tb2_J304403"
        strSQL += ",tb2.J304503 As tb2_J304503"
        strSQL += ",tb2.J304004 As tb2_J304004"
        strSQL += ",tb2.J304104 As tb2_J304104"
        strSQL += ",tb2.J304204 As tb2_J304204"
        strSQL += ",tb2.J304704 As tb2_J304704"
        strSQL += ",tb2.J304804 As tb2_J304804"
        strSQL += ",tb2.J304404 As tb2_J304404"
        strSQL += ",tb2.J304504 As tb2_J304504"
        strSQL += ",tb2.J304005 As tb2_J304005"
        strSQL += ",tb2.J304105 As tb2_J304105"
        strSQL += ",tb2.J304205 As tb2_J304205"
        strSQL += ",tb2.J304705 As tb2_J304705"
        strSQL += ",tb2.J304805 As tb2_J304805"
        strSQL += ",tb2.J304405 As tb2_J304405"
        strSQL += ",tb2.J304505 As tb2_J304505"
        strSQL += ",tb2.J304006 As tb2_J304006"
        strSQL += ",tb2.J304106 As tb2_J304106"
        strSQL += ",tb2.J304206 As tb2_J304206"
        strSQL += ",tb2.J304706 As tb2_J304706"
        strSQL += ",tb2.J304806 As tb2_J304806"
        strSQL += ",tb2.J304406 As tb2_J304406"
        strSQL += ",tb2.J304506 As tb2_J304506"
        strSQL += ",tb2.J304007 As tb2_J304007"
        strSQL += ",tb2.J304107 As tb2_J304107"
        strSQL += ",tb2.J304207 As tb2_J304207"
        strSQL += ",tb2.J304707 As tb2_J304707"
        strSQL += ",tb2.J304807 As tb2_J304807"
        strSQL += ",tb2.J304407 As tb2_J304407"
        strSQL += ",tb2.J304507 As tb2_J304507"
        strSQL += ",tb2.J3201 As tb2_J3201"
        strSQL += ",tb2.J3202 As tb2_J3202"
        strSQL += ",tb2.J3207 As tb2_J3207"
        strSQL += ",tb2.J3208 As tb2_J3208"
        strSQL += ",tb2.J3205 As tb2_J3205"
        strSQL += ",tb2.J3211 As tb2_J3211"
        strSQL += ",tb2.J3212 As tb2_J3212"
        strSQL += ",tb2.J3217 As tb2_J3217"
        strSQL += ",tb2.J3218 As tb2_J3218"
        strSQL += ",tb2.J3215 As tb2_J3215"
        strSQL += ",tb2.J4021 As tb2_J4021"
        strSQL += ",tb2.J4031 As tb2_J4031"
        strSQL += ",tb2.J404001 As tb2_J404001"
        strSQL += ",tb2.J404101 As tb2_J404101"
        strSQL += ",tb2.J404201 As tb2_J404201"
        strSQL += ",tb2.J404701 As tb2_J404701"
        strSQL += ",tb2.J404801 As tb2_J404801"
        strSQL += ",tb2.J404401 As tb2_J404401"
        strSQL += ",tb2.J404501 As tb2_J404501"
        strSQL += ",tb2.J404002 As tb2_J404002"
        strSQL += ",tb2.J404102 As tb2_J404102"
        strSQL += ",tb2.J404202 As tb2_J404202"
        strSQL += ",tb2.J404702 As tb2_J404702"
        strSQL += ",tb2.J404802 As tb2_J404802"
        strSQL += ",tb2.J404402 As tb2_J404402"
        strSQL += ",tb2.J404502 As tb2_J404502"
        strSQL += ",tb2.J404003 As tb2_J404003"
        strSQL += ",tb2.J404103 As tb2_J404103"
        strSQL += ",tb2.J404203 As tb2_J404203"
        strSQL += ",tb2.J404703 As tb2_J404703"
        strSQL += ",tb2.J404803 As tb2_J404803"
        strSQL += ",tb2.J404403 As tb2_J404403"
        strSQL += ",tb2.J404503 As tb2_J404503"
        strSQL += ",tb2.J404004 As tb2_J404004"
        strSQL += ",tb2.J404104 As tb2_J404104"
        strSQL += ",tb2.J404204 As tb2_J404204"
        strSQL += ",tb2.J404704 As tb2_J404704"
        strSQL += ",tb2.J404804 As tb2_J404804"
        strSQL += ",tb2.J404404 As tb2_J404404"
        strSQL += ",tb2.J404504 As tb2_J404504"
        strSQL += ",tb2.J404005 As tb2_J404005"
        strSQL += ",tb2.J404105 As tb2_J404105"
        strSQL += ",tb2.J404205 As tb2_J404205"
        strSQL += ",tb2.J404705 As tb2_J404705"
        strSQL += ",tb2.J404805 As tb2_J404805"
        strSQL += ",tb2.J404405 As tb2_J404405"
        strSQL += ",tb2.J404505 As tb2_J404505"
        strSQL += ",tb2.J404006 As tb2_J404006"
        strSQL += ",tb2.J404106 As tb2_J404106"
        strSQL += ",tb2.J404206 As tb2_J404206"
        strSQL += ",tb2.J404706 As tb2_J404706"
        strSQL += ",tb2.J404806 As tb2_J404806"
        strSQL += ",tb2.J404406 As tb2_J404406"
        strSQL += ",tb2.J404506 As tb2_J404506"
        strSQL += ",tb2.J404007 As tb2_J404007"
        strSQL += ",tb2.J404107 As tb2_J404107"
        strSQL += ",tb2.J404207 As tb2_J404207"
        strSQL += ",tb2.J404707 As tb2_J404707"
        strSQL += ",tb2.J404807 As tb2_J404807"
        strSQL += ",tb2.J404407 As tb2_J404407"
        strSQL += ",tb2.J404507 As tb2_J404507"
        strSQL += ",tb2.J4201 As tb2_J4201"
        strSQL += ",tb2.J4202 As tb2_J4202"
        strSQL += ",tb2.J4207 As tb2_J4207"
        strSQL += ",tb2.J4208 As tb2_J4208"
        strSQL += ",tb2.J4205 As tb2_J4205"
        strSQL += ",tb2.J4211 As tb2_J4211"
        strSQL += ",tb2.J4212 As tb2_J4212"
        strSQL += ",tb2.J4217 As tb2_J4217"
        strSQL += ",tb2.J4218 As tb2_J4218"
        strSQL += ",tb2.J4215 As tb2_J4215"
        ' The J5 columns have no group block, only these eight values. The J1191 to J5191 set
        ' follows them; both are written at the end of each line in this order.
        strSQL += ",tb2.J5211 As tb2_J5211"
        strSQL += ",tb2.J5212 As tb2_J5212"
        strSQL += ",tb2.J5217 As tb2_J5217"
        strSQL += ",tb2.J5219 As tb2_J5219"
        strSQL += ",tb2.J5215 As tb2_J5215"
        strSQL += ",tb2.J5213 As tb2_J5213"
        strSQL += ",tb2.J5218 As tb2_J5218"
        strSQL += ",tb2.J5220 As tb2_J5220"
        strSQL += ",tb2.J1191 As tb2_J1191"
        strSQL += ",tb2.J2191 As tb2_J2191"
        strSQL += ",tb2.J3191 As tb2_J3191"
        strSQL += ",tb2.J4191 As tb2_J4191"
        strSQL += ",tb2.J5191 As tb2_J5191"
        strSQL += " from JISY07031 As tb1 "
        ' An inner join on all four keys NENDO, TCD, HCD and DIV. A JISY07031 row with no matching
        ' JISY07032 row produces no output line at all.
        strSQL += " inner join JISY07032 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.DIV =  tb2.DIV"
        ' The year text is quoted with single quotes doubled, and the two numbers pass through Val
        ' so only numbers reach the SQL. Because AND binds tighter than OR, the test reads (HCD
        ' matches and g選択 is 0) OR (SEL for this TCD/HCD is 1 and g選択 is 1). Example: g選択=0 with
        ' "305" keeps HCD 305 only, while g選択=1 ignores pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. The HCD range 300 to 887 and
        ' DIV=00 apply in both cases.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " &
                 " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " &
                 " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " &
                 " and  " & g選択 & "=0 or " &
                 " (select SEL from 保険者マスタ where TCD=tb1.TCD " &
                 " and  HCD=tb1.HCD)=1 " &
                 " and  " & g選択 & "=1)) and tb1.HCD between 300 and 887 " &
                 " and  tb1.DIV=00 "

        ' NENDO is already fixed to one value by the WHERE clause, so in practice the rows come
        ' out in ascending HCD order.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        JY060311CV = False
        ' Code page 932 is the Windows Japanese Shift_JIS encoding. The Japanese header names and
        ' the GetWareki2 output are written in that encoding rather than in UTF-8.
        Dim objEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is opened before the Try block with append set to False, so an existing file
        ' at pPATH is truncated. If opening fails, the exception leaves the function directly,
        ' without the method-name prefix and without the Finally cleanup.
        Dim objSw As New StreamWriter(pPATH, False, objEncoding)

        ' Set only after the writer exists, so the Finally block never calls Close on a writer
        ' that was never created.
        pBln = True
        Try

            'ヘッダー
            strWRT = ""

            ' The header is written even when the query later returns no rows. In that case the
            ' Finally block deletes the file, so a header-only file is not left behind.
            strWRT += """" & "年度" & """"
            strWRT += ",""保険者番号"""
            strWRT += ",""保険者名"""

            ' The next seven names cover the J0 fields. J0012_13_14 and J0021_22_23 each head a
            ' single date column built from the J0012 and J0021 values below.
            strWRT += ",""J0011"""
            strWRT += ",""J0019"""
            strWRT += ",""J0012_13_14"""
            strWRT += ",""J0015"""
            strWRT += ",""J0020"""
            strWRT += ",""J0021_22_23"""
            strWRT += ",""J0024"""
            strWRT += ",""J1021"""
            strWRT += ",""J1031"""
            ' Header names drop the group suffix of the column names. Group xx of column J104d
            ' maps to J1 followed by (3 + xx) and d. For example, tb1_J104001 becomes J1040,
            ' tb1_J104102 becomes J1051, and tb1_J104409 becomes J1124. The same rule holds for
            ' J2, J3 and J4.
            strWRT += ",""J1040"""
            strWRT += ",""J1041"""
            strWRT += ",""J1042"""
            strWRT += ",""J1047"""
            strWRT += ",""J1048"""
            strWRT += ",""J1044"""
            strWRT += ",""J1045"""
            strWRT += ",""J1050"""
            strWRT += ",""J1051"""
            strWRT += ",""J1052"""
            strWRT += ",""J1057"""
            strWRT += ",""J1058"""
            strWRT += ",""J1054"""
            strWRT += ",""J1055"""
            strWRT += ",""J1060"""
            strWRT += ",""J1061"""
            strWRT += ",""J1062"""
            strWRT += ",""J1067"""
            strWRT += ",""J1068"""
            strWRT += ",""J1064"""
            strWRT += ",""J1065"""
            strWRT += ",""J1070"""
            strWRT += ",""J1071"""
            strWRT += ",""J1072"""
            strWRT += ",""J1077"""
            strWRT += ",""J1078"""
            strWRT += ",""J1074"""
            strWRT += ",""J1075"""
            strWRT += ",""J1080"""
            strWRT += ",""J1081"""
            strWRT += ",""J1082"""
            strWRT += ",""J1087"""
            strWRT += ",""J1088"""
            strWRT += ",""J1084"""
            strWRT += ",""J1085"""
            strWRT += ",""J1090"""
            strWRT += ",""J1091"""
            strWRT += ",""J1092"""
            strWRT += ",""J1097"""
            strWRT += ",""J1098"""
            strWRT += ",""J1094"""
            strWRT += ",""J1095"""
            strWRT += ",""J1100"""
            strWRT += ",""J1101"""
            strWRT += ",""J1102"""
            strWRT += ",""J1107"""
            strWRT += ",""J1108"""
            strWRT += ",""J1104"""
            strWRT += ",""J1105"""
            strWRT += ",""J1110"""
            strWRT += ",""J1111"""
            strWRT += ",""J1112"""
            strWRT += ",""J1117"""
            strWRT += ",""J1118"""
            strWRT += ",""J1114"""
            strWRT += ",""J1115"""
            strWRT += ",""J1120"""
            strWRT += ",""J1121"""
            strWRT += ",""J1122"""
            strWRT += ",""J1127"""
            strWRT += ",""J1128"""
            strWRT += ",""J1124"""
            strWRT += ",""J1125"""
            ' Summary labels keep the column names unchanged, unlike the group labels above them.
            strWRT += ",""J1201"""
            strWRT += ",""J1202"""
            strWRT += ",""J1207"""
            strWRT += ",""J1208"""
            strWRT += ",""J1205"""
            strWRT += ",""J1211"""
            strWRT += ",""J1212"""
            strWRT += ",""J1217"""
            strWRT += ",""J1218"""
            strWRT += ",""J1215"""
            ' The J2 header block mirrors J1 exactly: 2 leading labels, nine seven-label groups
            ' from J2040 to J2125, then ten summary labels, 75 names in all.
            strWRT += ",""J2021"""
            strWRT += ",""J2031"""
            strWRT += ",""J2040"""
            strWRT += ",""J2041"""
            strWRT += ",""J2042"""
            strWRT += ",""J2047"""
            strWRT += ",""J2048"""
            strWRT += ",""J2044"""
            strWRT += ",""J2045"""
            strWRT += ",""J2050"""
            strWRT += ",""J2051"""
            strWRT += ",""J2052"""
            strWRT += ",""J2057"""
            strWRT += ",""J2058"""
            strWRT += ",""J2054"""
            strWRT += ",""J2055"""
            strWRT += ",""J2060"""
            strWRT += ",""J2061"""
            strWRT += ",""J2062"""
            strWRT += ",""J2067"""
            strWRT += ",""J2068"""
            strWRT += ",""J2064"""
            strWRT += ",""J2065"""
            strWRT += ",""J2070"""
            strWRT += ",""J2071"""
            strWRT += ",""J2072"""
            strWRT += ",""J2077"""
            strWRT += ",""J2078"""
            strWRT += ",""J2074"""
            strWRT += ",""J2075"""
            strWRT += ",""J2080"""
            strWRT += ",""J2081"""
            strWRT += ",""J2082"""
            strWRT += ",""J2087"""
            strWRT += ",""J2088"""
            strWRT += ",""J2084"""
            strWRT += ",""J2085"""
            strWRT += ",""J2090"""
            strWRT += ",""J2091"""
            strWRT += ",""J2092"""
            strWRT += ",""J2097"""
            strWRT += ",""J2098"""
            strWRT += ",""J2094"""
            strWRT += ",""J2095"""
            strWRT += ",""J2100"""
            strWRT += ",""J2101"""
            strWRT += ",""J2102"""
            strWRT += ",""J2107"""
            strWRT += ",""J2108"""
            strWRT += ",""J2104"""
            strWRT += ",""J2105"""
            strWRT += ",""J2110"""
            strWRT += ",""J2111"""
            strWRT += ",""J2112"""
            strWRT += ",""J2117"""
            strWRT += ",""J2118"""
            strWRT += ",""J2114"""
            strWRT += ",""J2115"""
            strWRT += ",""J2120"""
            strWRT += ",""J2121"""
            strWRT += ",""J2122"""
            strWRT += ",""J2127"""
            strWRT += ",""J2128"""
            strWRT += ",""J2124"""
            strWRT += ",""J2125"""
            strWRT += ",""J2201"""
            strWRT += ",""J2202"""
            strWRT += ",""J2207"""
            strWRT += ",""J2208"""
            strWRT += ",""J2205"""
            strWRT += ",""J2211"""
            strWRT += ",""J2212"""
            strWRT += ",""J2217"""
            strWRT += ",""J2218"""
            strWRT += ",""J2215"""
            ' J3 and J4 stop after seven groups, ending at J3105 and J4105. Each of these blocks
            ' therefore has 61 labels instead of 75.
            strWRT += ",""J3021"""
            strWRT += ",""J3031"""
            strWRT += ",""J3040"""
            strWRT += ",""J3041"""
            strWRT += ",""J3042"""
            strWRT += ",""J3047"""
            strWRT += ",""J3048"""
            strWRT += ",""J3044"""
            strWRT += ",""J3045"""
            strWRT += ",""J3050"""
            strWRT += ",""J3051"""
            strWRT += ",""J3052"""
            strWRT += ",""J3057"""
            strWRT += ",""J3058"""
            strWRT += ",""J3054"""
            strWRT += ",""J3055"""
            strWRT += ",""J3060"""
            strWRT += ",""J3061"""
            strWRT += ",""J3062"""
            strWRT += ",""J3067"""
            strWRT += ",""J3068"""
            strWRT += ",""J3064"""
            strWRT += ",""J3065"""
            strWRT += ",""J3070"""
            strWRT += ",""J3071"""
            strWRT += ",""J3072"""
            strWRT += ",""J3077"""
            strWRT += ",""J3078"""
            strWRT += ",""J3074"""
            strWRT += ",""J3075"""
            strWRT += ",""J3080"""
            strWRT += ",""J3081"""
            strWRT += ",""J3082"""
            strWRT += ",""J3087"""
            strWRT += ",""J3088"""
            strWRT += ",""J3084"""
            strWRT += ",""J3085"""
            strWRT += ",""J3090"""
            strWRT += ",""J3091"""
            strWRT += ",""J3092"""
            strWRT += ",""J3097"""
            strWRT += ",""J3098"""
            strWRT += ",""J3094"""
            strWRT += ",""J3095"""
            strWRT += ",""J3100"""
            strWRT += ",""J3101"""
            strWRT += ",""J3102"""
            strWRT += ",""J3107"""
            strWRT += ",""J3108"""
            strWRT += ",""J3104"""
            strWRT += ",""J3105"""
            strWRT += ",""J3201"""
            strWRT += ",""J3202"""
            strWRT += ",""J3207"""
            strWRT += ",""J3208"""
            strWRT += ",""J3205"""
            strWRT += ",""J3211"""
            strWRT += ",""J3212"""
            strWRT += ",""J3217"""
            strWRT += ",""J3218"""
            strWRT += ",""J3215"""
            strWRT += ",""J4021"""
            strWRT += ",""J4031"""
            strWRT += ",""J4040"""
            strWRT += ",""J4041"""
            strWRT += ",""J4042"""
            strWRT += ",""J4047"""
            strWRT += ",""J4048"""
            strWRT += ",""J4044"""
            strWRT += ",""J4045"""
            strWRT += ",""J4050"""
            strWRT += ",""J4051"""
            strWRT += ",""J4052"""
            strWRT += ",""J4057"""
            strWRT += ",""J4058"""
            strWRT += ",""J4054"""
            strWRT += ",""J4055"""
            strWRT += ",""J4060"""
            strWRT += ",""J4061"""
            strWRT += ",""J4062"""
            strWRT += ",""J4067"""
            strWRT += ",""J4068"""
            strWRT += ",""J4064"""
            strWRT += ",""J4065"""
            strWRT += ",""J4070"""
            strWRT += ",""J4071"""
            strWRT += ",""J4072"""
            strWRT += ",""J4077"""
            strWRT += ",""J4078"""
            strWRT += ",""J4074"""
            strWRT += ",""J4075"""
            strWRT += ",""J4080"""
            strWRT += ",""J4081"""
            strWRT += ",""J4082"""
            strWRT += ",""J4087"""
            strWRT += ",""J4088"""
            strWRT += ",""J4084"""
            strWRT += ",""J4085"""
            strWRT += ",""J4090"""
            strWRT += ",""J4091"""
            strWRT += ",""J4092"""
            strWRT += ",""J4097"""
            strWRT += ",""J4098"""
            strWRT += ",""J4094"""
            strWRT += ",""J4095"""
            strWRT += ",""J4100"""
            strWRT += ",""J4101"""
            strWRT += ",""J4102"""
            strWRT += ",""J4107"""
            strWRT += ",""J4108"""
            strWRT += ",""J4104"""
            strWRT += ",""J4105"""
            strWRT += ",""J4201"""
            strWRT += ",""J4202"""
            strWRT += ",""J4207"""
            strWRT += ",""J4208"""
            strWRT += ",""J4205"""
            strWRT += ",""J4211"""
            strWRT += ",""J4212"""
            strWRT += ",""J4217"""
            strWRT += ",""J4218"""
            strWRT += ",""J4215"""
            ' The header holds 295 names in total: 3 key labels, 7 J0, 75 each for J1 and J2, 61
            ' each for J3 and J4, 8 J5, and 5 for J1191 to J5191. Each data line appends exactly
            ' as many fields in the same order, so both sides must change together.
            strWRT += ",""J5211"""
            strWRT += ",""J5212"""
            strWRT += ",""J5217"""
            strWRT += ",""J5219"""
            strWRT += ",""J5215"""
            strWRT += ",""J5213"""
            strWRT += ",""J5218"""
            strWRT += ",""J5220"""
            strWRT += ",""J1191"""
            strWRT += ",""J2191"""
            strWRT += ",""J3191"""
            strWRT += ",""J4191"""
            strWRT += ",""J5191"""
            ' The header goes out before the query runs. If the query fails, the file is left with
            ' only this line, and the Finally block then deletes it because fCNT is 0.
            objSw.WriteLine(strWRT)
            ' DBJ.ExecuteSql2 returns an OdbcDataReader for the query. It is disposed in the
            ' Finally block whether or not the loop completes.
            myReader = DBJ.ExecuteSql2(strSQL, -1)

            ' With no rows the loop is skipped and fCNT stays 0. The Finally block then removes
            ' the file, which holds only the header.
            If myReader.HasRows Then

                While myReader.Read
                    ' Each row restarts the buffer, so a line is built completely in memory before
                    ' a single WriteLine call.
                    strWRT = ""

                    ' The year comes from this row's NENDO column, not from pﾈﾝﾄﾞ, and is
                    ' converted by GetWareki2 with the ggJJ年度 pattern. The result is wrapped in
                    ' quotes without doubling any quote inside it.
                    strWRT += """" & GetWareki2(CStr(myReader("tb1_NENDO")), "ggJJ年度") & """"
                    ' Val followed by the 000 format pads to three digits, so 5 would become 005.
                    ' The WHERE clause already limits HCD to 300 through 887, so for example 305
                    ' stays 305. This field is not quoted.
                    strWRT += "," & Val(myReader("tb1_HCD")).ToString("000")
                    ' Refer reads HNM from 保険者マスタ for this row's TCD and HCD twice: once to test
                    ' for an empty result and once to build the field. A non-empty name is quoted
                    ' with each embedded double quote doubled, so ab"c becomes "ab""c". An empty
                    ' result leaves nothing between the commas.
                    strWRT += "," & If(Refer("保険者マスタ", "HNM",
                                             "TCD=" & myReader("tb1_TCD") & " AND " &
                                             "HCD" & "=" & myReader("tb1_HCD")) <> "",
                                       """" & Replace(Refer("保険者マスタ", "HNM",
                                                "TCD=" & myReader("tb1_TCD") & " AND " &
                                                "HCD" & "=" & myReader("tb1_HCD")), """", """""") & """", "")

                    ' Plain values are concatenated exactly as the reader returns them, with no
                    ' quoting or formatting. Their text therefore depends on the column type and
                    ' the current culture.
                    strWRT += "," & myReader("tb1_J0011")
                    ' Val turns the value into a Double. The 00.0 format gives at least two
                    ' integer digits and one rounded decimal, so 7 becomes 07.0 and 12.34 becomes
                    ' 12.3.
                    strWRT += "," & Val(myReader("tb1_J0019")).ToString("00.0")
                    ' The null test comes first because CStr on a DBNull value throws. A present
                    ' date is converted by GetWareki2 with the ggJJ年ZM月ZD日 pattern and then
                    ' quoted.
                    If IsDBNull(myReader("tb1_J0012")) = False Then
                        strWRT += ",""" & GetWareki2(CStr(myReader("tb1_J0012")), "ggJJ年ZM月ZD日") & """"
                    Else
                        ' A missing date still writes a quoted field of spaces and the 年, 月 and 日
                        ' characters. The line keeps its column count and shows an empty date.
                        strWRT += ",""　　" & "  年  " & "月  " & "日" & """"
                    End If
                    strWRT += "," & myReader("tb1_J0015")
                    ' Two-digit format without decimals: 3 becomes 03, and a fractional value is
                    ' rounded, so 2.6 also becomes 03.
                    strWRT += "," & Val(myReader("tb1_J0020")).ToString("00")
                    ' Uses the same null test, pattern and blank date field as the J0012 date
                    ' above.
                    If IsDBNull(myReader("tb1_J0021")) = False Then
                        strWRT += ",""" & GetWareki2(CStr(myReader("tb1_J0021")), "ggJJ年ZM月ZD日") & """"
                    Else
                        strWRT += ",""　　" & "  年  " & "月  " & "日" & """"
                    End If
                    strWRT += "," & myReader("tb1_J0024")

                    ' From here each of the nine J1 groups writes seven fields in the header's
                    ' order: quoted text, four plain values, a truncated decimal, then one plain
                    ' value.
                    strWRT += "," & myReader("tb1_J1021")
                    strWRT += "," & myReader("tb1_J1031")
                    ' The late-bound comparison with an empty string decides the quoting.
                    ' Non-empty text is wrapped in quotes with inner quotes doubled, so a comma
                    ' inside it does not split the field. An empty value writes nothing between
                    ' the commas.
                    strWRT += "," & If(myReader("tb1_J104001") <> "", """" & Replace(myReader("tb1_J104001"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104101")
                    strWRT += "," & myReader("tb1_J104201")
                    strWRT += "," & myReader("tb1_J104701")
                    strWRT += "," & myReader("tb1_J104801")
                    ' Decimal.Parse needs parseable text; an empty or null value throws and ends
                    ' the export through the Catch. Multiplying by 10000, applying Fix and
                    ' dividing back truncates at four decimals instead of rounding. For example,
                    ' 1.23456 gives 12345.6, then 12345, then 1.2345. 0.99999 gives 0.9999 rather
                    ' than 1.0000. The format always prints four decimals, so 2 becomes 2.0000.
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104401")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104501")
                    strWRT += "," & If(myReader("tb1_J104002") <> "", """" & Replace(myReader("tb1_J104002"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104102")
                    strWRT += "," & myReader("tb1_J104202")
                    strWRT += "," & myReader("tb1_J104702")
                    strWRT += "," & myReader("tb1_J104802")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104402")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104502")
                    strWRT += "," & If(myReader("tb1_J104003") <> "", """" & Replace(myReader("tb1_J104003"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104103")
                    strWRT += "," & myReader("tb1_J104203")
                    strWRT += "," & myReader("tb1_J104703")
                    strWRT += "," & myReader("tb1_J104803")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104403")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104503")
                    strWRT += "," & If(myReader("tb1_J104004") <> "", """" & Replace(myReader("tb1_J104004"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104104")
                    strWRT += "," & myReader("tb1_J104204")
                    strWRT += "," & myReader("tb1_J104704")
                    strWRT += "," & myReader("tb1_J104804")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104404")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104504")
                    strWRT += "," & If(myReader("tb1_J104005") <> "", """" & Replace(myReader("tb1_J104005"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104105")
                    strWRT += "," & myReader("tb1_J104205")
                    strWRT += "," & myReader("tb1_J104705")
                    strWRT += "," & myReader("tb1_J104805")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104405")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104505")
                    strWRT += "," & If(myReader("tb1_J104006") <> "", """" & Replace(myReader("tb1_J104006"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104106")
                    strWRT += "," & myReader("tb1_J104206")
                    strWRT += "," & myReader("tb1_J104706")
                    strWRT += "," & myReader("tb1_J104806")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104406")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104506")
                    strWRT += "," & If(myReader("tb1_J104007") <> "", """" & Replace(myReader("tb1_J104007"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104107")
                    strWRT += "," & myReader("tb1_J104207")
                    strWRT += "," & myReader("tb1_J104707")
                    strWRT += "," & myReader("tb1_J104807")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104407")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104507")
                    strWRT += "," & If(myReader("tb1_J104008") <> "", """" & Replace(myReader("tb1_J104008"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104108")
                    strWRT += "," & myReader("tb1_J104208")
                    strWRT += "," & myReader("tb1_J104708")
                    strWRT += "," & myReader("tb1_J104808")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104408")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104508")
                    strWRT += "," & If(myReader("tb1_J104009") <> "", """" & Replace(myReader("tb1_J104009"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J104109")
                    strWRT += "," & myReader("tb1_J104209")
                    strWRT += "," & myReader("tb1_J104709")
                    strWRT += "," & myReader("tb1_J104809")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J104409")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J104509")
                    ' The ten J1 summary values are written raw, in the same 01, 02, 07, 08, 05,
                    ' 11, 12, 17, 18, 15 order as the header.
                    strWRT += "," & myReader("tb1_J1201")
                    strWRT += "," & myReader("tb1_J1202")
                    strWRT += "," & myReader("tb1_J1207")
                    strWRT += "," & myReader("tb1_J1208")
                    strWRT += "," & myReader("tb1_J1205")
                    strWRT += "," & myReader("tb1_J1211")
                    strWRT += "," & myReader("tb1_J1212")
                    strWRT += "," & myReader("tb1_J1217")
                    strWRT += "," & myReader("tb1_J1218")
                    strWRT += "," & myReader("tb1_J1215")
                    ' The J2 block repeats the J1 layout field for field: two leading values, nine
                    ' groups, then ten summary values.
                    strWRT += "," & myReader("tb1_J2021")
                    strWRT += "," & myReader("tb1_J2031")
                    strWRT += "," & If(myReader("tb1_J204001") <> "", """" & Replace(myReader("tb1_J204001"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204101")
                    strWRT += "," & myReader("tb1_J204201")
                    strWRT += "," & myReader("tb1_J204701")
                    strWRT += "," & myReader("tb1_J204801")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204501")
                    strWRT += "," & If(myReader("tb1_J204002") <> "", """" & Replace(myReader("tb1_J204002"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204102")
                    strWRT += "," & myReader("tb1_J204202")
                    strWRT += "," & myReader("tb1_J204702")
                    strWRT += "," & myReader("tb1_J204802")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204502")
                    strWRT += "," & If(myReader("tb1_J204003") <> "", """" & Replace(myReader("tb1_J204003"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204103")
                    strWRT += "," & myReader("tb1_J204203")
                    strWRT += "," & myReader("tb1_J204703")
                    strWRT += "," & myReader("tb1_J204803")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204503")
                    strWRT += "," & If(myReader("tb1_J204004") <> "", """" & Replace(myReader("tb1_J204004"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204104")
                    strWRT += "," & myReader("tb1_J204204")
                    strWRT += "," & myReader("tb1_J204704")
                    strWRT += "," & myReader("tb1_J204804")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204504")
                    strWRT += "," & If(myReader("tb1_J204005") <> "", """" & Replace(myReader("tb1_J204005"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204105")
                    strWRT += "," & myReader("tb1_J204205")
                    strWRT += "," & myReader("tb1_J204705")
                    strWRT += "," & myReader("tb1_J204805")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204505")
                    strWRT += "," & If(myReader("tb1_J204006") <> "", """" & Replace(myReader("tb1_J204006"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204106")
                    strWRT += "," & myReader("tb1_J204206")
                    strWRT += "," & myReader("tb1_J204706")
                    strWRT += "," & myReader("tb1_J204806")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204506")
                    strWRT += "," & If(myReader("tb1_J204007") <> "", """" & Replace(myReader("tb1_J204007"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204107")
                    strWRT += "," & myReader("tb1_J204207")
                    strWRT += "," & myReader("tb1_J204707")
                    strWRT += "," & myReader("tb1_J204807")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204507")
                    strWRT += "," & If(myReader("tb1_J204008") <> "", """" & Replace(myReader("tb1_J204008"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204108")
                    strWRT += "," & myReader("tb1_J204208")
                    strWRT += "," & myReader("tb1_J204708")
                    strWRT += "," & myReader("tb1_J204808")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204508")
                    strWRT += "," & If(myReader("tb1_J204009") <> "", """" & Replace(myReader("tb1_J204009"), """", """""") & """", "")
                    strWRT += "," & myReader("tb1_J204109")
                    strWRT += "," & myReader("tb1_J204209")
                    strWRT += "," & myReader("tb1_J204709")
                    strWRT += "," & myReader("tb1_J204809")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb1_J204509")
                    strWRT += "," & myReader("tb1_J2201")
                    strWRT += "," & myReader("tb1_J2202")
                    strWRT += "," & myReader("tb1_J2207")
                    strWRT += "," & myReader("tb1_J2208")
                    strWRT += "," & myReader("tb1_J2205")
                    strWRT += "," & myReader("tb1_J2211")
                    strWRT += "," & myReader("tb1_J2212")
                    strWRT += "," & myReader("tb1_J2217")
                    strWRT += "," & myReader("tb1_J2218")
                    strWRT += "," & myReader("tb1_J2215")

                    ' Values from the joined JISY07032 row start here and are read through the
                    ' tb2_ aliases. J3 has seven groups, matching its shorter header block.
                    strWRT += "," & myReader("tb2_J3021")
                    strWRT += "," & myReader("tb2_J3031")
                    strWRT += "," & If(myReader("tb2_J304001") <> "", """" & Replace(myReader("tb2_J304001"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304101")
                    strWRT += "," & myReader("tb2_J304201")
                    strWRT += "," & myReader("tb2_J304701")
                    strWRT += "," & myReader("tb2_J304801")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304501")
                    strWRT += "," & If(myReader("tb2_J304002") <> "", """" & Replace(myReader("tb2_J304002"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304102")
                    strWRT += "," & myReader("tb2_J304202")
                    strWRT += "," & myReader("tb2_J304702")
                    strWRT += "," & myReader("tb2_J304802")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304502")
                    strWRT += "," & If(myReader("tb2_J304003") <> "", """" & Replace(myReader("tb2_J304003"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304103")
                    strWRT += "," & myReader("tb2_J304203")
                    strWRT += "," & myReader("tb2_J304703")
                    strWRT += "," & myReader("tb2_J304803")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304503")
                    strWRT += "," & If(myReader("tb2_J304004") <> "", """" & Replace(myReader("tb2_J304004"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304104")
                    strWRT += "," & myReader("tb2_J304204")
                    strWRT += "," & myReader("tb2_J304704")
                    strWRT += "," & myReader("tb2_J304804")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304504")
                    strWRT += "," & If(myReader("tb2_J304005") <> "", """" & Replace(myReader("tb2_J304005"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304105")
                    strWRT += "," & myReader("tb2_J304205")
                    strWRT += "," & myReader("tb2_J304705")
                    strWRT += "," & myReader("tb2_J304805")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304505")
                    strWRT += "," & If(myReader("tb2_J304006") <> "", """" & Replace(myReader("tb2_J304006"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304106")
                    strWRT += "," & myReader("tb2_J304206")
                    strWRT += "," & myReader("tb2_J304706")
                    strWRT += "," & myReader("tb2_J304806")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304506")
                    strWRT += "," & If(myReader("tb2_J304007") <> "", """" & Replace(myReader("tb2_J304007"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J304107")
                    strWRT += "," & myReader("tb2_J304207")
                    strWRT += "," & myReader("tb2_J304707")
                    strWRT += "," & myReader("tb2_J304807")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J304507")
                    strWRT += "," & myReader("tb2_J3201")
                    strWRT += "," & myReader("tb2_J3202")
                    strWRT += "," & myReader("tb2_J3207")
                    strWRT += "," & myReader("tb2_J3208")
                    strWRT += "," & myReader("tb2_J3205")
                    strWRT += "," & myReader("tb2_J3211")
                    strWRT += "," & myReader("tb2_J3212")
                    strWRT += "," & myReader("tb2_J3217")
                    strWRT += "," & myReader("tb2_J3218")
                    strWRT += "," & myReader("tb2_J3215")
                    ' J4 repeats the J3 layout: two leading values, seven groups, then ten summary
                    ' values.
                    strWRT += "," & myReader("tb2_J4021")
                    strWRT += "," & myReader("tb2_J4031")
                    strWRT += "," & If(myReader("tb2_J404001") <> "", """" & Replace(myReader("tb2_J404001"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404101")
                    strWRT += "," & myReader("tb2_J404201")
                    strWRT += "," & myReader("tb2_J404701")
                    strWRT += "," & myReader("tb2_J404801")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404401")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404501")
                    strWRT += "," & If(myReader("tb2_J404002") <> "", """" & Replace(myReader("tb2_J404002"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404102")
                    strWRT += "," & myReader("tb2_J404202")
                    strWRT += "," & myReader("tb2_J404702")
                    strWRT += "," & myReader("tb2_J404802")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404402")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404502")
                    strWRT += "," & If(myReader("tb2_J404003") <> "", """" & Replace(myReader("tb2_J404003"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404103")
                    strWRT += "," & myReader("tb2_J404203")
                    strWRT += "," & myReader("tb2_J404703")
                    strWRT += "," & myReader("tb2_J404803")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404403")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404503")
                    strWRT += "," & If(myReader("tb2_J404004") <> "", """" & Replace(myReader("tb2_J404004"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404104")
                    strWRT += "," & myReader("tb2_J404204")
                    strWRT += "," & myReader("tb2_J404704")
                    strWRT += "," & myReader("tb2_J404804")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404404")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404504")
                    strWRT += "," & If(myReader("tb2_J404005") <> "", """" & Replace(myReader("tb2_J404005"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404105")
                    strWRT += "," & myReader("tb2_J404205")
                    strWRT += "," & myReader("tb2_J404705")
                    strWRT += "," & myReader("tb2_J404805")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404405")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404505")
                    strWRT += "," & If(myReader("tb2_J404006") <> "", """" & Replace(myReader("tb2_J404006"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404106")
                    strWRT += "," & myReader("tb2_J404206")
                    strWRT += "," & myReader("tb2_J404706")
                    strWRT += "," & myReader("tb2_J404806")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404406")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404506")
                    strWRT += "," & If(myReader("tb2_J404007") <> "", """" & Replace(myReader("tb2_J404007"), """", """""") & """", "")
                    strWRT += "," & myReader("tb2_J404107")
                    strWRT += "," & myReader("tb2_J404207")
                    strWRT += "," & myReader("tb2_J404707")
                    strWRT += "," & myReader("tb2_J404807")
                    strWRT += "," & (Fix(Decimal.Parse(myReader("tb2_J404407")) * 10000) / 10000).ToString("0.0000")
                    strWRT += "," & myReader("tb2_J404507")
                    strWRT += "," & myReader("tb2_J4201")
                    strWRT += "," & myReader("tb2_J4202")
                    strWRT += "," & myReader("tb2_J4207")
                    strWRT += "," & myReader("tb2_J4208")
                    strWRT += "," & myReader("tb2_J4205")
                    strWRT += "," & myReader("tb2_J4211")
                    strWRT += "," & myReader("tb2_J4212")
                    strWRT += "," & myReader("tb2_J4217")
                    strWRT += "," & myReader("tb2_J4218")
                    strWRT += "," & myReader("tb2_J4215")

                    ' The eight J5 values are written raw in the order 11, 12, 17, 19, 15, 13, 18,
                    ' 20. This order is not numeric and must match the header.
                    strWRT += "," & myReader("tb2_J5211")
                    strWRT += "," & myReader("tb2_J5212")
                    strWRT += "," & myReader("tb2_J5217")
                    strWRT += "," & myReader("tb2_J5219")
                    strWRT += "," & myReader("tb2_J5215")
                    strWRT += "," & myReader("tb2_J5213")
                    strWRT += "," & myReader("tb2_J5218")
                    strWRT += "," & myReader("tb2_J5220")

                    ' The five J1191 to J5191 values close the line. All five are read from tb2,
                    ' even though two of the names start with J1 and J2 like the tb1 columns.
                    strWRT += "," & myReader("tb2_J1191")
                    strWRT += "," & myReader("tb2_J2191")
                    strWRT += "," & myReader("tb2_J3191")
                    strWRT += "," & myReader("tb2_J4191")
                    strWRT += "," & myReader("tb2_J5191")

                    ' Each complete line passes through CNM_CUT, and its result is what reaches
                    ' the file; the header line does not pass through it.
                    objSw.WriteLine(CNM_CUT(strWRT))

                    ' Incremented only after the line is written, so fCNT counts lines actually
                    ' written.
                    fCNT += 1
                End While

            End If
            ' Closing here flushes the buffered output before pBln is cleared. The delete in the
            ' Finally block needs the file to be closed first.
            objSw.Close()
            pBln = False
        Catch ex As Exception
            ' Wraps the error with the method name in front of the original message and keeps the
            ' original as InnerException. The Finally block still runs before the new exception
            ' leaves the method.
            Throw New Exception("JY060311CV " & ex.Message, ex)
        Finally
            ' pBln is still True here only when an exception came before the normal Close. On that
            ' path the writer is closed once and its file handle is released before any delete.
            If pBln = True Then
                objSw.Close()
            End If

            ' This decision runs after both success and failure. With no data line, the file,
            ' holding at most the header, is deleted; the writer has already been closed above.
            ' Otherwise fCNT is added to the class-level JISCNT, so repeated calls build up a
            ' running total of lines written.
            If fCNT = 0 And System.IO.File.Exists(pPATH) = True Then
                System.IO.File.Delete(pPATH)
            Else
                JISCNT += fCNT
            End If

            ' The reader is disposed last, after the file work, whether the loop finished, was
            ' skipped or threw.
            If myReader IsNot Nothing Then myReader.Dispose()
        End Try

        ' Reached only when no exception was raised. True then means either all matching rows were
        ' written after the header, or no row matched and the file was removed.
        JY060311CV = True
    End Function

End Class
