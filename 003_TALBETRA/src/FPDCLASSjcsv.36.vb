' Writes a CSV export for one NENDO and one TCD by joining JISY07011 and JISY07012 row for row on
' NENDO, TCD and HCD. It keeps only DIV 12 rows with HCD from 300 to 887. JY060114CV builds the
' SQL as text, opens the output file in code page 932 and writes a fixed header. It then turns
' each reader row into one line whose field order must match that header. The file is deleted when
' no data row was written; otherwise the number of lines written is added to the shared JISCNT.
' Option Strict Off matters here, because reader values are used as Object in string comparisons,
' Replace and concatenation.
Option Explicit On
Option Strict Off

Imports System.Math
Imports System.Data.Odbc
Imports Microsoft.VisualBasic.DateAndTime
Imports System.Text
Imports System.IO
Imports System.Data.Common

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 picks the HCD filter. 0 keeps only the HCD equal to Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ), 1 keeps every HCD
    ''' whose 保険者マスタ row has SEL=1, and any other value matches no rows. pPATH is overwritten, not
    ''' appended to. pﾈﾝﾄﾞ is compared as quoted text, while the two number arguments go through
    ''' Val, so "13x" becomes 13 and "abc" becomes 0.
    ''' </summary>
    Public Function JY060114CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        '**********************************************************************************
        '   戻り値　：True=正常終了、False=エラー終了
        '**********************************************************************************
        Dim DBAccess As OdbcDataReader = Nothing
        ' Built by plain concatenation; the only values from outside are the three parameters and
        ' g選択, each embedded as described at the WHERE clause.
        Dim strSQL As String
        Dim strLine As String = ""
        ' Counts data lines only, not the header. The Finally block uses it to choose between
        ' deleting the file and adding to JISCNT.
        Dim recordCount As Integer = 0
        ' Opened before the Try, so a failure to create the file propagates directly, without the
        ' message wrap and without the Finally cleanup.
        Dim sw0 As StreamWriter
        ' True while sw0 is open and still needs a Close. The Finally block reads it so the writer
        ' is closed once on both the normal path and the error path.
        Dim bln出力対象 As Boolean

        bln出力対象 = False

        ' Every column gets a tb1_ or tb2_ alias, and the loop reads values only by these aliases,
        ' so renaming one here means renaming it in the matching DBAccess(...) call too.
        strSQL = "SELECT "
        ' TCD is selected only to build the Refer filter for 保険者名; it is never written as a field
        ' of its own.
        strSQL += " tb1.TCD As tb1_TCD"
        ' NENDO feeds the first field of each line, via GetWareki2.
        strSQL += ",tb1.NENDO As tb1_NENDO"
        ' HCD is written as 保険者番号 and is also part of the Refer filter for 保険者名.
        strSQL += ",tb1.HCD As tb1_HCD"
        strSQL += ",tb1.J1021 As tb1_J1021"
        strSQL += ",tb1.J1031 As tb1_J1031"
        ' Indexed columns come in blocks of four per two-digit index nn: J1040nn (quoted text),
        ' J1044nn (decimal truncated to four places), then J1041nn and J1045nn written raw.
        strSQL += ",tb1.J104001 As tb1_J104001"
        strSQL += ",tb1.J104401 As tb1_J104401"
        strSQL += ",tb1.J104101 As tb1_J104101"
        strSQL += ",tb1.J104501 As tb1_J104501"
        strSQL += ",tb1.J104002 As tb1_J104002"
        strSQL += ",tb1.J104402 As tb1_J104402"
        strSQL += ",tb1.J104102 As tb1_J104102"
        strSQL += ",tb1.J104502 As tb1_J104502"
        strSQL += ",tb1.J104003 As tb1_J104003"
        strSQL += ",tb1.J104403 As tb1_J104403"
        strSQL += ",tb1.J104103 As tb1_J104103"
        strSQL += ",tb1.J104503 As tb1_J104503"
        strSQL += ",tb1.J104004 As tb1_J104004"
        strSQL += ",tb1.J104404 As tb1_J104404"
        strSQL += ",tb1.J104104 As tb1_J104104"
        strSQL += ",tb1.J104504 As tb1_J104504"
        strSQL += ",tb1.J104005 As tb1_J104005"
        strSQL += ",tb1.J104405 As tb1_J104405"
        strSQL += ",tb1.J104105 As tb1_J104105"
        strSQL += ",tb1.J104505 As tb1_J104505"
        strSQL += ",tb1.J104006 As tb1_J104006"
        strSQL += ",tb1.J104406 As tb1_J104406"
        strSQL += ",tb1.J104106 As tb1_J104106"
        strSQL += ",tb1.J104506 As tb1_J104506"
        strSQL += ",tb1.J104007 As tb1_J104007"
        strSQL += ",tb1.J104407 As tb1_J104407"
        strSQL += ",tb1.J104107 As tb1_J104107"
        strSQL += ",tb1.J104507 As tb1_J104507"
        strSQL += ",tb1.J104008 As tb1_J104008"
        strSQL += ",tb1.J104408 As tb1_J104408"
        strSQL += ",tb1.J104108 As tb1_J104108"
        strSQL += ",tb1.J104508 As tb1_J104508"
        ' Index 09 closes the J1 blocks: 9 indices times 4 columns gives 36 indexed J1 columns.
        strSQL += ",tb1.J104009 As tb1_J104009"
        strSQL += ",tb1.J104409 As tb1_J104409"
        strSQL += ",tb1.J104109 As tb1_J104109"
        strSQL += ",tb1.J104509 As tb1_J104509"
        ' The four J1201..J1215 columns follow the indexed blocks and are written raw.
        strSQL += ",tb1.J1201 As tb1_J1201"
        strSQL += ",tb1.J1205 As tb1_J1205"
        strSQL += ",tb1.J1211 As tb1_J1211"
        strSQL += ",tb1.J1215 As tb1_J1215"
        ' The J2 group repeats the J1 layout exactly, also with indices 01 to 09.
        strSQL += ",tb1.J2021 As tb1_J2021"
        strSQL += ",tb1.J2031 As tb1_J2031"
        strSQL += ",tb1.J204001 As tb1_J204001"
        strSQL += ",tb1.J204401 As tb1_J204401"
        strSQL += ",tb1.J204101 As tb1_J204101"
        strSQL += ",tb1.J204501 As tb1_J204501"
        strSQL += ",tb1.J204002 As tb1_J204002"
        strSQL += ",tb1.J204402 As tb1_J204402"
        strSQL += ",tb1.J204102 As tb1_J204102"
        strSQL += ",tb1.J204502 As tb1_J204502"
        strSQL += ",tb1.J204003 As tb1_J204003"
        strSQL += ",tb1.J204403 As tb1_J204403"
        strSQL += ",tb1.J204103 As tb1_J204103"
        strSQL += ",tb1.J204503 As tb1_J204503"
        strSQL += ",tb1.J204004 As tb1_J204004"
        strSQL += ",tb1.J204404 As tb1_J204404"
        strSQL += ",tb1.J204104 As tb1_J204104"
        strSQL += ",tb1.J204504 As tb1_J204504"
        strSQL += ",tb1.J204005 As tb1_J204005"
        strSQL += ",tb1.J204405 As tb1_J204405"
        strSQL += ",tb1.J204105 As tb1_J204105"
        strSQL += ",tb1.J204505 As tb1_J204505"
        strSQL += ",tb1.J204006 As tb1_J204006"
        strSQL += ",tb1.J204406 As tb1_J204406"
        strSQL += ",tb1.J204106 As tb1_J204106"
        strSQL += ",tb1.J204506 As tb1_J204506"
        strSQL += ",tb1.J204007 As tb1_J204007"
        strSQL += ",tb1.J204407 As tb1_J204407"
        strSQL += ",tb1.J204107 As tb1_J204107"
        strSQL += ",tb1.J204507 As tb1_J204507"
        strSQL += ",tb1.J204008 As tb1_J204008"
        strSQL += ",tb1.J204408 As tb1_J204408"
        strSQL += ",tb1.J204108 As tb1_J204108"
        strSQL += ",tb1.J204508 As tb1_J204508"
        strSQL += ",tb1.J204009 As tb1_J204009"
        strSQL += ",tb1.J204409 As tb1_J204409"
        strSQL += ",tb1.J204109 As tb1_J204109"
        strSQL += ",tb1.J204509 As tb1_J204509"
        ' J2201..J2215 close the columns taken from tb1.
        strSQL += ",tb1.J2201 As tb1_J2201"
        strSQL += ",tb1.J2205 As tb1_J2205"
        strSQL += ",tb1.J2211 As tb1_J2211"
        strSQL += ",tb1.J2215 As tb1_J2215"
        ' The tb2 columns start here. J3 and J4 only have indices 01 to 07, so their sections hold
        ' 28 indexed columns instead of 36.
        strSQL += ",tb2.J3021 As tb2_J3021"
        strSQL += ",tb2.J3031 As tb2_J3031"
        strSQL += ",tb2.J304001 As tb2_J304001"
        strSQL += ",tb2.J304401 As tb2_J304401"
        strSQL += ",tb2.J304101 As tb2_J304101"
        strSQL += ",tb2.J304501 As tb2_J304501"
        strSQL += ",tb2.J304002 As tb2_J304002"
        strSQL += ",tb2.J304402 As tb2_J304402"
        strSQL += ",tb2.J304102 As tb2_J304102"
        strSQL += ",tb2.J304502 As tb2_J304502"
        strSQL += ",tb2.J304003 As tb2_J304003"
        strSQL += ",tb2.J304403 As tb2_J304403"
        strSQL += ",tb2.J304103 As tb2_J304103"
        strSQL += ",tb2.J304503 As tb2_J304503"
        strSQL += ",tb2.J304004 As tb2_J304004"
        strSQL += ",tb2.J304404 As tb2_J304404"
        strSQL += ",tb2.J304104 As tb2_J304104"
        strSQL += ",tb2.J304504 As tb2_J304504"
        strSQL += ",tb2.J304005 As tb2_J304005"
        strSQL += ",tb2.J304405 As tb2_J304405"
        strSQL += ",tb2.J304105 As tb2_J304105"
        strSQL += ",tb2.J304505 As tb2_J304505"
        strSQL += ",tb2.J304006 As tb2_J304006"
        strSQL += ",tb2.J304406 As tb2_J304406"
        strSQL += ",tb2.J304106 As tb2_J304106"
        strSQL += ",tb2.J304506 As tb2_J304506"
        strSQL += ",tb2.J304007 As tb2_J304007"
        strSQL += ",tb2.J304407 As tb2_J304407"
        strSQL += ",tb2.J304107 As tb2_J304107"
        strSQL += ",tb2.J304507 As tb2_J304507"
        ' J3201..J3215 follow the last J3 index and are written raw.
        strSQL += ",tb2.J3201 As tb2_J3201"
        strSQL += ",tb2.J3205 As tb2_J3205"
        strSQL += ",tb2.J3211 As tb2_J3211"
        strSQL += ",tb2.J3215 As tb2_J3215"
        ' J4 mirrors the J3 layout, with indices 01 to 07.
        strSQL += ",tb2.J4021 As tb2_J4021"
        strSQL += ",tb2.J4031 As tb2_J4031"
        strSQL += ",tb2.J404001 As tb2_J404001"
        strSQL += ",tb2.J404401 As tb2_J404401"
        strSQL += ",tb2.J404101 As tb2_J404101"
        strSQL += ",tb2.J404501 As tb2_J404501"
        strSQL += ",tb2.J404002 As tb2_J404002"
        strSQL += ",tb2.J404402 As tb2_J404402"
        strSQL += ",tb2.J404102 As tb2_J404102"
        strSQL += ",tb2.J404502 As tb2_J404502"
        strSQL += ",tb2.J404003 As tb2_J404003"
        strSQL += ",tb2.J404403 As tb2_J404403"
        strSQL += ",tb2.J404103 As tb2_J404103"
        strSQL += ",tb2.J404503 As tb2_J404503"
        strSQL += ",tb2.J404004 As tb2_J404004"
        strSQL += ",tb2.J404404 As tb2_J404404"
        strSQL += ",tb2.J404104 As tb2_J404104"
        strSQL += ",tb2.J404504 As tb2_J404504"
        strSQL += ",tb2.J404005 As tb2_J404005"
        strSQL += ",tb2.J404405 As tb2_J404405"
        strSQL += ",tb2.J404105 As tb2_J404105"
        strSQL += ",tb2.J404505 As tb2_J404505"
        strSQL += ",tb2.J404006 As tb2_J404006"
        strSQL += ",tb2.J404406 As tb2_J404406"
        strSQL += ",tb2.J404106 As tb2_J404106"
        strSQL += ",tb2.J404506 As tb2_J404506"
        strSQL += ",tb2.J404007 As tb2_J404007"
        strSQL += ",tb2.J404407 As tb2_J404407"
        strSQL += ",tb2.J404107 As tb2_J404107"
        strSQL += ",tb2.J404507 As tb2_J404507"
        strSQL += ",tb2.J4201 As tb2_J4201"
        strSQL += ",tb2.J4205 As tb2_J4205"
        strSQL += ",tb2.J4211 As tb2_J4211"
        strSQL += ",tb2.J4215 As tb2_J4215"
        ' J5211 and J5215 come from tb2 with no indexed J5 block in front of them.
        strSQL += ",tb2.J5211 As tb2_J5211"
        strSQL += ",tb2.J5215 As tb2_J5215"
        ' J1191..J5191 all come from tb2 and end each line, after the J5 columns, even though
        ' their names point at sections 1 to 5.
        strSQL += ",tb2.J1191 As tb2_J1191"
        strSQL += ",tb2.J2191 As tb2_J2191"
        strSQL += ",tb2.J3191 As tb2_J3191"
        strSQL += ",tb2.J4191 As tb2_J4191"
        strSQL += ",tb2.J5191 As tb2_J5191"
        ' JISY07011 supplies the key columns plus J1 and J2; JISY07012 supplies J3, J4, J5 and the
        ' ?191 columns.
        strSQL += " from JISY07011 As tb1 "
        ' An inner join on all three keys: a tb1 row without a matching tb2 row, or the reverse,
        ' produces no line at all.
        strSQL += " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' pﾈﾝﾄﾞ has its single quotes doubled before it goes into a string literal, and the number
        ' arguments go in as Val results. g選択 is inlined as a literal, so 0 turns the condition
        ' into 0=0 and 0=1, enabling only the fixed-HCD branch; 1 enables only the SEL=1 branch.
        ' AND binds tighter than OR, so each branch's conditions stay together. With no 保険者マスタ row
        ' the subquery yields NULL and the row is excluded. BETWEEN includes both 300 and 887.
        strSQL += " where tb1.NENDO='" + Replace(pﾈﾝﾄﾞ, "'", "''") + "' " & _
                                    " and  tb1.TCD=" + CStr(Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ)) + " " & _
                                    " and  ((tb1.HCD=" + CStr(Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)) + " " & _
                                    " and  " & g選択 & "=0 or " & _
                                    " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
                                    " and  HCD=tb1.HCD)=1 " & _
                                    " and  " & g選択 & "=1))" & _
                                    " and tb1.HCD between 300 and 887 " & _
                                    " and  tb1.DIV=12 " & _
                                    " and  tb2.DIV=12 "

        'ソート順の設定
        strSQL += " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Set before any work; True is assigned only at the end, after the Try block has finished.
        JY060114CV = False

        ' Code page 932 (Shift_JIS) applies to the whole file, header included.
        Dim enc As Encoding = Encoding.GetEncoding(932)
        ' Append=False truncates any existing file at pPATH.
        sw0 = New StreamWriter(pPATH, False, enc)
        ' Marked open right after creation, so an exception at any later step still reaches the
        ' Close in Finally.
        bln出力対象 = True
        Try
            ' Header labels are renumbered from the column names. The block for J104nn is labelled
            ' J10(03+nn)0, J10(03+nn)4, J10(03+nn)1, J10(03+nn)5, so J104003 appears under J1060
            ' and J104009 under J1120. The same rule applies to J2, J3 and J4. Adding a column
            ' means editing the SELECT, this header and the loop together.
            strLine = "" & _
                """年度"",""保険者番号"",""保険者名"",""J1021"",""J1031"",""J1040"",""J1044"",""J1041"",""J1045"",""J1050"",""J1054"",""J1051"",""J1055"",""J1060"",""J1064"",""J1061"",""J1065"",""J1070"",""J1074"",""J1071"",""J1075"",""J1080"",""J1084"",""J1081"",""J1085"",""J1090"",""J1094"",""J1091"",""J1095"",""J1100"",""J1104"",""J1101"",""J1105"",""J1110"",""J1114"",""J1111"",""J1115"",""J1120"",""J1124"",""J1121"",""J1125"",""J1201"",""J1205"",""J1211"",""J1215"",""J2021"",""J2031"",""J2040"",""J2044"",""J2041"",""J2045"",""J2050"",""J2054"",""J2051"",""J2055"",""J2060"",""J2064"",""J2061"",""J2065"",""J2070"",""J2074"",""J2071"",""J2075"",""J2080"",""J2084"",""J2081"",""J2085"",""J2090"",""J2094"",""J2091"",""J2095"",""J2100"",""J2104"",""J2101"",""J2105"",""J2110"",""J2114"",""J2111"",""J2115"",""J2120"",""J2124"",""J2121"",""J2125"",""J2201"",""J2205"",""J2211"",""J2215"",""J3021"",""J3031"",""J3040"",""J3044"",""J3041"",""J3045"",""J3050"",""J3054"",""J3051"",""J3055"",""J3060"",""J3064"",""J3061"",""J3065"",""J3070"",""J3074"",""J3071"",""J3075"",""J3080"",""J3084"",""J3081"",""J3085"",""J3090"",""J3094"",""J3091"",""J3095"",""J3100"",""J3104"",""J3101"",""J3105"",""J3201"",""J3205"",""J3211"",""J3215"",""J4021"",""J4031"",""J4040"",""J4044"",""J4041"",""J4045"",""J4050"",""J4054"",""J4051"",""J4055"",""J4060"",""J4064"",""J4061"",""J4065"",""J4070"",""J4074"",""J4071"",""J4075"",""J4080"",""J4084"",""J4081"",""J4085"",""J4090"",""J4094"",""J4091"",""J4095"",""J4100"",""J4104"",""J4101"",""J4105"",""J4201"",""J4205"",""J4211"",""J4215"",""J5211"",""J5215"",""J1191"",""J2191"",""J3191"",""J4191"",""J5191"""
            ' Written before the query runs, so an empty result leaves a header-only file until
            ' Finally deletes it.
            sw0.WriteLine(strLine)

            ' DBJ.ExecuteSql2 runs the assembled SQL and returns the reader that the loop consumes
            ' and Finally disposes.
            DBAccess = DBJ.ExecuteSql2(strSQL, -1)
            ' On an empty result nothing more is written and recordCount stays 0, which later
            ' causes the file to be deleted.
            If DBAccess.HasRows() = True Then
                ' Rows arrive sorted by NENDO, then HCD, and each one becomes one line in that
                ' order. 保険者名 comes from Refer on 保険者マスタ, filtered by this row's TCD and HCD.
                ' Refer is called twice per row: once to test for "" and once to get the value,
                ' which is then quoted.
                Do While DBAccess.Read() = True
                    ' Reset for each row. Fields follow four patterns. The year goes through
                    ' GetWareki2 with ggJJ年度 and is quoted. HCD is formatted with "000". Text
                    ' columns are quoted with inner quotes doubled, or left empty without quotes
                    ' when "". Decimal columns are truncated and padded to four places. All other
                    ' values are concatenated as they are.
                    strLine = ""

                    'レコードを取得
                    '年度
                    strLine = strLine + """" + GetWareki2(CStr(DBAccess("tb1_NENDO")), "ggJJ年度") + """"

                    '保険者番号
                    strLine = strLine & "," & Val(DBAccess("tb1_HCD")).ToString("000")

                    '保険者名
                    strLine = strLine & "," & If(Refer("保険者マスタ", "HNM", "TCD=" & DBAccess("tb1_TCD") & " AND " & "HCD" & "=" & DBAccess("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & DBAccess("tb1_TCD") & " AND " & "HCD" & "=" & DBAccess("tb1_HCD")), """", """""") & """", "")

                    'J1021
                    strLine = strLine & "," & DBAccess("tb1_J1021")
                    'J1031
                    strLine = strLine & "," & DBAccess("tb1_J1031")
                    'J1040
                    strLine = strLine & "," & If(DBAccess("tb1_J104001") <> "", """" & Replace(DBAccess("tb1_J104001"), """", """""") & """", "")
                    'J1044
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104401"))) * 10000) / 10000).ToString("0.0000")
                    'J1041
                    strLine = strLine & "," & DBAccess("tb1_J104101")
                    'J1045
                    strLine = strLine & "," & DBAccess("tb1_J104501")
                    'J1050
                    strLine = strLine & "," & If(DBAccess("tb1_J104002") <> "", """" & Replace(DBAccess("tb1_J104002"), """", """""") & """", "")
                    'J1054
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104402"))) * 10000) / 10000).ToString("0.0000")
                    'J1051
                    strLine = strLine & "," & DBAccess("tb1_J104102")
                    'J1055
                    strLine = strLine & "," & DBAccess("tb1_J104502")
                    'J1060
                    strLine = strLine & "," & If(DBAccess("tb1_J104003") <> "", """" & Replace(DBAccess("tb1_J104003"), """", """""") & """", "")
                    'J1064
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104403"))) * 10000) / 10000).ToString("0.0000")
                    'J1061
                    strLine = strLine & "," & DBAccess("tb1_J104103")
                    'J1065
                    strLine = strLine & "," & DBAccess("tb1_J104503")

                    'J1070
                    strLine = strLine & "," & If(DBAccess("tb1_J104004") <> "", """" & Replace(DBAccess("tb1_J104004"), """", """""") & """", "")
                    'J1074
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104404"))) * 10000) / 10000).ToString("0.0000")
                    'J1071
                    strLine = strLine & "," & DBAccess("tb1_J104104")
                    'J1075
                    strLine = strLine & "," & DBAccess("tb1_J104504")
                    'J1080
                    strLine = strLine & "," & If(DBAccess("tb1_J104005") <> "", """" & Replace(DBAccess("tb1_J104005"), """", """""") & """", "")
                    'J1084
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104405"))) * 10000) / 10000).ToString("0.0000")
                    'J1081
                    strLine = strLine & "," & DBAccess("tb1_J104105")
                    'J1085
                    strLine = strLine & "," & DBAccess("tb1_J104505")
                    'J1090
                    strLine = strLine & "," & If(DBAccess("tb1_J104006") <> "", """" & Replace(DBAccess("tb1_J104006"), """", """""") & """", "")
                    'J1094
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104406"))) * 10000) / 10000).ToString("0.0000")
                    'J1091
                    strLine = strLine & "," & DBAccess("tb1_J104106")
                    'J1095
                    strLine = strLine & "," & DBAccess("tb1_J104506")
                    'J1100
                    strLine = strLine & "," & If(DBAccess("tb1_J104007") <> "", """" & Replace(DBAccess("tb1_J104007"), """", """""") & """", "")
                    'J1104
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104407"))) * 10000) / 10000).ToString("0.0000")
                    'J1101
                    strLine = strLine & "," & DBAccess("tb1_J104107")
                    'J1105
                    strLine = strLine & "," & DBAccess("tb1_J104507")
                    'J1110
                    strLine = strLine & "," & If(DBAccess("tb1_J104008") <> "", """" & Replace(DBAccess("tb1_J104008"), """", """""") & """", "")
                    'J1114
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104408"))) * 10000) / 10000).ToString("0.0000")
                    'J1111
                    strLine = strLine & "," & DBAccess("tb1_J104108")
                    'J1115
                    strLine = strLine & "," & DBAccess("tb1_J104508")
                    'J1120
                    strLine = strLine & "," & If(DBAccess("tb1_J104009") <> "", """" & Replace(DBAccess("tb1_J104009"), """", """""") & """", "")
                    'J1124
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J104409"))) * 10000) / 10000).ToString("0.0000")
                    'J1121
                    strLine = strLine & "," & DBAccess("tb1_J104109")
                    'J1125
                    strLine = strLine & "," & DBAccess("tb1_J104509")
                    'J1201
                    strLine = strLine & "," & DBAccess("tb1_J1201")
                    'J1205
                    strLine = strLine & "," & DBAccess("tb1_J1205")
                    'J1211
                    strLine = strLine & "," & DBAccess("tb1_J1211")
                    'J1215
                    strLine = strLine & "," & DBAccess("tb1_J1215")

                    'J2021
                    strLine = strLine & "," & DBAccess("tb1_J2021")
                    'J2031
                    strLine = strLine & "," & DBAccess("tb1_J2031")
                    'J2040
                    strLine = strLine & "," & If(DBAccess("tb1_J204001") <> "", """" & Replace(DBAccess("tb1_J204001"), """", """""") & """", "")
                    'J2044
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204401"))) * 10000) / 10000).ToString("0.0000")
                    'J2041
                    strLine = strLine & "," & DBAccess("tb1_J204101")
                    'J2045
                    strLine = strLine & "," & DBAccess("tb1_J204501")
                    'J2050
                    strLine = strLine & "," & If(DBAccess("tb1_J204002") <> "", """" & Replace(DBAccess("tb1_J204002"), """", """""") & """", "")
                    'J2054
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204402"))) * 10000) / 10000).ToString("0.0000")
                    'J2051
                    strLine = strLine & "," & DBAccess("tb1_J204102")
                    'J2055
                    strLine = strLine & "," & DBAccess("tb1_J204502")
                    'J2060
                    strLine = strLine & "," & If(DBAccess("tb1_J204003") <> "", """" & Replace(DBAccess("tb1_J204003"), """", """""") & """", "")
                    'J2064
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204403"))) * 10000) / 10000).ToString("0.0000")
                    'J2061
                    strLine = strLine & "," & DBAccess("tb1_J204103")
                    'J2065
                    strLine = strLine & "," & DBAccess("tb1_J204503")

                    'J2070
                    strLine = strLine & "," & If(DBAccess("tb1_J204004") <> "", """" & Replace(DBAccess("tb1_J204004"), """", """""") & """", "")
                    'J2074
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204404"))) * 10000) / 10000).ToString("0.0000")
                    'J2071
                    strLine = strLine & "," & DBAccess("tb1_J204104")
                    'J2075
                    strLine = strLine & "," & DBAccess("tb1_J204504")
                    'J2080
                    strLine = strLine & "," & If(DBAccess("tb1_J204005") <> "", """" & Replace(DBAccess("tb1_J204005"), """", """""") & """", "")
                    'J2084
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204405"))) * 10000) / 10000).ToString("0.0000")
                    'J2081
                    strLine = strLine & "," & DBAccess("tb1_J204105")
                    'J2085
                    strLine = strLine & "," & DBAccess("tb1_J204505")
                    'J2090
                    strLine = strLine & "," & If(DBAccess("tb1_J204006") <> "", """" & Replace(DBAccess("tb1_J204006"), """", """""") & """", "")
                    'J2094
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204406"))) * 10000) / 10000).ToString("0.0000")
                    'J2091
                    strLine = strLine & "," & DBAccess("tb1_J204106")
                    'J2095
                    strLine = strLine & "," & DBAccess("tb1_J204506")
                    'J2100
                    strLine = strLine & "," & If(DBAccess("tb1_J204007") <> "", """" & Replace(DBAccess("tb1_J204007"), """", """""") & """", "")
                    'J2104
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204407"))) * 10000) / 10000).ToString("0.0000")
                    'J2101
                    strLine = strLine & "," & DBAccess("tb1_J204107")
                    'J2105
                    strLine = strLine & "," & DBAccess("tb1_J204507")
                    'J2110
                    strLine = strLine & "," & If(DBAccess("tb1_J204008") <> "", """" & Replace(DBAccess("tb1_J204008"), """", """""") & """", "")
                    'J2114
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204408"))) * 10000) / 10000).ToString("0.0000")
                    'J2111
                    strLine = strLine & "," & DBAccess("tb1_J204108")
                    'J2115
                    strLine = strLine & "," & DBAccess("tb1_J204508")
                    'J2120
                    strLine = strLine & "," & If(DBAccess("tb1_J204009") <> "", """" & Replace(DBAccess("tb1_J204009"), """", """""") & """", "")
                    'J2124
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb1_J204409"))) * 10000) / 10000).ToString("0.0000")
                    'J2121
                    strLine = strLine & "," & DBAccess("tb1_J204109")
                    'J2125
                    strLine = strLine & "," & DBAccess("tb1_J204509")
                    'J2201
                    strLine = strLine & "," & DBAccess("tb1_J2201")
                    'J2205
                    strLine = strLine & "," & DBAccess("tb1_J2205")
                    'J2211
                    strLine = strLine & "," & DBAccess("tb1_J2211")
                    'J2215
                    strLine = strLine & "," & DBAccess("tb1_J2215")

                    'J3021
                    strLine = strLine & "," & DBAccess("tb2_J3021")
                    'J3031
                    strLine = strLine & "," & DBAccess("tb2_J3031")
                    'J3040
                    strLine = strLine & "," & If(DBAccess("tb2_J304001") <> "", """" & Replace(DBAccess("tb2_J304001"), """", """""") & """", "")
                    'J3044
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304401"))) * 10000) / 10000).ToString("0.0000")
                    'J3041
                    strLine = strLine & "," & DBAccess("tb2_J304101")
                    'J3045
                    strLine = strLine & "," & DBAccess("tb2_J304501")
                    'J3050
                    strLine = strLine & "," & If(DBAccess("tb2_J304002") <> "", """" & Replace(DBAccess("tb2_J304002"), """", """""") & """", "")
                    'J3054
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304402"))) * 10000) / 10000).ToString("0.0000")
                    'J3051
                    strLine = strLine & "," & DBAccess("tb2_J304102")
                    'J3055
                    strLine = strLine & "," & DBAccess("tb2_J304502")
                    'J3060
                    strLine = strLine & "," & If(DBAccess("tb2_J304003") <> "", """" & Replace(DBAccess("tb2_J304003"), """", """""") & """", "")
                    'J3064
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304403"))) * 10000) / 10000).ToString("0.0000")
                    'J3061
                    strLine = strLine & "," & DBAccess("tb2_J304103")
                    'J3065
                    strLine = strLine & "," & DBAccess("tb2_J304503")

                    'J3070
                    strLine = strLine & "," & If(DBAccess("tb2_J304004") <> "", """" & Replace(DBAccess("tb2_J304004"), """", """""") & """", "")
                    'J3074
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304404"))) * 10000) / 10000).ToString("0.0000")
                    'J3071
                    strLine = strLine & "," & DBAccess("tb2_J304104")
                    'J3075
                    strLine = strLine & "," & DBAccess("tb2_J304504")
                    'J3080
                    strLine = strLine & "," & If(DBAccess("tb2_J304005") <> "", """" & Replace(DBAccess("tb2_J304005"), """", """""") & """", "")
                    'J3084
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304405"))) * 10000) / 10000).ToString("0.0000")
                    'J3081
                    strLine = strLine & "," & DBAccess("tb2_J304105")
                    'J3085
                    strLine = strLine & "," & DBAccess("tb2_J304505")
                    'J3090
                    strLine = strLine & "," & If(DBAccess("tb2_J304006") <> "", """" & Replace(DBAccess("tb2_J304006"), """", """""") & """", "")
                    'J3094
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304406"))) * 10000) / 10000).ToString("0.0000")
                    'J3091
                    strLine = strLine & "," & DBAccess("tb2_J304106")
                    'J3095
                    strLine = strLine & "," & DBAccess("tb2_J304506")
                    'J3100
                    strLine = strLine & "," & If(DBAccess("tb2_J304007") <> "", """" & Replace(DBAccess("tb2_J304007"), """", """""") & """", "")
                    'J3104
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J304407"))) * 10000) / 10000).ToString("0.0000")
                    'J3101
                    strLine = strLine & "," & DBAccess("tb2_J304107")
                    'J3105
                    strLine = strLine & "," & DBAccess("tb2_J304507")

                    'J3201
                    strLine = strLine & "," & DBAccess("tb2_J3201")
                    'J3205
                    strLine = strLine & "," & DBAccess("tb2_J3205")
                    'J3211
                    strLine = strLine & "," & DBAccess("tb2_J3211")
                    'J3215
                    strLine = strLine & "," & DBAccess("tb2_J3215")

                    'J4021
                    strLine = strLine & "," & DBAccess("tb2_J4021")
                    'J4031
                    strLine = strLine & "," & DBAccess("tb2_J4031")
                    'J4040
                    strLine = strLine & "," & If(DBAccess("tb2_J404001") <> "", """" & Replace(DBAccess("tb2_J404001"), """", """""") & """", "")
                    'J4044
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404401"))) * 10000) / 10000).ToString("0.0000")
                    'J4041
                    strLine = strLine & "," & DBAccess("tb2_J404101")
                    'J4045
                    strLine = strLine & "," & DBAccess("tb2_J404501")
                    'J4050
                    strLine = strLine & "," & If(DBAccess("tb2_J404002") <> "", """" & Replace(DBAccess("tb2_J404002"), """", """""") & """", "")
                    'J4054
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404402"))) * 10000) / 10000).ToString("0.0000")
                    'J4051
                    strLine = strLine & "," & DBAccess("tb2_J404102")
                    'J4055
                    strLine = strLine & "," & DBAccess("tb2_J404502")
                    'J4060
                    strLine = strLine & "," & If(DBAccess("tb2_J404003") <> "", """" & Replace(DBAccess("tb2_J404003"), """", """""") & """", "")
                    'J4064
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404403"))) * 10000) / 10000).ToString("0.0000")
                    'J4061
                    strLine = strLine & "," & DBAccess("tb2_J404103")
                    'J4065
                    strLine = strLine & "," & DBAccess("tb2_J404503")

                    'J4070
                    strLine = strLine & "," & If(DBAccess("tb2_J404004") <> "", """" & Replace(DBAccess("tb2_J404004"), """", """""") & """", "")
                    'J4074
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404404"))) * 10000) / 10000).ToString("0.0000")
                    'J4071
                    strLine = strLine & "," & DBAccess("tb2_J404104")
                    'J4075
                    strLine = strLine & "," & DBAccess("tb2_J404504")
                    'J4080
                    strLine = strLine & "," & If(DBAccess("tb2_J404005") <> "", """" & Replace(DBAccess("tb2_J404005"), """", """""") & """", "")
                    'J4084
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404405"))) * 10000) / 10000).ToString("0.0000")
                    'J4081
                    strLine = strLine & "," & DBAccess("tb2_J404105")
                    'J4085
                    strLine = strLine & "," & DBAccess("tb2_J404505")
                    'J4090
                    strLine = strLine & "," & If(DBAccess("tb2_J404006") <> "", """" & Replace(DBAccess("tb2_J404006"), """", """""") & """", "")
                    'J4094
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404406"))) * 10000) / 10000).ToString("0.0000")
                    'J4091
                    strLine = strLine & "," & DBAccess("tb2_J404106")
                    'J4095
                    strLine = strLine & "," & DBAccess("tb2_J404506")
                    'J4100
                    strLine = strLine & "," & If(DBAccess("tb2_J404007") <> "", """" & Replace(DBAccess("tb2_J404007"), """", """""") & """", "")
                    'J4104
                    strLine = strLine & "," & (Fix(Decimal.Parse(CStr(DBAccess("tb2_J404407"))) * 10000) / 10000).ToString("0.0000")
                    'J4101
                    strLine = strLine & "," & DBAccess("tb2_J404107")
                    'J4105
                    strLine = strLine & "," & DBAccess("tb2_J404507")

                    'J4201
                    strLine = strLine & "," & DBAccess("tb2_J4201")
                    'J4205
                    strLine = strLine & "," & DBAccess("tb2_J4205")
                    'J4211
                    strLine = strLine & "," & DBAccess("tb2_J4211")
                    'J4215
                    strLine = strLine & "," & DBAccess("tb2_J4215")

                    'J5211
                    strLine = strLine & "," & DBAccess("tb2_J5211")
                    'J5215
                    strLine = strLine & "," & DBAccess("tb2_J5215")
                    'J1191
                    strLine = strLine & "," & DBAccess("tb2_J1191")
                    'J2191
                    strLine = strLine & "," & DBAccess("tb2_J2191")
                    'J3191
                    strLine = strLine & "," & DBAccess("tb2_J3191")
                    'J4191
                    strLine = strLine & "," & DBAccess("tb2_J4191")
                    'J5191
                    strLine = strLine & "," & DBAccess("tb2_J5191")
                    ' Decimal fields use Fix(x * 10000) / 10000. For 1.23456, that gives 12345.6,
                    ' then Fix gives 12345, which prints as 1.2345. Fix cuts toward zero, so
                    ' -1.23456 gives -1.2345, and 2 prints as 2.0000. A value that Decimal.Parse
                    ' cannot read throws and ends the export through the Catch. A text value ab"c
                    ' is written as "ab""c". The finished line passes through CNM_CUT before it is
                    ' written.
                    sw0.WriteLine(CNM_CUT(strLine))
                    ' Incremented only after a line is written, so an exception part-way through a
                    ' row leaves the count at the rows fully written.
                    recordCount += 1
                Loop
            End If
            'クローズ
            sw0.Close()
            ' Cleared after the normal Close so the Finally block does not close the writer a
            ' second time.
            bln出力対象 = False
        Catch ex As Exception
            ' Wraps any failure with the method name put in front of the message and keeps the
            ' original as the inner exception. The exception leaves the method, so the caller gets
            ' an exception rather than a False return; Finally runs first.
            Throw New Exception("JY060114CV " & ex.Message, ex)
        Finally
            'クローズ
            If bln出力対象 = True Then
                ' Reached only when the Try block exited before its own Close, that is, on an
                ' exception. Close flushes what was written and releases the file.
                sw0.Close()
            End If
            '対象レコードなしの場合
            If recordCount = 0 And System.IO.File.Exists(pPATH) = True Then
                ' With no data rows the file holds at most the header, so it is removed; this also
                ' happens after an error hit before the first row. When rows were written, the
                ' file is kept, even a partial one, and JISCNT still grows by recordCount.
                System.IO.File.Delete(pPATH)
            Else '対象レコードありの場合
                'Publicの件数にレコードカウントの値を加算
                JISCNT = JISCNT + recordCount
            End If
            ' DBAccess is still Nothing when the exception came before or from ExecuteSql2, hence
            ' the check.
            If Not DBAccess Is Nothing Then DBAccess.Dispose()
        End Try

        ' Reached only when the Try block completed without an exception.
        JY060114CV = True

    End Function
End Class
