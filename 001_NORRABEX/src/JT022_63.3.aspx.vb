' Builds the SQL text that reads the rows for one gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' combination from five related tables in a single query. Sql_Select_Set joins a long column list,
' four inner joins and a where clause into one string. The where clause reads the page's gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ at call time, so they must hold the wanted values before the
' method runs. The method only returns the text and does not execute it.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Data.OleDb
Imports System.Data.SqlClient

Partial Public Class JT022画63
    Inherits System.Web.UI.Page


    '自治体番号（半角２桁）・・・都府県番号とします
    '保健者番号（半角２桁）

    '年度

    Private Function Sql_Select_Set() As String

        ' The query grows by plain concatenation, so the order of the appends below is the order
        ' of the columns and clauses in the final statement.
        Dim result As String = ""

        result = "select "
        ' Every column after the first begins with a comma, so only the first select item may come
        ' without one. Each column is aliased with its table prefix (tb1_ to tb5_) so the result
        ' row keeps unique names even where tables share a column name.
        result &= " tb1.DIV as tb1_DIV"
        result &= ",tb1.NENDO as tb1_NENDO"
        result &= ",tb1.STUKI as tb1_STUKI"
        result &= ",tb1.ETUKI as tb1_ETUKI"
        result &= ",tb1.TCD as tb1_TCD"
        result &= ",tb1.HCD as tb1_HCD"

        ' Columns come in runs of three that share a base code and end in 1, 2 and 3 (J018x, J019x
        ' and so on). This order fixes each column's position in the result, so code that reads
        ' fields by ordinal rather than by alias depends on it.
        result &= ",tb1.J0181 as tb1_J0181"
        result &= ",tb1.J0182 as tb1_J0182"
        result &= ",tb1.J0183 as tb1_J0183"
        result &= ",tb1.J0191 as tb1_J0191"
        result &= ",tb1.J0192 as tb1_J0192"
        result &= ",tb1.J0193 as tb1_J0193"

        result &= ",tb1.J0201 as tb1_J0201"
        result &= ",tb1.J0202 as tb1_J0202"
        result &= ",tb1.J0203 as tb1_J0203"
        result &= ",tb1.J0221 as tb1_J0221"
        result &= ",tb1.J0222 as tb1_J0222"
        result &= ",tb1.J0223 as tb1_J0223"

        result &= ",tb1.J0231 as tb1_J0231"
        result &= ",tb1.J0232 as tb1_J0232"
        result &= ",tb1.J0233 as tb1_J0233"
        result &= ",tb1.J0241 as tb1_J0241"
        result &= ",tb1.J0242 as tb1_J0242"
        result &= ",tb1.J0243 as tb1_J0243"

        result &= ",tb1.J0211 as tb1_J0211"
        result &= ",tb1.J0212 as tb1_J0212"
        result &= ",tb1.J0213 as tb1_J0213"
        result &= ",tb1.J0251 as tb1_J0251"
        result &= ",tb1.J0252 as tb1_J0252"
        result &= ",tb1.J0253 as tb1_J0253"

        ' From here the columns come from JISKT222 under the tb2_ prefix. They follow the same
        ' six-per-group layout of two base codes times three suffixes.
        result &= ",tb2.J0761 as tb2_J0761"
        result &= ",tb2.J0762 as tb2_J0762"
        result &= ",tb2.J0763 as tb2_J0763"
        result &= ",tb2.J0771 as tb2_J0771"
        result &= ",tb2.J0772 as tb2_J0772"
        result &= ",tb2.J0773 as tb2_J0773"

        result &= ",tb2.J0781 as tb2_J0781"
        result &= ",tb2.J0782 as tb2_J0782"
        result &= ",tb2.J0783 as tb2_J0783"
        result &= ",tb2.J0801 as tb2_J0801"
        result &= ",tb2.J0802 as tb2_J0802"
        result &= ",tb2.J0803 as tb2_J0803"

        result &= ",tb2.J0811 as tb2_J0811"
        result &= ",tb2.J0812 as tb2_J0812"
        result &= ",tb2.J0813 as tb2_J0813"
        result &= ",tb2.J0821 as tb2_J0821"
        result &= ",tb2.J0822 as tb2_J0822"
        result &= ",tb2.J0823 as tb2_J0823"

        result &= ",tb2.J3091 as tb2_J3091"
        result &= ",tb2.J3092 as tb2_J3092"
        result &= ",tb2.J3093 as tb2_J3093"
        result &= ",tb2.J3101 as tb2_J3101"
        result &= ",tb2.J3102 as tb2_J3102"
        result &= ",tb2.J3103 as tb2_J3103"

        result &= ",tb2.J3111 as tb2_J3111"
        result &= ",tb2.J3112 as tb2_J3112"
        result &= ",tb2.J3113 as tb2_J3113"
        result &= ",tb2.J3131 as tb2_J3131"
        result &= ",tb2.J3132 as tb2_J3132"
        result &= ",tb2.J3133 as tb2_J3133"

        result &= ",tb2.J3141 as tb2_J3141"
        result &= ",tb2.J3142 as tb2_J3142"
        result &= ",tb2.J3143 as tb2_J3143"
        result &= ",tb2.J3151 as tb2_J3151"
        result &= ",tb2.J3152 as tb2_J3152"
        result &= ",tb2.J3153 as tb2_J3153"

        result &= ",tb2.J0791 as tb2_J0791"
        result &= ",tb2.J0792 as tb2_J0792"
        result &= ",tb2.J0793 as tb2_J0793"
        result &= ",tb2.J0831 as tb2_J0831"
        result &= ",tb2.J0832 as tb2_J0832"
        result &= ",tb2.J0833 as tb2_J0833"

        result &= ",tb2.J3121 as tb2_J3121"
        result &= ",tb2.J3122 as tb2_J3122"
        result &= ",tb2.J3123 as tb2_J3123"
        result &= ",tb2.J3161 as tb2_J3161"
        result &= ",tb2.J3162 as tb2_J3162"
        result &= ",tb2.J3163 as tb2_J3163"

        result &= ",tb3.J0841 as tb3_J0841"
        result &= ",tb3.J0842 as tb3_J0842"
        result &= ",tb3.J0843 as tb3_J0843"
        result &= ",tb3.J0851 as tb3_J0851"
        result &= ",tb3.J0852 as tb3_J0852"
        result &= ",tb3.J0853 as tb3_J0853"

        result &= ",tb3.J0861 as tb3_J0861"
        result &= ",tb3.J0862 as tb3_J0862"
        result &= ",tb3.J0863 as tb3_J0863"
        result &= ",tb3.J0881 as tb3_J0881"
        result &= ",tb3.J0882 as tb3_J0882"
        result &= ",tb3.J0883 as tb3_J0883"

        result &= ",tb3.J0891 as tb3_J0891"
        result &= ",tb3.J0892 as tb3_J0892"
        result &= ",tb3.J0893 as tb3_J0893"
        result &= ",tb3.J0901 as tb3_J0901"
        result &= ",tb3.J0902 as tb3_J0902"
        result &= ",tb3.J0903 as tb3_J0903"

        ' This block and the next two group by final digit instead of by base code. Suffix 1 runs
        ' from J115 down to J109, suffix 2 runs back up, and suffix 3 runs down again, while J112x
        ' appears later with J116x. Alias-based readers are unaffected, but the column positions
        ' follow this order.
        result &= ",tb3.J1151 as tb3_J1151"
        result &= ",tb3.J1141 as tb3_J1141"
        result &= ",tb3.J1131 as tb3_J1131"
        result &= ",tb3.J1111 as tb3_J1111"
        result &= ",tb3.J1101 as tb3_J1101"
        result &= ",tb3.J1091 as tb3_J1091"

        result &= ",tb3.J1092 as tb3_J1092"
        result &= ",tb3.J1102 as tb3_J1102"
        result &= ",tb3.J1112 as tb3_J1112"
        result &= ",tb3.J1132 as tb3_J1132"
        result &= ",tb3.J1142 as tb3_J1142"
        result &= ",tb3.J1152 as tb3_J1152"

        result &= ",tb3.J1153 as tb3_J1153"
        result &= ",tb3.J1143 as tb3_J1143"
        result &= ",tb3.J1133 as tb3_J1133"
        result &= ",tb3.J1113 as tb3_J1113"
        result &= ",tb3.J1103 as tb3_J1103"
        result &= ",tb3.J1093 as tb3_J1093"

        result &= ",tb3.J0871 as tb3_J0871"
        result &= ",tb3.J0872 as tb3_J0872"
        result &= ",tb3.J0873 as tb3_J0873"
        result &= ",tb3.J0911 as tb3_J0911"
        result &= ",tb3.J0912 as tb3_J0912"
        result &= ",tb3.J0913 as tb3_J0913"

        result &= ",tb3.J1121 as tb3_J1121"
        result &= ",tb3.J1122 as tb3_J1122"
        result &= ",tb3.J1123 as tb3_J1123"
        result &= ",tb3.J1161 as tb3_J1161"
        result &= ",tb3.J1162 as tb3_J1162"
        result &= ",tb3.J1163 as tb3_J1163"

        ' JISKT224 (tb4) contributes only these four groups, J092x to J099x. Unlike the tb2 and
        ' tb3 sections, it has no J3xxx or J11xx codes.
        result &= ",tb4.J0921 as tb4_J0921"
        result &= ",tb4.J0922 as tb4_J0922"
        result &= ",tb4.J0923 as tb4_J0923"
        result &= ",tb4.J0931 as tb4_J0931"
        result &= ",tb4.J0932 as tb4_J0932"
        result &= ",tb4.J0933 as tb4_J0933"

        result &= ",tb4.J0941 as tb4_J0941"
        result &= ",tb4.J0942 as tb4_J0942"
        result &= ",tb4.J0943 as tb4_J0943"
        result &= ",tb4.J0961 as tb4_J0961"
        result &= ",tb4.J0962 as tb4_J0962"
        result &= ",tb4.J0963 as tb4_J0963"

        result &= ",tb4.J0971 as tb4_J0971"
        result &= ",tb4.J0972 as tb4_J0972"
        result &= ",tb4.J0973 as tb4_J0973"
        result &= ",tb4.J0981 as tb4_J0981"
        result &= ",tb4.J0982 as tb4_J0982"
        result &= ",tb4.J0983 as tb4_J0983"

        result &= ",tb4.J0951 as tb4_J0951"
        result &= ",tb4.J0952 as tb4_J0952"
        result &= ",tb4.J0953 as tb4_J0953"
        result &= ",tb4.J0991 as tb4_J0991"
        result &= ",tb4.J0992 as tb4_J0992"
        result &= ",tb4.J0993 as tb4_J0993"

        ' JISKT225 (tb5) mirrors the J209x to J216x layout, with J212x and J216x placed last, as
        ' in the trailing group of the other sections.
        result &= ",tb5.J2091 as tb5_J2091"
        result &= ",tb5.J2092 as tb5_J2092"
        result &= ",tb5.J2093 as tb5_J2093"
        result &= ",tb5.J2101 as tb5_J2101"
        result &= ",tb5.J2102 as tb5_J2102"
        result &= ",tb5.J2103 as tb5_J2103"

        result &= ",tb5.J2111 as tb5_J2111"
        result &= ",tb5.J2112 as tb5_J2112"
        result &= ",tb5.J2113 as tb5_J2113"
        result &= ",tb5.J2131 as tb5_J2131"
        result &= ",tb5.J2132 as tb5_J2132"
        result &= ",tb5.J2133 as tb5_J2133"

        result &= ",tb5.J2141 as tb5_J2141"
        result &= ",tb5.J2142 as tb5_J2142"
        result &= ",tb5.J2143 as tb5_J2143"
        result &= ",tb5.J2151 as tb5_J2151"
        result &= ",tb5.J2152 as tb5_J2152"
        result &= ",tb5.J2153 as tb5_J2153"

        result &= ",tb5.J2121 as tb5_J2121"
        result &= ",tb5.J2122 as tb5_J2122"
        result &= ",tb5.J2123 as tb5_J2123"
        result &= ",tb5.J2161 as tb5_J2161"
        result &= ",tb5.J2162 as tb5_J2162"
        result &= ",tb5.J2163 as tb5_J2163"

        ' Each of the five tables has its own UPDCHK column, kept apart by alias. This lets each
        ' table's value be read separately from the same joined row.
        result &= ",tb1.UPDCHK as tb1_UPDCHK"
        result &= ",tb2.UPDCHK as tb2_UPDCHK"
        result &= ",tb3.UPDCHK as tb3_UPDCHK"
        result &= ",tb4.UPDCHK as tb4_UPDCHK"
        result &= ",tb5.UPDCHK as tb5_UPDCHK"


        ' JISKT22 is the driving table. Each of the other four joins on the same three keys,
        ' NENDO, TCD and HCD, and each compares against tb1 rather than chaining from table to
        ' table.
        result &= " from JISKT22 as tb1"
        ' Because these are inner joins, a row appears only when all five tables hold a row with
        ' matching keys. If any one table lacks it, the query returns nothing. If a table holds
        ' two rows for the same keys, the result repeats accordingly.
        result &= " inner join JISKT222 as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        result &= " inner join JISKT223 as tb3 on tb1.NENDO =  tb3.NENDO and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        result &= " inner join JISKT224 as tb4 on tb1.NENDO =  tb4.NENDO and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        result &= " inner join JISKT225 as tb5 on tb1.NENDO =  tb5.NENDO and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"

        ' The filter is placed on tb1 only, and the join conditions carry it to the other tables.
        ' NENDO is wrapped in single quotes as a text literal, while TCD and HCD are inserted
        ' bare. For example, gﾈﾝﾄﾞ "30", TCD 13 and HCD 2 produce: where tb1.NENDO = '30' and
        ' tb1.TCD = 13 and tb1.HCD = 2.
        result &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' The value's ToString text goes straight into the statement. It must therefore be
        ' something the database accepts as a number for the comparison to work.
        result &= "  and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        result &= "  and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""

        ' The statement ends with a semicolon, so any caller that wants to add another clause,
        ' such as an order by, must remove it first.
        result &= ";"

        ' The method returns only the finished text. It opens no connection and runs no command,
        ' so each call simply rebuilds the same statement from the current field values.
        Return result

    End Function


End Class
