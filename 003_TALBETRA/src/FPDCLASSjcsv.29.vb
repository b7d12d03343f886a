' Exports joined rows from JISY07001A and JISY07002A for one year and one TCD value into a
' Shift-JIS CSV file at a path the caller gives. JY06005CV first builds the SQL text, then opens
' the file and writes a fixed header of 202 quoted labels. It then runs the query through
' DBJ.ExecuteSql2 and turns each returned row into one line of 202 fields, calling GetWareki2 for
' the year, Refer for the name and CNM_CUT on the finished line. It shares JISCNT with the rest of
' the class, adding to it the number of data rows written. The header must be written before the
' query runs, and the writer must be closed before Finally checks whether to delete the file.
Option Explicit On
Imports System.Data.Odbc
Imports System.Text

Partial Public Class FPDCLASSjcsv
    ''' <summary>
    ''' Writes the header and the matching rows to pPATH. It returns True whenever it returns at
    ''' all; every failure surfaces as an exception rather than as False.
    ''' </summary>
    Public Function JY06005CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String, ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean
        ' Stays Nothing until ExecuteSql2 returns, so when the query itself throws, the Finally
        ' block skips Dispose instead of calling it on nothing.
        Dim RS As OdbcDataReader = Nothing 'データリーダー
        ' Built in three appends: the column list with the join, then the filter, then the sort.
        ' Each later append begins with a space so the pieces do not run together.
        Dim strSQL As String = ""
        ' Holds one CSV line at a time: first the header, then each data row in turn. It is reset
        ' to empty before every row, so no field from the previous row can carry over.
        Dim strLINE As String = ""
        ' True only between opening the writer and its normal Close. Finally reads it to decide
        ' whether the writer still needs closing.
        Dim sw As Boolean = False
        ' Counts data lines actually written. It rises only after WriteLine returns, so a row
        ' whose conversion throws partway is not counted. A zero here means the file holds nothing
        ' but the header.
        Dim intCOUNT As Integer = 0
        ' The inner join exports only insurers that have a row in both tables for the same NENDO,
        ' TCD and HCD. The tb1_ and tb2_ aliases are the names the row builder reads by, so
        ' renaming an alias means renaming its lookup too. Column order in this SELECT does not
        ' affect the CSV; only the order of the row builder does.
        strSQL = "SELECT " & " tb1.TCD As tb1_TCD" & ",tb1.NENDO As tb1_NENDO" & ",tb1.HCD As tb1_HCD" & ",tb1.J1021 As tb1_J1021" & ",tb1.J1031 As tb1_J1031" & ",tb1.J104001 As tb1_J104001" & ",tb1.J104101 As tb1_J104101" & ",tb1.J104401 As tb1_J104401" & ",tb1.J104501 As tb1_J104501" & ",tb1.J104002 As tb1_J104002" & ",tb1.J104102 As tb1_J104102" & ",tb1.J104402 As tb1_J104402" & ",tb1.J104502 As tb1_J104502" & ",tb1.J104003 As tb1_J104003" & ",tb1.J104103 As tb1_J104103" & ",tb1.J104403 As tb1_J104403" & ",tb1.J104503 As tb1_J104503" & ",tb1.J104004 As tb1_J104004" & ",tb1.J104104 As tb1_J104104" & ",tb1.J104404 As tb1_J104404" & ",tb1.J104504 As tb1_J104504" & ",tb1.J104005 As tb1_J104005" & ",tb1.J104105 As tb1_J104105" & ",tb1.J104405 As tb1_J104405" & ",tb1.J104505 As tb1_J104505" & ",tb1.J104006 As tb1_J104006" & ",tb1.J104106 As tb1_J104106" & ",tb1.J104406 As tb1_J104406" & ",tb1.J104506 As tb1_J104506" & ",tb1.J104007 As tb1_J104007" & ",tb1.J104107 As tb1_J104107" & ",tb1.J104407 As tb1_J104407" & ",tb1.J104507 As tb1_J104507" & ",tb1.J104008 As tb1_J104008" & ",tb1.J104108 As tb1_J104108" & ",tb1.J104408 As tb1_J104408" & ",tb1.J104508 As tb1_J104508" & ",tb1.J104009 As tb1_J104009" & ",tb1.J104109 As tb1_J104109" & ",tb1.J104409 As tb1_J104409" & ",tb1.J104509 As tb1_J104509" & ",tb1.J104010 As tb1_J104010" & ",tb1.J104110 As tb1_J104110" & ",tb1.J104410 As tb1_J104410" & ",tb1.J104510 As tb1_J104510" & ",tb1.J104011 As tb1_J104011" & ",tb1.J104111 As tb1_J104111" & ",tb1.J104411 As tb1_J104411" & ",tb1.J104511 As tb1_J104511" & ",tb1.J104012 As tb1_J104012" & ",tb1.J104112 As tb1_J104112" & ",tb1.J104412 As tb1_J104412" & ",tb1.J104512 As tb1_J104512" & ",tb1.J104013 As tb1_J104013" & ",tb1.J104113 As tb1_J104113" & ",tb1.J104413 As tb1_J104413" & ",tb1.J104513 As tb1_J104513" & ",tb1.J104014 As tb1_J104014" & ",tb1.J104114 As tb1_J104114" & ",tb1.J104414 As tb1_J104414" & ",tb1.J104514 As tb1_J104514" & ",tb1.J104015 As tb1_J104015" & ",tb1.J104115 As tb1_J104115" & ",tb1.J104415 As tb1_J104415" & ",tb1.J104515 As tb1_J104515" & ",tb1.J1201 As tb1_J1201" & ",tb1.J1205 As tb1_J1205" & ",tb1.J1211 As tb1_J1211" & ",tb1.J1215 As tb1_J1215" & ",tb1.J2021 As tb1_J2021" & ",tb1.J2031 As tb1_J2031" & ",tb1.J204001 As tb1_J204001" & ",tb1.J204101 As tb1_J204101" & ",tb1.J204401 As tb1_J204401" & ",tb1.J204501 As tb1_J204501" & ",tb1.J204002 As tb1_J204002" & ",tb1.J204102 As tb1_J204102" & ",tb1.J204402 As tb1_J204402" & ",tb1.J204502 As tb1_J204502" & ",tb1.J204003 As tb1_J204003" & ",tb1.J204103 As tb1_J204103" & ",tb1.J204403 As tb1_J204403" & ",tb1.J204503 As tb1_J204503" & ",tb1.J204004 As tb1_J204004" & ",tb1.J204104 As tb1_J204104" & ",tb1.J204404 As tb1_J204404" & ",tb1.J204504 As tb1_J204504" & ",tb1.J204005 As tb1_J204005" & ",tb1.J204105 As tb1_J204105" & ",tb1.J204405 As tb1_J204405" & ",tb1.J204505 As tb1_J204505" & ",tb1.J204006 As tb1_J204006" & ",tb1.J204106 As tb1_J204106" & ",tb1.J204406 As tb1_J204406" & ",tb1.J204506 As tb1_J204506" & ",tb1.J204007 As tb1_J204007" & ",tb1.J204107 As tb1_J204107" & ",tb1.J204407 As tb1_J204407" & ",tb1.J204507 As tb1_J204507" & ",tb1.J204008 As tb1_J204008" & ",tb1.J204108 As tb1_J204108" & ",tb1.J204408 As tb1_J204408" & ",tb1.J204508 As tb1_J204508" & ",tb1.J204009 As tb1_J204009" & ",tb1.J204109 As tb1_J204109" & ",tb1.J204409 As tb1_J204409" & ",tb1.J204509 As tb1_J204509" & ",tb1.J2201 As tb1_J2201" & ",tb1.J2205 As tb1_J2205" & ",tb1.J2211 As tb1_J2211" & ",tb1.J2215 As tb1_J2215" & ",tb2.J3021 As tb2_J3021" & ",tb2.J3031 As tb2_J3031" & ",tb2.J304001 As tb2_J304001" & ",tb2.J304101 As tb2_J304101" & ",tb2.J304401 As tb2_J304401" & ",tb2.J304501 As tb2_J304501" & ",tb2.J304002 As tb2_J304002" & ",tb2.J304102 As tb2_J304102" & ",tb2.J304402 As tb2_J304402" & ",tb2.J304502 As tb2_J304502" & ",tb2.J304003 As tb2_J304003" & ",tb2.J304103 As tb2_J304103" & ",tb2.J304403 As tb2_J304403" & ",tb2.J304503 As tb2_J304503" & ",tb2.J304004 As tb2_J304004" & ",tb2.J304104 As tb2_J304104" & ",tb2.J304404 As tb2_J304404" & ",tb2.J304504 As tb2_J304504" & ",tb2.J304005 As tb2_J304005" & ",tb2.J304105 As tb2_J304105" & ",tb2.J304405 As tb2_J304405" & ",tb2.J304505 As tb2_J304505" & ",tb2.J304006 As tb2_J304006" & ",tb2.J304106 As tb2_J304106" & ",tb2.J304406 As tb2_J304406" & ",tb2.J304506 As tb2_J304506" & ",tb2.J304007 As tb2_J304007" & ",tb2.J304107 As tb2_J304107" & ",tb2.J304407 As tb2_J304407" & ",tb2.J304507 As tb2_J304507" & ",tb2.J304008 As tb2_J304008" & ",tb2.J304108 As tb2_J304108" & ",tb2.J304408 As tb2_J304408" & ",tb2.J304508 As tb2_J304508" & ",tb2.J304009 As tb2_J304009" & ",tb2.J304109 As tb2_J304109" & ",tb2.J304409 As tb2_J304409" & ",tb2.J304509 As tb2_J304509" & ",tb2.J3201 As tb2_J3201" & ",tb2.J3205 As tb2_J3205" & ",tb2.J3211 As tb2_J3211" & ",tb2.J3215 As tb2_J3215" & ",tb2.J4021 As tb2_J4021" & ",tb2.J4031 As tb2_J4031" & ",tb2.J404001 As tb2_J404001" & ",tb2.J404101 As tb2_J404101" & ",tb2.J404401 As tb2_J404401" & ",tb2.J404501 As tb2_J404501" & ",tb2.J404002 As tb2_J404002" & ",tb2.J404102 As tb2_J404102" & ",tb2.J404402 As tb2_J404402" & ",tb2.J404502 As tb2_J404502" & ",tb2.J404003 As tb2_J404003" & ",tb2.J404103 As tb2_J404103" & ",tb2.J404403 As tb2_J404403" & ",tb2.J404503 As tb2_J404503" & ",tb2.J404004 As tb2_J404004" & ",tb2.J404104 As tb2_J404104" & ",tb2.J404404 As tb2_J404404" & ",tb2.J404504 As tb2_J404504" & ",tb2.J404005 As tb2_J404005" & ",tb2.J404105 As tb2_J404105" & ",tb2.J404405 As tb2_J404405" & ",tb2.J404505 As tb2_J404505" & ",tb2.J404006 As tb2_J404006" & ",tb2.J404106 As tb2_J404106" & ",tb2.J404406 As tb2_J404406" & ",tb2.J404506 As tb2_J404506" & ",tb2.J404007 As tb2_J404007" & ",tb2.J404107 As tb2_J404107" & ",tb2.J404407 As tb2_J404407" & ",tb2.J404507 As tb2_J404507" & ",tb2.J404008 As tb2_J404008" & ",tb2.J404108 As tb2_J404108" & ",tb2.J404408 As tb2_J404408" & ",tb2.J404508 As tb2_J404508" & ",tb2.J404009 As tb2_J404009" & ",tb2.J404109 As tb2_J404109" & ",tb2.J404409 As tb2_J404409" & ",tb2.J404509 As tb2_J404509" & ",tb2.J4201 As tb2_J4201" & ",tb2.J4205 As tb2_J4205" & ",tb2.J4211 As tb2_J4211" & ",tb2.J4215 As tb2_J4215" & ",tb2.J5211 As tb2_J5211" & ",tb2.J5215 As tb2_J5215" & ",tb2.J1191 As tb2_J1191" & ",tb2.J2191 As tb2_J2191" & ",tb2.J3191 As tb2_J3191" & ",tb2.J4191 As tb2_J4191" & ",tb2.J5191 As tb2_J5191" & " from JISY07001A As tb1 " & " inner join JISY07002A As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' AND binds tighter than OR, so this reads as (HCD matches and g選択 is 0) or (the insurer's
        ' SEL in 保険者マスタ is 1 and g選択 is 1). A g選択 of 0 exports one insurer. A value of 1 exports
        ' every insurer flagged SEL=1. Any other value matches no rows, so only the header is
        ' written and the file is then deleted. The subquery must find at most one 保険者マスタ row per
        ' TCD and HCD, or the statement fails. TCD and HCD pass through Val, so text with no
        ' leading number becomes 0. The year is quoted, with any single quote doubled. The final
        ' between test keeps only insurer numbers 1 to 299, whatever the parameters say.
        strSQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
           & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
           & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
           & " and  " & g選択 & "=0 or " _
           & " (select SEL from 保険者マスタ where TCD=tb1.TCD " _
           & " and  HCD=tb1.HCD)=1 " _
           & " and  " & g選択 & "=1)) and tb1.HCD between 001 and 299 "
        ' NENDO is fixed by the WHERE clause, so rows come out in ascending HCD order.
        strSQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "
        ' No caller ever receives this False: the function either throws or reaches the True at
        ' the end.
        JY06005CV = False
        ' Code page 932 is Shift-JIS, which carries the Japanese header labels and insurer names.
        Dim _Encode As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' Opening with append set to False truncates any existing file at pPATH. The writer is
        ' created before Try, so if opening fails the exception is not wrapped, nothing is deleted
        ' and JISCNT is unchanged.
        Dim _FileWrite As New System.IO.StreamWriter(pPATH, False, _Encode)
        ' sw marks the writer as still open, so Finally closes it when an exception arrives before
        ' the normal Close.
        sw = True
        ' The writer already exists when this block starts, so every path out of it, normal or
        ' thrown, reaches the Finally that closes the writer, removes a header-only file and
        ' disposes the reader.
        Try
            strLINE = ""
            ' The header has 202 labels, and each data row must write 202 fields in the same
            ' order. Adding or moving a column means changing the SELECT, this header and the row
            ' builder together.
            strLINE &= """" & "年度" & """"
            ' Each data row fills this field with the HCD value padded to three digits and left
            ' unquoted, while every header label, this one included, is quoted.
            strLINE &= "," & """" & "保険者番号" & """"
            ' The data under this label comes from a Refer lookup on 保険者マスタ rather than from the
            ' joined tables, and it is escaped by doubling any double quote.
            strLINE &= "," & """" & "保険者名" & """"
            ' These two labels are the column names themselves, with no renumbering.
            strLINE &= "," & """" & "J1021" & """"
            strLINE &= "," & """" & "J1031" & """"
            ' Header labels do not match the column names. Column J104xnn is labeled J1, then nn+3
            ' as two digits, then x. For example, J104001 becomes J1040, and J104415 becomes J1184
            ' (15 + 3 = 18, suffix 4). The J2, J3 and J4 groups follow the same rule with nine
            ' groups each, ending at J2125, J3125 and J4125.
            strLINE &= "," & """" & "J1040" & """"
            ' Second label of the first group, from J104101: x is 1 and nn is 01, so nn+3 gives 04
            ' and the label becomes J1041.
            strLINE &= "," & """" & "J1041" & """"
            strLINE &= "," & """" & "J1044" & """"
            strLINE &= "," & """" & "J1045" & """"
            ' The second group starts here, from J104002: nn 02 plus 3 gives 05, so its four
            ' labels run J1050, J1051, J1054, J1055.
            strLINE &= "," & """" & "J1050" & """"
            strLINE &= "," & """" & "J1051" & """"
            strLINE &= "," & """" & "J1054" & """"
            strLINE &= "," & """" & "J1055" & """"
            strLINE &= "," & """" & "J1060" & """"
            strLINE &= "," & """" & "J1061" & """"
            strLINE &= "," & """" & "J1064" & """"
            strLINE &= "," & """" & "J1065" & """"
            strLINE &= "," & """" & "J1070" & """"
            strLINE &= "," & """" & "J1071" & """"
            strLINE &= "," & """" & "J1074" & """"
            strLINE &= "," & """" & "J1075" & """"
            strLINE &= "," & """" & "J1080" & """"
            strLINE &= "," & """" & "J1081" & """"
            strLINE &= "," & """" & "J1084" & """"
            strLINE &= "," & """" & "J1085" & """"
            strLINE &= "," & """" & "J1090" & """"
            strLINE &= "," & """" & "J1091" & """"
            strLINE &= "," & """" & "J1094" & """"
            strLINE &= "," & """" & "J1095" & """"
            ' Group nn=07 gives 07 + 3 = 10, so the labels jump from J1095 to J1100 even though
            ' the groups themselves are consecutive.
            strLINE &= "," & """" & "J1100" & """"
            strLINE &= "," & """" & "J1101" & """"
            strLINE &= "," & """" & "J1104" & """"
            strLINE &= "," & """" & "J1105" & """"
            strLINE &= "," & """" & "J1110" & """"
            strLINE &= "," & """" & "J1111" & """"
            strLINE &= "," & """" & "J1114" & """"
            strLINE &= "," & """" & "J1115" & """"
            strLINE &= "," & """" & "J1120" & """"
            strLINE &= "," & """" & "J1121" & """"
            strLINE &= "," & """" & "J1124" & """"
            strLINE &= "," & """" & "J1125" & """"
            strLINE &= "," & """" & "J1130" & """"
            strLINE &= "," & """" & "J1131" & """"
            strLINE &= "," & """" & "J1134" & """"
            strLINE &= "," & """" & "J1135" & """"
            strLINE &= "," & """" & "J1140" & """"
            strLINE &= "," & """" & "J1141" & """"
            strLINE &= "," & """" & "J1144" & """"
            strLINE &= "," & """" & "J1145" & """"
            strLINE &= "," & """" & "J1150" & """"
            strLINE &= "," & """" & "J1151" & """"
            strLINE &= "," & """" & "J1154" & """"
            strLINE &= "," & """" & "J1155" & """"
            strLINE &= "," & """" & "J1160" & """"
            strLINE &= "," & """" & "J1161" & """"
            strLINE &= "," & """" & "J1164" & """"
            strLINE &= "," & """" & "J1165" & """"
            strLINE &= "," & """" & "J1170" & """"
            strLINE &= "," & """" & "J1171" & """"
            strLINE &= "," & """" & "J1174" & """"
            strLINE &= "," & """" & "J1175" & """"
            ' Last J1 group, nn=15, covering J104015 through J104515 and giving J1180 to J1185.
            ' The J1 block has fifteen groups while J2, J3 and J4 have nine each.
            strLINE &= "," & """" & "J1180" & """"
            strLINE &= "," & """" & "J1181" & """"
            strLINE &= "," & """" & "J1184" & """"
            strLINE &= "," & """" & "J1185" & """"
            ' These four are taken from tb1 under their own names and, unlike the rate columns
            ' inside the groups, are written without the four-decimal cut.
            strLINE &= "," & """" & "J1201" & """"
            strLINE &= "," & """" & "J1205" & """"
            strLINE &= "," & """" & "J1211" & """"
            strLINE &= "," & """" & "J1215" & """"
            ' The J2 block opens with the same kind of lead pair as J1, again labeled by column
            ' name.
            strLINE &= "," & """" & "J2021" & """"
            strLINE &= "," & """" & "J2031" & """"
            ' J204001 becomes J2040. The J2 groups use the same nn+3 rule, so the ninth group ends
            ' at 09 + 3 = 12, that is J2120 to J2125.
            strLINE &= "," & """" & "J2040" & """"
            strLINE &= "," & """" & "J2041" & """"
            strLINE &= "," & """" & "J2044" & """"
            strLINE &= "," & """" & "J2045" & """"
            strLINE &= "," & """" & "J2050" & """"
            strLINE &= "," & """" & "J2051" & """"
            strLINE &= "," & """" & "J2054" & """"
            strLINE &= "," & """" & "J2055" & """"
            strLINE &= "," & """" & "J2060" & """"
            strLINE &= "," & """" & "J2061" & """"
            strLINE &= "," & """" & "J2064" & """"
            strLINE &= "," & """" & "J2065" & """"
            strLINE &= "," & """" & "J2070" & """"
            strLINE &= "," & """" & "J2071" & """"
            strLINE &= "," & """" & "J2074" & """"
            strLINE &= "," & """" & "J2075" & """"
            strLINE &= "," & """" & "J2080" & """"
            strLINE &= "," & """" & "J2081" & """"
            strLINE &= "," & """" & "J2084" & """"
            strLINE &= "," & """" & "J2085" & """"
            strLINE &= "," & """" & "J2090" & """"
            strLINE &= "," & """" & "J2091" & """"
            strLINE &= "," & """" & "J2094" & """"
            strLINE &= "," & """" & "J2095" & """"
            strLINE &= "," & """" & "J2100" & """"
            strLINE &= "," & """" & "J2101" & """"
            strLINE &= "," & """" & "J2104" & """"
            strLINE &= "," & """" & "J2105" & """"
            strLINE &= "," & """" & "J2110" & """"
            strLINE &= "," & """" & "J2111" & """"
            strLINE &= "," & """" & "J2114" & """"
            strLINE &= "," & """" & "J2115" & """"
            strLINE &= "," & """" & "J2120" & """"
            strLINE &= "," & """" & "J2121" & """"
            strLINE &= "," & """" & "J2124" & """"
            strLINE &= "," & """" & "J2125" & """"
            ' J2201 to J2215 close the tb1 part of the row. Every label after J2215 maps to a tb2
            ' column.
            strLINE &= "," & """" & "J2201" & """"
            strLINE &= "," & """" & "J2205" & """"
            strLINE &= "," & """" & "J2211" & """"
            strLINE &= "," & """" & "J2215" & """"
            ' From here to the end, the data fields are read under the tb2_ alias prefix, so each
            ' label here must line up with a tb2 column in the SELECT.
            strLINE &= "," & """" & "J3021" & """"
            strLINE &= "," & """" & "J3031" & """"
            ' J304001 becomes J3040, the first of nine J3 groups, which end at J3125 from J304509.
            strLINE &= "," & """" & "J3040" & """"
            strLINE &= "," & """" & "J3041" & """"
            strLINE &= "," & """" & "J3044" & """"
            strLINE &= "," & """" & "J3045" & """"
            strLINE &= "," & """" & "J3050" & """"
            strLINE &= "," & """" & "J3051" & """"
            strLINE &= "," & """" & "J3054" & """"
            strLINE &= "," & """" & "J3055" & """"
            strLINE &= "," & """" & "J3060" & """"
            strLINE &= "," & """" & "J3061" & """"
            strLINE &= "," & """" & "J3064" & """"
            strLINE &= "," & """" & "J3065" & """"
            strLINE &= "," & """" & "J3070" & """"
            strLINE &= "," & """" & "J3071" & """"
            strLINE &= "," & """" & "J3074" & """"
            strLINE &= "," & """" & "J3075" & """"
            strLINE &= "," & """" & "J3080" & """"
            strLINE &= "," & """" & "J3081" & """"
            strLINE &= "," & """" & "J3084" & """"
            strLINE &= "," & """" & "J3085" & """"
            strLINE &= "," & """" & "J3090" & """"
            strLINE &= "," & """" & "J3091" & """"
            strLINE &= "," & """" & "J3094" & """"
            strLINE &= "," & """" & "J3095" & """"
            strLINE &= "," & """" & "J3100" & """"
            strLINE &= "," & """" & "J3101" & """"
            strLINE &= "," & """" & "J3104" & """"
            strLINE &= "," & """" & "J3105" & """"
            strLINE &= "," & """" & "J3110" & """"
            strLINE &= "," & """" & "J3111" & """"
            strLINE &= "," & """" & "J3114" & """"
            strLINE &= "," & """" & "J3115" & """"
            strLINE &= "," & """" & "J3120" & """"
            strLINE &= "," & """" & "J3121" & """"
            strLINE &= "," & """" & "J3124" & """"
            strLINE &= "," & """" & "J3125" & """"
            strLINE &= "," & """" & "J3201" & """"
            strLINE &= "," & """" & "J3205" & """"
            strLINE &= "," & """" & "J3211" & """"
            strLINE &= "," & """" & "J3215" & """"
            ' The J4 block mirrors J3 exactly: a lead pair, nine groups labeled J4040 to J4125,
            ' then J4201 to J4215.
            strLINE &= "," & """" & "J4021" & """"
            strLINE &= "," & """" & "J4031" & """"
            strLINE &= "," & """" & "J4040" & """"
            strLINE &= "," & """" & "J4041" & """"
            strLINE &= "," & """" & "J4044" & """"
            strLINE &= "," & """" & "J4045" & """"
            strLINE &= "," & """" & "J4050" & """"
            strLINE &= "," & """" & "J4051" & """"
            strLINE &= "," & """" & "J4054" & """"
            strLINE &= "," & """" & "J4055" & """"
            strLINE &= "," & """" & "J4060" & """"
            strLINE &= "," & """" & "J4061" & """"
            strLINE &= "," & """" & "J4064" & """"
            strLINE &= "," & """" & "J4065" & """"
            strLINE &= "," & """" & "J4070" & """"
            strLINE &= "," & """" & "J4071" & """"
            strLINE &= "," & """" & "J4074" & """"
            strLINE &= "," & """" & "J4075" & """"
            strLINE &= "," & """" & "J4080" & """"
            strLINE &= "," & """" & "J4081" & """"
            strLINE &= "," & """" & "J4084" & """"
            strLINE &= "," & """" & "J4085" & """"
            strLINE &= "," & """" & "J4090" & """"
            strLINE &= "," & """" & "J4091" & """"
            strLINE &= "," & """" & "J4094" & """"
            strLINE &= "," & """" & "J4095" & """"
            strLINE &= "," & """" & "J4100" & """"
            strLINE &= "," & """" & "J4101" & """"
            strLINE &= "," & """" & "J4104" & """"
            strLINE &= "," & """" & "J4105" & """"
            strLINE &= "," & """" & "J4110" & """"
            strLINE &= "," & """" & "J4111" & """"
            strLINE &= "," & """" & "J4114" & """"
            strLINE &= "," & """" & "J4115" & """"
            strLINE &= "," & """" & "J4120" & """"
            strLINE &= "," & """" & "J4121" & """"
            strLINE &= "," & """" & "J4124" & """"
            strLINE &= "," & """" & "J4125" & """"
            strLINE &= "," & """" & "J4201" & """"
            strLINE &= "," & """" & "J4205" & """"
            strLINE &= "," & """" & "J4211" & """"
            strLINE &= "," & """" & "J4215" & """"
            ' J5 has only these two fields, with no lead pair or groups before them, so no rate
            ' column in the row belongs to J5.
            strLINE &= "," & """" & "J5211" & """"
            strLINE &= "," & """" & "J5215" & """"
            ' These five come from tb2, even though their names start with J1 and J2.
            strLINE &= "," & """" & "J1191" & """"
            strLINE &= "," & """" & "J2191" & """"
            strLINE &= "," & """" & "J3191" & """"
            strLINE &= "," & """" & "J4191" & """"
            ' This is the 202nd and last label. The header line is now complete and no comma
            ' trails it.
            strLINE &= "," & """" & "J5191" & """"
            ' The header is handed to the writer before the query runs. If the query then fails,
            ' the file holds only the header, and Finally deletes it because intCOUNT is still 0.
            _FileWrite.WriteLine(strLINE)
            ' The finished SQL text is sent through DBJ.ExecuteSql2, and the loop below reads the
            ' returned reader forward once, row by row.
            RS = DBJ.ExecuteSql2(strSQL, -1)
            ' With no rows the loop is skipped and intCOUNT stays 0, so Finally deletes the file.
            If RS.HasRows Then
                ' Each Read moves to the next row in the ORDER BY sequence and returns False after
                ' the last one, which ends the loop.
                Do While RS.Read
                    ' Each row starts from an empty line, so the field count depends only on the
                    ' appends below.
                    strLINE = ""
                    ' GetWareki2 formats the year with the pattern "ggJJ年度", and the result is
                    ' quoted.
                    strLINE &= """" & GetWareki2(RS("tb1_NENDO"), "ggJJ年度") & """"
                    ' Val yields a number so that "000" can pad it: 7 becomes "007". The value is
                    ' written without quotes.
                    strLINE &= "," & Val(RS("tb1_HCD")).ToString("000")
                    ' Refer runs the same 保険者マスタ lookup twice per row. The name is quoted only
                    ' when it is non-empty. An empty result leaves an empty unquoted field, so the
                    ' row still has 202 fields.
                    strLINE &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & RS("tb1_TCD") & " AND " & "HCD" & "=" & RS("tb1_HCD")), """", """""") & """", "")
                    ' These two go under the labels J1021 and J1031 and are written as the reader
                    ' returns them, with no quoting or reformatting.
                    strLINE &= "," & RS("tb1_J1021")
                    strLINE &= "," & RS("tb1_J1031")
                    ' The first field of each group is quoted when non-empty and left empty
                    ' otherwise. The numeric fields beside it are written unquoted.
                    strLINE &= "," & If(RS("tb1_J104001") <> "", """" & Replace(RS("tb1_J104001"), """", """""") & """", "")
                    ' This field goes under label J1041. Together with the quoted field before it
                    ' and the two after it, it makes up one group's four fields, in the header's
                    ' suffix order 0, 1, 4, 5.
                    strLINE &= "," & RS("tb1_J104101")
                    ' Fix cuts toward zero instead of rounding, and Decimal keeps the cut exact.
                    ' For example, 0.123456 becomes 1234.56, then 1234, then "0.1234", and
                    ' -0.98769 becomes "-0.9876". The field must parse as a Decimal under the
                    ' current culture, or the exception ends the whole export. Every rate column
                    ' below uses the same step.
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104401")) * 10000) / 10000).ToString("0.0000")
                    ' This field goes under label J1045 and closes the nn=01 group. The next line
                    ' begins the nn=02 group with the same four-step pattern.
                    strLINE &= "," & RS("tb1_J104501")
                    ' The nn=02 group fills labels J1050, J1051, J1054 and J1055, in that order.
                    strLINE &= "," & If(RS("tb1_J104002") <> "", """" & Replace(RS("tb1_J104002"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104102")
                    ' The format always shows four decimal places. A rate of 0.5 comes out as
                    ' "0.5000", and integer text such as "1" becomes 10000 after the multiply,
                    ' stays 10000 after Fix and prints as "1.0000".
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104402")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104502")
                    strLINE &= "," & If(RS("tb1_J104003") <> "", """" & Replace(RS("tb1_J104003"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104103")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104403")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104503")
                    strLINE &= "," & If(RS("tb1_J104004") <> "", """" & Replace(RS("tb1_J104004"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104104")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104404")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104504")
                    strLINE &= "," & If(RS("tb1_J104005") <> "", """" & Replace(RS("tb1_J104005"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104105")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104405")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104505")
                    strLINE &= "," & If(RS("tb1_J104006") <> "", """" & Replace(RS("tb1_J104006"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104106")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104406")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104506")
                    strLINE &= "," & If(RS("tb1_J104007") <> "", """" & Replace(RS("tb1_J104007"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104107")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104407")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104507")
                    strLINE &= "," & If(RS("tb1_J104008") <> "", """" & Replace(RS("tb1_J104008"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104108")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104408")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104508")
                    strLINE &= "," & If(RS("tb1_J104009") <> "", """" & Replace(RS("tb1_J104009"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104109")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104409")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104509")
                    ' Group nn=10 lands on labels J1130, J1131, J1134 and J1135, because 10 + 3 =
                    ' 13.
                    strLINE &= "," & If(RS("tb1_J104010") <> "", """" & Replace(RS("tb1_J104010"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104110")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104410")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104510")
                    strLINE &= "," & If(RS("tb1_J104011") <> "", """" & Replace(RS("tb1_J104011"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104111")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104411")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104511")
                    strLINE &= "," & If(RS("tb1_J104012") <> "", """" & Replace(RS("tb1_J104012"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104112")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104412")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104512")
                    strLINE &= "," & If(RS("tb1_J104013") <> "", """" & Replace(RS("tb1_J104013"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104113")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104413")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104513")
                    strLINE &= "," & If(RS("tb1_J104014") <> "", """" & Replace(RS("tb1_J104014"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104114")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104414")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104514")
                    ' The nn=15 group is the last of the J1 block, filling labels J1180, J1181,
                    ' J1184 and J1185.
                    strLINE &= "," & If(RS("tb1_J104015") <> "", """" & Replace(RS("tb1_J104015"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J104115")
                    ' A value with fewer than four decimals passes the cut unchanged. For example,
                    ' 0.12 times 10000 is 1200, Fix leaves 1200, and the result prints as
                    ' "0.1200".
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J104415")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J104515")
                    ' These totals are written as returned, with no four-decimal cut.
                    strLINE &= "," & RS("tb1_J1201")
                    strLINE &= "," & RS("tb1_J1205")
                    strLINE &= "," & RS("tb1_J1211")
                    strLINE &= "," & RS("tb1_J1215")
                    ' The J2 block starts here. Its two lead fields are written raw, like J1021
                    ' and J1031.
                    strLINE &= "," & RS("tb1_J2021")
                    strLINE &= "," & RS("tb1_J2031")
                    ' The J2 block has nine groups, nn 01 to 09, so its fields end at J204509,
                    ' matching the nine J2 groups in the header.
                    strLINE &= "," & If(RS("tb1_J204001") <> "", """" & Replace(RS("tb1_J204001"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204101")
                    ' The J2 rates use the same truncation as the J1 rates. A value of 12.34567
                    ' becomes 123456.7 after the multiply, 123456 after Fix, and "12.3456" in the
                    ' file.
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204401")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204501")
                    strLINE &= "," & If(RS("tb1_J204002") <> "", """" & Replace(RS("tb1_J204002"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204102")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204402")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204502")
                    strLINE &= "," & If(RS("tb1_J204003") <> "", """" & Replace(RS("tb1_J204003"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204103")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204403")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204503")
                    strLINE &= "," & If(RS("tb1_J204004") <> "", """" & Replace(RS("tb1_J204004"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204104")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204404")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204504")
                    strLINE &= "," & If(RS("tb1_J204005") <> "", """" & Replace(RS("tb1_J204005"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204105")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204405")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204505")
                    strLINE &= "," & If(RS("tb1_J204006") <> "", """" & Replace(RS("tb1_J204006"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204106")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204406")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204506")
                    strLINE &= "," & If(RS("tb1_J204007") <> "", """" & Replace(RS("tb1_J204007"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204107")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204407")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204507")
                    strLINE &= "," & If(RS("tb1_J204008") <> "", """" & Replace(RS("tb1_J204008"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204108")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204408")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204508")
                    ' This is the last J2 group, nn=09, which the header labels J2120, J2121,
                    ' J2124 and J2125.
                    strLINE &= "," & If(RS("tb1_J204009") <> "", """" & Replace(RS("tb1_J204009"), """", """""") & """", "")
                    strLINE &= "," & RS("tb1_J204109")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb1_J204409")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb1_J204509")
                    ' J2201 to J2215 are the last fields taken from tb1.
                    strLINE &= "," & RS("tb1_J2201")
                    strLINE &= "," & RS("tb1_J2205")
                    strLINE &= "," & RS("tb1_J2211")
                    strLINE &= "," & RS("tb1_J2215")
                    ' From here on every field is read through the tb2_ alias. These values are
                    ' present only because the inner join paired each tb1 row with a tb2 row on
                    ' NENDO, TCD and HCD.
                    strLINE &= "," & RS("tb2_J3021")
                    strLINE &= "," & RS("tb2_J3031")
                    ' The J3 groups repeat the J2 layout with tb2 columns: a quoted field, a raw
                    ' value, a truncated rate, then another raw value.
                    strLINE &= "," & If(RS("tb2_J304001") <> "", """" & Replace(RS("tb2_J304001"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304101")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304401")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304501")
                    strLINE &= "," & If(RS("tb2_J304002") <> "", """" & Replace(RS("tb2_J304002"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304102")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304402")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304502")
                    strLINE &= "," & If(RS("tb2_J304003") <> "", """" & Replace(RS("tb2_J304003"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304103")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304403")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304503")
                    strLINE &= "," & If(RS("tb2_J304004") <> "", """" & Replace(RS("tb2_J304004"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304104")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304404")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304504")
                    strLINE &= "," & If(RS("tb2_J304005") <> "", """" & Replace(RS("tb2_J304005"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304105")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304405")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304505")
                    strLINE &= "," & If(RS("tb2_J304006") <> "", """" & Replace(RS("tb2_J304006"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304106")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304406")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304506")
                    strLINE &= "," & If(RS("tb2_J304007") <> "", """" & Replace(RS("tb2_J304007"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304107")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304407")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304507")
                    strLINE &= "," & If(RS("tb2_J304008") <> "", """" & Replace(RS("tb2_J304008"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304108")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304408")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304508")
                    ' The final J3 group, nn=09, fills labels J3120 to J3125.
                    strLINE &= "," & If(RS("tb2_J304009") <> "", """" & Replace(RS("tb2_J304009"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J304109")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J304409")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J304509")
                    ' These four J3 totals are written raw and match labels J3201 to J3215.
                    strLINE &= "," & RS("tb2_J3201")
                    strLINE &= "," & RS("tb2_J3205")
                    strLINE &= "," & RS("tb2_J3211")
                    strLINE &= "," & RS("tb2_J3215")
                    ' The J4 block begins here and is laid out exactly like J3.
                    strLINE &= "," & RS("tb2_J4021")
                    strLINE &= "," & RS("tb2_J4031")
                    strLINE &= "," & If(RS("tb2_J404001") <> "", """" & Replace(RS("tb2_J404001"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404101")
                    ' Fix only changes values that have digits beyond the fourth decimal. A
                    ' negative rate such as -2.5 becomes -25000 after the multiply, is unchanged
                    ' by Fix, and prints as "-2.5000".
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404401")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404501")
                    strLINE &= "," & If(RS("tb2_J404002") <> "", """" & Replace(RS("tb2_J404002"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404102")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404402")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404502")
                    strLINE &= "," & If(RS("tb2_J404003") <> "", """" & Replace(RS("tb2_J404003"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404103")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404403")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404503")
                    strLINE &= "," & If(RS("tb2_J404004") <> "", """" & Replace(RS("tb2_J404004"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404104")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404404")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404504")
                    strLINE &= "," & If(RS("tb2_J404005") <> "", """" & Replace(RS("tb2_J404005"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404105")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404405")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404505")
                    strLINE &= "," & If(RS("tb2_J404006") <> "", """" & Replace(RS("tb2_J404006"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404106")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404406")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404506")
                    strLINE &= "," & If(RS("tb2_J404007") <> "", """" & Replace(RS("tb2_J404007"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404107")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404407")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404507")
                    strLINE &= "," & If(RS("tb2_J404008") <> "", """" & Replace(RS("tb2_J404008"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404108")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404408")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404508")
                    ' This is the last J4 group, nn=09, under labels J4120 to J4125.
                    strLINE &= "," & If(RS("tb2_J404009") <> "", """" & Replace(RS("tb2_J404009"), """", """""") & """", "")
                    strLINE &= "," & RS("tb2_J404109")
                    strLINE &= "," & (Fix(Decimal.Parse(RS("tb2_J404409")) * 10000) / 10000).ToString("0.0000")
                    strLINE &= "," & RS("tb2_J404509")
                    ' The J4 totals are written raw, like the J1 to J3 totals.
                    strLINE &= "," & RS("tb2_J4201")
                    strLINE &= "," & RS("tb2_J4205")
                    strLINE &= "," & RS("tb2_J4211")
                    strLINE &= "," & RS("tb2_J4215")
                    ' The two J5 fields have no group columns before them, so the row goes
                    ' straight from the J4 totals to these.
                    strLINE &= "," & RS("tb2_J5211")
                    strLINE &= "," & RS("tb2_J5215")
                    strLINE &= "," & RS("tb2_J1191")
                    strLINE &= "," & RS("tb2_J2191")
                    strLINE &= "," & RS("tb2_J3191")
                    strLINE &= "," & RS("tb2_J4191")
                    ' This is field 202, so a finished line carries 201 separating commas, the
                    ' same count as the header.
                    strLINE &= "," & RS("tb2_J5191")
                    ' Only data rows pass through CNM_CUT; the header line is written exactly as
                    ' built.
                    _FileWrite.WriteLine(CNM_CUT(strLINE))
                    ' The count is raised only after the write call returns. An exception from
                    ' Refer, GetWareki2, Decimal.Parse or CNM_CUT on this row leaves it unchanged.
                    intCOUNT += 1
                Loop
            End If
            ' Closing flushes any buffered text and releases the file. If this Close throws, sw is
            ' still True, and Finally tries Close again before the empty-file check.
            _FileWrite.Close()
            ' Clearing sw keeps Finally from closing the writer a second time.
            sw = False
        Catch ex As Exception
            ' The function name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Finally still runs: the writer is closed and a file with no
            ' data rows is deleted. A file that already has some rows stays partly written, and
            ' those rows are still added to JISCNT.
            Throw New Exception("JY06005CV " + ex.Message, ex)
        Finally
            ' sw is still True only when control left the Try before the normal Close, so the
            ' writer is closed on the failure path as well.
            If sw = True Then
                ' The writer is closed before the delete check below, so its buffered text is
                ' flushed and its handle is released first.
                _FileWrite.Close()
            End If
            ' intCOUNT counts data rows only, so a file holding just the header is removed. This
            ' also runs after an exception, so an export that fails before its first row leaves no
            ' file behind.
            If intCOUNT = 0 And System.IO.File.Exists(pPATH) Then
                ' After the delete, pPATH names no file. A file that existed there before the call
                ' is also gone, because opening the writer had already truncated it.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is only ever added to here, so it totals exported rows across calls.
                JISCNT = JISCNT + intCOUNT
            End If

            ' Disposing in Finally releases the reader on failure as well as on success.
            If RS IsNot Nothing Then
                ' This runs after the writer has been handled, so a reader left open by an
                ' exception in the middle of the loop is still released before the exception
                ' leaves the function.
                RS.Dispose()
            End If
        End Try
        ' Reached only when nothing was thrown, including the case where zero rows were exported
        ' and the file was deleted.
        JY06005CV = True
    End Function
End Class
