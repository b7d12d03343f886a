' Exports the joined rows of JISY07001 and JISY07002 for one year and one region to a Shift-JIS
' CSV file, either for a single insurer or for every insurer flagged in 保険者マスタ. The single
' function first builds a SELECT whose aliases are read back one by one. It then opens the writer
' and writes a quoted header row. Next it runs the query through DBJ.ExecuteSql2 and turns each
' returned row into one 409-field line. Along the way it converts the year and two dates with
' GetWareki2, looks up the insurer name with Refer, truncates one value per group to four decimals
' and passes each line through CNM_CUT before writing. The Finally block decides whether the file
' is kept and adds the row count to the shared JISCNT total, so repeated calls build up a running
' count.
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes the CSV for year pﾈﾝﾄﾞ and region pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ to pPATH, replacing any existing
    ''' file. When g選択 is 0, only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is exported. When g選択 is 1, that parameter is
    ''' ignored and every insurer whose SEL is 1 in 保険者マスタ is exported. Any other value matches no
    ''' row, so the file ends up deleted. Every line, header included, has 409 columns. On normal
    ''' completion the function returns True and adds the written row count to JISCNT. Errors raised
    ''' inside the Try are rethrown wrapped, so the caller sees an exception rather than False.
    ''' </summary>
    Public Function JY060011CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, _
            ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String _
            ) As Boolean

        ' Starts as Nothing so the Finally block can tell whether the query ever ran before it
        ' disposes the reader.
        Dim drA As OdbcDataReader = Nothing
        ' Built by repeated += appends and sent to DBJ.ExecuteSql2 as one string. Each fragment
        ' begins or ends with a space or a comma, so adjacent fragments never run together into
        ' one token.
        Dim strSQL As String = ""
        ' Shared by the header line and every data line. It is cleared at the start of each row,
        ' so text from the header or an earlier row never carries into the next line.
        Dim strBODY As String = ""
        ' True only while the writer is open and not yet closed by the normal path; the Finally
        ' block relies on it to close the file exactly once.
        Dim bolOpenCsv As Boolean = False
        ' Counts data rows only, never the header line. The Finally block uses it to decide
        ' whether the file is kept and how much to add to JISCNT.
        Dim intWriteCnt As Integer = 0

        ' SQL文の設定
        strSQL = ""
        ' Every later column fragment begins with its own comma, so the first column after SELECT
        ' has none. A column inserted at the very top must drop the leading comma of the one it
        ' displaces.
        strSQL += "SELECT "
        ' Every column is read back by its alias, tb1_ or tb2_ plus the column name. The order of
        ' the SELECT list therefore does not matter. An alias renamed here must be renamed in the
        ' matching drA(...) call below, or reading that row fails.
        strSQL += " tb1.TCD As tb1_TCD"
        ' NENDO is read back only to produce the era-year text in CSV column 1.
        strSQL += ",tb1.NENDO As tb1_NENDO"
        ' HCD is used twice per row: it becomes the three-digit column 2, and it goes into the
        ' Refer condition for the insurer name. TCD, selected above, is used only in that Refer
        ' condition.
        strSQL += ",tb1.HCD As tb1_HCD"
        ' J0011 to J0022 fill CSV columns 4 to 8. J0012 and J0019 are the two that go through date
        ' conversion, and the other three are written as returned.
        strSQL += ",tb1.J0011 As tb1_J0011"
        strSQL += ",tb1.J0012 As tb1_J0012"
        strSQL += ",tb1.J0015 As tb1_J0015"
        strSQL += ",tb1.J0019 As tb1_J0019"
        strSQL += ",tb1.J0022 As tb1_J0022"
        ' J1021 and J1031 fill columns 9 and 10, directly before the first J104 group.
        strSQL += ",tb1.J1021 As tb1_J1021"
        strSQL += ",tb1.J1031 As tb1_J1031"
        ' Group columns are named J1 04 m gg, where m is one of 0, 1, 2, 7, 8, 4, 5 and gg is the
        ' group 01 to 15. The seven m values appear in the same order in every group, and the loop
        ' writes them in that order to line up with the header titles.
        strSQL += ",tb1.J104001 As tb1_J104001"
        ' Group 01 is titled J1040 to J1045 in the header (01 + 3 = 04), with the m digits in the
        ' same 0, 1, 2, 7, 8, 4, 5 order as these aliases.
        strSQL += ",tb1.J104101 As tb1_J104101"
        strSQL += ",tb1.J104201 As tb1_J104201"
        strSQL += ",tb1.J104701 As tb1_J104701"
        strSQL += ",tb1.J104801 As tb1_J104801"
        strSQL += ",tb1.J104401 As tb1_J104401"
        strSQL += ",tb1.J104501 As tb1_J104501"
        ' Group 02 maps to header titles J1050 to J1055 (02 + 3 = 05).
        strSQL += ",tb1.J104002 As tb1_J104002"
        strSQL += ",tb1.J104102 As tb1_J104102"
        strSQL += ",tb1.J104202 As tb1_J104202"
        strSQL += ",tb1.J104702 As tb1_J104702"
        strSQL += ",tb1.J104802 As tb1_J104802"
        strSQL += ",tb1.J104402 As tb1_J104402"
        strSQL += ",tb1.J104502 As tb1_J104502"
        ' Group 03 maps to J1060 to J1065. J104403 is the value the body truncates to four
        ' decimals for this group.
        strSQL += ",tb1.J104003 As tb1_J104003"
        strSQL += ",tb1.J104103 As tb1_J104103"
        strSQL += ",tb1.J104203 As tb1_J104203"
        strSQL += ",tb1.J104703 As tb1_J104703"
        strSQL += ",tb1.J104803 As tb1_J104803"
        strSQL += ",tb1.J104403 As tb1_J104403"
        strSQL += ",tb1.J104503 As tb1_J104503"
        ' Group 04 becomes J1070 to J1075 in the header.
        strSQL += ",tb1.J104004 As tb1_J104004"
        strSQL += ",tb1.J104104 As tb1_J104104"
        strSQL += ",tb1.J104204 As tb1_J104204"
        strSQL += ",tb1.J104704 As tb1_J104704"
        strSQL += ",tb1.J104804 As tb1_J104804"
        strSQL += ",tb1.J104404 As tb1_J104404"
        strSQL += ",tb1.J104504 As tb1_J104504"
        ' Group 05 becomes J1080 to J1085. Its J104405 is the J1084 example worked in the header
        ' comment.
        strSQL += ",tb1.J104005 As tb1_J104005"
        strSQL += ",tb1.J104105 As tb1_J104105"
        strSQL += ",tb1.J104205 As tb1_J104205"
        strSQL += ",tb1.J104705 As tb1_J104705"
        strSQL += ",tb1.J104805 As tb1_J104805"
        strSQL += ",tb1.J104405 As tb1_J104405"
        strSQL += ",tb1.J104505 As tb1_J104505"
        ' Group 06 maps to titles J1090 to J1095.
        strSQL += ",tb1.J104006 As tb1_J104006"
        strSQL += ",tb1.J104106 As tb1_J104106"
        strSQL += ",tb1.J104206 As tb1_J104206"
        strSQL += ",tb1.J104706 As tb1_J104706"
        strSQL += ",tb1.J104806 As tb1_J104806"
        strSQL += ",tb1.J104406 As tb1_J104406"
        strSQL += ",tb1.J104506 As tb1_J104506"
        ' Group 07 gives gg + 3 = 10, so its titles run from J1100 to J1105 and the middle number
        ' becomes two digits wide.
        strSQL += ",tb1.J104007 As tb1_J104007"
        strSQL += ",tb1.J104107 As tb1_J104107"
        strSQL += ",tb1.J104207 As tb1_J104207"
        strSQL += ",tb1.J104707 As tb1_J104707"
        strSQL += ",tb1.J104807 As tb1_J104807"
        strSQL += ",tb1.J104407 As tb1_J104407"
        strSQL += ",tb1.J104507 As tb1_J104507"
        ' Group 08 maps to titles J1110 to J1115.
        strSQL += ",tb1.J104008 As tb1_J104008"
        strSQL += ",tb1.J104108 As tb1_J104108"
        strSQL += ",tb1.J104208 As tb1_J104208"
        strSQL += ",tb1.J104708 As tb1_J104708"
        strSQL += ",tb1.J104808 As tb1_J104808"
        strSQL += ",tb1.J104408 As tb1_J104408"
        strSQL += ",tb1.J104508 As tb1_J104508"
        ' Group 09 maps to titles J1120 to J1125. This is the last group number that the tb2
        ' blocks also have.
        strSQL += ",tb1.J104009 As tb1_J104009"
        strSQL += ",tb1.J104109 As tb1_J104109"
        strSQL += ",tb1.J104209 As tb1_J104209"
        strSQL += ",tb1.J104709 As tb1_J104709"
        strSQL += ",tb1.J104809 As tb1_J104809"
        strSQL += ",tb1.J104409 As tb1_J104409"
        strSQL += ",tb1.J104509 As tb1_J104509"
        ' Group 10 maps to titles J1130 to J1135. From here to group 15, the tb1 blocks have
        ' columns with no tb2 equivalent.
        strSQL += ",tb1.J104010 As tb1_J104010"
        strSQL += ",tb1.J104110 As tb1_J104110"
        strSQL += ",tb1.J104210 As tb1_J104210"
        strSQL += ",tb1.J104710 As tb1_J104710"
        strSQL += ",tb1.J104810 As tb1_J104810"
        strSQL += ",tb1.J104410 As tb1_J104410"
        strSQL += ",tb1.J104510 As tb1_J104510"
        ' Group 11 maps to titles J1140 to J1145.
        strSQL += ",tb1.J104011 As tb1_J104011"
        strSQL += ",tb1.J104111 As tb1_J104111"
        strSQL += ",tb1.J104211 As tb1_J104211"
        strSQL += ",tb1.J104711 As tb1_J104711"
        strSQL += ",tb1.J104811 As tb1_J104811"
        strSQL += ",tb1.J104411 As tb1_J104411"
        strSQL += ",tb1.J104511 As tb1_J104511"
        ' Group 12 maps to titles J1150 to J1155.
        strSQL += ",tb1.J104012 As tb1_J104012"
        strSQL += ",tb1.J104112 As tb1_J104112"
        strSQL += ",tb1.J104212 As tb1_J104212"
        strSQL += ",tb1.J104712 As tb1_J104712"
        strSQL += ",tb1.J104812 As tb1_J104812"
        strSQL += ",tb1.J104412 As tb1_J104412"
        strSQL += ",tb1.J104512 As tb1_J104512"
        ' Group 13 maps to titles J1160 to J1165.
        strSQL += ",tb1.J104013 As tb1_J104013"
        strSQL += ",tb1.J104113 As tb1_J104113"
        strSQL += ",tb1.J104213 As tb1_J104213"
        strSQL += ",tb1.J104713 As tb1_J104713"
        strSQL += ",tb1.J104813 As tb1_J104813"
        strSQL += ",tb1.J104413 As tb1_J104413"
        strSQL += ",tb1.J104513 As tb1_J104513"
        ' Group 14 maps to titles J1170 to J1175.
        strSQL += ",tb1.J104014 As tb1_J104014"
        strSQL += ",tb1.J104114 As tb1_J104114"
        strSQL += ",tb1.J104214 As tb1_J104214"
        strSQL += ",tb1.J104714 As tb1_J104714"
        strSQL += ",tb1.J104814 As tb1_J104814"
        strSQL += ",tb1.J104414 As tb1_J104414"
        strSQL += ",tb1.J104514 As tb1_J104514"
        ' Group 15, the last J104 group, maps to titles J1180 to J1185.
        strSQL += ",tb1.J104015 As tb1_J104015"
        strSQL += ",tb1.J104115 As tb1_J104115"
        strSQL += ",tb1.J104215 As tb1_J104215"
        strSQL += ",tb1.J104715 As tb1_J104715"
        strSQL += ",tb1.J104815 As tb1_J104815"
        strSQL += ",tb1.J104415 As tb1_J104415"
        strSQL += ",tb1.J104515 As tb1_J104515"
        ' These eleven columns keep their source names unchanged as header titles. Only the group
        ' columns are renumbered.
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
        strSQL += ",tb1.J1221 As tb1_J1221"
        ' J2021 and J2031 open the second tb1 block, laid out like the J1021 and J1031 pair of the
        ' first.
        strSQL += ",tb1.J2021 As tb1_J2021"
        strSQL += ",tb1.J2031 As tb1_J2031"
        ' J204 group 01 is titled J2040 to J2045, by the same gg + 3 rule as J104.
        strSQL += ",tb1.J204001 As tb1_J204001"
        strSQL += ",tb1.J204101 As tb1_J204101"
        strSQL += ",tb1.J204201 As tb1_J204201"
        strSQL += ",tb1.J204701 As tb1_J204701"
        strSQL += ",tb1.J204801 As tb1_J204801"
        strSQL += ",tb1.J204401 As tb1_J204401"
        strSQL += ",tb1.J204501 As tb1_J204501"
        ' J204 group 02 maps to titles J2050 to J2055.
        strSQL += ",tb1.J204002 As tb1_J204002"
        strSQL += ",tb1.J204102 As tb1_J204102"
        strSQL += ",tb1.J204202 As tb1_J204202"
        strSQL += ",tb1.J204702 As tb1_J204702"
        strSQL += ",tb1.J204802 As tb1_J204802"
        strSQL += ",tb1.J204402 As tb1_J204402"
        strSQL += ",tb1.J204502 As tb1_J204502"
        ' J204 group 03 maps to titles J2060 to J2065.
        strSQL += ",tb1.J204003 As tb1_J204003"
        strSQL += ",tb1.J204103 As tb1_J204103"
        strSQL += ",tb1.J204203 As tb1_J204203"
        strSQL += ",tb1.J204703 As tb1_J204703"
        strSQL += ",tb1.J204803 As tb1_J204803"
        strSQL += ",tb1.J204403 As tb1_J204403"
        strSQL += ",tb1.J204503 As tb1_J204503"
        ' J204 group 04 maps to titles J2070 to J2075.
        strSQL += ",tb1.J204004 As tb1_J204004"
        strSQL += ",tb1.J204104 As tb1_J204104"
        strSQL += ",tb1.J204204 As tb1_J204204"
        strSQL += ",tb1.J204704 As tb1_J204704"
        strSQL += ",tb1.J204804 As tb1_J204804"
        strSQL += ",tb1.J204404 As tb1_J204404"
        strSQL += ",tb1.J204504 As tb1_J204504"
        ' J204 group 05 maps to titles J2080 to J2085.
        strSQL += ",tb1.J204005 As tb1_J204005"
        strSQL += ",tb1.J204105 As tb1_J204105"
        strSQL += ",tb1.J204205 As tb1_J204205"
        strSQL += ",tb1.J204705 As tb1_J204705"
        strSQL += ",tb1.J204805 As tb1_J204805"
        strSQL += ",tb1.J204405 As tb1_J204405"
        strSQL += ",tb1.J204505 As tb1_J204505"
        ' J204 group 06 maps to titles J2090 to J2095.
        strSQL += ",tb1.J204006 As tb1_J204006"
        strSQL += ",tb1.J204106 As tb1_J204106"
        strSQL += ",tb1.J204206 As tb1_J204206"
        strSQL += ",tb1.J204706 As tb1_J204706"
        strSQL += ",tb1.J204806 As tb1_J204806"
        strSQL += ",tb1.J204406 As tb1_J204406"
        strSQL += ",tb1.J204506 As tb1_J204506"
        ' J204 group 07 maps to titles J2100 to J2105.
        strSQL += ",tb1.J204007 As tb1_J204007"
        strSQL += ",tb1.J204107 As tb1_J204107"
        strSQL += ",tb1.J204207 As tb1_J204207"
        strSQL += ",tb1.J204707 As tb1_J204707"
        strSQL += ",tb1.J204807 As tb1_J204807"
        strSQL += ",tb1.J204407 As tb1_J204407"
        strSQL += ",tb1.J204507 As tb1_J204507"
        ' J204 group 08 maps to titles J2110 to J2115.
        strSQL += ",tb1.J204008 As tb1_J204008"
        strSQL += ",tb1.J204108 As tb1_J204108"
        strSQL += ",tb1.J204208 As tb1_J204208"
        strSQL += ",tb1.J204708 As tb1_J204708"
        strSQL += ",tb1.J204808 As tb1_J204808"
        strSQL += ",tb1.J204408 As tb1_J204408"
        strSQL += ",tb1.J204508 As tb1_J204508"
        ' J204 group 09 maps to titles J2120 to J2125.
        strSQL += ",tb1.J204009 As tb1_J204009"
        strSQL += ",tb1.J204109 As tb1_J204109"
        strSQL += ",tb1.J204209 As tb1_J204209"
        strSQL += ",tb1.J204709 As tb1_J204709"
        strSQL += ",tb1.J204809 As tb1_J204809"
        strSQL += ",tb1.J204409 As tb1_J204409"
        strSQL += ",tb1.J204509 As tb1_J204509"
        ' J204 group 10 maps to titles J2130 to J2135.
        strSQL += ",tb1.J204010 As tb1_J204010"
        strSQL += ",tb1.J204110 As tb1_J204110"
        strSQL += ",tb1.J204210 As tb1_J204210"
        strSQL += ",tb1.J204710 As tb1_J204710"
        strSQL += ",tb1.J204810 As tb1_J204810"
        strSQL += ",tb1.J204410 As tb1_J204410"
        strSQL += ",tb1.J204510 As tb1_J204510"
        ' J204 group 11 maps to titles J2140 to J2145.
        strSQL += ",tb1.J204011 As tb1_J204011"
        strSQL += ",tb1.J204111 As tb1_J204111"
        strSQL += ",tb1.J204211 As tb1_J204211"
        strSQL += ",tb1.J204711 As tb1_J204711"
        strSQL += ",tb1.J204811 As tb1_J204811"
        strSQL += ",tb1.J204411 As tb1_J204411"
        strSQL += ",tb1.J204511 As tb1_J204511"
        ' J204 group 12 maps to titles J2150 to J2155.
        strSQL += ",tb1.J204012 As tb1_J204012"
        strSQL += ",tb1.J204112 As tb1_J204112"
        strSQL += ",tb1.J204212 As tb1_J204212"
        strSQL += ",tb1.J204712 As tb1_J204712"
        strSQL += ",tb1.J204812 As tb1_J204812"
        strSQL += ",tb1.J204412 As tb1_J204412"
        strSQL += ",tb1.J204512 As tb1_J204512"
        ' J204 group 13 maps to titles J2160 to J2165.
        strSQL += ",tb1.J204013 As tb1_J204013"
        strSQL += ",tb1.J204113 As tb1_J204113"
        strSQL += ",tb1.J204213 As tb1_J204213"
        strSQL += ",tb1.J204713 As tb1_J204713"
        strSQL += ",tb1.J204813 As tb1_J204813"
        strSQL += ",tb1.J204413 As tb1_J204413"
        strSQL += ",tb1.J204513 As tb1_J204513"
        ' J204 group 14 maps to titles J2170 to J2175.
        strSQL += ",tb1.J204014 As tb1_J204014"
        strSQL += ",tb1.J204114 As tb1_J204114"
        strSQL += ",tb1.J204214 As tb1_J204214"
        strSQL += ",tb1.J204714 As tb1_J204714"
        strSQL += ",tb1.J204814 As tb1_J204814"
        strSQL += ",tb1.J204414 As tb1_J204414"
        strSQL += ",tb1.J204514 As tb1_J204514"
        ' J204 group 15 maps to titles J2180 to J2185, the last group of the tb1 side.
        strSQL += ",tb1.J204015 As tb1_J204015"
        strSQL += ",tb1.J204115 As tb1_J204115"
        strSQL += ",tb1.J204215 As tb1_J204215"
        strSQL += ",tb1.J204715 As tb1_J204715"
        strSQL += ",tb1.J204815 As tb1_J204815"
        strSQL += ",tb1.J204415 As tb1_J204415"
        strSQL += ",tb1.J204515 As tb1_J204515"
        ' The eleven J22 values close the tb1 columns. Every alias after this one is taken from
        ' the joined tb2 row.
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
        strSQL += ",tb1.J2221 As tb1_J2221"
        ' Columns from here come from JISY07002 (tb2). Its J304 and J404 blocks run only from
        ' group 01 to 09, not 15, so their header and body blocks are shorter than the tb1 ones.
        strSQL += ",tb2.J3021 As tb2_J3021"
        ' J3021 and J3031 open the first tb2 block, laid out like the J1021 and J1031 pair.
        strSQL += ",tb2.J3031 As tb2_J3031"
        ' J304 group 01 is titled J3040 to J3045.
        strSQL += ",tb2.J304001 As tb2_J304001"
        strSQL += ",tb2.J304101 As tb2_J304101"
        strSQL += ",tb2.J304201 As tb2_J304201"
        strSQL += ",tb2.J304701 As tb2_J304701"
        strSQL += ",tb2.J304801 As tb2_J304801"
        strSQL += ",tb2.J304401 As tb2_J304401"
        strSQL += ",tb2.J304501 As tb2_J304501"
        ' J304 group 02 maps to titles J3050 to J3055.
        strSQL += ",tb2.J304002 As tb2_J304002"
        strSQL += ",tb2.J304102 As tb2_J304102"
        strSQL += ",tb2.J304202 As tb2_J304202"
        strSQL += ",tb2.J304702 As tb2_J304702"
        strSQL += ",tb2.J304802 As tb2_J304802"
        strSQL += ",tb2.J304402 As tb2_J304402"
        strSQL += ",tb2.J304502 As tb2_J304502"
        ' J304 group 03 maps to titles J3060 to J3065.
        strSQL += ",tb2.J304003 As tb2_J304003"
        strSQL += ",tb2.J304103 As tb2_J304103"
        strSQL += ",tb2.J304203 As tb2_J304203"
        strSQL += ",tb2.J304703 As tb2_J304703"
        strSQL += ",tb2.J304803 As tb2_J304803"
        strSQL += ",tb2.J304403 As tb2_J304403"
        strSQL += ",tb2.J304503 As tb2_J304503"
        ' J304 group 04 maps to titles J3070 to J3075.
        strSQL += ",tb2.J304004 As tb2_J304004"
        strSQL += ",tb2.J304104 As tb2_J304104"
        strSQL += ",tb2.J304204 As tb2_J304204"
        strSQL += ",tb2.J304704 As tb2_J304704"
        strSQL += ",tb2.J304804 As tb2_J304804"
        strSQL += ",tb2.J304404 As tb2_J304404"
        strSQL += ",tb2.J304504 As tb2_J304504"
        ' J304 group 05 maps to titles J3080 to J3085.
        strSQL += ",tb2.J304005 As tb2_J304005"
        strSQL += ",tb2.J304105 As tb2_J304105"
        strSQL += ",tb2.J304205 As tb2_J304205"
        strSQL += ",tb2.J304705 As tb2_J304705"
        strSQL += ",tb2.J304805 As tb2_J304805"
        strSQL += ",tb2.J304405 As tb2_J304405"
        strSQL += ",tb2.J304505 As tb2_J304505"
        ' J304 group 06 maps to titles J3090 to J3095.
        strSQL += ",tb2.J304006 As tb2_J304006"
        strSQL += ",tb2.J304106 As tb2_J304106"
        strSQL += ",tb2.J304206 As tb2_J304206"
        strSQL += ",tb2.J304706 As tb2_J304706"
        strSQL += ",tb2.J304806 As tb2_J304806"
        strSQL += ",tb2.J304406 As tb2_J304406"
        strSQL += ",tb2.J304506 As tb2_J304506"
        ' J304 group 07 maps to titles J3100 to J3105.
        strSQL += ",tb2.J304007 As tb2_J304007"
        strSQL += ",tb2.J304107 As tb2_J304107"
        strSQL += ",tb2.J304207 As tb2_J304207"
        strSQL += ",tb2.J304707 As tb2_J304707"
        strSQL += ",tb2.J304807 As tb2_J304807"
        strSQL += ",tb2.J304407 As tb2_J304407"
        strSQL += ",tb2.J304507 As tb2_J304507"
        ' J304 group 08 maps to titles J3110 to J3115.
        strSQL += ",tb2.J304008 As tb2_J304008"
        strSQL += ",tb2.J304108 As tb2_J304108"
        strSQL += ",tb2.J304208 As tb2_J304208"
        strSQL += ",tb2.J304708 As tb2_J304708"
        strSQL += ",tb2.J304808 As tb2_J304808"
        strSQL += ",tb2.J304408 As tb2_J304408"
        strSQL += ",tb2.J304508 As tb2_J304508"
        ' J304 group 09 maps to titles J3120 to J3125. This is the final group of this block.
        strSQL += ",tb2.J304009 As tb2_J304009"
        strSQL += ",tb2.J304109 As tb2_J304109"
        strSQL += ",tb2.J304209 As tb2_J304209"
        strSQL += ",tb2.J304709 As tb2_J304709"
        strSQL += ",tb2.J304809 As tb2_J304809"
        strSQL += ",tb2.J304409 As tb2_J304409"
        strSQL += ",tb2.J304509 As tb2_J304509"
        ' Eleven J32 values follow the nine groups, in the same 01, 02, 07, 08, 05, 11, 12, 17,
        ' 18, 15, 21 order as the J12 and J22 lists.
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
        strSQL += ",tb2.J3221 As tb2_J3221"
        ' J4021 and J4031 open the second tb2 block.
        strSQL += ",tb2.J4021 As tb2_J4021"
        strSQL += ",tb2.J4031 As tb2_J4031"
        ' J404 group 01 is titled J4040 to J4045.
        strSQL += ",tb2.J404001 As tb2_J404001"
        strSQL += ",tb2.J404101 As tb2_J404101"
        strSQL += ",tb2.J404201 As tb2_J404201"
        strSQL += ",tb2.J404701 As tb2_J404701"
        strSQL += ",tb2.J404801 As tb2_J404801"
        strSQL += ",tb2.J404401 As tb2_J404401"
        strSQL += ",tb2.J404501 As tb2_J404501"
        ' J404 group 02 maps to titles J4050 to J4055.
        strSQL += ",tb2.J404002 As tb2_J404002"
        strSQL += ",tb2.J404102 As tb2_J404102"
        strSQL += ",tb2.J404202 As tb2_J404202"
        strSQL += ",tb2.J404702 As tb2_J404702"
        strSQL += ",tb2.J404802 As tb2_J404802"
        strSQL += ",tb2.J404402 As tb2_J404402"
        strSQL += ",tb2.J404502 As tb2_J404502"
        ' J404 group 03 maps to titles J4060 to J4065.
        strSQL += ",tb2.J404003 As tb2_J404003"
        strSQL += ",tb2.J404103 As tb2_J404103"
        strSQL += ",tb2.J404203 As tb2_J404203"
        strSQL += ",tb2.J404703 As tb2_J404703"
        strSQL += ",tb2.J404803 As tb2_J404803"
        strSQL += ",tb2.J404403 As tb2_J404403"
        strSQL += ",tb2.J404503 As tb2_J404503"
        ' J404 group 04 maps to titles J4070 to J4075.
        strSQL += ",tb2.J404004 As tb2_J404004"
        strSQL += ",tb2.J404104 As tb2_J404104"
        strSQL += ",tb2.J404204 As tb2_J404204"
        strSQL += ",tb2.J404704 As tb2_J404704"
        strSQL += ",tb2.J404804 As tb2_J404804"
        strSQL += ",tb2.J404404 As tb2_J404404"
        strSQL += ",tb2.J404504 As tb2_J404504"
        ' J404 group 05 maps to titles J4080 to J4085.
        strSQL += ",tb2.J404005 As tb2_J404005"
        strSQL += ",tb2.J404105 As tb2_J404105"
        strSQL += ",tb2.J404205 As tb2_J404205"
        strSQL += ",tb2.J404705 As tb2_J404705"
        strSQL += ",tb2.J404805 As tb2_J404805"
        strSQL += ",tb2.J404405 As tb2_J404405"
        strSQL += ",tb2.J404505 As tb2_J404505"
        ' J404 group 06 maps to titles J4090 to J4095.
        strSQL += ",tb2.J404006 As tb2_J404006"
        strSQL += ",tb2.J404106 As tb2_J404106"
        strSQL += ",tb2.J404206 As tb2_J404206"
        strSQL += ",tb2.J404706 As tb2_J404706"
        strSQL += ",tb2.J404806 As tb2_J404806"
        strSQL += ",tb2.J404406 As tb2_J404406"
        strSQL += ",tb2.J404506 As tb2_J404506"
        ' J404 group 07 maps to titles J4100 to J4105.
        strSQL += ",tb2.J404007 As tb2_J404007"
        strSQL += ",tb2.J404107 As tb2_J404107"
        strSQL += ",tb2.J404207 As tb2_J404207"
        strSQL += ",tb2.J404707 As tb2_J404707"
        strSQL += ",tb2.J404807 As tb2_J404807"
        strSQL += ",tb2.J404407 As tb2_J404407"
        strSQL += ",tb2.J404507 As tb2_J404507"
        ' J404 group 08 maps to titles J4110 to J4115.
        strSQL += ",tb2.J404008 As tb2_J404008"
        strSQL += ",tb2.J404108 As tb2_J404108"
        strSQL += ",tb2.J404208 As tb2_J404208"
        strSQL += ",tb2.J404708 As tb2_J404708"
        strSQL += ",tb2.J404808 As tb2_J404808"
        strSQL += ",tb2.J404408 As tb2_J404408"
        strSQL += ",tb2.J404508 As tb2_J404508"
        ' J404 group 09 maps to titles J4120 to J4125, the last group selected.
        strSQL += ",tb2.J404009 As tb2_J404009"
        strSQL += ",tb2.J404109 As tb2_J404109"
        strSQL += ",tb2.J404209 As tb2_J404209"
        strSQL += ",tb2.J404709 As tb2_J404709"
        strSQL += ",tb2.J404809 As tb2_J404809"
        strSQL += ",tb2.J404409 As tb2_J404409"
        strSQL += ",tb2.J404509 As tb2_J404509"
        ' Eleven J42 values follow, in the same order as the other eleven-value lists.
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
        strSQL += ",tb2.J4221 As tb2_J4221"
        ' The J52 columns are eight standalone values. No leading pair and no groups are selected
        ' for this prefix.
        strSQL += ",tb2.J5211 As tb2_J5211"
        strSQL += ",tb2.J5212 As tb2_J5212"
        strSQL += ",tb2.J5217 As tb2_J5217"
        strSQL += ",tb2.J5219 As tb2_J5219"
        strSQL += ",tb2.J5215 As tb2_J5215"
        strSQL += ",tb2.J5213 As tb2_J5213"
        strSQL += ",tb2.J5218 As tb2_J5218"
        strSQL += ",tb2.J5220 As tb2_J5220"
        ' All five J?191 values are read from tb2, including J1191 and J2191, even though the
        ' other J1 and J2 columns come from tb1.
        strSQL += ",tb2.J1191 As tb2_J1191"
        strSQL += ",tb2.J2191 As tb2_J2191"
        strSQL += ",tb2.J3191 As tb2_J3191"
        strSQL += ",tb2.J4191 As tb2_J4191"
        strSQL += ",tb2.J5191 As tb2_J5191"
        ' Both tables are aliased so the join, WHERE and ORDER BY can name tb1 and tb2. In the
        ' WHERE clause, the literals 001, 299 and 00 are plain numbers, so HCD is compared with 1
        ' and 299, and DIV with 0.
        strSQL += " from JISY07001 As tb1 "
        ' The inner join keeps only insurers present in both tables with equal NENDO, TCD, HCD and
        ' DIV. A row missing from either table never appears in the file.
        strSQL += " inner join JISY07002 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD And tb1.DIV =  tb2.DIV"
        ' NENDO is compared as a string literal, and doubling each ' keeps the value inside that
        ' literal. TCD and HCD go through Val, so they are inserted as numbers; text with no
        ' leading digits becomes 0. Because HCD is limited to 1 to 299 below, an insurer number of
        ' 0 matches nothing. g選択 is an Integer written in as a number, so the two g選択 tests are
        ' constants the database evaluates. AND binds tighter than OR, so the inner part reads
        ' (HCD equals the given insurer AND g選択 = 0) OR (SEL = 1 AND g選択 = 1). The outer
        ' parentheses make the HCD range and DIV conditions apply to both branches. The SEL
        ' subquery must return at most one row per TCD and HCD or the statement fails. When no
        ' master row exists it yields NULL, which is not 1, so that insurer is left out.
        strSQL += " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
                & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
                & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                & " and  " & g選択 & "=0 or " _
                & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
                & " and  HCD=tb1.HCD)=1 " _
                & " and  " & g選択 & "=1)) " _
                & "and tb1.HCD between 001 and 299 " _
                & " and  tb1.DIV=00 "
        ' NENDO is fixed by the WHERE clause, so rows come out in insurer-number order.
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "


        ' Stays False unless execution gets past the end of the Try block.
        JY060011CV = False

        ' Code page 932 is Shift-JIS. The Japanese header titles, era dates and insurer names are
        ' written in that encoding.
        Dim FILE As Encoding = System.Text.Encoding.GetEncoding(932)
        ' The second argument False means overwrite, not append, so a rerun replaces an earlier
        ' file. The writer is created before the Try. A failure to open pPATH therefore propagates
        ' without the JY060011CV prefix, and the Finally block and the delete do not run for it.
        Dim swA As New System.IO.StreamWriter(pPATH, False, FILE)
        ' Set only once the writer exists. The Finally block closes the file only while this is
        ' True, so the normal close and the Finally close never both run.
        bolOpenCsv = True
        ' Writing the header, running the query and writing every row all happen inside this
        ' block. A failure at any of these steps goes through the wrapping Catch and the Finally
        ' cleanup, and any rows already written stay in the file.
        Try
            'Head
            '-----------------------------------------------
            strBODY = ""
            ' The header row starts with 年度, 保険者番号 and 保険者名, followed by the J field titles. Each
            ' title must stay in the same position as the value appended for it in the loop. Both
            ' sides have 409 columns, and adding or moving one field means changing both.
            strBODY += """年度"""
            ' The doubled quotes inside each VB literal write one double quote on each side of the
            ' title. Every header field is therefore quoted, while data fields are quoted only for
            ' the text and date columns.
            strBODY += ",""保険者番号"""
            ' 保険者名 is column 3. Its data value may be empty when Refer finds nothing, but the
            ' column is written on every line either way.
            strBODY += ",""保険者名"""
            ' J0011 is column 4. Its data value is written unquoted, exactly as returned.
            strBODY += ",""J0011"""
            ' This is a single column. J0012 is written as one era date under a title that names
            ' J0012, 13 and 14.
            strBODY += ",""J0012_13_14"""
            ' J0015 is column 6, between the two combined date titles, matching the body order
            ' J0012, J0015, J0019.
            strBODY += ",""J0015"""
            ' Likewise, this is a single date column built from J0019 alone.
            strBODY += ",""J0019_20_21"""
            ' J0022 is column 8, the last of the leading single values.
            strBODY += ",""J0022"""
            ' J1021 and J1031 are columns 9 and 10.
            strBODY += ",""J1021"""
            strBODY += ",""J1031"""
            ' Header titles renumber the group columns. Source J1 04 m gg becomes J1, then gg plus
            ' 3 as two digits, then m. For example, J104405 (m = 4, gg = 05) is titled J1084, and
            ' J104515 (m = 5, gg = 15) is titled J1185.
            strBODY += ",""J1040"""
            ' The J104 group 01 titles occupy columns 11 to 17.
            strBODY += ",""J1041"""
            strBODY += ",""J1042"""
            strBODY += ",""J1047"""
            strBODY += ",""J1048"""
            strBODY += ",""J1044"""
            strBODY += ",""J1045"""
            ' Group 02 titles occupy columns 18 to 24.
            strBODY += ",""J1050"""
            strBODY += ",""J1051"""
            strBODY += ",""J1052"""
            strBODY += ",""J1057"""
            strBODY += ",""J1058"""
            strBODY += ",""J1054"""
            strBODY += ",""J1055"""
            ' Group 03 titles occupy columns 25 to 31.
            strBODY += ",""J1060"""
            strBODY += ",""J1061"""
            strBODY += ",""J1062"""
            strBODY += ",""J1067"""
            strBODY += ",""J1068"""
            strBODY += ",""J1064"""
            strBODY += ",""J1065"""
            ' Group 04 titles occupy columns 32 to 38.
            strBODY += ",""J1070"""
            strBODY += ",""J1071"""
            strBODY += ",""J1072"""
            strBODY += ",""J1077"""
            strBODY += ",""J1078"""
            strBODY += ",""J1074"""
            strBODY += ",""J1075"""
            ' Group 05 titles occupy columns 39 to 45.
            strBODY += ",""J1080"""
            strBODY += ",""J1081"""
            strBODY += ",""J1082"""
            strBODY += ",""J1087"""
            strBODY += ",""J1088"""
            strBODY += ",""J1084"""
            strBODY += ",""J1085"""
            ' Group 06 titles occupy columns 46 to 52.
            strBODY += ",""J1090"""
            strBODY += ",""J1091"""
            strBODY += ",""J1092"""
            strBODY += ",""J1097"""
            strBODY += ",""J1098"""
            strBODY += ",""J1094"""
            strBODY += ",""J1095"""
            ' Group 07 titles occupy columns 53 to 59.
            strBODY += ",""J1100"""
            strBODY += ",""J1101"""
            strBODY += ",""J1102"""
            strBODY += ",""J1107"""
            strBODY += ",""J1108"""
            strBODY += ",""J1104"""
            strBODY += ",""J1105"""
            ' Group 08 titles occupy columns 60 to 66.
            strBODY += ",""J1110"""
            strBODY += ",""J1111"""
            strBODY += ",""J1112"""
            strBODY += ",""J1117"""
            strBODY += ",""J1118"""
            strBODY += ",""J1114"""
            strBODY += ",""J1115"""
            ' Group 09 titles occupy columns 67 to 73.
            strBODY += ",""J1120"""
            strBODY += ",""J1121"""
            strBODY += ",""J1122"""
            strBODY += ",""J1127"""
            strBODY += ",""J1128"""
            strBODY += ",""J1124"""
            strBODY += ",""J1125"""
            ' Group 10 titles occupy columns 74 to 80.
            strBODY += ",""J1130"""
            strBODY += ",""J1131"""
            strBODY += ",""J1132"""
            strBODY += ",""J1137"""
            strBODY += ",""J1138"""
            strBODY += ",""J1134"""
            strBODY += ",""J1135"""
            ' Group 11 titles occupy columns 81 to 87.
            strBODY += ",""J1140"""
            strBODY += ",""J1141"""
            strBODY += ",""J1142"""
            strBODY += ",""J1147"""
            strBODY += ",""J1148"""
            strBODY += ",""J1144"""
            strBODY += ",""J1145"""
            ' Group 12 titles occupy columns 88 to 94.
            strBODY += ",""J1150"""
            strBODY += ",""J1151"""
            strBODY += ",""J1152"""
            strBODY += ",""J1157"""
            strBODY += ",""J1158"""
            strBODY += ",""J1154"""
            strBODY += ",""J1155"""
            ' Group 13 titles occupy columns 95 to 101.
            strBODY += ",""J1160"""
            strBODY += ",""J1161"""
            strBODY += ",""J1162"""
            strBODY += ",""J1167"""
            strBODY += ",""J1168"""
            strBODY += ",""J1164"""
            strBODY += ",""J1165"""
            ' Group 14 titles occupy columns 102 to 108.
            strBODY += ",""J1170"""
            strBODY += ",""J1171"""
            strBODY += ",""J1172"""
            strBODY += ",""J1177"""
            strBODY += ",""J1178"""
            strBODY += ",""J1174"""
            strBODY += ",""J1175"""
            ' Group 15 titles occupy columns 109 to 115, ending the first group block.
            strBODY += ",""J1180"""
            strBODY += ",""J1181"""
            strBODY += ",""J1182"""
            strBODY += ",""J1187"""
            strBODY += ",""J1188"""
            strBODY += ",""J1184"""
            strBODY += ",""J1185"""
            ' The J12 titles occupy columns 116 to 126.
            strBODY += ",""J1201"""
            strBODY += ",""J1202"""
            strBODY += ",""J1207"""
            strBODY += ",""J1208"""
            strBODY += ",""J1205"""
            strBODY += ",""J1211"""
            strBODY += ",""J1212"""
            strBODY += ",""J1217"""
            strBODY += ",""J1218"""
            strBODY += ",""J1215"""
            strBODY += ",""J1221"""
            ' J2021 is column 127 and J2031 is column 128.
            strBODY += ",""J2021"""
            strBODY += ",""J2031"""
            ' The J204 block is titled by the same rule with prefix J2. For example, J204401 is
            ' titled J2044 and J204515 is titled J2185.
            strBODY += ",""J2040"""
            ' The J204 group 01 titles start at column 129 with J2040, so J2041 here is column
            ' 130.
            strBODY += ",""J2041"""
            strBODY += ",""J2042"""
            strBODY += ",""J2047"""
            strBODY += ",""J2048"""
            strBODY += ",""J2044"""
            strBODY += ",""J2045"""
            ' J204 group 02 titles occupy columns 136 to 142.
            strBODY += ",""J2050"""
            strBODY += ",""J2051"""
            strBODY += ",""J2052"""
            strBODY += ",""J2057"""
            strBODY += ",""J2058"""
            strBODY += ",""J2054"""
            strBODY += ",""J2055"""
            ' J204 group 03 titles occupy columns 143 to 149.
            strBODY += ",""J2060"""
            strBODY += ",""J2061"""
            strBODY += ",""J2062"""
            strBODY += ",""J2067"""
            strBODY += ",""J2068"""
            strBODY += ",""J2064"""
            strBODY += ",""J2065"""
            ' J204 group 04 titles occupy columns 150 to 156.
            strBODY += ",""J2070"""
            strBODY += ",""J2071"""
            strBODY += ",""J2072"""
            strBODY += ",""J2077"""
            strBODY += ",""J2078"""
            strBODY += ",""J2074"""
            strBODY += ",""J2075"""
            ' J204 group 05 titles occupy columns 157 to 163.
            strBODY += ",""J2080"""
            strBODY += ",""J2081"""
            strBODY += ",""J2082"""
            strBODY += ",""J2087"""
            strBODY += ",""J2088"""
            strBODY += ",""J2084"""
            strBODY += ",""J2085"""
            ' J204 group 06 titles occupy columns 164 to 170.
            strBODY += ",""J2090"""
            strBODY += ",""J2091"""
            strBODY += ",""J2092"""
            strBODY += ",""J2097"""
            strBODY += ",""J2098"""
            strBODY += ",""J2094"""
            strBODY += ",""J2095"""
            ' J204 group 07 titles occupy columns 171 to 177.
            strBODY += ",""J2100"""
            strBODY += ",""J2101"""
            strBODY += ",""J2102"""
            strBODY += ",""J2107"""
            strBODY += ",""J2108"""
            strBODY += ",""J2104"""
            strBODY += ",""J2105"""
            ' J204 group 08 titles occupy columns 178 to 184.
            strBODY += ",""J2110"""
            strBODY += ",""J2111"""
            strBODY += ",""J2112"""
            strBODY += ",""J2117"""
            strBODY += ",""J2118"""
            strBODY += ",""J2114"""
            strBODY += ",""J2115"""
            ' J204 group 09 titles occupy columns 185 to 191.
            strBODY += ",""J2120"""
            strBODY += ",""J2121"""
            strBODY += ",""J2122"""
            strBODY += ",""J2127"""
            strBODY += ",""J2128"""
            strBODY += ",""J2124"""
            strBODY += ",""J2125"""
            ' J204 group 10 titles occupy columns 192 to 198.
            strBODY += ",""J2130"""
            strBODY += ",""J2131"""
            strBODY += ",""J2132"""
            strBODY += ",""J2137"""
            strBODY += ",""J2138"""
            strBODY += ",""J2134"""
            strBODY += ",""J2135"""
            ' J204 group 11 titles occupy columns 199 to 205.
            strBODY += ",""J2140"""
            strBODY += ",""J2141"""
            strBODY += ",""J2142"""
            strBODY += ",""J2147"""
            strBODY += ",""J2148"""
            strBODY += ",""J2144"""
            strBODY += ",""J2145"""
            ' J204 group 12 titles occupy columns 206 to 212.
            strBODY += ",""J2150"""
            strBODY += ",""J2151"""
            strBODY += ",""J2152"""
            strBODY += ",""J2157"""
            strBODY += ",""J2158"""
            strBODY += ",""J2154"""
            strBODY += ",""J2155"""
            ' J204 group 13 titles occupy columns 213 to 219.
            strBODY += ",""J2160"""
            strBODY += ",""J2161"""
            strBODY += ",""J2162"""
            strBODY += ",""J2167"""
            strBODY += ",""J2168"""
            strBODY += ",""J2164"""
            strBODY += ",""J2165"""
            ' J204 group 14 titles occupy columns 220 to 226.
            strBODY += ",""J2170"""
            strBODY += ",""J2171"""
            strBODY += ",""J2172"""
            strBODY += ",""J2177"""
            strBODY += ",""J2178"""
            strBODY += ",""J2174"""
            strBODY += ",""J2175"""
            ' J204 group 15 titles occupy columns 227 to 233.
            strBODY += ",""J2180"""
            strBODY += ",""J2181"""
            strBODY += ",""J2182"""
            strBODY += ",""J2187"""
            strBODY += ",""J2188"""
            strBODY += ",""J2184"""
            strBODY += ",""J2185"""
            ' The J22 titles occupy columns 234 to 244, the last columns filled from tb1.
            strBODY += ",""J2201"""
            strBODY += ",""J2202"""
            strBODY += ",""J2207"""
            strBODY += ",""J2208"""
            strBODY += ",""J2205"""
            strBODY += ",""J2211"""
            strBODY += ",""J2212"""
            strBODY += ",""J2217"""
            strBODY += ",""J2218"""
            strBODY += ",""J2215"""
            strBODY += ",""J2221"""
            ' J3021 is column 245 and J3031 is column 246, the first columns filled from tb2.
            strBODY += ",""J3021"""
            strBODY += ",""J3031"""
            ' The tb2 blocks stop at group 09, so the last title in this block is J3125, for
            ' J304509 (09 + 3 = 12, m = 5).
            strBODY += ",""J3040"""
            ' The J304 group 01 titles start at column 247 with J3040, so J3041 here is column
            ' 248.
            strBODY += ",""J3041"""
            strBODY += ",""J3042"""
            strBODY += ",""J3047"""
            strBODY += ",""J3048"""
            strBODY += ",""J3044"""
            strBODY += ",""J3045"""
            ' J304 group 02 titles occupy columns 254 to 260.
            strBODY += ",""J3050"""
            strBODY += ",""J3051"""
            strBODY += ",""J3052"""
            strBODY += ",""J3057"""
            strBODY += ",""J3058"""
            strBODY += ",""J3054"""
            strBODY += ",""J3055"""
            ' J304 group 03 titles occupy columns 261 to 267.
            strBODY += ",""J3060"""
            strBODY += ",""J3061"""
            strBODY += ",""J3062"""
            strBODY += ",""J3067"""
            strBODY += ",""J3068"""
            strBODY += ",""J3064"""
            strBODY += ",""J3065"""
            ' J304 group 04 titles occupy columns 268 to 274.
            strBODY += ",""J3070"""
            strBODY += ",""J3071"""
            strBODY += ",""J3072"""
            strBODY += ",""J3077"""
            strBODY += ",""J3078"""
            strBODY += ",""J3074"""
            strBODY += ",""J3075"""
            ' J304 group 05 titles occupy columns 275 to 281.
            strBODY += ",""J3080"""
            strBODY += ",""J3081"""
            strBODY += ",""J3082"""
            strBODY += ",""J3087"""
            strBODY += ",""J3088"""
            strBODY += ",""J3084"""
            strBODY += ",""J3085"""
            ' J304 group 06 titles occupy columns 282 to 288.
            strBODY += ",""J3090"""
            strBODY += ",""J3091"""
            strBODY += ",""J3092"""
            strBODY += ",""J3097"""
            strBODY += ",""J3098"""
            strBODY += ",""J3094"""
            strBODY += ",""J3095"""
            ' J304 group 07 titles occupy columns 289 to 295.
            strBODY += ",""J3100"""
            strBODY += ",""J3101"""
            strBODY += ",""J3102"""
            strBODY += ",""J3107"""
            strBODY += ",""J3108"""
            strBODY += ",""J3104"""
            strBODY += ",""J3105"""
            ' J304 group 08 titles occupy columns 296 to 302.
            strBODY += ",""J3110"""
            strBODY += ",""J3111"""
            strBODY += ",""J3112"""
            strBODY += ",""J3117"""
            strBODY += ",""J3118"""
            strBODY += ",""J3114"""
            strBODY += ",""J3115"""
            ' J304 group 09 titles occupy columns 303 to 309. Only nine groups times seven gives
            ' this block 63 titles.
            strBODY += ",""J3120"""
            strBODY += ",""J3121"""
            strBODY += ",""J3122"""
            strBODY += ",""J3127"""
            strBODY += ",""J3128"""
            strBODY += ",""J3124"""
            strBODY += ",""J3125"""
            ' The J32 titles occupy columns 310 to 320.
            strBODY += ",""J3201"""
            strBODY += ",""J3202"""
            strBODY += ",""J3207"""
            strBODY += ",""J3208"""
            strBODY += ",""J3205"""
            strBODY += ",""J3211"""
            strBODY += ",""J3212"""
            strBODY += ",""J3217"""
            strBODY += ",""J3218"""
            strBODY += ",""J3215"""
            strBODY += ",""J3221"""
            ' J4021 is column 321 and J4031 is column 322.
            strBODY += ",""J4021"""
            strBODY += ",""J4031"""
            ' Same rule and same nine groups with prefix J4, ending at J4125 for J404509.
            strBODY += ",""J4040"""
            ' The J404 group 01 titles occupy columns 323 to 329, so J4041 here is column 324.
            strBODY += ",""J4041"""
            strBODY += ",""J4042"""
            strBODY += ",""J4047"""
            strBODY += ",""J4048"""
            strBODY += ",""J4044"""
            strBODY += ",""J4045"""
            ' J404 group 02 titles occupy columns 330 to 336.
            strBODY += ",""J4050"""
            strBODY += ",""J4051"""
            strBODY += ",""J4052"""
            strBODY += ",""J4057"""
            strBODY += ",""J4058"""
            strBODY += ",""J4054"""
            strBODY += ",""J4055"""
            ' J404 group 03 titles occupy columns 337 to 343.
            strBODY += ",""J4060"""
            strBODY += ",""J4061"""
            strBODY += ",""J4062"""
            strBODY += ",""J4067"""
            strBODY += ",""J4068"""
            strBODY += ",""J4064"""
            strBODY += ",""J4065"""
            ' J404 group 04 titles occupy columns 344 to 350.
            strBODY += ",""J4070"""
            strBODY += ",""J4071"""
            strBODY += ",""J4072"""
            strBODY += ",""J4077"""
            strBODY += ",""J4078"""
            strBODY += ",""J4074"""
            strBODY += ",""J4075"""
            ' J404 group 05 titles occupy columns 351 to 357.
            strBODY += ",""J4080"""
            strBODY += ",""J4081"""
            strBODY += ",""J4082"""
            strBODY += ",""J4087"""
            strBODY += ",""J4088"""
            strBODY += ",""J4084"""
            strBODY += ",""J4085"""
            ' J404 group 06 titles occupy columns 358 to 364.
            strBODY += ",""J4090"""
            strBODY += ",""J4091"""
            strBODY += ",""J4092"""
            strBODY += ",""J4097"""
            strBODY += ",""J4098"""
            strBODY += ",""J4094"""
            strBODY += ",""J4095"""
            ' J404 group 07 titles occupy columns 365 to 371.
            strBODY += ",""J4100"""
            strBODY += ",""J4101"""
            strBODY += ",""J4102"""
            strBODY += ",""J4107"""
            strBODY += ",""J4108"""
            strBODY += ",""J4104"""
            strBODY += ",""J4105"""
            ' J404 group 08 titles occupy columns 372 to 378.
            strBODY += ",""J4110"""
            strBODY += ",""J4111"""
            strBODY += ",""J4112"""
            strBODY += ",""J4117"""
            strBODY += ",""J4118"""
            strBODY += ",""J4114"""
            strBODY += ",""J4115"""
            ' J404 group 09 titles occupy columns 379 to 385.
            strBODY += ",""J4120"""
            strBODY += ",""J4121"""
            strBODY += ",""J4122"""
            strBODY += ",""J4127"""
            strBODY += ",""J4128"""
            strBODY += ",""J4124"""
            strBODY += ",""J4125"""
            ' The J42 titles occupy columns 386 to 396.
            strBODY += ",""J4201"""
            strBODY += ",""J4202"""
            strBODY += ",""J4207"""
            strBODY += ",""J4208"""
            strBODY += ",""J4205"""
            strBODY += ",""J4211"""
            strBODY += ",""J4212"""
            strBODY += ",""J4217"""
            strBODY += ",""J4218"""
            strBODY += ",""J4215"""
            strBODY += ",""J4221"""
            ' The eight J52 titles occupy columns 397 to 404.
            strBODY += ",""J5211"""
            strBODY += ",""J5212"""
            strBODY += ",""J5217"""
            strBODY += ",""J5219"""
            strBODY += ",""J5215"""
            strBODY += ",""J5213"""
            strBODY += ",""J5218"""
            strBODY += ",""J5220"""
            ' The five J?191 titles occupy columns 405 to 409, so J5191 is the 409th and final
            ' header field.
            strBODY += ",""J1191"""
            strBODY += ",""J2191"""
            strBODY += ",""J3191"""
            strBODY += ",""J4191"""
            strBODY += ",""J5191"""
            ' The header is written before the query runs. An empty result therefore still leaves
            ' a header-only file until the Finally block removes it.
            swA.WriteLine(strBODY)


            'Read Line
            '-----------------------------------------------
            drA = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and intWriteCnt stays 0, which makes the Finally
            ' block delete the file.
            If drA.HasRows Then
                ' Each Read moves to the next joined row in HCD order, and one pass of the loop
                ' produces exactly one CSV line. On normal completion the file therefore holds
                ' intWriteCnt lines plus the header.
                While drA.Read()

                    ' Cleared per row, so the header text and the previous row's fields never leak
                    ' into this line.
                    strBODY = ""
                    ' The year is written as quoted Japanese-era text from GetWareki2, not as the
                    ' raw NENDO value.
                    strBODY += """" & GetWareki2(drA("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val turns the code into a number and the "000" format pads it to three
                    ' digits, so 7 becomes 007. The query keeps HCD within 1 to 299, so it never
                    ' needs more than three digits.
                    strBODY += "," & Val(drA("tb1_HCD")).ToString("000")
                    ' IIf evaluates all of its arguments, so Refer is called twice for every row,
                    ' even when the name comes back empty. A non-empty name is written in double
                    ' quotes. An empty one leaves the field empty and unquoted, which keeps the
                    ' column count at 409.
                    strBODY += "," & IIf(Refer("保険者マスタ", "HNM", "TCD=" & drA("tb1_TCD") & " AND " & "HCD" & "=" & drA("tb1_HCD")) <> "", """" & Refer("保険者マスタ", "HNM", "TCD=" & drA("tb1_TCD") & " AND " & "HCD" & "=" & drA("tb1_HCD")) & """", "")
                    ' J0011 is column 4. It is concatenated as the reader returns it, with no
                    ' quotes and no formatting.
                    strBODY += "," & (drA("tb1_J0011"))
                    ' A NULL date is written as a fixed quoted placeholder made of blanks with 年,
                    ' 月 and 日, not as an empty field, so this column is always quoted text.
                    If IsDBNull(drA("tb1_J0012")) = False Then
                        ' Column 5. GetWareki2 receives the raw column value and a format string
                        ' with 年, 月 and 日 parts, instead of the 年度 format used for column 1, and
                        ' the result is wrapped in quotes.
                        strBODY += ",""" & GetWareki2(drA("tb1_J0012"), "ggJJ年ZM月ZD日") & """"
                    Else
                        ' This is the same placeholder text the J0019 branch writes, so a missing
                        ' J0012 and a missing J0019 look identical in the file.
                        strBODY += ",""　　  年  月  日"""
                    End If
                    ' Plain values are appended as the reader returns them, without quotes or
                    ' formatting.
                    strBODY += "," & (drA("tb1_J0015"))
                    ' Column 7 goes through the same NULL test and era conversion as J0012,
                    ' applied to J0019.
                    If IsDBNull(drA("tb1_J0019")) = False Then
                        strBODY += ",""" & GetWareki2(drA("tb1_J0019"), "ggJJ年ZM月ZD日") & """"
                    Else
                        strBODY += ",""　　  年  月  日"""
                    End If
                    ' J0022 at column 8, and J1021 and J1031 after it at columns 9 and 10, are
                    ' appended unchanged.
                    strBODY += "," & (drA("tb1_J0022"))
                    strBODY += "," & (drA("tb1_J1021"))
                    strBODY += "," & (drA("tb1_J1031"))
                    ' Each group writes seven fields in a fixed order. First comes a text value,
                    ' quoted only when non-empty. Then four values as returned, one value cut to
                    ' four decimals, and one last value. Fifteen groups give 105 fields here.
                    strBODY += "," & IIf(drA("tb1_J104001") <> "", """" & (drA("tb1_J104001")) & """", "")
                    ' Group 01 fills columns 11 to 17. The quoted-or-empty text field is column 11
                    ' and the truncated m = 4 value is column 16.
                    strBODY += "," & (drA("tb1_J104101"))
                    strBODY += "," & (drA("tb1_J104201"))
                    strBODY += "," & (drA("tb1_J104701"))
                    strBODY += "," & (drA("tb1_J104801"))
                    ' Fix truncates toward zero instead of rounding, and the "0.0000" format
                    ' always shows four decimals. For example, 0.12345 times 10000 is 1234.5, Fix
                    ' gives 1234, and the result is 0.1234. -0.12345 becomes -0.1234, and 0.5 is
                    ' written as 0.5000. CStr, Decimal.Parse and ToString all use the current
                    ' culture, so the decimal separator in the file follows the server's culture
                    ' setting.
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104401"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104501"))
                    ' Group 02 fills columns 18 to 24, with its truncated value in column 23. The
                    ' other five fields pass through as returned.
                    strBODY += "," & IIf(drA("tb1_J104002") <> "", """" & (drA("tb1_J104002")) & """", "")
                    strBODY += "," & (drA("tb1_J104102"))
                    strBODY += "," & (drA("tb1_J104202"))
                    strBODY += "," & (drA("tb1_J104702"))
                    strBODY += "," & (drA("tb1_J104802"))
                    ' A stored 1.99999 becomes 19999.9, Fix gives 19999, and 1.9999 is written.
                    ' The value is never rounded up to 2.0000.
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104402"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104502"))
                    ' Group 03 fills columns 25 to 31, with its truncated value in column 30.
                    strBODY += "," & IIf(drA("tb1_J104003") <> "", """" & (drA("tb1_J104003")) & """", "")
                    strBODY += "," & (drA("tb1_J104103"))
                    strBODY += "," & (drA("tb1_J104203"))
                    strBODY += "," & (drA("tb1_J104703"))
                    strBODY += "," & (drA("tb1_J104803"))
                    ' An integral value such as 3 comes out as 3.0000, because the format pads to
                    ' four places even when there is no fraction.
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104403"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104503"))
                    ' Group 04 fills columns 32 to 38, with its truncated value in column 37.
                    strBODY += "," & IIf(drA("tb1_J104004") <> "", """" & (drA("tb1_J104004")) & """", "")
                    strBODY += "," & (drA("tb1_J104104"))
                    strBODY += "," & (drA("tb1_J104204"))
                    strBODY += "," & (drA("tb1_J104704"))
                    strBODY += "," & (drA("tb1_J104804"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104404"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104504"))
                    ' Group 05 fills columns 39 to 45, with its truncated value in column 44.
                    strBODY += "," & IIf(drA("tb1_J104005") <> "", """" & (drA("tb1_J104005")) & """", "")
                    strBODY += "," & (drA("tb1_J104105"))
                    strBODY += "," & (drA("tb1_J104205"))
                    strBODY += "," & (drA("tb1_J104705"))
                    strBODY += "," & (drA("tb1_J104805"))
                    ' For a negative value, -0.99999 times 10000 is -9999.9, Fix moves toward zero
                    ' to -9999, and -0.9999 is written.
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104405"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104505"))
                    ' Group 06 fills columns 46 to 52, with its truncated value in column 51.
                    strBODY += "," & IIf(drA("tb1_J104006") <> "", """" & (drA("tb1_J104006")) & """", "")
                    strBODY += "," & (drA("tb1_J104106"))
                    strBODY += "," & (drA("tb1_J104206"))
                    strBODY += "," & (drA("tb1_J104706"))
                    strBODY += "," & (drA("tb1_J104806"))
                    ' Decimal.Parse needs text it can read as a number. Text it cannot parse
                    ' raises an exception, which the Catch wraps, and the row being built is not
                    ' written.
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104406"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104506"))
                    ' Group 07 fills columns 53 to 59, with its truncated value in column 58.
                    strBODY += "," & IIf(drA("tb1_J104007") <> "", """" & (drA("tb1_J104007")) & """", "")
                    strBODY += "," & (drA("tb1_J104107"))
                    strBODY += "," & (drA("tb1_J104207"))
                    strBODY += "," & (drA("tb1_J104707"))
                    strBODY += "," & (drA("tb1_J104807"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104407"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104507"))
                    ' Group 08 fills columns 60 to 66, with its truncated value in column 65.
                    strBODY += "," & IIf(drA("tb1_J104008") <> "", """" & (drA("tb1_J104008")) & """", "")
                    strBODY += "," & (drA("tb1_J104108"))
                    strBODY += "," & (drA("tb1_J104208"))
                    strBODY += "," & (drA("tb1_J104708"))
                    strBODY += "," & (drA("tb1_J104808"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104408"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104508"))
                    ' Group 09 fills columns 67 to 73, with its truncated value in column 72.
                    strBODY += "," & IIf(drA("tb1_J104009") <> "", """" & (drA("tb1_J104009")) & """", "")
                    strBODY += "," & (drA("tb1_J104109"))
                    strBODY += "," & (drA("tb1_J104209"))
                    strBODY += "," & (drA("tb1_J104709"))
                    strBODY += "," & (drA("tb1_J104809"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104409"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104509"))
                    ' Group 10 fills columns 74 to 80, with its truncated value in column 79.
                    strBODY += "," & IIf(drA("tb1_J104010") <> "", """" & (drA("tb1_J104010")) & """", "")
                    strBODY += "," & (drA("tb1_J104110"))
                    strBODY += "," & (drA("tb1_J104210"))
                    strBODY += "," & (drA("tb1_J104710"))
                    strBODY += "," & (drA("tb1_J104810"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104410"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104510"))
                    ' Group 11 fills columns 81 to 87, with its truncated value in column 86.
                    strBODY += "," & IIf(drA("tb1_J104011") <> "", """" & (drA("tb1_J104011")) & """", "")
                    strBODY += "," & (drA("tb1_J104111"))
                    strBODY += "," & (drA("tb1_J104211"))
                    strBODY += "," & (drA("tb1_J104711"))
                    strBODY += "," & (drA("tb1_J104811"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104411"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104511"))
                    ' Group 12 fills columns 88 to 94, with its truncated value in column 93.
                    strBODY += "," & IIf(drA("tb1_J104012") <> "", """" & (drA("tb1_J104012")) & """", "")
                    strBODY += "," & (drA("tb1_J104112"))
                    strBODY += "," & (drA("tb1_J104212"))
                    strBODY += "," & (drA("tb1_J104712"))
                    strBODY += "," & (drA("tb1_J104812"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104412"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104512"))
                    ' Group 13 fills columns 95 to 101, with its truncated value in column 100.
                    strBODY += "," & IIf(drA("tb1_J104013") <> "", """" & (drA("tb1_J104013")) & """", "")
                    strBODY += "," & (drA("tb1_J104113"))
                    strBODY += "," & (drA("tb1_J104213"))
                    strBODY += "," & (drA("tb1_J104713"))
                    strBODY += "," & (drA("tb1_J104813"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104413"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104513"))
                    ' Group 14 fills columns 102 to 108, with its truncated value in column 107.
                    strBODY += "," & IIf(drA("tb1_J104014") <> "", """" & (drA("tb1_J104014")) & """", "")
                    strBODY += "," & (drA("tb1_J104114"))
                    strBODY += "," & (drA("tb1_J104214"))
                    strBODY += "," & (drA("tb1_J104714"))
                    strBODY += "," & (drA("tb1_J104814"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104414"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104514"))
                    ' Group 15 fills columns 109 to 115, with its truncated value in column 114.
                    ' The J1201 value that follows starts column 116.
                    strBODY += "," & IIf(drA("tb1_J104015") <> "", """" & (drA("tb1_J104015")) & """", "")
                    strBODY += "," & (drA("tb1_J104115"))
                    strBODY += "," & (drA("tb1_J104215"))
                    strBODY += "," & (drA("tb1_J104715"))
                    strBODY += "," & (drA("tb1_J104815"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J104415"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J104515"))
                    ' Eleven single values follow each J?04 block, in the order 01, 02, 07, 08,
                    ' 05, 11, 12, 17, 18, 15, 21. This matches the header titles and must change
                    ' together with them.
                    strBODY += "," & (drA("tb1_J1201"))
                    ' The J12 values fill columns 116 to 126, so J1202 here is column 117.
                    strBODY += "," & (drA("tb1_J1202"))
                    strBODY += "," & (drA("tb1_J1207"))
                    strBODY += "," & (drA("tb1_J1208"))
                    strBODY += "," & (drA("tb1_J1205"))
                    strBODY += "," & (drA("tb1_J1211"))
                    strBODY += "," & (drA("tb1_J1212"))
                    strBODY += "," & (drA("tb1_J1217"))
                    strBODY += "," & (drA("tb1_J1218"))
                    strBODY += "," & (drA("tb1_J1215"))
                    strBODY += "," & (drA("tb1_J1221"))
                    ' J2021 is column 127 and J2031 is column 128.
                    strBODY += "," & (drA("tb1_J2021"))
                    strBODY += "," & (drA("tb1_J2031"))
                    ' Second tb1 block with the J104 layout and prefix J2: two single values, 15
                    ' groups of seven, then eleven J22xx values, for 118 fields in all.
                    strBODY += "," & IIf(drA("tb1_J204001") <> "", """" & (drA("tb1_J204001")) & """", "")
                    ' J204 group 01 fills columns 129 to 135, so J204101 here is column 130 and
                    ' the truncated value is column 134.
                    strBODY += "," & (drA("tb1_J204101"))
                    strBODY += "," & (drA("tb1_J204201"))
                    strBODY += "," & (drA("tb1_J204701"))
                    strBODY += "," & (drA("tb1_J204801"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204501"))
                    ' J204 group 02 fills columns 136 to 142, with its truncated value in column
                    ' 141.
                    strBODY += "," & IIf(drA("tb1_J204002") <> "", """" & (drA("tb1_J204002")) & """", "")
                    strBODY += "," & (drA("tb1_J204102"))
                    strBODY += "," & (drA("tb1_J204202"))
                    strBODY += "," & (drA("tb1_J204702"))
                    strBODY += "," & (drA("tb1_J204802"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204502"))
                    ' J204 group 03 fills columns 143 to 149, with its truncated value in column
                    ' 148.
                    strBODY += "," & IIf(drA("tb1_J204003") <> "", """" & (drA("tb1_J204003")) & """", "")
                    strBODY += "," & (drA("tb1_J204103"))
                    strBODY += "," & (drA("tb1_J204203"))
                    strBODY += "," & (drA("tb1_J204703"))
                    strBODY += "," & (drA("tb1_J204803"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204503"))
                    ' J204 group 04 fills columns 150 to 156, with its truncated value in column
                    ' 155.
                    strBODY += "," & IIf(drA("tb1_J204004") <> "", """" & (drA("tb1_J204004")) & """", "")
                    strBODY += "," & (drA("tb1_J204104"))
                    strBODY += "," & (drA("tb1_J204204"))
                    strBODY += "," & (drA("tb1_J204704"))
                    strBODY += "," & (drA("tb1_J204804"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204504"))
                    ' J204 group 05 fills columns 157 to 163, with its truncated value in column
                    ' 162.
                    strBODY += "," & IIf(drA("tb1_J204005") <> "", """" & (drA("tb1_J204005")) & """", "")
                    strBODY += "," & (drA("tb1_J204105"))
                    strBODY += "," & (drA("tb1_J204205"))
                    strBODY += "," & (drA("tb1_J204705"))
                    strBODY += "," & (drA("tb1_J204805"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204505"))
                    ' J204 group 06 fills columns 164 to 170, with its truncated value in column
                    ' 169.
                    strBODY += "," & IIf(drA("tb1_J204006") <> "", """" & (drA("tb1_J204006")) & """", "")
                    strBODY += "," & (drA("tb1_J204106"))
                    strBODY += "," & (drA("tb1_J204206"))
                    strBODY += "," & (drA("tb1_J204706"))
                    strBODY += "," & (drA("tb1_J204806"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204506"))
                    ' J204 group 07 fills columns 171 to 177, with its truncated value in column
                    ' 176.
                    strBODY += "," & IIf(drA("tb1_J204007") <> "", """" & (drA("tb1_J204007")) & """", "")
                    strBODY += "," & (drA("tb1_J204107"))
                    strBODY += "," & (drA("tb1_J204207"))
                    strBODY += "," & (drA("tb1_J204707"))
                    strBODY += "," & (drA("tb1_J204807"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204507"))
                    ' J204 group 08 fills columns 178 to 184, with its truncated value in column
                    ' 183.
                    strBODY += "," & IIf(drA("tb1_J204008") <> "", """" & (drA("tb1_J204008")) & """", "")
                    strBODY += "," & (drA("tb1_J204108"))
                    strBODY += "," & (drA("tb1_J204208"))
                    strBODY += "," & (drA("tb1_J204708"))
                    strBODY += "," & (drA("tb1_J204808"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204408"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204508"))
                    ' J204 group 09 fills columns 185 to 191, with its truncated value in column
                    ' 190.
                    strBODY += "," & IIf(drA("tb1_J204009") <> "", """" & (drA("tb1_J204009")) & """", "")
                    strBODY += "," & (drA("tb1_J204109"))
                    strBODY += "," & (drA("tb1_J204209"))
                    strBODY += "," & (drA("tb1_J204709"))
                    strBODY += "," & (drA("tb1_J204809"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204409"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204509"))
                    ' J204 group 10 fills columns 192 to 198, with its truncated value in column
                    ' 197.
                    strBODY += "," & IIf(drA("tb1_J204010") <> "", """" & (drA("tb1_J204010")) & """", "")
                    strBODY += "," & (drA("tb1_J204110"))
                    strBODY += "," & (drA("tb1_J204210"))
                    strBODY += "," & (drA("tb1_J204710"))
                    strBODY += "," & (drA("tb1_J204810"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204410"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204510"))
                    ' J204 group 11 fills columns 199 to 205, with its truncated value in column
                    ' 204.
                    strBODY += "," & IIf(drA("tb1_J204011") <> "", """" & (drA("tb1_J204011")) & """", "")
                    strBODY += "," & (drA("tb1_J204111"))
                    strBODY += "," & (drA("tb1_J204211"))
                    strBODY += "," & (drA("tb1_J204711"))
                    strBODY += "," & (drA("tb1_J204811"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204411"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204511"))
                    ' J204 group 12 fills columns 206 to 212, with its truncated value in column
                    ' 211.
                    strBODY += "," & IIf(drA("tb1_J204012") <> "", """" & (drA("tb1_J204012")) & """", "")
                    strBODY += "," & (drA("tb1_J204112"))
                    strBODY += "," & (drA("tb1_J204212"))
                    strBODY += "," & (drA("tb1_J204712"))
                    strBODY += "," & (drA("tb1_J204812"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204412"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204512"))
                    ' J204 group 13 fills columns 213 to 219, with its truncated value in column
                    ' 218.
                    strBODY += "," & IIf(drA("tb1_J204013") <> "", """" & (drA("tb1_J204013")) & """", "")
                    strBODY += "," & (drA("tb1_J204113"))
                    strBODY += "," & (drA("tb1_J204213"))
                    strBODY += "," & (drA("tb1_J204713"))
                    strBODY += "," & (drA("tb1_J204813"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204413"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204513"))
                    ' J204 group 14 fills columns 220 to 226, with its truncated value in column
                    ' 225.
                    strBODY += "," & IIf(drA("tb1_J204014") <> "", """" & (drA("tb1_J204014")) & """", "")
                    strBODY += "," & (drA("tb1_J204114"))
                    strBODY += "," & (drA("tb1_J204214"))
                    strBODY += "," & (drA("tb1_J204714"))
                    strBODY += "," & (drA("tb1_J204814"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204414"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204514"))
                    ' J204 group 15 fills columns 227 to 233, with its truncated value in column
                    ' 232.
                    strBODY += "," & IIf(drA("tb1_J204015") <> "", """" & (drA("tb1_J204015")) & """", "")
                    strBODY += "," & (drA("tb1_J204115"))
                    strBODY += "," & (drA("tb1_J204215"))
                    strBODY += "," & (drA("tb1_J204715"))
                    strBODY += "," & (drA("tb1_J204815"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb1_J204415"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb1_J204515"))
                    ' The J22 values fill columns 234 to 244 and end the tb1 part of the line.
                    strBODY += "," & (drA("tb1_J2201"))
                    strBODY += "," & (drA("tb1_J2202"))
                    strBODY += "," & (drA("tb1_J2207"))
                    strBODY += "," & (drA("tb1_J2208"))
                    strBODY += "," & (drA("tb1_J2205"))
                    strBODY += "," & (drA("tb1_J2211"))
                    strBODY += "," & (drA("tb1_J2212"))
                    strBODY += "," & (drA("tb1_J2217"))
                    strBODY += "," & (drA("tb1_J2218"))
                    strBODY += "," & (drA("tb1_J2215"))
                    strBODY += "," & (drA("tb1_J2221"))
                    ' Values from here come from tb2. The J304 and J404 blocks hold nine groups of
                    ' seven, 63 fields each, matching the shorter header blocks.
                    strBODY += "," & (drA("tb2_J3021"))
                    ' J3021 took column 245, so J3031 here is column 246.
                    strBODY += "," & (drA("tb2_J3031"))
                    ' Same seven-field group layout as the tb1 blocks, including the quoted text
                    ' first field and the four-decimal fifth value.
                    strBODY += "," & IIf(drA("tb2_J304001") <> "", """" & (drA("tb2_J304001")) & """", "")
                    ' J304 group 01 fills columns 247 to 253, so J304101 here is column 248 and
                    ' the truncated value is column 252.
                    strBODY += "," & (drA("tb2_J304101"))
                    strBODY += "," & (drA("tb2_J304201"))
                    strBODY += "," & (drA("tb2_J304701"))
                    strBODY += "," & (drA("tb2_J304801"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304401"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304501"))
                    ' J304 group 02 fills columns 254 to 260, with its truncated value in column
                    ' 259.
                    strBODY += "," & IIf(drA("tb2_J304002") <> "", """" & (drA("tb2_J304002")) & """", "")
                    strBODY += "," & (drA("tb2_J304102"))
                    strBODY += "," & (drA("tb2_J304202"))
                    strBODY += "," & (drA("tb2_J304702"))
                    strBODY += "," & (drA("tb2_J304802"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304402"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304502"))
                    ' J304 group 03 fills columns 261 to 267, with its truncated value in column
                    ' 266.
                    strBODY += "," & IIf(drA("tb2_J304003") <> "", """" & (drA("tb2_J304003")) & """", "")
                    strBODY += "," & (drA("tb2_J304103"))
                    strBODY += "," & (drA("tb2_J304203"))
                    strBODY += "," & (drA("tb2_J304703"))
                    strBODY += "," & (drA("tb2_J304803"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304403"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304503"))
                    ' J304 group 04 fills columns 268 to 274, with its truncated value in column
                    ' 273.
                    strBODY += "," & IIf(drA("tb2_J304004") <> "", """" & (drA("tb2_J304004")) & """", "")
                    strBODY += "," & (drA("tb2_J304104"))
                    strBODY += "," & (drA("tb2_J304204"))
                    strBODY += "," & (drA("tb2_J304704"))
                    strBODY += "," & (drA("tb2_J304804"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304404"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304504"))
                    ' J304 group 05 fills columns 275 to 281, with its truncated value in column
                    ' 280.
                    strBODY += "," & IIf(drA("tb2_J304005") <> "", """" & (drA("tb2_J304005")) & """", "")
                    strBODY += "," & (drA("tb2_J304105"))
                    strBODY += "," & (drA("tb2_J304205"))
                    strBODY += "," & (drA("tb2_J304705"))
                    strBODY += "," & (drA("tb2_J304805"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304405"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304505"))
                    ' J304 group 06 fills columns 282 to 288, with its truncated value in column
                    ' 287.
                    strBODY += "," & IIf(drA("tb2_J304006") <> "", """" & (drA("tb2_J304006")) & """", "")
                    strBODY += "," & (drA("tb2_J304106"))
                    strBODY += "," & (drA("tb2_J304206"))
                    strBODY += "," & (drA("tb2_J304706"))
                    strBODY += "," & (drA("tb2_J304806"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304406"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304506"))
                    ' J304 group 07 fills columns 289 to 295, with its truncated value in column
                    ' 294.
                    strBODY += "," & IIf(drA("tb2_J304007") <> "", """" & (drA("tb2_J304007")) & """", "")
                    strBODY += "," & (drA("tb2_J304107"))
                    strBODY += "," & (drA("tb2_J304207"))
                    strBODY += "," & (drA("tb2_J304707"))
                    strBODY += "," & (drA("tb2_J304807"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304407"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304507"))
                    ' J304 group 08 fills columns 296 to 302, with its truncated value in column
                    ' 301.
                    strBODY += "," & IIf(drA("tb2_J304008") <> "", """" & (drA("tb2_J304008")) & """", "")
                    strBODY += "," & (drA("tb2_J304108"))
                    strBODY += "," & (drA("tb2_J304208"))
                    strBODY += "," & (drA("tb2_J304708"))
                    strBODY += "," & (drA("tb2_J304808"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304408"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304508"))
                    ' J304 group 09 fills columns 303 to 309, with its truncated value in column
                    ' 308. This is the last J304 group.
                    strBODY += "," & IIf(drA("tb2_J304009") <> "", """" & (drA("tb2_J304009")) & """", "")
                    strBODY += "," & (drA("tb2_J304109"))
                    strBODY += "," & (drA("tb2_J304209"))
                    strBODY += "," & (drA("tb2_J304709"))
                    strBODY += "," & (drA("tb2_J304809"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J304409"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J304509"))
                    ' The J32 values fill columns 310 to 320.
                    strBODY += "," & (drA("tb2_J3201"))
                    strBODY += "," & (drA("tb2_J3202"))
                    strBODY += "," & (drA("tb2_J3207"))
                    strBODY += "," & (drA("tb2_J3208"))
                    strBODY += "," & (drA("tb2_J3205"))
                    strBODY += "," & (drA("tb2_J3211"))
                    strBODY += "," & (drA("tb2_J3212"))
                    strBODY += "," & (drA("tb2_J3217"))
                    strBODY += "," & (drA("tb2_J3218"))
                    strBODY += "," & (drA("tb2_J3215"))
                    strBODY += "," & (drA("tb2_J3221"))
                    ' J4021 is column 321 and J4031 is column 322.
                    strBODY += "," & (drA("tb2_J4021"))
                    strBODY += "," & (drA("tb2_J4031"))
                    ' J404 group 01 fills columns 323 to 329, with its truncated value in column
                    ' 328.
                    strBODY += "," & IIf(drA("tb2_J404001") <> "", """" & (drA("tb2_J404001")) & """", "")
                    strBODY += "," & (drA("tb2_J404101"))
                    strBODY += "," & (drA("tb2_J404201"))
                    strBODY += "," & (drA("tb2_J404701"))
                    strBODY += "," & (drA("tb2_J404801"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404401"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404501"))
                    ' J404 group 02 fills columns 330 to 336, with its truncated value in column
                    ' 335.
                    strBODY += "," & IIf(drA("tb2_J404002") <> "", """" & (drA("tb2_J404002")) & """", "")
                    strBODY += "," & (drA("tb2_J404102"))
                    strBODY += "," & (drA("tb2_J404202"))
                    strBODY += "," & (drA("tb2_J404702"))
                    strBODY += "," & (drA("tb2_J404802"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404402"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404502"))
                    ' J404 group 03 fills columns 337 to 343, with its truncated value in column
                    ' 342.
                    strBODY += "," & IIf(drA("tb2_J404003") <> "", """" & (drA("tb2_J404003")) & """", "")
                    strBODY += "," & (drA("tb2_J404103"))
                    strBODY += "," & (drA("tb2_J404203"))
                    strBODY += "," & (drA("tb2_J404703"))
                    strBODY += "," & (drA("tb2_J404803"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404403"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404503"))
                    ' J404 group 04 fills columns 344 to 350, with its truncated value in column
                    ' 349.
                    strBODY += "," & IIf(drA("tb2_J404004") <> "", """" & (drA("tb2_J404004")) & """", "")
                    strBODY += "," & (drA("tb2_J404104"))
                    strBODY += "," & (drA("tb2_J404204"))
                    strBODY += "," & (drA("tb2_J404704"))
                    strBODY += "," & (drA("tb2_J404804"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404404"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404504"))
                    ' J404 group 05 fills columns 351 to 357, with its truncated value in column
                    ' 356.
                    strBODY += "," & IIf(drA("tb2_J404005") <> "", """" & (drA("tb2_J404005")) & """", "")
                    strBODY += "," & (drA("tb2_J404105"))
                    strBODY += "," & (drA("tb2_J404205"))
                    strBODY += "," & (drA("tb2_J404705"))
                    strBODY += "," & (drA("tb2_J404805"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404405"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404505"))
                    ' J404 group 06 fills columns 358 to 364, with its truncated value in column
                    ' 363.
                    strBODY += "," & IIf(drA("tb2_J404006") <> "", """" & (drA("tb2_J404006")) & """", "")
                    strBODY += "," & (drA("tb2_J404106"))
                    strBODY += "," & (drA("tb2_J404206"))
                    strBODY += "," & (drA("tb2_J404706"))
                    strBODY += "," & (drA("tb2_J404806"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404406"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404506"))
                    ' J404 group 07 fills columns 365 to 371, with its truncated value in column
                    ' 370.
                    strBODY += "," & IIf(drA("tb2_J404007") <> "", """" & (drA("tb2_J404007")) & """", "")
                    strBODY += "," & (drA("tb2_J404107"))
                    strBODY += "," & (drA("tb2_J404207"))
                    strBODY += "," & (drA("tb2_J404707"))
                    strBODY += "," & (drA("tb2_J404807"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404407"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404507"))
                    ' J404 group 08 fills columns 372 to 378, with its truncated value in column
                    ' 377.
                    strBODY += "," & IIf(drA("tb2_J404008") <> "", """" & (drA("tb2_J404008")) & """", "")
                    strBODY += "," & (drA("tb2_J404108"))
                    strBODY += "," & (drA("tb2_J404208"))
                    strBODY += "," & (drA("tb2_J404708"))
                    strBODY += "," & (drA("tb2_J404808"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404408"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404508"))
                    ' J404 group 09 fills columns 379 to 385, with its truncated value in column
                    ' 384.
                    strBODY += "," & IIf(drA("tb2_J404009") <> "", """" & (drA("tb2_J404009")) & """", "")
                    strBODY += "," & (drA("tb2_J404109"))
                    strBODY += "," & (drA("tb2_J404209"))
                    strBODY += "," & (drA("tb2_J404709"))
                    strBODY += "," & (drA("tb2_J404809"))
                    strBODY += "," & (Fix(Decimal.Parse(CStr(drA("tb2_J404409"))) * 10000) / 10000).ToString("0.0000")
                    strBODY += "," & (drA("tb2_J404509"))
                    ' The J42 values fill columns 386 to 396.
                    strBODY += "," & (drA("tb2_J4201"))
                    strBODY += "," & (drA("tb2_J4202"))
                    strBODY += "," & (drA("tb2_J4207"))
                    strBODY += "," & (drA("tb2_J4208"))
                    strBODY += "," & (drA("tb2_J4205"))
                    strBODY += "," & (drA("tb2_J4211"))
                    strBODY += "," & (drA("tb2_J4212"))
                    strBODY += "," & (drA("tb2_J4217"))
                    strBODY += "," & (drA("tb2_J4218"))
                    strBODY += "," & (drA("tb2_J4215"))
                    strBODY += "," & (drA("tb2_J4221"))
                    ' The J52xx values are written in the order 11, 12, 17, 19, 15, 13, 18, 20,
                    ' exactly as their header titles are listed.
                    strBODY += "," & (drA("tb2_J5211"))
                    ' J5211 took column 397, so J5212 here is column 398, and the eight J52 values
                    ' end at column 404.
                    strBODY += "," & (drA("tb2_J5212"))
                    strBODY += "," & (drA("tb2_J5217"))
                    strBODY += "," & (drA("tb2_J5219"))
                    strBODY += "," & (drA("tb2_J5215"))
                    strBODY += "," & (drA("tb2_J5213"))
                    strBODY += "," & (drA("tb2_J5218"))
                    strBODY += "," & (drA("tb2_J5220"))
                    ' The five J?191 values close every line and match the last five header
                    ' titles.
                    strBODY += "," & (drA("tb2_J1191"))
                    ' J1191 took column 405, so J2191 here is column 406, and J5191 closes the
                    ' line at column 409.
                    strBODY += "," & (drA("tb2_J2191"))
                    strBODY += "," & (drA("tb2_J3191"))
                    strBODY += "," & (drA("tb2_J4191"))
                    strBODY += "," & (drA("tb2_J5191"))

                    'Write
                    '-----------------------------------------------
                    swA.WriteLine(CNM_CUT(strBODY))

                    'Counter Up
                    '-----------------------------------------------
                    intWriteCnt = intWriteCnt + 1

                End While
            End If

            'File Close
            '-----------------------------------------------
            swA.Close()
            ' Cleared after the normal close so the Finally block does not close the writer a
            ' second time.
            bolOpenCsv = False

        Catch Exc As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException. The Finally block still runs, so the file is closed and, if no data
            ' row was written, deleted.
            Throw New Exception("JY060011CV " & Exc.Message, Exc)

        Finally

            'File Close
            '-----------------------------------------------
            If bolOpenCsv = True Then
                ' Reached only when an exception came before the normal close. The writer has to
                ' be closed here before File.Delete below can remove the file.
                swA.Close()
            End If

            ' This runs on success and on failure alike. With zero data rows the header-only file
            ' is removed. Once at least one row has been written the file is kept, even if a later
            ' row raised an exception, and its row count goes into JISCNT. The And operator
            ' evaluates both sides, so File.Exists is called every time.
            If intWriteCnt = 0 And System.IO.File.Exists(pPATH) = True Then
                ' Only a header-only file reaches this delete. By this point the writer has been
                ' closed on both the normal path and the exception path, so the method holds no
                ' open handle on pPATH here.
                System.IO.File.Delete(pPATH)  'ファイルを削除する
            Else
                ' JISCNT keeps a running total across calls. Only this file's data rows are added,
                ' never the header. When the count is 0 and the file is already gone, 0 is added.
                JISCNT = JISCNT + intWriteCnt
            End If

            'RecordSet Clse
            '-----------------------------------------------
            If Not (drA Is Nothing) Then
                ' drA is still Nothing when the failure came before the query ran, which is why it
                ' is checked. The reader is released after the file has been closed or deleted.
                drA.Dispose()
            End If

        End Try
        ' Reached only when the Try block finished without an exception, because the Catch always
        ' rethrows.
        JY060011CV = True
    End Function

End Class
