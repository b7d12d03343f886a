' Exports one year's figures for one prefecture code to a CSV file: a query joins JISY07011 and
' JISY07012 row by row, and the method writes them under a fixed header. The caller passes the
' output path, the year, the prefecture code and an insurer code, plus a selection flag that picks
' between that single insurer and every insurer flagged in 保険者マスタ. Each joined row becomes one CSV
' line, with text fields quoted and rate fields truncated to four decimals. The shared JISCNT
' counter grows by the rows written. A run that writes no data rows deletes its file, so the
' caller must check the file or JISCNT, not the return value.
Option Strict Off
Imports System.IO
Imports System.Web
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' g選択 = 0 exports only the insurer in pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択 = 1 exports every insurer whose master
    ''' row has SEL = 1; any other value matches no rows. pPATH is overwritten, and the header, SQL
    ''' SELECT list and per-row builder below must keep the same column order, so adding a column
    ''' means editing all three.
    ''' </summary>
    Public Function JY06011CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Starts as Nothing so the Finally block can tell whether the query ever ran before it
        ' disposes the reader.
        Dim reader1 As OdbcDataReader = Nothing
        Dim strsql As String = ""
        Dim strLine As String = ""
        ' True only while the writer is open and not yet closed by the normal path, so Finally
        ' closes it just once after an exception.
        Dim wclose As Boolean = False
        ' Counts the data rows written. Finally uses it to choose between deleting the file and
        ' adding to JISCNT.
        Dim ReadCnt As Integer = 0

        ' Every column gets an alias with a tb1_ or tb2_ prefix, so the reader lookups below can
        ' find each value by name no matter which table it came from.
        strsql = "SELECT "
        ' TCD is selected only to build the insurer-name lookup for each row. It is not written as
        ' a CSV field.
        strsql &= " tb1.TCD As tb1_TCD"
        strsql &= ",tb1.NENDO As tb1_NENDO"
        strsql &= ",tb1.HCD As tb1_HCD"
        strsql &= ",tb1.J1021 As tb1_J1021"
        strsql &= ",tb1.J1031 As tb1_J1031"
        ' From here, tb1 holds nine repeated groups of four columns per block (suffixes 01 to 09):
        ' a text column, a plain value, a decimal rate and a plain value. The row builder treats
        ' each of the four positions in its own way.
        strsql &= ",tb1.J104001 As tb1_J104001"
        strsql &= ",tb1.J104101 As tb1_J104101"
        strsql &= ",tb1.J104401 As tb1_J104401"
        strsql &= ",tb1.J104501 As tb1_J104501"
        strsql &= ",tb1.J104002 As tb1_J104002"
        strsql &= ",tb1.J104102 As tb1_J104102"
        strsql &= ",tb1.J104402 As tb1_J104402"
        strsql &= ",tb1.J104502 As tb1_J104502"
        strsql &= ",tb1.J104003 As tb1_J104003"
        strsql &= ",tb1.J104103 As tb1_J104103"
        strsql &= ",tb1.J104403 As tb1_J104403"
        strsql &= ",tb1.J104503 As tb1_J104503"
        strsql &= ",tb1.J104004 As tb1_J104004"
        strsql &= ",tb1.J104104 As tb1_J104104"
        strsql &= ",tb1.J104404 As tb1_J104404"
        strsql &= ",tb1.J104504 As tb1_J104504"
        strsql &= ",tb1.J104005 As tb1_J104005"
        strsql &= ",tb1.J104105 As tb1_J104105"
        strsql &= ",tb1.J104405 As tb1_J104405"
        strsql &= ",tb1.J104505 As tb1_J104505"
        strsql &= ",tb1.J104006 As tb1_J104006"
        strsql &= ",tb1.J104106 As tb1_J104106"
        strsql &= ",tb1.J104406 As tb1_J104406"
        strsql &= ",tb1.J104506 As tb1_J104506"
        strsql &= ",tb1.J104007 As tb1_J104007"
        strsql &= ",tb1.J104107 As tb1_J104107"
        strsql &= ",tb1.J104407 As tb1_J104407"
        strsql &= ",tb1.J104507 As tb1_J104507"
        strsql &= ",tb1.J104008 As tb1_J104008"
        strsql &= ",tb1.J104108 As tb1_J104108"
        strsql &= ",tb1.J104408 As tb1_J104408"
        strsql &= ",tb1.J104508 As tb1_J104508"
        strsql &= ",tb1.J104009 As tb1_J104009"
        strsql &= ",tb1.J104109 As tb1_J104109"
        strsql &= ",tb1.J104409 As tb1_J104409"
        strsql &= ",tb1.J104509 As tb1_J104509"
        ' Four single columns close the J1 block, and the J2 block repeats the same nine-group
        ' layout.
        strsql &= ",tb1.J1201 As tb1_J1201"
        strsql &= ",tb1.J1205 As tb1_J1205"
        strsql &= ",tb1.J1211 As tb1_J1211"
        strsql &= ",tb1.J1215 As tb1_J1215"
        strsql &= ",tb1.J2021 As tb1_J2021"
        strsql &= ",tb1.J2031 As tb1_J2031"
        strsql &= ",tb1.J204001 As tb1_J204001"
        strsql &= ",tb1.J204101 As tb1_J204101"
        strsql &= ",tb1.J204401 As tb1_J204401"
        strsql &= ",tb1.J204501 As tb1_J204501"
        strsql &= ",tb1.J204002 As tb1_J204002"
        strsql &= ",tb1.J204102 As tb1_J204102"
        strsql &= ",tb1.J204402 As tb1_J204402"
        strsql &= ",tb1.J204502 As tb1_J204502"
        strsql &= ",tb1.J204003 As tb1_J204003"
        strsql &= ",tb1.J204103 As tb1_J204103"
        strsql &= ",tb1.J204403 As tb1_J204403"
        strsql &= ",tb1.J204503 As tb1_J204503"
        strsql &= ",tb1.J204004 As tb1_J204004"
        strsql &= ",tb1.J204104 As tb1_J204104"
        strsql &= ",tb1.J204404 As tb1_J204404"
        strsql &= ",tb1.J204504 As tb1_J204504"
        strsql &= ",tb1.J204005 As tb1_J204005"
        strsql &= ",tb1.J204105 As tb1_J204105"
        strsql &= ",tb1.J204405 As tb1_J204405"
        strsql &= ",tb1.J204505 As tb1_J204505"
        strsql &= ",tb1.J204006 As tb1_J204006"
        strsql &= ",tb1.J204106 As tb1_J204106"
        strsql &= ",tb1.J204406 As tb1_J204406"
        strsql &= ",tb1.J204506 As tb1_J204506"
        strsql &= ",tb1.J204007 As tb1_J204007"
        strsql &= ",tb1.J204107 As tb1_J204107"
        strsql &= ",tb1.J204407 As tb1_J204407"
        strsql &= ",tb1.J204507 As tb1_J204507"
        strsql &= ",tb1.J204008 As tb1_J204008"
        strsql &= ",tb1.J204108 As tb1_J204108"
        strsql &= ",tb1.J204408 As tb1_J204408"
        strsql &= ",tb1.J204508 As tb1_J204508"
        strsql &= ",tb1.J204009 As tb1_J204009"
        strsql &= ",tb1.J204109 As tb1_J204109"
        strsql &= ",tb1.J204409 As tb1_J204409"
        strsql &= ",tb1.J204509 As tb1_J204509"
        strsql &= ",tb1.J2201 As tb1_J2201"
        strsql &= ",tb1.J2205 As tb1_J2205"
        strsql &= ",tb1.J2211 As tb1_J2211"
        strsql &= ",tb1.J2215 As tb1_J2215"
        ' tb2 holds the J3 and J4 blocks, with only seven groups each (suffixes 01 to 07) against
        ' nine in tb1.
        strsql &= ",tb2.J3021 As tb2_J3021"
        strsql &= ",tb2.J3031 As tb2_J3031"
        strsql &= ",tb2.J304001 As tb2_J304001"
        strsql &= ",tb2.J304101 As tb2_J304101"
        strsql &= ",tb2.J304401 As tb2_J304401"
        strsql &= ",tb2.J304501 As tb2_J304501"
        strsql &= ",tb2.J304002 As tb2_J304002"
        strsql &= ",tb2.J304102 As tb2_J304102"
        strsql &= ",tb2.J304402 As tb2_J304402"
        strsql &= ",tb2.J304502 As tb2_J304502"
        strsql &= ",tb2.J304003 As tb2_J304003"
        strsql &= ",tb2.J304103 As tb2_J304103"
        strsql &= ",tb2.J304403 As tb2_J304403"
        strsql &= ",tb2.J304503 As tb2_J304503"
        strsql &= ",tb2.J304004 As tb2_J304004"
        strsql &= ",tb2.J304104 As tb2_J304104"
        strsql &= ",tb2.J304404 As tb2_J304404"
        strsql &= ",tb2.J304504 As tb2_J304504"
        strsql &= ",tb2.J304005 As tb2_J304005"
        strsql &= ",tb2.J304105 As tb2_J304105"
        strsql &= ",tb2.J304405 As tb2_J304405"
        strsql &= ",tb2.J304505 As tb2_J304505"
        strsql &= ",tb2.J304006 As tb2_J304006"
        strsql &= ",tb2.J304106 As tb2_J304106"
        strsql &= ",tb2.J304406 As tb2_J304406"
        strsql &= ",tb2.J304506 As tb2_J304506"
        strsql &= ",tb2.J304007 As tb2_J304007"
        strsql &= ",tb2.J304107 As tb2_J304107"
        strsql &= ",tb2.J304407 As tb2_J304407"
        strsql &= ",tb2.J304507 As tb2_J304507"
        strsql &= ",tb2.J3201 As tb2_J3201"
        strsql &= ",tb2.J3205 As tb2_J3205"
        strsql &= ",tb2.J3211 As tb2_J3211"
        strsql &= ",tb2.J3215 As tb2_J3215"
        strsql &= ",tb2.J4021 As tb2_J4021"
        strsql &= ",tb2.J4031 As tb2_J4031"
        strsql &= ",tb2.J404001 As tb2_J404001"
        strsql &= ",tb2.J404101 As tb2_J404101"
        strsql &= ",tb2.J404401 As tb2_J404401"
        strsql &= ",tb2.J404501 As tb2_J404501"
        strsql &= ",tb2.J404002 As tb2_J404002"
        strsql &= ",tb2.J404102 As tb2_J404102"
        strsql &= ",tb2.J404402 As tb2_J404402"
        strsql &= ",tb2.J404502 As tb2_J404502"
        strsql &= ",tb2.J404003 As tb2_J404003"
        strsql &= ",tb2.J404103 As tb2_J404103"
        strsql &= ",tb2.J404403 As tb2_J404403"
        strsql &= ",tb2.J404503 As tb2_J404503"
        strsql &= ",tb2.J404004 As tb2_J404004"
        strsql &= ",tb2.J404104 As tb2_J404104"
        strsql &= ",tb2.J404404 As tb2_J404404"
        strsql &= ",tb2.J404504 As tb2_J404504"
        strsql &= ",tb2.J404005 As tb2_J404005"
        strsql &= ",tb2.J404105 As tb2_J404105"
        strsql &= ",tb2.J404405 As tb2_J404405"
        strsql &= ",tb2.J404505 As tb2_J404505"
        strsql &= ",tb2.J404006 As tb2_J404006"
        strsql &= ",tb2.J404106 As tb2_J404106"
        strsql &= ",tb2.J404406 As tb2_J404406"
        strsql &= ",tb2.J404506 As tb2_J404506"
        strsql &= ",tb2.J404007 As tb2_J404007"
        strsql &= ",tb2.J404107 As tb2_J404107"
        strsql &= ",tb2.J404407 As tb2_J404407"
        strsql &= ",tb2.J404507 As tb2_J404507"
        strsql &= ",tb2.J4201 As tb2_J4201"
        strsql &= ",tb2.J4205 As tb2_J4205"
        strsql &= ",tb2.J4211 As tb2_J4211"
        strsql &= ",tb2.J4215 As tb2_J4215"
        ' The trailing J5 and J*191 columns follow the J4 block. They are output as they are, at
        ' the end of each line.
        strsql &= ",tb2.J5211 As tb2_J5211"
        strsql &= ",tb2.J5215 As tb2_J5215"
        strsql &= ",tb2.J1191 As tb2_J1191"
        strsql &= ",tb2.J2191 As tb2_J2191"
        strsql &= ",tb2.J3191 As tb2_J3191"
        strsql &= ",tb2.J4191 As tb2_J4191"
        strsql &= ",tb2.J5191 As tb2_J5191"
        ' Only year/prefecture/insurer combinations that exist in both tables appear, because the
        ' join matches all three keys.
        strsql &= " from JISY07011 As tb1 "
        strsql &= " inner join JISY07012 As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' The year goes in as a quoted literal with its single quotes doubled. The prefecture and
        ' insurer codes go through Val, so non-numeric text becomes 0 and "12a" becomes 12. AND
        ' binds tighter than OR, so the condition is (HCD = insurer AND g選択 = 0) OR (SEL = 1 AND
        ' g選択 = 1). For example, g選択 = 0 with "305" gives "HCD=305 and 0=0 or ... and 0=1", which
        ' selects insurer 305 alone. An insurer with no master row makes the subquery NULL and is
        ' left out. Both tables must also have DIV = 0, and HCD must lie between 300 and 887.
        strsql &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " & _
            " and " & _
            " tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " & _
            " and " & _
            " (" & _
            "(tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & "  and  " & g選択 & "=0" & _
            " or " & _
            " (select SEL from 保険者マスタ where TCD=tb1.TCD " & _
            " and " & _
            " HCD=tb1.HCD)=1" & _
            "  and  " & _
            g選択 & "=1" & _
            ")" & _
            ") " & _
            "and tb1.HCD between 300 and 887 " & _
            " and " & _
            " tb1.DIV=00" & _
            " and " & _
            " tb2.DIV=00 "

        ' Sorting by year and then insurer code puts the CSV lines in ascending insurer order.
        strsql &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' This value is replaced by True at the end. Any failure leaves by the rethrow in Catch,
        ' so callers never see False.
        JY06011CV = False
        ' Code page 932 is the Windows Japanese (Shift_JIS) encoding. The file is written in it,
        ' not in UTF-8.
        Dim enc As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The writer is created before the Try, so a bad path throws without the method-name
        ' prefix, and Finally does not run for that failure. Passing False overwrites any existing
        ' file.
        Dim objWrite As StreamWriter = New StreamWriter(pPATH, False, enc)
        wclose = True
        '----------------------------------------------------------------
        '   内容　：ヘッダー作成
        '----------------------------------------------------------------
        Try

            ' The header is built once and holds three fixed labels, then one label per selected
            ' data column.
            strLine = ""
            ' Year, insurer number and insurer name match the first three fields of each data
            ' line. The selected TCD column has no header entry.
            strLine &= """年度"""
            strLine &= ",""保険者番号"""
            strLine &= ",""保険者名"""
            strLine &= ",""J1021"""
            strLine &= ",""J1031"""
            ' Group labels are renumbered rather than copied from the column names. Group suffix n
            ' maps to J1(4+n-1)x, so J104001/J104101/J104401/J104501 become
            ' J1040/J1041/J1044/J1045, and suffix 03 becomes J1060/J1061/J1064/J1065.
            strLine &= ",""J1040"""
            strLine &= ",""J1041"""
            strLine &= ",""J1044"""
            strLine &= ",""J1045"""
            strLine &= ",""J1050"""
            strLine &= ",""J1051"""
            strLine &= ",""J1054"""
            strLine &= ",""J1055"""
            strLine &= ",""J1060"""
            strLine &= ",""J1061"""
            strLine &= ",""J1064"""
            strLine &= ",""J1065"""
            strLine &= ",""J1070"""
            strLine &= ",""J1071"""
            strLine &= ",""J1074"""
            strLine &= ",""J1075"""
            strLine &= ",""J1080"""
            strLine &= ",""J1081"""
            strLine &= ",""J1084"""
            strLine &= ",""J1085"""
            strLine &= ",""J1090"""
            strLine &= ",""J1091"""
            strLine &= ",""J1094"""
            strLine &= ",""J1095"""
            strLine &= ",""J1100"""
            strLine &= ",""J1101"""
            strLine &= ",""J1104"""
            strLine &= ",""J1105"""
            strLine &= ",""J1110"""
            strLine &= ",""J1111"""
            strLine &= ",""J1114"""
            strLine &= ",""J1115"""
            strLine &= ",""J1120"""
            strLine &= ",""J1121"""
            strLine &= ",""J1124"""
            strLine &= ",""J1125"""
            strLine &= ",""J1201"""
            strLine &= ",""J1205"""
            strLine &= ",""J1211"""
            strLine &= ",""J1215"""
            strLine &= ",""J2021"""
            strLine &= ",""J2031"""
            strLine &= ",""J2040"""
            strLine &= ",""J2041"""
            strLine &= ",""J2044"""
            strLine &= ",""J2045"""
            strLine &= ",""J2050"""
            strLine &= ",""J2051"""
            strLine &= ",""J2054"""
            strLine &= ",""J2055"""
            strLine &= ",""J2060"""
            strLine &= ",""J2061"""
            strLine &= ",""J2064"""
            strLine &= ",""J2065"""
            strLine &= ",""J2070"""
            strLine &= ",""J2071"""
            strLine &= ",""J2074"""
            strLine &= ",""J2075"""
            strLine &= ",""J2080"""
            strLine &= ",""J2081"""
            strLine &= ",""J2084"""
            strLine &= ",""J2085"""
            strLine &= ",""J2090"""
            strLine &= ",""J2091"""
            strLine &= ",""J2094"""
            strLine &= ",""J2095"""
            strLine &= ",""J2100"""
            strLine &= ",""J2101"""
            strLine &= ",""J2104"""
            strLine &= ",""J2105"""
            strLine &= ",""J2110"""
            strLine &= ",""J2111"""
            strLine &= ",""J2114"""
            strLine &= ",""J2115"""
            strLine &= ",""J2120"""
            strLine &= ",""J2121"""
            strLine &= ",""J2124"""
            strLine &= ",""J2125"""
            strLine &= ",""J2201"""
            strLine &= ",""J2205"""
            strLine &= ",""J2211"""
            strLine &= ",""J2215"""
            ' The J3 and J4 headers stop at J3105 and J4105 because tb2 has only seven groups.
            ' They must stay in step with the tb2 SELECT list.
            strLine &= ",""J3021"""
            strLine &= ",""J3031"""
            strLine &= ",""J3040"""
            strLine &= ",""J3041"""
            strLine &= ",""J3044"""
            strLine &= ",""J3045"""
            strLine &= ",""J3050"""
            strLine &= ",""J3051"""
            strLine &= ",""J3054"""
            strLine &= ",""J3055"""
            strLine &= ",""J3060"""
            strLine &= ",""J3061"""
            strLine &= ",""J3064"""
            strLine &= ",""J3065"""
            strLine &= ",""J3070"""
            strLine &= ",""J3071"""
            strLine &= ",""J3074"""
            strLine &= ",""J3075"""
            strLine &= ",""J3080"""
            strLine &= ",""J3081"""
            strLine &= ",""J3084"""
            strLine &= ",""J3085"""
            strLine &= ",""J3090"""
            strLine &= ",""J3091"""
            strLine &= ",""J3094"""
            strLine &= ",""J3095"""
            strLine &= ",""J3100"""
            strLine &= ",""J3101"""
            strLine &= ",""J3104"""
            strLine &= ",""J3105"""
            strLine &= ",""J3201"""
            strLine &= ",""J3205"""
            strLine &= ",""J3211"""
            strLine &= ",""J3215"""
            strLine &= ",""J4021"""
            strLine &= ",""J4031"""
            strLine &= ",""J4040"""
            strLine &= ",""J4041"""
            strLine &= ",""J4044"""
            strLine &= ",""J4045"""
            strLine &= ",""J4050"""
            strLine &= ",""J4051"""
            strLine &= ",""J4054"""
            strLine &= ",""J4055"""
            strLine &= ",""J4060"""
            strLine &= ",""J4061"""
            strLine &= ",""J4064"""
            strLine &= ",""J4065"""
            strLine &= ",""J4070"""
            strLine &= ",""J4071"""
            strLine &= ",""J4074"""
            strLine &= ",""J4075"""
            strLine &= ",""J4080"""
            strLine &= ",""J4081"""
            strLine &= ",""J4084"""
            strLine &= ",""J4085"""
            strLine &= ",""J4090"""
            strLine &= ",""J4091"""
            strLine &= ",""J4094"""
            strLine &= ",""J4095"""
            strLine &= ",""J4100"""
            strLine &= ",""J4101"""
            strLine &= ",""J4104"""
            strLine &= ",""J4105"""
            strLine &= ",""J4201"""
            strLine &= ",""J4205"""
            strLine &= ",""J4211"""
            strLine &= ",""J4215"""
            ' These last seven labels match the tb2 tail columns and close the header.
            strLine &= ",""J5211"""
            strLine &= ",""J5215"""
            strLine &= ",""J1191"""
            strLine &= ",""J2191"""
            strLine &= ",""J3191"""
            strLine &= ",""J4191"""
            strLine &= ",""J5191"""
            ' The header is written as it stands, while data lines go through CNM_CUT first.
            objWrite.WriteLine(strLine)
            '----------------------------------------------------------------
            '   内容　：データ読込み
            '----------------------------------------------------------------
            reader1 = DBJ.ExecuteSql2(strsql, -1)

            ' If there are no rows, only the header is in the file. ReadCnt then stays 0, and
            ' Finally deletes the file.
            If reader1.HasRows Then


                ' Each joined row yields exactly one CSV line, in the ORDER BY sequence.
                Do While (reader1.Read)

                    ' The header text is discarded here and strLine is reused for each data line.
                    strLine = ""

                    ' The year column is converted by GetWareki2 with the "ggJJ年度" pattern and
                    ' wrapped in double quotes.
                    strLine &= """" & GetWareki2(reader1("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val then format "000" pads to three digits. The query already limits HCD to
                    ' 300–887, so the value is normally written as is, e.g. 305 becomes "305".
                    strLine &= "," & Val(reader1("tb1_HCD")).ToString("000")

                    ' The insurer name is looked up by the row's TCD and HCD, and Refer is called
                    ' twice per row. A non-empty result is quoted with embedded double quotes
                    ' doubled, as CSV needs. An empty result leaves the field blank.
                    strLine &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & reader1("tb1_TCD") & " AND " & "HCD" & "=" & reader1("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & reader1("tb1_TCD") & " AND " & "HCD" & "=" & reader1("tb1_HCD")), """", """""") & """", "")
                    ' Plain numeric columns are appended as they are, with no quoting or
                    ' formatting.
                    strLine &= "," & reader1("tb1_J1021")
                    strLine &= "," & reader1("tb1_J1031")
                    ' The first column of each group is text. A non-empty value is wrapped in
                    ' double quotes with inner quotes doubled, e.g. ab"c becomes "ab""c". An empty
                    ' value gives an empty field.
                    strLine &= "," & If(reader1("tb1_J104001") <> "", """" & Replace(reader1("tb1_J104001"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104101")
                    ' The rate column is parsed as Decimal, multiplied by 10000, cut by Fix toward
                    ' zero, divided back and printed with four decimals. For example, 1.23456
                    ' gives 12345.6, then 12345, then "1.2345"; -1.23456 gives "-1.2345", and 2
                    ' gives "2.0000". Text that Decimal.Parse rejects throws and ends the export
                    ' through Catch.
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104401")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104501")
                    strLine &= "," & If(reader1("tb1_J104002") <> "", """" & Replace(reader1("tb1_J104002"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104102")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104402")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104502")
                    strLine &= "," & If(reader1("tb1_J104003") <> "", """" & Replace(reader1("tb1_J104003"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104103")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104403")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104503")
                    strLine &= "," & If(reader1("tb1_J104004") <> "", """" & Replace(reader1("tb1_J104004"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104104")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104404")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104504")
                    strLine &= "," & If(reader1("tb1_J104005") <> "", """" & Replace(reader1("tb1_J104005"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104105")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104405")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104505")
                    strLine &= "," & If(reader1("tb1_J104006") <> "", """" & Replace(reader1("tb1_J104006"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104106")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104406")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104506")
                    strLine &= "," & If(reader1("tb1_J104007") <> "", """" & Replace(reader1("tb1_J104007"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104107")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104407")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104507")
                    strLine &= "," & If(reader1("tb1_J104008") <> "", """" & Replace(reader1("tb1_J104008"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104108")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104408")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104508")
                    strLine &= "," & If(reader1("tb1_J104009") <> "", """" & Replace(reader1("tb1_J104009"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J104109")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J104409")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J104509")
                    ' The four single J1 columns after the groups are written unformatted.
                    strLine &= "," & reader1("tb1_J1201")
                    strLine &= "," & reader1("tb1_J1205")
                    strLine &= "," & reader1("tb1_J1211")
                    strLine &= "," & reader1("tb1_J1215")
                    ' The J2 block repeats the J1 pattern exactly: two plain columns, then nine
                    ' groups of text/plain/rate/plain.
                    strLine &= "," & reader1("tb1_J2021")
                    strLine &= "," & reader1("tb1_J2031")
                    strLine &= "," & If(reader1("tb1_J204001") <> "", """" & Replace(reader1("tb1_J204001"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204101")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204501")
                    strLine &= "," & If(reader1("tb1_J204002") <> "", """" & Replace(reader1("tb1_J204002"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204102")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204502")
                    strLine &= "," & If(reader1("tb1_J204003") <> "", """" & Replace(reader1("tb1_J204003"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204103")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204503")
                    strLine &= "," & If(reader1("tb1_J204004") <> "", """" & Replace(reader1("tb1_J204004"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204104")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204504")
                    strLine &= "," & If(reader1("tb1_J204005") <> "", """" & Replace(reader1("tb1_J204005"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204105")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204505")
                    strLine &= "," & If(reader1("tb1_J204006") <> "", """" & Replace(reader1("tb1_J204006"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204106")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204506")
                    strLine &= "," & If(reader1("tb1_J204007") <> "", """" & Replace(reader1("tb1_J204007"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204107")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204507")
                    strLine &= "," & If(reader1("tb1_J204008") <> "", """" & Replace(reader1("tb1_J204008"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204108")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204508")
                    strLine &= "," & If(reader1("tb1_J204009") <> "", """" & Replace(reader1("tb1_J204009"), """", """""") & """", "")
                    strLine &= "," & reader1("tb1_J204109")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb1_J204509")
                    ' The J2 single columns close the tb1 part of the line.
                    strLine &= "," & reader1("tb1_J2201")
                    strLine &= "," & reader1("tb1_J2205")
                    strLine &= "," & reader1("tb1_J2211")
                    strLine &= "," & reader1("tb1_J2215")
                    ' From here on values come from tb2, and the J3 block has only seven groups.
                    strLine &= "," & reader1("tb2_J3021")
                    strLine &= "," & reader1("tb2_J3031")
                    strLine &= "," & If(reader1("tb2_J304001") <> "", """" & Replace(reader1("tb2_J304001"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304101")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304501")
                    strLine &= "," & If(reader1("tb2_J304002") <> "", """" & Replace(reader1("tb2_J304002"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304102")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304502")
                    strLine &= "," & If(reader1("tb2_J304003") <> "", """" & Replace(reader1("tb2_J304003"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304103")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304503")
                    strLine &= "," & If(reader1("tb2_J304004") <> "", """" & Replace(reader1("tb2_J304004"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304104")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304504")
                    strLine &= "," & If(reader1("tb2_J304005") <> "", """" & Replace(reader1("tb2_J304005"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304105")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304505")
                    strLine &= "," & If(reader1("tb2_J304006") <> "", """" & Replace(reader1("tb2_J304006"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304106")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304506")
                    strLine &= "," & If(reader1("tb2_J304007") <> "", """" & Replace(reader1("tb2_J304007"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J304107")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J304507")
                    ' The J3 single columns follow its seventh group, matching the header's
                    ' J3201–J3215.
                    strLine &= "," & reader1("tb2_J3201")
                    strLine &= "," & reader1("tb2_J3205")
                    strLine &= "," & reader1("tb2_J3211")
                    strLine &= "," & reader1("tb2_J3215")
                    ' The J4 block is also seven groups, with the same text/plain/rate/plain
                    ' handling.
                    strLine &= "," & reader1("tb2_J4021")
                    strLine &= "," & reader1("tb2_J4031")
                    strLine &= "," & If(reader1("tb2_J404001") <> "", """" & Replace(reader1("tb2_J404001"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404101")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404401")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404501")
                    strLine &= "," & If(reader1("tb2_J404002") <> "", """" & Replace(reader1("tb2_J404002"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404102")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404402")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404502")
                    strLine &= "," & If(reader1("tb2_J404003") <> "", """" & Replace(reader1("tb2_J404003"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404103")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404403")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404503")
                    strLine &= "," & If(reader1("tb2_J404004") <> "", """" & Replace(reader1("tb2_J404004"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404104")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404404")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404504")
                    strLine &= "," & If(reader1("tb2_J404005") <> "", """" & Replace(reader1("tb2_J404005"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404105")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404405")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404505")
                    strLine &= "," & If(reader1("tb2_J404006") <> "", """" & Replace(reader1("tb2_J404006"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404106")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404406")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404506")
                    strLine &= "," & If(reader1("tb2_J404007") <> "", """" & Replace(reader1("tb2_J404007"), """", """""") & """", "")
                    strLine &= "," & reader1("tb2_J404107")
                    strLine &= "," & (Fix(Decimal.Parse(reader1("tb2_J404407")) * 10000) / 10000).ToString("0.0000")
                    strLine &= "," & reader1("tb2_J404507")
                    strLine &= "," & reader1("tb2_J4201")
                    strLine &= "," & reader1("tb2_J4205")
                    strLine &= "," & reader1("tb2_J4211")
                    strLine &= "," & reader1("tb2_J4215")
                    ' The J5 and J*191 columns are appended raw, matching the last seven header
                    ' labels.
                    strLine &= "," & reader1("tb2_J5211")
                    strLine &= "," & reader1("tb2_J5215")
                    strLine &= "," & reader1("tb2_J1191")
                    strLine &= "," & reader1("tb2_J2191")
                    strLine &= "," & reader1("tb2_J3191")
                    strLine &= "," & reader1("tb2_J4191")
                    strLine &= "," & reader1("tb2_J5191")
                    ' Only data lines pass through CNM_CUT before writing.
                    objWrite.WriteLine(CNM_CUT(strLine))
                    ' Counted only after the line is written, so a row that throws while being
                    ' built is not counted.
                    ReadCnt += 1
                Loop
            End If
            ' Closing here flushes the file on the normal path. wclose is then cleared so Finally
            ' does not close it a second time.
            objWrite.Close()
            wclose = False


        Catch ex As Exception
            ' The message gets the method name as a prefix and the original exception is kept as
            ' InnerException. Finally still runs before this propagates.
            Throw New Exception("JY06011CV " & ex.Message, ex)
        Finally
            ' Reached only when an exception skipped the normal close, so the partly written file
            ' is still flushed and released.
            If wclose = True Then
                objWrite.Close()
            End If
            ' With no data rows, the header-only file is removed. The writer has been closed by
            ' this point, so the delete can go ahead.
            If ReadCnt = 0 And System.IO.File.Exists(pPATH) = True Then
                '件数が0で、ファイルが存在する場合
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT accumulates across calls. After a failure partway through, the rows
                ' already written are still added and the partial file is kept before the
                ' exception propagates.
                JISCNT = JISCNT + ReadCnt
            End If
            ' The reader is disposed whether the loop finished or failed. It is set to Nothing so
            ' the check stays correct for any later use.
            If Not reader1 Is Nothing Then
                reader1.Dispose()
                reader1 = Nothing
            End If

        End Try

        ' True means only that no exception occurred. It is also returned when no rows matched and
        ' the file was deleted.
        JY06011CV = True

    End Function

End Class
