' Exports one year of combined statistics from two tables, JISNC11 and JISNC11A, into a CSV file
' with one line per joined row. JN0C1CV builds a single SELECT from the caller's year, prefecture,
' insurer and selection mode, then writes a quoted header line. It then runs the query through
' DBJ.ExecuteSql2 and turns each joined row into one line, which goes through CNM_CUT before it is
' written. The insurer name on each line comes from a separate Refer lookup on 保険者マスタ, not from
' the query. The Finally block shares state with the rest of the class: an export with no data
' rows is deleted, and otherwise the row count is added to the JISCNT field.
Imports System.Data.Odbc

Partial Public Class FPDCLASSjcsv

    ''' <summary>
    ''' Writes one fiscal year of one prefecture to pPATH as a Shift-JIS CSV file, overwriting any
    ''' existing file. g選択 = 0 exports only insurer pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; g選択 = 1 exports every insurer
    ''' whose SEL is 1 in 保険者マスタ. Errors are rethrown, so the only value ever returned is True.
    ''' </summary>
    Public Function JN0C1CV(ByVal g選択 As Integer, ByVal pPATH As String, ByVal pﾈﾝﾄﾞ As String,
                       ByVal pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As String, ByVal pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As String) As Boolean

        ' Holds the return value. It is set to True only after the Try block finishes without an
        ' exception.
        Dim Rtn As Boolean
        ' Starts as Nothing so that Finally can tell whether the query ran. If the failure comes
        ' before ExecuteSql2 returns, there is no reader to dispose.
        Dim MR As OdbcDataReader = Nothing
        ' Built up piece by piece below. The finished text is the only query this method runs.
        Dim SQL As String = ""
        ' A reused buffer. It first holds the header line, then it is rebuilt from empty for every
        ' data row.
        Dim CSV As String = ""
        ' True while the writer is open and not yet closed on the normal path. Finally uses it so
        ' the writer is closed exactly once.
        Dim FCSV As Boolean = False
        ' Counts data rows only. The header line is never counted.
        Dim 件数 As Integer = 0

        'SQL
        SQL = "SELECT "
        ' Each column gets a table prefix because rows are read back by alias, not by position.
        ' The header list and the row-building list must keep the same order as each other. Adding
        ' a column takes three matching edits: this SELECT, the header and the row.
        SQL &= " tb1.TCD As tb1_TCD"
        ' NENDO and HCD follow TCD, and together the three are the join and filter keys. None of
        ' them is written as it stands: NENDO and HCD are reformatted, and TCD is used only in the
        ' name lookup key.
        SQL &= ",tb1.NENDO As tb1_NENDO"
        SQL &= ",tb1.HCD As tb1_HCD"
        ' First statistic group, J10xx from tb1, with 15 columns. The suffixes are exactly the
        ' ones named here, not a full range; for example, J1031 is not selected. A new column must
        ' be named explicitly in all three lists.
        SQL &= ",tb1.J1011 As tb1_J1011"
        SQL &= ",tb1.J1012 As tb1_J1012"
        SQL &= ",tb1.J1013 As tb1_J1013"
        SQL &= ",tb1.J1016 As tb1_J1016"
        SQL &= ",tb1.J1021 As tb1_J1021"
        SQL &= ",tb1.J1022 As tb1_J1022"
        SQL &= ",tb1.J1023 As tb1_J1023"
        SQL &= ",tb1.J1026 As tb1_J1026"
        SQL &= ",tb1.J1032 As tb1_J1032"
        SQL &= ",tb1.J1033 As tb1_J1033"
        SQL &= ",tb1.J1036 As tb1_J1036"
        SQL &= ",tb1.J1041 As tb1_J1041"
        SQL &= ",tb1.J1042 As tb1_J1042"
        SQL &= ",tb1.J1043 As tb1_J1043"
        SQL &= ",tb1.J1046 As tb1_J1046"
        ' The source switches to tb2 for the J11xx group of 16 columns. The row builder reads by
        ' the tb1_ or tb2_ alias, so moving a column to the other table also means changing its
        ' alias there.
        SQL &= ",tb2.J1101 As tb2_J1101"
        SQL &= ",tb2.J1102 As tb2_J1102"
        SQL &= ",tb2.J1103 As tb2_J1103"
        SQL &= ",tb2.J1106 As tb2_J1106"
        SQL &= ",tb2.J1111 As tb2_J1111"
        SQL &= ",tb2.J1112 As tb2_J1112"
        SQL &= ",tb2.J1113 As tb2_J1113"
        SQL &= ",tb2.J1116 As tb2_J1116"
        SQL &= ",tb2.J1121 As tb2_J1121"
        SQL &= ",tb2.J1122 As tb2_J1122"
        SQL &= ",tb2.J1123 As tb2_J1123"
        SQL &= ",tb2.J1126 As tb2_J1126"
        SQL &= ",tb2.J1131 As tb2_J1131"
        SQL &= ",tb2.J1132 As tb2_J1132"
        SQL &= ",tb2.J1133 As tb2_J1133"
        SQL &= ",tb2.J1136 As tb2_J1136"
        ' Back to tb1 for J1051 to J1096, 16 columns. The groups alternate between the two tables
        ' and do not follow table order.
        SQL &= ",tb1.J1051 As tb1_J1051"
        SQL &= ",tb1.J1052 As tb1_J1052"
        SQL &= ",tb1.J1053 As tb1_J1053"
        SQL &= ",tb1.J1056 As tb1_J1056"
        SQL &= ",tb1.J1061 As tb1_J1061"
        SQL &= ",tb1.J1062 As tb1_J1062"
        SQL &= ",tb1.J1063 As tb1_J1063"
        SQL &= ",tb1.J1066 As tb1_J1066"
        SQL &= ",tb1.J1081 As tb1_J1081"
        SQL &= ",tb1.J1082 As tb1_J1082"
        SQL &= ",tb1.J1083 As tb1_J1083"
        SQL &= ",tb1.J1086 As tb1_J1086"
        SQL &= ",tb1.J1091 As tb1_J1091"
        SQL &= ",tb1.J1092 As tb1_J1092"
        SQL &= ",tb1.J1093 As tb1_J1093"
        SQL &= ",tb1.J1096 As tb1_J1096"
        ' The tb2 group J6xxx has 23 columns. It and every later group use the same suffixes:
        ' 011-016, 021-026, 032-036, 061-066, 081-086 and 091-096, each ending in 1, 2, 3 or 6,
        ' with no 031.
        SQL &= ",tb2.J6011 As tb2_J6011"
        SQL &= ",tb2.J6012 As tb2_J6012"
        SQL &= ",tb2.J6013 As tb2_J6013"
        SQL &= ",tb2.J6016 As tb2_J6016"
        SQL &= ",tb2.J6021 As tb2_J6021"
        SQL &= ",tb2.J6022 As tb2_J6022"
        SQL &= ",tb2.J6023 As tb2_J6023"
        SQL &= ",tb2.J6026 As tb2_J6026"
        SQL &= ",tb2.J6032 As tb2_J6032"
        SQL &= ",tb2.J6033 As tb2_J6033"
        SQL &= ",tb2.J6036 As tb2_J6036"
        SQL &= ",tb2.J6061 As tb2_J6061"
        SQL &= ",tb2.J6062 As tb2_J6062"
        SQL &= ",tb2.J6063 As tb2_J6063"
        SQL &= ",tb2.J6066 As tb2_J6066"
        SQL &= ",tb2.J6081 As tb2_J6081"
        SQL &= ",tb2.J6082 As tb2_J6082"
        SQL &= ",tb2.J6083 As tb2_J6083"
        SQL &= ",tb2.J6086 As tb2_J6086"
        SQL &= ",tb2.J6091 As tb2_J6091"
        SQL &= ",tb2.J6092 As tb2_J6092"
        SQL &= ",tb2.J6093 As tb2_J6093"
        SQL &= ",tb2.J6096 As tb2_J6096"
        ' The tb1 group J2xxx has 23 columns, with the same suffix set as J6xxx.
        SQL &= ",tb1.J2011 As tb1_J2011"
        SQL &= ",tb1.J2012 As tb1_J2012"
        SQL &= ",tb1.J2013 As tb1_J2013"
        SQL &= ",tb1.J2016 As tb1_J2016"
        SQL &= ",tb1.J2021 As tb1_J2021"
        SQL &= ",tb1.J2022 As tb1_J2022"
        SQL &= ",tb1.J2023 As tb1_J2023"
        SQL &= ",tb1.J2026 As tb1_J2026"
        SQL &= ",tb1.J2032 As tb1_J2032"
        SQL &= ",tb1.J2033 As tb1_J2033"
        SQL &= ",tb1.J2036 As tb1_J2036"
        SQL &= ",tb1.J2061 As tb1_J2061"
        SQL &= ",tb1.J2062 As tb1_J2062"
        SQL &= ",tb1.J2063 As tb1_J2063"
        SQL &= ",tb1.J2066 As tb1_J2066"
        SQL &= ",tb1.J2081 As tb1_J2081"
        SQL &= ",tb1.J2082 As tb1_J2082"
        SQL &= ",tb1.J2083 As tb1_J2083"
        SQL &= ",tb1.J2086 As tb1_J2086"
        SQL &= ",tb1.J2091 As tb1_J2091"
        SQL &= ",tb1.J2092 As tb1_J2092"
        SQL &= ",tb1.J2093 As tb1_J2093"
        SQL &= ",tb1.J2096 As tb1_J2096"
        ' The tb2 group J7xxx holds the last columns taken from tb2.
        SQL &= ",tb2.J7011 As tb2_J7011"
        SQL &= ",tb2.J7012 As tb2_J7012"
        SQL &= ",tb2.J7013 As tb2_J7013"
        SQL &= ",tb2.J7016 As tb2_J7016"
        SQL &= ",tb2.J7021 As tb2_J7021"
        SQL &= ",tb2.J7022 As tb2_J7022"
        SQL &= ",tb2.J7023 As tb2_J7023"
        SQL &= ",tb2.J7026 As tb2_J7026"
        SQL &= ",tb2.J7032 As tb2_J7032"
        SQL &= ",tb2.J7033 As tb2_J7033"
        SQL &= ",tb2.J7036 As tb2_J7036"
        SQL &= ",tb2.J7061 As tb2_J7061"
        SQL &= ",tb2.J7062 As tb2_J7062"
        SQL &= ",tb2.J7063 As tb2_J7063"
        SQL &= ",tb2.J7066 As tb2_J7066"
        SQL &= ",tb2.J7081 As tb2_J7081"
        SQL &= ",tb2.J7082 As tb2_J7082"
        SQL &= ",tb2.J7083 As tb2_J7083"
        SQL &= ",tb2.J7086 As tb2_J7086"
        SQL &= ",tb2.J7091 As tb2_J7091"
        SQL &= ",tb2.J7092 As tb2_J7092"
        SQL &= ",tb2.J7093 As tb2_J7093"
        SQL &= ",tb2.J7096 As tb2_J7096"
        ' From here to the end, all columns come from tb1: J3xxx, then J5xxx, then J4xxx.
        SQL &= ",tb1.J3011 As tb1_J3011"
        SQL &= ",tb1.J3012 As tb1_J3012"
        SQL &= ",tb1.J3013 As tb1_J3013"
        SQL &= ",tb1.J3016 As tb1_J3016"
        SQL &= ",tb1.J3021 As tb1_J3021"
        SQL &= ",tb1.J3022 As tb1_J3022"
        SQL &= ",tb1.J3023 As tb1_J3023"
        SQL &= ",tb1.J3026 As tb1_J3026"
        SQL &= ",tb1.J3032 As tb1_J3032"
        SQL &= ",tb1.J3033 As tb1_J3033"
        SQL &= ",tb1.J3036 As tb1_J3036"
        SQL &= ",tb1.J3061 As tb1_J3061"
        SQL &= ",tb1.J3062 As tb1_J3062"
        SQL &= ",tb1.J3063 As tb1_J3063"
        SQL &= ",tb1.J3066 As tb1_J3066"
        SQL &= ",tb1.J3081 As tb1_J3081"
        SQL &= ",tb1.J3082 As tb1_J3082"
        SQL &= ",tb1.J3083 As tb1_J3083"
        SQL &= ",tb1.J3086 As tb1_J3086"
        SQL &= ",tb1.J3091 As tb1_J3091"
        SQL &= ",tb1.J3092 As tb1_J3092"
        SQL &= ",tb1.J3093 As tb1_J3093"
        SQL &= ",tb1.J3096 As tb1_J3096"
        ' J5xxx is selected before J4xxx, and the header and row builder repeat that order.
        ' Reordering any one of the three lists alone would put values under the wrong headings.
        SQL &= ",tb1.J5011 As tb1_J5011"
        SQL &= ",tb1.J5012 As tb1_J5012"
        SQL &= ",tb1.J5013 As tb1_J5013"
        SQL &= ",tb1.J5016 As tb1_J5016"
        SQL &= ",tb1.J5021 As tb1_J5021"
        SQL &= ",tb1.J5022 As tb1_J5022"
        SQL &= ",tb1.J5023 As tb1_J5023"
        SQL &= ",tb1.J5026 As tb1_J5026"
        SQL &= ",tb1.J5032 As tb1_J5032"
        SQL &= ",tb1.J5033 As tb1_J5033"
        SQL &= ",tb1.J5036 As tb1_J5036"
        SQL &= ",tb1.J5061 As tb1_J5061"
        SQL &= ",tb1.J5062 As tb1_J5062"
        SQL &= ",tb1.J5063 As tb1_J5063"
        SQL &= ",tb1.J5066 As tb1_J5066"
        SQL &= ",tb1.J5081 As tb1_J5081"
        SQL &= ",tb1.J5082 As tb1_J5082"
        SQL &= ",tb1.J5083 As tb1_J5083"
        SQL &= ",tb1.J5086 As tb1_J5086"
        SQL &= ",tb1.J5091 As tb1_J5091"
        SQL &= ",tb1.J5092 As tb1_J5092"
        SQL &= ",tb1.J5093 As tb1_J5093"
        SQL &= ",tb1.J5096 As tb1_J5096"
        ' Last group, J4xxx, with 23 columns. In total the SELECT returns 188 columns: TCD, NENDO,
        ' HCD and 185 statistics.
        SQL &= ",tb1.J4011 As tb1_J4011"
        SQL &= ",tb1.J4012 As tb1_J4012"
        SQL &= ",tb1.J4013 As tb1_J4013"
        SQL &= ",tb1.J4016 As tb1_J4016"
        SQL &= ",tb1.J4021 As tb1_J4021"
        SQL &= ",tb1.J4022 As tb1_J4022"
        SQL &= ",tb1.J4023 As tb1_J4023"
        SQL &= ",tb1.J4026 As tb1_J4026"
        SQL &= ",tb1.J4032 As tb1_J4032"
        SQL &= ",tb1.J4033 As tb1_J4033"
        SQL &= ",tb1.J4036 As tb1_J4036"
        SQL &= ",tb1.J4061 As tb1_J4061"
        SQL &= ",tb1.J4062 As tb1_J4062"
        SQL &= ",tb1.J4063 As tb1_J4063"
        SQL &= ",tb1.J4066 As tb1_J4066"
        SQL &= ",tb1.J4081 As tb1_J4081"
        SQL &= ",tb1.J4082 As tb1_J4082"
        SQL &= ",tb1.J4083 As tb1_J4083"
        SQL &= ",tb1.J4086 As tb1_J4086"
        SQL &= ",tb1.J4091 As tb1_J4091"
        SQL &= ",tb1.J4092 As tb1_J4092"
        SQL &= ",tb1.J4093 As tb1_J4093"
        SQL &= ",tb1.J4096 As tb1_J4096"

        ' In the filter below, AND binds tighter than OR, so the condition reads as (HCD equals
        ' the given insurer and g選択 = 0) or (the insurer's SEL is 1 and g選択 = 1). With g選択 = 1 and
        ' pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = "12", the first branch becomes "tb1.HCD=12 and 1=0" and is false, so the
        ' insurer argument is ignored. Any other g選択 value, such as 2, makes both branches false,
        ' so no rows come back and the file is deleted. An insurer with no 保険者マスタ row gives a NULL
        ' SEL and is left out.
        SQL &= " from JISNC11 As tb1 "
        ' The inner join drops any JISNC11 row that has no JISNC11A row with the same year,
        ' prefecture and insurer.
        SQL &= " inner join JISNC11A As tb2 On tb1.NENDO =  tb2.NENDO And tb1.TCD =  tb2.TCD And tb1.HCD =  tb2.HCD"
        ' The year is the only text value, so single quotes are doubled before it goes between
        ' quotes. The prefecture and insurer numbers pass through Val, so they reach the SQL as
        ' bare numbers. Val keeps leading digits and gives 0 when there are none: Val("12a") = 12
        ' and Val("abc") = 0.
        SQL &= " where tb1.NENDO='" & Replace(pﾈﾝﾄﾞ, "'", "''") & "' " _
             & " and  tb1.TCD=" & Val(pﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ) & " " _
             & " and  ((tb1.HCD=" & Val(pﾎｹﾝｼｬﾊﾞﾝｺﾞｳ) & " " _
                       & " and  " & g選択 & "=0 " _
                       & "or  (select SEL from 保険者マスタ where TCD=tb1.TCD  and  HCD=tb1.HCD)=1 " _
                       & " and  " & g選択 & "=1)) and tb1.HCD between 001 and 887 "
        ' Rows come out in insurer-number order, because NENDO is fixed to a single year.
        SQL &= " ORDER BY tb1.NENDO ASC , tb1.HCD ASC "

        ' Reset before any file work. The only later assignment is the True at the end.
        Rtn = False

        'ファイル書込
        Dim textEncoding As System.Text.Encoding = System.Text.Encoding.GetEncoding(932)
        ' The file is created before the Try. A bad path throws here unwrapped, and the Finally
        ' cleanup does not run.
        Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(pPATH, False, textEncoding)

        ' Set only after the constructor has returned, so Finally never calls Close on a writer
        ' that was not created.
        FCSV = True

        ' Everything from here on (the header, the query and the row loop) shares the same rethrow
        ' and the same cleanup.
        Try

            'Tiltle
            CSV = ""
            ' The first three headings label derived fields, not SELECT columns: an era-style year
            ' label, the zero-padded insurer number and the looked-up insurer name. The tripled
            ' quotes in these literals put one literal quote on each side, so every heading is
            ' written quoted, for example "年度".
            CSV &= """年度"""
            CSV &= ",""保険者番号"""
            CSV &= ",""保険者名"""
            ' From here on, each heading is the statistic column name without its tb1_ or tb2_
            ' prefix, in the same order as the SELECT. 185 such headings follow, giving 188 fields
            ' per line.
            CSV &= ",""J1011"""
            CSV &= ",""J1012"""
            CSV &= ",""J1013"""
            CSV &= ",""J1016"""
            CSV &= ",""J1021"""
            CSV &= ",""J1022"""
            CSV &= ",""J1023"""
            CSV &= ",""J1026"""
            CSV &= ",""J1032"""
            CSV &= ",""J1033"""
            CSV &= ",""J1036"""
            CSV &= ",""J1041"""
            CSV &= ",""J1042"""
            CSV &= ",""J1043"""
            CSV &= ",""J1046"""
            ' Headings for the tb2 J11xx group, matching the switch of table in the SELECT.
            CSV &= ",""J1101"""
            CSV &= ",""J1102"""
            CSV &= ",""J1103"""
            CSV &= ",""J1106"""
            CSV &= ",""J1111"""
            CSV &= ",""J1112"""
            CSV &= ",""J1113"""
            CSV &= ",""J1116"""
            CSV &= ",""J1121"""
            CSV &= ",""J1122"""
            CSV &= ",""J1123"""
            CSV &= ",""J1126"""
            CSV &= ",""J1131"""
            CSV &= ",""J1132"""
            CSV &= ",""J1133"""
            CSV &= ",""J1136"""
            ' Headings for the tb1 J1051 to J1096 group.
            CSV &= ",""J1051"""
            CSV &= ",""J1052"""
            CSV &= ",""J1053"""
            CSV &= ",""J1056"""
            CSV &= ",""J1061"""
            CSV &= ",""J1062"""
            CSV &= ",""J1063"""
            CSV &= ",""J1066"""
            CSV &= ",""J1081"""
            CSV &= ",""J1082"""
            CSV &= ",""J1083"""
            CSV &= ",""J1086"""
            CSV &= ",""J1091"""
            CSV &= ",""J1092"""
            CSV &= ",""J1093"""
            CSV &= ",""J1096"""
            ' Headings for J6xxx. This group and each one after it has 23 names.
            CSV &= ",""J6011"""
            CSV &= ",""J6012"""
            CSV &= ",""J6013"""
            CSV &= ",""J6016"""
            CSV &= ",""J6021"""
            CSV &= ",""J6022"""
            CSV &= ",""J6023"""
            CSV &= ",""J6026"""
            CSV &= ",""J6032"""
            CSV &= ",""J6033"""
            CSV &= ",""J6036"""
            CSV &= ",""J6061"""
            CSV &= ",""J6062"""
            CSV &= ",""J6063"""
            CSV &= ",""J6066"""
            CSV &= ",""J6081"""
            CSV &= ",""J6082"""
            CSV &= ",""J6083"""
            CSV &= ",""J6086"""
            CSV &= ",""J6091"""
            CSV &= ",""J6092"""
            CSV &= ",""J6093"""
            CSV &= ",""J6096"""
            ' Headings for J2xxx, placed between the J6 and J7 groups as in the SELECT.
            CSV &= ",""J2011"""
            CSV &= ",""J2012"""
            CSV &= ",""J2013"""
            CSV &= ",""J2016"""
            CSV &= ",""J2021"""
            CSV &= ",""J2022"""
            CSV &= ",""J2023"""
            CSV &= ",""J2026"""
            CSV &= ",""J2032"""
            CSV &= ",""J2033"""
            CSV &= ",""J2036"""
            CSV &= ",""J2061"""
            CSV &= ",""J2062"""
            CSV &= ",""J2063"""
            CSV &= ",""J2066"""
            CSV &= ",""J2081"""
            CSV &= ",""J2082"""
            CSV &= ",""J2083"""
            CSV &= ",""J2086"""
            CSV &= ",""J2091"""
            CSV &= ",""J2092"""
            CSV &= ",""J2093"""
            CSV &= ",""J2096"""
            ' Headings for J7xxx, the last group drawn from tb2.
            CSV &= ",""J7011"""
            CSV &= ",""J7012"""
            CSV &= ",""J7013"""
            CSV &= ",""J7016"""
            CSV &= ",""J7021"""
            CSV &= ",""J7022"""
            CSV &= ",""J7023"""
            CSV &= ",""J7026"""
            CSV &= ",""J7032"""
            CSV &= ",""J7033"""
            CSV &= ",""J7036"""
            CSV &= ",""J7061"""
            CSV &= ",""J7062"""
            CSV &= ",""J7063"""
            CSV &= ",""J7066"""
            CSV &= ",""J7081"""
            CSV &= ",""J7082"""
            CSV &= ",""J7083"""
            CSV &= ",""J7086"""
            CSV &= ",""J7091"""
            CSV &= ",""J7092"""
            CSV &= ",""J7093"""
            CSV &= ",""J7096"""
            ' Headings for J3xxx. All remaining groups come from tb1.
            CSV &= ",""J3011"""
            CSV &= ",""J3012"""
            CSV &= ",""J3013"""
            CSV &= ",""J3016"""
            CSV &= ",""J3021"""
            CSV &= ",""J3022"""
            CSV &= ",""J3023"""
            CSV &= ",""J3026"""
            CSV &= ",""J3032"""
            CSV &= ",""J3033"""
            CSV &= ",""J3036"""
            CSV &= ",""J3061"""
            CSV &= ",""J3062"""
            CSV &= ",""J3063"""
            CSV &= ",""J3066"""
            CSV &= ",""J3081"""
            CSV &= ",""J3082"""
            CSV &= ",""J3083"""
            CSV &= ",""J3086"""
            CSV &= ",""J3091"""
            CSV &= ",""J3092"""
            CSV &= ",""J3093"""
            CSV &= ",""J3096"""
            ' The J5 headings come before the J4 headings here, as they do in the SELECT and in
            ' the row builder.
            CSV &= ",""J5011"""
            CSV &= ",""J5012"""
            CSV &= ",""J5013"""
            CSV &= ",""J5016"""
            CSV &= ",""J5021"""
            CSV &= ",""J5022"""
            CSV &= ",""J5023"""
            CSV &= ",""J5026"""
            CSV &= ",""J5032"""
            CSV &= ",""J5033"""
            CSV &= ",""J5036"""
            CSV &= ",""J5061"""
            CSV &= ",""J5062"""
            CSV &= ",""J5063"""
            CSV &= ",""J5066"""
            CSV &= ",""J5081"""
            CSV &= ",""J5082"""
            CSV &= ",""J5083"""
            CSV &= ",""J5086"""
            CSV &= ",""J5091"""
            CSV &= ",""J5092"""
            CSV &= ",""J5093"""
            CSV &= ",""J5096"""
            ' Last headings, J4xxx. After this the line has 188 fields.
            CSV &= ",""J4011"""
            CSV &= ",""J4012"""
            CSV &= ",""J4013"""
            CSV &= ",""J4016"""
            CSV &= ",""J4021"""
            CSV &= ",""J4022"""
            CSV &= ",""J4023"""
            CSV &= ",""J4026"""
            CSV &= ",""J4032"""
            CSV &= ",""J4033"""
            CSV &= ",""J4036"""
            CSV &= ",""J4061"""
            CSV &= ",""J4062"""
            CSV &= ",""J4063"""
            CSV &= ",""J4066"""
            CSV &= ",""J4081"""
            CSV &= ",""J4082"""
            CSV &= ",""J4083"""
            CSV &= ",""J4086"""
            CSV &= ",""J4091"""
            CSV &= ",""J4092"""
            CSV &= ",""J4093"""
            CSV &= ",""J4096"""

            ' The header is written before the query runs. If the query fails, the file holds only
            ' this line, 件数 is still 0, and Finally deletes it. Unlike the data rows, this line is
            ' not passed through CNM_CUT.
            sw.WriteLine(CSV)

            'SELECT
            MR = DBJ.ExecuteSql2(SQL, -1)

            ' With no matching rows the loop is skipped and 件数 stays 0.
            If MR.HasRows Then

                ' Each Read moves to the next row and returns False after the last one, which ends
                ' the loop. Column values are read by alias from the current row only.
                Do Until MR.Read = False

                    ' Cleared for each row. Without this, the header text or the previous row
                    ' would be carried into the new line.
                    CSV = ""
                    ' The year is written as a quoted era-style label built from NENDO, not as the
                    ' raw NENDO value.
                    CSV &= """" & GetWareki2(MR.Item("tb1_NENDO"), "ggJJ年度") & """"
                    ' Zero-padded to three digits, for example 5 becomes "005". The SQL range of 1
                    ' to 887 always fits in three digits.
                    CSV &= "," & Val(MR.Item("tb1_HCD")).ToString("000")
                    ' The insurer name is quoted only when the lookup returns text. A missing name
                    ' leaves an empty field, so the column count stays the same. The lookup runs
                    ' twice per row, once to test and once to write.
                    CSV &= "," & If(Refer("保険者マスタ", "HNM", "TCD=" & MR.Item("tb1_TCD") & " AND " & "HCD" & "=" & MR.Item("tb1_HCD")) <> "", """" & Replace(Refer("保険者マスタ", "HNM", "TCD=" & MR.Item("tb1_TCD") & " AND " & "HCD" & "=" & MR.Item("tb1_HCD")), """", """""") & """", "")
                    ' Statistic values are written unquoted, as the reader returns them.
                    CSV &= "," & MR.Item("tb1_J1011")
                    ' The remaining statistic fields follow in the same order as the header, each
                    ' taken by its alias. A misspelt alias does not fail when the SQL is built:
                    ' the reader throws when the row is read, and the exception is rewrapped by
                    ' Catch.
                    CSV &= "," & MR.Item("tb1_J1012")
                    CSV &= "," & MR.Item("tb1_J1013")
                    CSV &= "," & MR.Item("tb1_J1016")
                    CSV &= "," & MR.Item("tb1_J1021")
                    CSV &= "," & MR.Item("tb1_J1022")
                    CSV &= "," & MR.Item("tb1_J1023")
                    CSV &= "," & MR.Item("tb1_J1026")
                    CSV &= "," & MR.Item("tb1_J1032")
                    CSV &= "," & MR.Item("tb1_J1033")
                    CSV &= "," & MR.Item("tb1_J1036")
                    CSV &= "," & MR.Item("tb1_J1041")
                    CSV &= "," & MR.Item("tb1_J1042")
                    CSV &= "," & MR.Item("tb1_J1043")
                    CSV &= "," & MR.Item("tb1_J1046")
                    ' tb2 values for J11xx. Because values are read by alias, the SELECT order
                    ' could change without affecting this list, but the header order could not.
                    CSV &= "," & MR.Item("tb2_J1101")
                    CSV &= "," & MR.Item("tb2_J1102")
                    CSV &= "," & MR.Item("tb2_J1103")
                    CSV &= "," & MR.Item("tb2_J1106")
                    CSV &= "," & MR.Item("tb2_J1111")
                    CSV &= "," & MR.Item("tb2_J1112")
                    CSV &= "," & MR.Item("tb2_J1113")
                    CSV &= "," & MR.Item("tb2_J1116")
                    CSV &= "," & MR.Item("tb2_J1121")
                    CSV &= "," & MR.Item("tb2_J1122")
                    CSV &= "," & MR.Item("tb2_J1123")
                    CSV &= "," & MR.Item("tb2_J1126")
                    CSV &= "," & MR.Item("tb2_J1131")
                    CSV &= "," & MR.Item("tb2_J1132")
                    CSV &= "," & MR.Item("tb2_J1133")
                    CSV &= "," & MR.Item("tb2_J1136")
                    ' tb1 values for J1051 to J1096.
                    CSV &= "," & MR.Item("tb1_J1051")
                    CSV &= "," & MR.Item("tb1_J1052")
                    CSV &= "," & MR.Item("tb1_J1053")
                    CSV &= "," & MR.Item("tb1_J1056")
                    CSV &= "," & MR.Item("tb1_J1061")
                    CSV &= "," & MR.Item("tb1_J1062")
                    CSV &= "," & MR.Item("tb1_J1063")
                    CSV &= "," & MR.Item("tb1_J1066")
                    CSV &= "," & MR.Item("tb1_J1081")
                    CSV &= "," & MR.Item("tb1_J1082")
                    CSV &= "," & MR.Item("tb1_J1083")
                    CSV &= "," & MR.Item("tb1_J1086")
                    CSV &= "," & MR.Item("tb1_J1091")
                    CSV &= "," & MR.Item("tb1_J1092")
                    CSV &= "," & MR.Item("tb1_J1093")
                    CSV &= "," & MR.Item("tb1_J1096")
                    ' tb2 values for J6xxx.
                    CSV &= "," & MR.Item("tb2_J6011")
                    CSV &= "," & MR.Item("tb2_J6012")
                    CSV &= "," & MR.Item("tb2_J6013")
                    CSV &= "," & MR.Item("tb2_J6016")
                    CSV &= "," & MR.Item("tb2_J6021")
                    CSV &= "," & MR.Item("tb2_J6022")
                    CSV &= "," & MR.Item("tb2_J6023")
                    CSV &= "," & MR.Item("tb2_J6026")
                    CSV &= "," & MR.Item("tb2_J6032")
                    CSV &= "," & MR.Item("tb2_J6033")
                    CSV &= "," & MR.Item("tb2_J6036")
                    CSV &= "," & MR.Item("tb2_J6061")
                    CSV &= "," & MR.Item("tb2_J6062")
                    CSV &= "," & MR.Item("tb2_J6063")
                    CSV &= "," & MR.Item("tb2_J6066")
                    CSV &= "," & MR.Item("tb2_J6081")
                    CSV &= "," & MR.Item("tb2_J6082")
                    CSV &= "," & MR.Item("tb2_J6083")
                    CSV &= "," & MR.Item("tb2_J6086")
                    CSV &= "," & MR.Item("tb2_J6091")
                    CSV &= "," & MR.Item("tb2_J6092")
                    CSV &= "," & MR.Item("tb2_J6093")
                    CSV &= "," & MR.Item("tb2_J6096")
                    ' tb1 values for J2xxx.
                    CSV &= "," & MR.Item("tb1_J2011")
                    CSV &= "," & MR.Item("tb1_J2012")
                    CSV &= "," & MR.Item("tb1_J2013")
                    CSV &= "," & MR.Item("tb1_J2016")
                    CSV &= "," & MR.Item("tb1_J2021")
                    CSV &= "," & MR.Item("tb1_J2022")
                    CSV &= "," & MR.Item("tb1_J2023")
                    CSV &= "," & MR.Item("tb1_J2026")
                    CSV &= "," & MR.Item("tb1_J2032")
                    CSV &= "," & MR.Item("tb1_J2033")
                    CSV &= "," & MR.Item("tb1_J2036")
                    CSV &= "," & MR.Item("tb1_J2061")
                    CSV &= "," & MR.Item("tb1_J2062")
                    CSV &= "," & MR.Item("tb1_J2063")
                    CSV &= "," & MR.Item("tb1_J2066")
                    CSV &= "," & MR.Item("tb1_J2081")
                    CSV &= "," & MR.Item("tb1_J2082")
                    CSV &= "," & MR.Item("tb1_J2083")
                    CSV &= "," & MR.Item("tb1_J2086")
                    CSV &= "," & MR.Item("tb1_J2091")
                    CSV &= "," & MR.Item("tb1_J2092")
                    CSV &= "," & MR.Item("tb1_J2093")
                    CSV &= "," & MR.Item("tb1_J2096")
                    ' The last tb2 values, J7xxx. Everything after this comes from tb1.
                    CSV &= "," & MR.Item("tb2_J7011")
                    CSV &= "," & MR.Item("tb2_J7012")
                    CSV &= "," & MR.Item("tb2_J7013")
                    CSV &= "," & MR.Item("tb2_J7016")
                    CSV &= "," & MR.Item("tb2_J7021")
                    CSV &= "," & MR.Item("tb2_J7022")
                    CSV &= "," & MR.Item("tb2_J7023")
                    CSV &= "," & MR.Item("tb2_J7026")
                    CSV &= "," & MR.Item("tb2_J7032")
                    CSV &= "," & MR.Item("tb2_J7033")
                    CSV &= "," & MR.Item("tb2_J7036")
                    CSV &= "," & MR.Item("tb2_J7061")
                    CSV &= "," & MR.Item("tb2_J7062")
                    CSV &= "," & MR.Item("tb2_J7063")
                    CSV &= "," & MR.Item("tb2_J7066")
                    CSV &= "," & MR.Item("tb2_J7081")
                    CSV &= "," & MR.Item("tb2_J7082")
                    CSV &= "," & MR.Item("tb2_J7083")
                    CSV &= "," & MR.Item("tb2_J7086")
                    CSV &= "," & MR.Item("tb2_J7091")
                    CSV &= "," & MR.Item("tb2_J7092")
                    CSV &= "," & MR.Item("tb2_J7093")
                    CSV &= "," & MR.Item("tb2_J7096")
                    ' tb1 values for J3xxx.
                    CSV &= "," & MR.Item("tb1_J3011")
                    CSV &= "," & MR.Item("tb1_J3012")
                    CSV &= "," & MR.Item("tb1_J3013")
                    CSV &= "," & MR.Item("tb1_J3016")
                    CSV &= "," & MR.Item("tb1_J3021")
                    CSV &= "," & MR.Item("tb1_J3022")
                    CSV &= "," & MR.Item("tb1_J3023")
                    CSV &= "," & MR.Item("tb1_J3026")
                    CSV &= "," & MR.Item("tb1_J3032")
                    CSV &= "," & MR.Item("tb1_J3033")
                    CSV &= "," & MR.Item("tb1_J3036")
                    CSV &= "," & MR.Item("tb1_J3061")
                    CSV &= "," & MR.Item("tb1_J3062")
                    CSV &= "," & MR.Item("tb1_J3063")
                    CSV &= "," & MR.Item("tb1_J3066")
                    CSV &= "," & MR.Item("tb1_J3081")
                    CSV &= "," & MR.Item("tb1_J3082")
                    CSV &= "," & MR.Item("tb1_J3083")
                    CSV &= "," & MR.Item("tb1_J3086")
                    CSV &= "," & MR.Item("tb1_J3091")
                    CSV &= "," & MR.Item("tb1_J3092")
                    CSV &= "," & MR.Item("tb1_J3093")
                    CSV &= "," & MR.Item("tb1_J3096")
                    ' J5xxx is written before J4xxx, matching the header.
                    CSV &= "," & MR.Item("tb1_J5011")
                    CSV &= "," & MR.Item("tb1_J5012")
                    CSV &= "," & MR.Item("tb1_J5013")
                    CSV &= "," & MR.Item("tb1_J5016")
                    CSV &= "," & MR.Item("tb1_J5021")
                    CSV &= "," & MR.Item("tb1_J5022")
                    CSV &= "," & MR.Item("tb1_J5023")
                    CSV &= "," & MR.Item("tb1_J5026")
                    CSV &= "," & MR.Item("tb1_J5032")
                    CSV &= "," & MR.Item("tb1_J5033")
                    CSV &= "," & MR.Item("tb1_J5036")
                    CSV &= "," & MR.Item("tb1_J5061")
                    CSV &= "," & MR.Item("tb1_J5062")
                    CSV &= "," & MR.Item("tb1_J5063")
                    CSV &= "," & MR.Item("tb1_J5066")
                    CSV &= "," & MR.Item("tb1_J5081")
                    CSV &= "," & MR.Item("tb1_J5082")
                    CSV &= "," & MR.Item("tb1_J5083")
                    CSV &= "," & MR.Item("tb1_J5086")
                    CSV &= "," & MR.Item("tb1_J5091")
                    CSV &= "," & MR.Item("tb1_J5092")
                    CSV &= "," & MR.Item("tb1_J5093")
                    CSV &= "," & MR.Item("tb1_J5096")
                    ' Last group, J4xxx. After J4096 the line holds 188 fields, the same count as
                    ' the header.
                    CSV &= "," & MR.Item("tb1_J4011")
                    CSV &= "," & MR.Item("tb1_J4012")
                    CSV &= "," & MR.Item("tb1_J4013")
                    CSV &= "," & MR.Item("tb1_J4016")
                    CSV &= "," & MR.Item("tb1_J4021")
                    CSV &= "," & MR.Item("tb1_J4022")
                    CSV &= "," & MR.Item("tb1_J4023")
                    CSV &= "," & MR.Item("tb1_J4026")
                    CSV &= "," & MR.Item("tb1_J4032")
                    CSV &= "," & MR.Item("tb1_J4033")
                    CSV &= "," & MR.Item("tb1_J4036")
                    CSV &= "," & MR.Item("tb1_J4061")
                    CSV &= "," & MR.Item("tb1_J4062")
                    CSV &= "," & MR.Item("tb1_J4063")
                    CSV &= "," & MR.Item("tb1_J4066")
                    CSV &= "," & MR.Item("tb1_J4081")
                    CSV &= "," & MR.Item("tb1_J4082")
                    CSV &= "," & MR.Item("tb1_J4083")
                    CSV &= "," & MR.Item("tb1_J4086")
                    CSV &= "," & MR.Item("tb1_J4091")
                    CSV &= "," & MR.Item("tb1_J4092")
                    CSV &= "," & MR.Item("tb1_J4093")
                    CSV &= "," & MR.Item("tb1_J4096")

                    'ファイル書込
                    sw.WriteLine(CNM_CUT(CSV))
                    件数 += 1

                Loop

            End If

            ' The normal path closes the writer and clears the flag, so Finally does not close it
            ' a second time.
            sw.Close()
            ' If Close throws, this line is skipped and the flag stays True, so Finally tries
            ' Close once more before the wrapped exception leaves.
            FCSV = False

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as the
            ' inner exception.
            Throw New Exception("JN0C1CV " & ex.Message, ex)
        Finally
            ' Closes the writer only when the normal path did not reach its own Close.
            If FCSV Then sw.Close()
            ' With no data rows the file is deleted even though the header was written. This also
            ' covers a failure before the first row. Otherwise the rows written so far are added
            ' to the running JISCNT total. A failure partway through therefore keeps a partial
            ' file and adds a partial count.
            If 件数 = 0 And System.IO.File.Exists(pPATH) Then
                ' After a call that matched nothing, pPATH no longer exists. That includes any
                ' file that stood there before the call, because the writer had already
                ' overwritten it.
                System.IO.File.Delete(pPATH)
            Else
                ' JISCNT is only increased in this method, never reset, so across calls it totals
                ' the rows written. For example, two exports of 3 and 5 rows add 8. A call that
                ' writes no rows leaves it unchanged.
                JISCNT += 件数
            End If
            ' The reader is disposed last, after the file has been closed or deleted.
            If MR IsNot Nothing Then MR.Dispose()
        End Try

        ' Reached only when no exception escaped.
        Rtn = True
        ' Returns True.
        Return Rtn

    End Function

End Class
