' Builds, but does not run, the text of a single SELECT statement that reads from table JISNC13
' (alias tb1). It returns one column per listed field, each renamed with a tb1_ prefix, and adds
' the UPDCHK column at the end. Rows are filtered by NENDO, TCD and HCD, and HCD must also fall in
' a fixed range. The filter values come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at the moment
' the function is called, so those must already hold the wanted keys. The caller receives only the
' finished string and is responsible for executing it.
Imports System.Web.UI.WebControls

Partial Public Class TALRORA13画
    Inherits System.Web.UI.Page

    '****************************
    '取込まれた条件等の引き渡し
    '****************************

    '********************
    '更新用SQL
    '********************
    Private Function Sql_Select_Set() As String
        ' The empty starting value is overwritten two lines below by the "select " keyword, so
        ' every later step only appends text and never tests or clears the string.
        Dim strSql As String = ""

        '更新用SELECT
        strSql = "select "
        ' The first column has no leading comma because it directly follows "select ". Every later
        ' column starts with a comma, so a new column must be added with a leading comma, or the
        ' statement will not parse.
        strSql = strSql & " tb1.TCD as tb1_TCD"
        ' Each column is renamed as tb1_ plus its own name. Code reading the result must therefore
        ' use the alias, for example tb1_HCD rather than HCD.
        strSql = strSql & ",tb1.HCD as tb1_HCD"
        strSql = strSql & ",tb1.NENDO as tb1_NENDO"
        ' The J columns follow the pattern J, then a digit from 1 to 7, then a two-digit group,
        ' then a final digit from 1 to 3. This first block walks groups 01, 02, 03, 05, 06 and 07
        ' for leading digit 1. The same six groups then repeat for digits 2 through 7.
        strSql = strSql & ",tb1.J1011 as tb1_J1011"
        strSql = strSql & ",tb1.J1012 as tb1_J1012"
        strSql = strSql & ",tb1.J1013 as tb1_J1013"
        strSql = strSql & ",tb1.J1021 as tb1_J1021"
        strSql = strSql & ",tb1.J1022 as tb1_J1022"
        strSql = strSql & ",tb1.J1023 as tb1_J1023"
        strSql = strSql & ",tb1.J1031 as tb1_J1031"
        strSql = strSql & ",tb1.J1032 as tb1_J1032"
        strSql = strSql & ",tb1.J1033 as tb1_J1033"
        strSql = strSql & ",tb1.J1051 as tb1_J1051"
        strSql = strSql & ",tb1.J1052 as tb1_J1052"
        strSql = strSql & ",tb1.J1053 as tb1_J1053"
        strSql = strSql & ",tb1.J1061 as tb1_J1061"
        strSql = strSql & ",tb1.J1062 as tb1_J1062"
        strSql = strSql & ",tb1.J1063 as tb1_J1063"
        strSql = strSql & ",tb1.J1071 as tb1_J1071"
        strSql = strSql & ",tb1.J1072 as tb1_J1072"
        strSql = strSql & ",tb1.J1073 as tb1_J1073"
        strSql = strSql & ",tb1.J2011 as tb1_J2011"
        strSql = strSql & ",tb1.J2012 as tb1_J2012"
        strSql = strSql & ",tb1.J2013 as tb1_J2013"
        strSql = strSql & ",tb1.J2021 as tb1_J2021"
        strSql = strSql & ",tb1.J2022 as tb1_J2022"
        strSql = strSql & ",tb1.J2023 as tb1_J2023"
        strSql = strSql & ",tb1.J2031 as tb1_J2031"
        strSql = strSql & ",tb1.J2032 as tb1_J2032"
        strSql = strSql & ",tb1.J2033 as tb1_J2033"
        strSql = strSql & ",tb1.J2051 as tb1_J2051"
        strSql = strSql & ",tb1.J2052 as tb1_J2052"
        strSql = strSql & ",tb1.J2053 as tb1_J2053"
        strSql = strSql & ",tb1.J2061 as tb1_J2061"
        strSql = strSql & ",tb1.J2062 as tb1_J2062"
        strSql = strSql & ",tb1.J2063 as tb1_J2063"
        strSql = strSql & ",tb1.J2071 as tb1_J2071"
        strSql = strSql & ",tb1.J2072 as tb1_J2072"
        strSql = strSql & ",tb1.J2073 as tb1_J2073"
        strSql = strSql & ",tb1.J3011 as tb1_J3011"
        strSql = strSql & ",tb1.J3012 as tb1_J3012"
        strSql = strSql & ",tb1.J3013 as tb1_J3013"
        strSql = strSql & ",tb1.J3021 as tb1_J3021"
        strSql = strSql & ",tb1.J3022 as tb1_J3022"
        strSql = strSql & ",tb1.J3023 as tb1_J3023"
        strSql = strSql & ",tb1.J3031 as tb1_J3031"
        strSql = strSql & ",tb1.J3032 as tb1_J3032"
        strSql = strSql & ",tb1.J3033 as tb1_J3033"
        strSql = strSql & ",tb1.J3051 as tb1_J3051"
        strSql = strSql & ",tb1.J3052 as tb1_J3052"
        strSql = strSql & ",tb1.J3053 as tb1_J3053"
        strSql = strSql & ",tb1.J3061 as tb1_J3061"
        strSql = strSql & ",tb1.J3062 as tb1_J3062"
        strSql = strSql & ",tb1.J3063 as tb1_J3063"
        strSql = strSql & ",tb1.J3071 as tb1_J3071"
        strSql = strSql & ",tb1.J3072 as tb1_J3072"
        strSql = strSql & ",tb1.J3073 as tb1_J3073"
        strSql = strSql & ",tb1.J4011 as tb1_J4011"
        strSql = strSql & ",tb1.J4012 as tb1_J4012"
        strSql = strSql & ",tb1.J4013 as tb1_J4013"
        strSql = strSql & ",tb1.J4021 as tb1_J4021"
        strSql = strSql & ",tb1.J4022 as tb1_J4022"
        strSql = strSql & ",tb1.J4023 as tb1_J4023"
        strSql = strSql & ",tb1.J4031 as tb1_J4031"
        strSql = strSql & ",tb1.J4032 as tb1_J4032"
        strSql = strSql & ",tb1.J4033 as tb1_J4033"
        strSql = strSql & ",tb1.J4051 as tb1_J4051"
        strSql = strSql & ",tb1.J4052 as tb1_J4052"
        strSql = strSql & ",tb1.J4053 as tb1_J4053"
        strSql = strSql & ",tb1.J4061 as tb1_J4061"
        strSql = strSql & ",tb1.J4062 as tb1_J4062"
        strSql = strSql & ",tb1.J4063 as tb1_J4063"
        strSql = strSql & ",tb1.J4071 as tb1_J4071"
        strSql = strSql & ",tb1.J4072 as tb1_J4072"
        strSql = strSql & ",tb1.J4073 as tb1_J4073"
        strSql = strSql & ",tb1.J5011 as tb1_J5011"
        strSql = strSql & ",tb1.J5012 as tb1_J5012"
        strSql = strSql & ",tb1.J5013 as tb1_J5013"
        strSql = strSql & ",tb1.J5021 as tb1_J5021"
        strSql = strSql & ",tb1.J5022 as tb1_J5022"
        strSql = strSql & ",tb1.J5023 as tb1_J5023"
        strSql = strSql & ",tb1.J5031 as tb1_J5031"
        strSql = strSql & ",tb1.J5032 as tb1_J5032"
        strSql = strSql & ",tb1.J5033 as tb1_J5033"
        strSql = strSql & ",tb1.J5051 as tb1_J5051"
        strSql = strSql & ",tb1.J5052 as tb1_J5052"
        strSql = strSql & ",tb1.J5053 as tb1_J5053"
        strSql = strSql & ",tb1.J5061 as tb1_J5061"
        strSql = strSql & ",tb1.J5062 as tb1_J5062"
        strSql = strSql & ",tb1.J5063 as tb1_J5063"
        strSql = strSql & ",tb1.J5071 as tb1_J5071"
        strSql = strSql & ",tb1.J5072 as tb1_J5072"
        strSql = strSql & ",tb1.J5073 as tb1_J5073"
        strSql = strSql & ",tb1.J6011 as tb1_J6011"
        strSql = strSql & ",tb1.J6012 as tb1_J6012"
        strSql = strSql & ",tb1.J6013 as tb1_J6013"
        strSql = strSql & ",tb1.J6021 as tb1_J6021"
        strSql = strSql & ",tb1.J6022 as tb1_J6022"
        strSql = strSql & ",tb1.J6023 as tb1_J6023"
        strSql = strSql & ",tb1.J6031 as tb1_J6031"
        strSql = strSql & ",tb1.J6032 as tb1_J6032"
        strSql = strSql & ",tb1.J6033 as tb1_J6033"
        strSql = strSql & ",tb1.J6051 as tb1_J6051"
        strSql = strSql & ",tb1.J6052 as tb1_J6052"
        strSql = strSql & ",tb1.J6053 as tb1_J6053"
        strSql = strSql & ",tb1.J6061 as tb1_J6061"
        strSql = strSql & ",tb1.J6062 as tb1_J6062"
        strSql = strSql & ",tb1.J6063 as tb1_J6063"
        strSql = strSql & ",tb1.J6071 as tb1_J6071"
        strSql = strSql & ",tb1.J6072 as tb1_J6072"
        strSql = strSql & ",tb1.J6073 as tb1_J6073"
        strSql = strSql & ",tb1.J7011 as tb1_J7011"
        strSql = strSql & ",tb1.J7012 as tb1_J7012"
        strSql = strSql & ",tb1.J7013 as tb1_J7013"
        strSql = strSql & ",tb1.J7021 as tb1_J7021"
        strSql = strSql & ",tb1.J7022 as tb1_J7022"
        strSql = strSql & ",tb1.J7023 as tb1_J7023"
        strSql = strSql & ",tb1.J7031 as tb1_J7031"
        strSql = strSql & ",tb1.J7032 as tb1_J7032"
        strSql = strSql & ",tb1.J7033 as tb1_J7033"
        strSql = strSql & ",tb1.J7051 as tb1_J7051"
        strSql = strSql & ",tb1.J7052 as tb1_J7052"
        strSql = strSql & ",tb1.J7053 as tb1_J7053"
        strSql = strSql & ",tb1.J7061 as tb1_J7061"
        strSql = strSql & ",tb1.J7062 as tb1_J7062"
        strSql = strSql & ",tb1.J7063 as tb1_J7063"
        strSql = strSql & ",tb1.J7071 as tb1_J7071"
        strSql = strSql & ",tb1.J7072 as tb1_J7072"
        strSql = strSql & ",tb1.J7073 as tb1_J7073"
        ' Groups 04 and 08 are appended after the main block and not in numeric order. The
        ' leading-digit order here is 1, 6, 2, 7, 3, 5, 4. Any code that reads the result by
        ' column position rather than by alias depends on this exact sequence.
        strSql = strSql & ",tb1.J1041 as tb1_J1041"
        strSql = strSql & ",tb1.J1042 as tb1_J1042"
        strSql = strSql & ",tb1.J1043 as tb1_J1043"
        strSql = strSql & ",tb1.J1081 as tb1_J1081"
        strSql = strSql & ",tb1.J1082 as tb1_J1082"
        strSql = strSql & ",tb1.J1083 as tb1_J1083"
        strSql = strSql & ",tb1.J6041 as tb1_J6041"
        strSql = strSql & ",tb1.J6042 as tb1_J6042"
        strSql = strSql & ",tb1.J6043 as tb1_J6043"
        strSql = strSql & ",tb1.J6081 as tb1_J6081"
        strSql = strSql & ",tb1.J6082 as tb1_J6082"
        strSql = strSql & ",tb1.J6083 as tb1_J6083"
        strSql = strSql & ",tb1.J2041 as tb1_J2041"
        strSql = strSql & ",tb1.J2042 as tb1_J2042"
        strSql = strSql & ",tb1.J2043 as tb1_J2043"
        strSql = strSql & ",tb1.J2081 as tb1_J2081"
        strSql = strSql & ",tb1.J2082 as tb1_J2082"
        strSql = strSql & ",tb1.J2083 as tb1_J2083"
        strSql = strSql & ",tb1.J7041 as tb1_J7041"
        strSql = strSql & ",tb1.J7042 as tb1_J7042"
        strSql = strSql & ",tb1.J7043 as tb1_J7043"
        strSql = strSql & ",tb1.J7081 as tb1_J7081"
        strSql = strSql & ",tb1.J7082 as tb1_J7082"
        strSql = strSql & ",tb1.J7083 as tb1_J7083"
        strSql = strSql & ",tb1.J3041 as tb1_J3041"
        strSql = strSql & ",tb1.J3042 as tb1_J3042"
        strSql = strSql & ",tb1.J3043 as tb1_J3043"
        strSql = strSql & ",tb1.J3081 as tb1_J3081"
        strSql = strSql & ",tb1.J3082 as tb1_J3082"
        strSql = strSql & ",tb1.J3083 as tb1_J3083"
        strSql = strSql & ",tb1.J5041 as tb1_J5041"
        strSql = strSql & ",tb1.J5042 as tb1_J5042"
        strSql = strSql & ",tb1.J5043 as tb1_J5043"
        strSql = strSql & ",tb1.J5081 as tb1_J5081"
        strSql = strSql & ",tb1.J5082 as tb1_J5082"
        strSql = strSql & ",tb1.J5083 as tb1_J5083"
        strSql = strSql & ",tb1.J4041 as tb1_J4041"
        strSql = strSql & ",tb1.J4042 as tb1_J4042"
        strSql = strSql & ",tb1.J4043 as tb1_J4043"
        strSql = strSql & ",tb1.J4081 as tb1_J4081"
        strSql = strSql & ",tb1.J4082 as tb1_J4082"
        strSql = strSql & ",tb1.J4083 as tb1_J4083"
        ' UPDCHK is selected in the same row as the J columns, so one execution of this query
        ' returns it together with the data values.
        strSql = strSql & ",tb1.UPDCHK as tb1_UPDCHK"
        ' Only one table is read. The tb1 alias set here is what every column reference above, and
        ' the WHERE clause below, qualifies against.
        strSql = strSql & " from JISNC13 as tb1"

        ' The year value is wrapped in single quotes, so it is compared as a text literal. The
        ' extra " " piece only adds a second space, so if gﾈﾝﾄﾞ held 2020 the fragment would read
        ' tb1.NENDO =  '2020'.
        strSql = strSql & "  where tb1.NENDO = " & " " & "'" & gﾈﾝﾄﾞ & "'"

        ' Unlike NENDO, this value is inserted without quotes, using ToString. A value of 13
        ' therefore becomes tb1.TCD =  13, compared as a bare literal.
        strSql = strSql & "  and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' HCD is also inserted unquoted. Together with the NENDO and TCD conditions, this narrows
        ' the result to rows matching all three keys at once.
        strSql = strSql & "  and  tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        ' In SQL the literal 001 is the number 1, so this allows HCD from 1 to 887 inclusive.
        ' Because the line above already requires equality with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, a key outside the
        ' range (for example 888) makes the query return no rows, even if such a row exists.
        strSql = strSql & " and  tb1.HCD between 001 and 887"
        ' The semicolon ends the statement. Any clause appended to the returned string afterwards,
        ' such as an ORDER BY, would fall outside this SELECT instead of extending it.
        strSql = strSql & ";"

        ' Only the assembled text is returned. No connection is opened and nothing is executed
        ' here.
        Return strSql

    End Function
End Class
