' Partial page class holding a function that builds, but does not run, the SQL text for reading
' rows of JISY01. The filter values come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at the moment
' of the call, so they must be set before it is called.
Partial Public Class J01画2

    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Builds the statement by appending fragments to the function's own return variable and
    ''' returns the finished string to the caller.
    ''' </summary>
    Private Function Sql_Select_Set() As String
        Sql_Select_Set = ""
        '// SQL文のSELECT句の設定
        Sql_Select_Set = "select "
        ' Each column gets the alias tb1_ plus its own name, so code reading the results must use
        ' those prefixed names; only this first column has no leading comma.
        Sql_Select_Set += " tb1.NENDO as tb1_NENDO"
        Sql_Select_Set += ",tb1.J0024 as tb1_J0024"
        Sql_Select_Set += ",tb1.J0035_A as tb1_J0035_A"
        Sql_Select_Set += ",tb1.J0133 as tb1_J0133"
        Sql_Select_Set += ",tb1.J0137 as tb1_J0137"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"
        Sql_Select_Set += ",tb1.J0901 as tb1_J0901"
        Sql_Select_Set += ",tb1.J0160 as tb1_J0160"
        Sql_Select_Set += ",tb1.J0021 as tb1_J0021"
        Sql_Select_Set += ",tb1.J0023_A as tb1_J0023_A"
        Sql_Select_Set += ",tb1.J0034 as tb1_J0034"
        Sql_Select_Set += ",tb1.J0082 as tb1_J0082"
        Sql_Select_Set += ",tb1.J0092 as tb1_J0092"
        Sql_Select_Set += ",tb1.J0032_A as tb1_J0032_A"
        Sql_Select_Set += ",tb1.J0122 as tb1_J0122"
        Sql_Select_Set += ",tb1.J0052 as tb1_J0052"
        Sql_Select_Set += ",tb1.J0101 as tb1_J0101"
        Sql_Select_Set += ",tb1.J0022 as tb1_J0022"
        Sql_Select_Set += ",tb1.J0131 as tb1_J0131"
        Sql_Select_Set += ",tb1.J0132 as tb1_J0132"
        Sql_Select_Set += ",tb1.J0136 as tb1_J0136"
        Sql_Select_Set += ",tb1.J0134 as tb1_J0134"
        Sql_Select_Set += ",tb1.J0142 as tb1_J0142"
        Sql_Select_Set += ",tb1.J0031 as tb1_J0031"
        Sql_Select_Set += ",tb1.J0036_A as tb1_J0036_A"
        Sql_Select_Set += ",tb1.J0111 as tb1_J0111"
        Sql_Select_Set += ",tb1.J0138 as tb1_J0138"
        Sql_Select_Set += ",tb1.J0139 as tb1_J0139"
        Sql_Select_Set += ",tb1.J0041_A as tb1_J0041_A"
        Sql_Select_Set += ",tb1.J0042_A as tb1_J0042_A"
        Sql_Select_Set += ",tb1.J0043 as tb1_J0043"
        Sql_Select_Set += ",tb1.J0051 as tb1_J0051"
        Sql_Select_Set += ",tb1.J0053 as tb1_J0053"
        Sql_Select_Set += ",tb1.J0054 as tb1_J0054"
        Sql_Select_Set += ",tb1.J0061 as tb1_J0061"
        Sql_Select_Set += ",tb1.J0062 as tb1_J0062"
        Sql_Select_Set += ",tb1.J0063 as tb1_J0063"
        Sql_Select_Set += ",tb1.J0064 as tb1_J0064"
        Sql_Select_Set += ",tb1.J0065 as tb1_J0065"
        Sql_Select_Set += ",tb1.J0066 as tb1_J0066"
        Sql_Select_Set += ",tb1.J0071 as tb1_J0071"
        Sql_Select_Set += ",tb1.J0072 as tb1_J0072"
        Sql_Select_Set += ",tb1.J0073 as tb1_J0073"
        Sql_Select_Set += ",tb1.J0074 as tb1_J0074"
        Sql_Select_Set += ",tb1.J0081 as tb1_J0081"
        Sql_Select_Set += ",tb1.J0083 as tb1_J0083"
        Sql_Select_Set += ",tb1.J0084 as tb1_J0084"
        Sql_Select_Set += ",tb1.J0091 as tb1_J0091"
        Sql_Select_Set += ",tb1.J0093 as tb1_J0093"
        Sql_Select_Set += ",tb1.J0094 as tb1_J0094"
        Sql_Select_Set += ",tb1.J0141 as tb1_J0141"
        Sql_Select_Set += ",tb1.J0143 as tb1_J0143"
        Sql_Select_Set += ",tb1.J0144 as tb1_J0144"
        Sql_Select_Set += ",tb1.J0121 as tb1_J0121"
        Sql_Select_Set += ",tb1.J0123 as tb1_J0123"
        Sql_Select_Set += ",tb1.J0124 as tb1_J0124"
        Sql_Select_Set += ",tb1.J0171 as tb1_J0171"
        Sql_Select_Set += ",tb1.J0172 as tb1_J0172"
        Sql_Select_Set += ",tb1.J0173 as tb1_J0173"
        Sql_Select_Set += ",tb1.J0174 as tb1_J0174"
        ' A new column belongs before the from clause and needs a leading comma like the lines
        ' above it.
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"

        ' The leading space keeps the last alias from running into the from keyword.
        Sql_Select_Set += " from JISY01 as tb1"
        ' The gﾈﾝﾄﾞ value is quoted and compared as text, while TCD and HCD are inserted unquoted
        ' and compared as numbers. Because of the inclusive range check, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 301 can
        ' match rows, but 120 matches nothing.
        Sql_Select_Set += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
                                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                                "  and  tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & _
                                " and  tb1.HCD between 300 and 887"
        ' The closing semicolon ends the single statement the function returns.
        Sql_Select_Set += ";"

    End Function
End Class
