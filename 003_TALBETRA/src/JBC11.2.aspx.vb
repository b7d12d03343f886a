' Builds the single SELECT statement that reads one record: a row of JBNC11 joined to JBNC11A on
' the same three key columns. The key values come from three private fields, so those fields must
' hold the wanted keys before Sql_Select_Set is called. The method reads nothing else and runs no
' query; it only concatenates text. Every selected column is renamed with its table alias as a
' prefix, which keeps names unique when both tables carry a column of the same name, such as
' UPDCHK.
Partial Public Class JBC11画
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Key value placed unquoted in the TCD condition; as an Integer it is written as plain digits,
    ''' so 13 gives tb1.TCD =  13.
    ''' </summary>
    Private gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Key value placed unquoted in the HCD condition, written as plain digits the same way as the
    ''' TCD key.
    ''' </summary>
    Private gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ As Integer
    ''' <summary>
    ''' Key value for NENDO; unlike the two integer keys it is wrapped in single quotes, and its
    ''' text comes from Visual Basic's Date-to-String conversion during concatenation.
    ''' </summary>
    Private gﾈﾝﾄﾞ As DateTime

    ''' <summary>
    ''' Returns the complete SQL text. Because it only joins strings, the key values cannot make it
    ''' fail. The result set's column order is exactly the order of the appends below, so inserting
    ''' a column shifts the position of every later one.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Dim w_strSQL As String = ""
        ' The text starts with 'select ' and every later column fragment begins with a comma, so
        ' the NENDO column that follows must stay the only one without a leading comma.
        w_strSQL = "select "
        ' The first table's key columns are returned alongside the data; they are the same three
        ' columns used in the join and in the filter.
        w_strSQL = w_strSQL & " tb1.NENDO as tb1_NENDO"
        w_strSQL = w_strSQL & ",tb1.TCD as tb1_TCD"
        w_strSQL = w_strSQL & ",tb1.HCD as tb1_HCD"
        w_strSQL = w_strSQL & ",tb1.DIV as tb1_DIV"
        ' First run over the first table, in blocks JB1 to JB5, each listing its suffixes in a
        ' fixed order. The JB1 block carries the 41/42/46 and 51/52/56 columns where blocks JB2 to
        ' JB5 carry 61/62/66.
        w_strSQL = w_strSQL & ",tb1.JB1012 as tb1_JB1012"
        w_strSQL = w_strSQL & ",tb1.JB1016 as tb1_JB1016"
        w_strSQL = w_strSQL & ",tb1.JB1011 as tb1_JB1011"
        w_strSQL = w_strSQL & ",tb1.JB1032 as tb1_JB1032"
        w_strSQL = w_strSQL & ",tb1.JB1036 as tb1_JB1036"
        w_strSQL = w_strSQL & ",tb1.JB1041 as tb1_JB1041"
        w_strSQL = w_strSQL & ",tb1.JB1042 as tb1_JB1042"
        w_strSQL = w_strSQL & ",tb1.JB1046 as tb1_JB1046"
        w_strSQL = w_strSQL & ",tb1.JB1051 as tb1_JB1051"
        w_strSQL = w_strSQL & ",tb1.JB1052 as tb1_JB1052"
        w_strSQL = w_strSQL & ",tb1.JB1056 as tb1_JB1056"
        w_strSQL = w_strSQL & ",tb1.JB1081 as tb1_JB1081"
        w_strSQL = w_strSQL & ",tb1.JB1082 as tb1_JB1082"
        w_strSQL = w_strSQL & ",tb1.JB1086 as tb1_JB1086"
        w_strSQL = w_strSQL & ",tb1.JB1021 as tb1_JB1021"
        w_strSQL = w_strSQL & ",tb1.JB1022 as tb1_JB1022"
        w_strSQL = w_strSQL & ",tb1.JB1026 as tb1_JB1026"
        w_strSQL = w_strSQL & ",tb1.JB2012 as tb1_JB2012"
        w_strSQL = w_strSQL & ",tb1.JB2016 as tb1_JB2016"
        w_strSQL = w_strSQL & ",tb1.JB2011 as tb1_JB2011"
        w_strSQL = w_strSQL & ",tb1.JB2032 as tb1_JB2032"
        w_strSQL = w_strSQL & ",tb1.JB2036 as tb1_JB2036"
        w_strSQL = w_strSQL & ",tb1.JB2061 as tb1_JB2061"
        w_strSQL = w_strSQL & ",tb1.JB2062 as tb1_JB2062"
        w_strSQL = w_strSQL & ",tb1.JB2066 as tb1_JB2066"
        w_strSQL = w_strSQL & ",tb1.JB2081 as tb1_JB2081"
        w_strSQL = w_strSQL & ",tb1.JB2082 as tb1_JB2082"
        w_strSQL = w_strSQL & ",tb1.JB2086 as tb1_JB2086"
        w_strSQL = w_strSQL & ",tb1.JB2021 as tb1_JB2021"
        w_strSQL = w_strSQL & ",tb1.JB2022 as tb1_JB2022"
        w_strSQL = w_strSQL & ",tb1.JB2026 as tb1_JB2026"
        w_strSQL = w_strSQL & ",tb1.JB3012 as tb1_JB3012"
        w_strSQL = w_strSQL & ",tb1.JB3016 as tb1_JB3016"
        w_strSQL = w_strSQL & ",tb1.JB3011 as tb1_JB3011"
        w_strSQL = w_strSQL & ",tb1.JB3032 as tb1_JB3032"
        w_strSQL = w_strSQL & ",tb1.JB3036 as tb1_JB3036"
        w_strSQL = w_strSQL & ",tb1.JB3061 as tb1_JB3061"
        w_strSQL = w_strSQL & ",tb1.JB3062 as tb1_JB3062"
        w_strSQL = w_strSQL & ",tb1.JB3066 as tb1_JB3066"
        w_strSQL = w_strSQL & ",tb1.JB3081 as tb1_JB3081"
        w_strSQL = w_strSQL & ",tb1.JB3082 as tb1_JB3082"
        w_strSQL = w_strSQL & ",tb1.JB3086 as tb1_JB3086"
        w_strSQL = w_strSQL & ",tb1.JB3021 as tb1_JB3021"
        w_strSQL = w_strSQL & ",tb1.JB3022 as tb1_JB3022"
        w_strSQL = w_strSQL & ",tb1.JB3026 as tb1_JB3026"
        w_strSQL = w_strSQL & ",tb1.JB4012 as tb1_JB4012"
        w_strSQL = w_strSQL & ",tb1.JB4016 as tb1_JB4016"
        w_strSQL = w_strSQL & ",tb1.JB4011 as tb1_JB4011"
        w_strSQL = w_strSQL & ",tb1.JB4032 as tb1_JB4032"
        w_strSQL = w_strSQL & ",tb1.JB4036 as tb1_JB4036"
        w_strSQL = w_strSQL & ",tb1.JB4061 as tb1_JB4061"
        w_strSQL = w_strSQL & ",tb1.JB4062 as tb1_JB4062"
        w_strSQL = w_strSQL & ",tb1.JB4066 as tb1_JB4066"
        w_strSQL = w_strSQL & ",tb1.JB4081 as tb1_JB4081"
        w_strSQL = w_strSQL & ",tb1.JB4082 as tb1_JB4082"
        w_strSQL = w_strSQL & ",tb1.JB4086 as tb1_JB4086"
        w_strSQL = w_strSQL & ",tb1.JB4021 as tb1_JB4021"
        w_strSQL = w_strSQL & ",tb1.JB4022 as tb1_JB4022"
        w_strSQL = w_strSQL & ",tb1.JB4026 as tb1_JB4026"
        w_strSQL = w_strSQL & ",tb1.JB5012 as tb1_JB5012"
        w_strSQL = w_strSQL & ",tb1.JB5016 as tb1_JB5016"
        w_strSQL = w_strSQL & ",tb1.JB5011 as tb1_JB5011"
        w_strSQL = w_strSQL & ",tb1.JB5032 as tb1_JB5032"
        w_strSQL = w_strSQL & ",tb1.JB5036 as tb1_JB5036"
        w_strSQL = w_strSQL & ",tb1.JB5061 as tb1_JB5061"
        w_strSQL = w_strSQL & ",tb1.JB5062 as tb1_JB5062"
        w_strSQL = w_strSQL & ",tb1.JB5066 as tb1_JB5066"
        w_strSQL = w_strSQL & ",tb1.JB5081 as tb1_JB5081"
        w_strSQL = w_strSQL & ",tb1.JB5082 as tb1_JB5082"
        w_strSQL = w_strSQL & ",tb1.JB5086 as tb1_JB5086"
        w_strSQL = w_strSQL & ",tb1.JB5021 as tb1_JB5021"
        w_strSQL = w_strSQL & ",tb1.JB5022 as tb1_JB5022"
        w_strSQL = w_strSQL & ",tb1.JB5026 as tb1_JB5026"
        ' Second run over the first table: the suffix-3 columns followed by the 6x and 9x
        ' families. Blocks appear in the order 1, 2, 3, 5, 4, so a column's position here does not
        ' follow its block number.
        w_strSQL = w_strSQL & ",tb1.JB1013 as tb1_JB1013"
        w_strSQL = w_strSQL & ",tb1.JB1023 as tb1_JB1023"
        w_strSQL = w_strSQL & ",tb1.JB1033 as tb1_JB1033"
        w_strSQL = w_strSQL & ",tb1.JB1043 as tb1_JB1043"
        w_strSQL = w_strSQL & ",tb1.JB1053 as tb1_JB1053"
        w_strSQL = w_strSQL & ",tb1.JB1061 as tb1_JB1061"
        w_strSQL = w_strSQL & ",tb1.JB1062 as tb1_JB1062"
        w_strSQL = w_strSQL & ",tb1.JB1063 as tb1_JB1063"
        w_strSQL = w_strSQL & ",tb1.JB1066 as tb1_JB1066"
        w_strSQL = w_strSQL & ",tb1.JB1083 as tb1_JB1083"
        w_strSQL = w_strSQL & ",tb1.JB1091 as tb1_JB1091"
        w_strSQL = w_strSQL & ",tb1.JB1092 as tb1_JB1092"
        w_strSQL = w_strSQL & ",tb1.JB1093 as tb1_JB1093"
        w_strSQL = w_strSQL & ",tb1.JB1096 as tb1_JB1096"
        w_strSQL = w_strSQL & ",tb1.JB2013 as tb1_JB2013"
        w_strSQL = w_strSQL & ",tb1.JB2023 as tb1_JB2023"
        w_strSQL = w_strSQL & ",tb1.JB2033 as tb1_JB2033"
        w_strSQL = w_strSQL & ",tb1.JB2063 as tb1_JB2063"
        w_strSQL = w_strSQL & ",tb1.JB2083 as tb1_JB2083"
        w_strSQL = w_strSQL & ",tb1.JB2091 as tb1_JB2091"
        w_strSQL = w_strSQL & ",tb1.JB2092 as tb1_JB2092"
        w_strSQL = w_strSQL & ",tb1.JB2093 as tb1_JB2093"
        w_strSQL = w_strSQL & ",tb1.JB2096 as tb1_JB2096"
        w_strSQL = w_strSQL & ",tb1.JB3013 as tb1_JB3013"
        w_strSQL = w_strSQL & ",tb1.JB3023 as tb1_JB3023"
        w_strSQL = w_strSQL & ",tb1.JB3033 as tb1_JB3033"
        w_strSQL = w_strSQL & ",tb1.JB3063 as tb1_JB3063"
        w_strSQL = w_strSQL & ",tb1.JB3083 as tb1_JB3083"
        w_strSQL = w_strSQL & ",tb1.JB3091 as tb1_JB3091"
        w_strSQL = w_strSQL & ",tb1.JB3092 as tb1_JB3092"
        w_strSQL = w_strSQL & ",tb1.JB3093 as tb1_JB3093"
        w_strSQL = w_strSQL & ",tb1.JB3096 as tb1_JB3096"
        w_strSQL = w_strSQL & ",tb1.JB5013 as tb1_JB5013"
        w_strSQL = w_strSQL & ",tb1.JB5023 as tb1_JB5023"
        w_strSQL = w_strSQL & ",tb1.JB5033 as tb1_JB5033"
        w_strSQL = w_strSQL & ",tb1.JB5063 as tb1_JB5063"
        w_strSQL = w_strSQL & ",tb1.JB5083 as tb1_JB5083"
        w_strSQL = w_strSQL & ",tb1.JB5091 as tb1_JB5091"
        w_strSQL = w_strSQL & ",tb1.JB5092 as tb1_JB5092"
        w_strSQL = w_strSQL & ",tb1.JB5093 as tb1_JB5093"
        w_strSQL = w_strSQL & ",tb1.JB5096 as tb1_JB5096"
        w_strSQL = w_strSQL & ",tb1.JB4013 as tb1_JB4013"
        w_strSQL = w_strSQL & ",tb1.JB4023 as tb1_JB4023"
        w_strSQL = w_strSQL & ",tb1.JB4033 as tb1_JB4033"
        w_strSQL = w_strSQL & ",tb1.JB4063 as tb1_JB4063"
        w_strSQL = w_strSQL & ",tb1.JB4083 as tb1_JB4083"
        w_strSQL = w_strSQL & ",tb1.JB4091 as tb1_JB4091"
        w_strSQL = w_strSQL & ",tb1.JB4092 as tb1_JB4092"
        w_strSQL = w_strSQL & ",tb1.JB4093 as tb1_JB4093"
        w_strSQL = w_strSQL & ",tb1.JB4096 as tb1_JB4096"
        ' Columns from the second table start with the 11xx family (1101 to 1136). Blocks JB6 and
        ' JB7 follow, with the same suffix layout as blocks JB2 to JB5 of the first table.
        w_strSQL = w_strSQL & ",tb2.JB1101 as tb2_JB1101"
        w_strSQL = w_strSQL & ",tb2.JB1102 as tb2_JB1102"
        w_strSQL = w_strSQL & ",tb2.JB1106 as tb2_JB1106"
        w_strSQL = w_strSQL & ",tb2.JB1111 as tb2_JB1111"
        w_strSQL = w_strSQL & ",tb2.JB1112 as tb2_JB1112"
        w_strSQL = w_strSQL & ",tb2.JB1116 as tb2_JB1116"
        w_strSQL = w_strSQL & ",tb2.JB1121 as tb2_JB1121"
        w_strSQL = w_strSQL & ",tb2.JB1122 as tb2_JB1122"
        w_strSQL = w_strSQL & ",tb2.JB1126 as tb2_JB1126"
        w_strSQL = w_strSQL & ",tb2.JB1131 as tb2_JB1131"
        w_strSQL = w_strSQL & ",tb2.JB1132 as tb2_JB1132"
        w_strSQL = w_strSQL & ",tb2.JB1136 as tb2_JB1136"
        w_strSQL = w_strSQL & ",tb2.JB6012 as tb2_JB6012"
        w_strSQL = w_strSQL & ",tb2.JB6016 as tb2_JB6016"
        w_strSQL = w_strSQL & ",tb2.JB6011 as tb2_JB6011"
        w_strSQL = w_strSQL & ",tb2.JB6032 as tb2_JB6032"
        w_strSQL = w_strSQL & ",tb2.JB6036 as tb2_JB6036"
        w_strSQL = w_strSQL & ",tb2.JB6061 as tb2_JB6061"
        w_strSQL = w_strSQL & ",tb2.JB6062 as tb2_JB6062"
        w_strSQL = w_strSQL & ",tb2.JB6066 as tb2_JB6066"
        w_strSQL = w_strSQL & ",tb2.JB6081 as tb2_JB6081"
        w_strSQL = w_strSQL & ",tb2.JB6082 as tb2_JB6082"
        w_strSQL = w_strSQL & ",tb2.JB6086 as tb2_JB6086"
        w_strSQL = w_strSQL & ",tb2.JB6021 as tb2_JB6021"
        w_strSQL = w_strSQL & ",tb2.JB6022 as tb2_JB6022"
        w_strSQL = w_strSQL & ",tb2.JB6026 as tb2_JB6026"
        w_strSQL = w_strSQL & ",tb2.JB7012 as tb2_JB7012"
        w_strSQL = w_strSQL & ",tb2.JB7016 as tb2_JB7016"
        w_strSQL = w_strSQL & ",tb2.JB7011 as tb2_JB7011"
        w_strSQL = w_strSQL & ",tb2.JB7032 as tb2_JB7032"
        w_strSQL = w_strSQL & ",tb2.JB7036 as tb2_JB7036"
        w_strSQL = w_strSQL & ",tb2.JB7061 as tb2_JB7061"
        w_strSQL = w_strSQL & ",tb2.JB7062 as tb2_JB7062"
        w_strSQL = w_strSQL & ",tb2.JB7066 as tb2_JB7066"
        w_strSQL = w_strSQL & ",tb2.JB7081 as tb2_JB7081"
        w_strSQL = w_strSQL & ",tb2.JB7082 as tb2_JB7082"
        w_strSQL = w_strSQL & ",tb2.JB7086 as tb2_JB7086"
        w_strSQL = w_strSQL & ",tb2.JB7021 as tb2_JB7021"
        w_strSQL = w_strSQL & ",tb2.JB7022 as tb2_JB7022"
        w_strSQL = w_strSQL & ",tb2.JB7026 as tb2_JB7026"
        ' Second run over the second table, mirroring the first table's second run: suffix-3
        ' columns, then the 6x and 9x families for JB6 and JB7.
        w_strSQL = w_strSQL & ",tb2.JB1103 as tb2_JB1103"
        w_strSQL = w_strSQL & ",tb2.JB1113 as tb2_JB1113"
        w_strSQL = w_strSQL & ",tb2.JB1123 as tb2_JB1123"
        w_strSQL = w_strSQL & ",tb2.JB1133 as tb2_JB1133"
        w_strSQL = w_strSQL & ",tb2.JB6013 as tb2_JB6013"
        w_strSQL = w_strSQL & ",tb2.JB6023 as tb2_JB6023"
        w_strSQL = w_strSQL & ",tb2.JB6033 as tb2_JB6033"
        w_strSQL = w_strSQL & ",tb2.JB6063 as tb2_JB6063"
        w_strSQL = w_strSQL & ",tb2.JB6083 as tb2_JB6083"
        w_strSQL = w_strSQL & ",tb2.JB6091 as tb2_JB6091"
        w_strSQL = w_strSQL & ",tb2.JB6092 as tb2_JB6092"
        w_strSQL = w_strSQL & ",tb2.JB6093 as tb2_JB6093"
        w_strSQL = w_strSQL & ",tb2.JB6096 as tb2_JB6096"
        w_strSQL = w_strSQL & ",tb2.JB7013 as tb2_JB7013"
        w_strSQL = w_strSQL & ",tb2.JB7023 as tb2_JB7023"
        w_strSQL = w_strSQL & ",tb2.JB7033 as tb2_JB7033"
        w_strSQL = w_strSQL & ",tb2.JB7063 as tb2_JB7063"
        w_strSQL = w_strSQL & ",tb2.JB7083 as tb2_JB7083"
        w_strSQL = w_strSQL & ",tb2.JB7091 as tb2_JB7091"
        w_strSQL = w_strSQL & ",tb2.JB7092 as tb2_JB7092"
        w_strSQL = w_strSQL & ",tb2.JB7093 as tb2_JB7093"
        w_strSQL = w_strSQL & ",tb2.JB7096 as tb2_JB7096"
        ' Both tables' UPDCHK columns are selected. The tb1_ and tb2_ aliases are what let the two
        ' same-named columns be addressed separately in one result row.
        w_strSQL = w_strSQL & ",tb1.UPDCHK as tb1_UPDCHK"
        w_strSQL = w_strSQL & ",tb2.UPDCHK as tb2_UPDCHK"
        ' JBNC11 is aliased tb1, and every column above written as tb1.* comes from it.
        w_strSQL = w_strSQL & " from JBNC11 as tb1"
        ' This inner join matches on all three keys. A key set that has a row in only one of the
        ' two tables yields no result row at all. When each table holds one row for a key set,
        ' exactly one row is returned.
        w_strSQL = w_strSQL & " inner join JBNC11A as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The filters name tb1 only; the join equalities carry the same key values over to tb2.
        ' Each fragment begins with a space so its words do not run into the text before it.
        w_strSQL = w_strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' Traced with TCD 13 and HCD 5, the tail reads " and  tb1.TCD =  13  and  tb1.HCD =  5;".
        ' The doubled spaces do not change the meaning of the SQL.
        w_strSQL = w_strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        w_strSQL = w_strSQL & " and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' The trailing semicolon ends the statement, so the returned text is one complete
        ' statement.
        w_strSQL = w_strSQL & ";"
        Return w_strSQL
    End Function
End Class
