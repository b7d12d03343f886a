' Builds the text of one SQL select that reads a single combined row from the five tables HENKT12,
' HENKT122, HENKT123, HENKT124 and HENKT125, and returns it as a string without running it. The
' row is chosen by gﾈﾝｹﾞﾂ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are read when the function is
' called, so they must hold the wanted values first. Each output column is aliased with its table
' prefix, which keeps same-named columns from different tables apart in the result.
Partial Public Class HT012画53
    Inherits System.Web.UI.Page


    '-- バインド用SQL
    Private Function Sql_Select_Set() As String
        ' Visual Basic returns whatever the function's own name holds at the end, so every +=
        ' below adds to the result. This empty start is replaced by the select keyword before any
        ' column is added.
        Sql_Select_Set = ""

        ' Only the first column is written without a leading comma. Every later line starts with
        ' one, so a column added or moved to the front must drop its comma.
        Sql_Select_Set = "select "
        '工事概要
        Sql_Select_Set += " tb1.DIV as tb1_DIV"
        ' TUKI, TCD and HCD are taken from tb1 only. The joins make the other four tables hold
        ' equal values, so selecting their copies would add nothing.
        Sql_Select_Set += ",tb1.TUKI as tb1_TUKI"
        Sql_Select_Set += ",tb1.TCD as tb1_TCD"
        Sql_Select_Set += ",tb1.HCD as tb1_HCD"

        ' Each table lists its 24 figures as eight groups of three. In every table the fourth
        ' group comes after the seventh, as with H021x placed after H024x here.
        Sql_Select_Set += ",tb1.H0181 as tb1_H0181"
        ' Each alias is the column name behind its table prefix, so tb1.H0182 comes back as
        ' tb1_H0182. Within a group the last digit runs 1, 2 and 3.
        Sql_Select_Set += ",tb1.H0182 as tb1_H0182"
        Sql_Select_Set += ",tb1.H0183 as tb1_H0183"
        Sql_Select_Set += ",tb1.H0191 as tb1_H0191"
        Sql_Select_Set += ",tb1.H0192 as tb1_H0192"
        Sql_Select_Set += ",tb1.H0193 as tb1_H0193"

        Sql_Select_Set += ",tb1.H0201 as tb1_H0201"
        Sql_Select_Set += ",tb1.H0202 as tb1_H0202"
        Sql_Select_Set += ",tb1.H0203 as tb1_H0203"
        Sql_Select_Set += ",tb1.H0221 as tb1_H0221"
        Sql_Select_Set += ",tb1.H0222 as tb1_H0222"
        Sql_Select_Set += ",tb1.H0223 as tb1_H0223"

        Sql_Select_Set += ",tb1.H0231 as tb1_H0231"
        Sql_Select_Set += ",tb1.H0232 as tb1_H0232"
        Sql_Select_Set += ",tb1.H0233 as tb1_H0233"
        Sql_Select_Set += ",tb1.H0241 as tb1_H0241"
        Sql_Select_Set += ",tb1.H0242 as tb1_H0242"
        Sql_Select_Set += ",tb1.H0243 as tb1_H0243"

        Sql_Select_Set += ",tb1.H0211 as tb1_H0211"
        Sql_Select_Set += ",tb1.H0212 as tb1_H0212"
        Sql_Select_Set += ",tb1.H0213 as tb1_H0213"
        Sql_Select_Set += ",tb1.H0251 as tb1_H0251"
        Sql_Select_Set += ",tb1.H0252 as tb1_H0252"
        Sql_Select_Set += ",tb1.H0253 as tb1_H0253"

        ' From here on, a reader of the result finds each figure only under its prefixed alias,
        ' for example tb2_H0761 rather than H0761.
        Sql_Select_Set += ",tb2.H0761 as tb2_H0761"
        Sql_Select_Set += ",tb2.H0762 as tb2_H0762"
        Sql_Select_Set += ",tb2.H0763 as tb2_H0763"
        Sql_Select_Set += ",tb2.H0771 as tb2_H0771"
        Sql_Select_Set += ",tb2.H0772 as tb2_H0772"
        Sql_Select_Set += ",tb2.H0773 as tb2_H0773"


        Sql_Select_Set += ",tb2.H0781 as tb2_H0781"
        Sql_Select_Set += ",tb2.H0782 as tb2_H0782"
        Sql_Select_Set += ",tb2.H0783 as tb2_H0783"
        Sql_Select_Set += ",tb2.H0801 as tb2_H0801"
        Sql_Select_Set += ",tb2.H0802 as tb2_H0802"
        Sql_Select_Set += ",tb2.H0803 as tb2_H0803"


        Sql_Select_Set += ",tb2.H0811 as tb2_H0811"
        Sql_Select_Set += ",tb2.H0812 as tb2_H0812"
        Sql_Select_Set += ",tb2.H0813 as tb2_H0813"
        Sql_Select_Set += ",tb2.H0821 as tb2_H0821"
        Sql_Select_Set += ",tb2.H0822 as tb2_H0822"
        Sql_Select_Set += ",tb2.H0823 as tb2_H0823"

        Sql_Select_Set += ",tb2.H0791 as tb2_H0791"
        Sql_Select_Set += ",tb2.H0792 as tb2_H0792"
        Sql_Select_Set += ",tb2.H0793 as tb2_H0793"
        Sql_Select_Set += ",tb2.H0831 as tb2_H0831"
        Sql_Select_Set += ",tb2.H0832 as tb2_H0832"
        Sql_Select_Set += ",tb2.H0833 as tb2_H0833"

        ' Group numbers run without a break across tb2, tb3 and tb4: tb2 holds 076 to 083, tb3
        ' holds 084 to 091 and tb4 holds 092 to 099, giving 24 groups over the three tables.
        Sql_Select_Set += ",tb3.H0841 as tb3_H0841"
        Sql_Select_Set += ",tb3.H0842 as tb3_H0842"
        Sql_Select_Set += ",tb3.H0843 as tb3_H0843"
        Sql_Select_Set += ",tb3.H0851 as tb3_H0851"
        Sql_Select_Set += ",tb3.H0852 as tb3_H0852"
        Sql_Select_Set += ",tb3.H0853 as tb3_H0853"
        Sql_Select_Set += ",tb3.H0861 as tb3_H0861"
        Sql_Select_Set += ",tb3.H0862 as tb3_H0862"
        Sql_Select_Set += ",tb3.H0863 as tb3_H0863"

        Sql_Select_Set += ",tb3.H0881 as tb3_H0881"
        Sql_Select_Set += ",tb3.H0882 as tb3_H0882"
        Sql_Select_Set += ",tb3.H0883 as tb3_H0883"
        Sql_Select_Set += ",tb3.H0891 as tb3_H0891"
        Sql_Select_Set += ",tb3.H0892 as tb3_H0892"
        Sql_Select_Set += ",tb3.H0893 as tb3_H0893"

        Sql_Select_Set += ",tb3.H0901 as tb3_H0901"
        Sql_Select_Set += ",tb3.H0902 as tb3_H0902"
        Sql_Select_Set += ",tb3.H0903 as tb3_H0903"

        Sql_Select_Set += ",tb3.H0871 as tb3_H0871"
        Sql_Select_Set += ",tb3.H0872 as tb3_H0872"
        Sql_Select_Set += ",tb3.H0873 as tb3_H0873"
        Sql_Select_Set += ",tb3.H0911 as tb3_H0911"
        Sql_Select_Set += ",tb3.H0912 as tb3_H0912"
        Sql_Select_Set += ",tb3.H0913 as tb3_H0913"

        ' After the 24 tb4 columns that follow, the select holds 96 figure columns, 24 from each
        ' of the first four tables.
        Sql_Select_Set += ",tb4.H0921 as tb4_H0921"
        Sql_Select_Set += ",tb4.H0922 as tb4_H0922"
        Sql_Select_Set += ",tb4.H0923 as tb4_H0923"
        Sql_Select_Set += ",tb4.H0931 as tb4_H0931"
        Sql_Select_Set += ",tb4.H0932 as tb4_H0932"
        Sql_Select_Set += ",tb4.H0933 as tb4_H0933"

        Sql_Select_Set += ",tb4.H0941 as tb4_H0941"
        Sql_Select_Set += ",tb4.H0942 as tb4_H0942"
        Sql_Select_Set += ",tb4.H0943 as tb4_H0943"
        Sql_Select_Set += ",tb4.H0961 as tb4_H0961"
        Sql_Select_Set += ",tb4.H0962 as tb4_H0962"
        Sql_Select_Set += ",tb4.H0963 as tb4_H0963"

        Sql_Select_Set += ",tb4.H0971 as tb4_H0971"
        Sql_Select_Set += ",tb4.H0972 as tb4_H0972"
        Sql_Select_Set += ",tb4.H0973 as tb4_H0973"
        Sql_Select_Set += ",tb4.H0981 as tb4_H0981"
        Sql_Select_Set += ",tb4.H0982 as tb4_H0982"
        Sql_Select_Set += ",tb4.H0983 as tb4_H0983"

        Sql_Select_Set += ",tb4.H0951 as tb4_H0951"
        Sql_Select_Set += ",tb4.H0952 as tb4_H0952"
        Sql_Select_Set += ",tb4.H0953 as tb4_H0953"
        Sql_Select_Set += ",tb4.H0991 as tb4_H0991"
        Sql_Select_Set += ",tb4.H0992 as tb4_H0992"
        Sql_Select_Set += ",tb4.H0993 as tb4_H0993"

        ' tb5 repeats tb1's layout with every group number raised by 100. For example, tb1's H0181
        ' sits in the same position as tb5's H1181, and tb1's H0211 matches tb5's H1211.
        Sql_Select_Set += ",tb5.H1181 as tb5_H1181"
        Sql_Select_Set += ",tb5.H1182 as tb5_H1182"
        Sql_Select_Set += ",tb5.H1183 as tb5_H1183"
        Sql_Select_Set += ",tb5.H1191 as tb5_H1191"
        Sql_Select_Set += ",tb5.H1192 as tb5_H1192"
        Sql_Select_Set += ",tb5.H1193 as tb5_H1193"

        Sql_Select_Set += ",tb5.H1201 as tb5_H1201"
        Sql_Select_Set += ",tb5.H1202 as tb5_H1202"
        Sql_Select_Set += ",tb5.H1203 as tb5_H1203"
        Sql_Select_Set += ",tb5.H1221 as tb5_H1221"
        Sql_Select_Set += ",tb5.H1222 as tb5_H1222"
        Sql_Select_Set += ",tb5.H1223 as tb5_H1223"

        Sql_Select_Set += ",tb5.H1231 as tb5_H1231"
        Sql_Select_Set += ",tb5.H1232 as tb5_H1232"
        Sql_Select_Set += ",tb5.H1233 as tb5_H1233"
        Sql_Select_Set += ",tb5.H1241 as tb5_H1241"
        Sql_Select_Set += ",tb5.H1242 as tb5_H1242"
        Sql_Select_Set += ",tb5.H1243 as tb5_H1243"

        Sql_Select_Set += ",tb5.H1211 as tb5_H1211"
        Sql_Select_Set += ",tb5.H1212 as tb5_H1212"
        Sql_Select_Set += ",tb5.H1213 as tb5_H1213"
        Sql_Select_Set += ",tb5.H1251 as tb5_H1251"
        Sql_Select_Set += ",tb5.H1252 as tb5_H1252"
        Sql_Select_Set += ",tb5.H1253 as tb5_H1253"


        'テーブル毎の更新チェック
        Sql_Select_Set += ",tb1.UPDCHK as tb1_UPDCHK"
        ' Each table's UPDCHK is selected under its own alias, so all five values can be read from
        ' the same row. In total the select returns 129 columns: the 4 from tb1 before the
        ' figures, 24 figures from each of the 5 tables, and these 5.
        Sql_Select_Set += ",tb2.UPDCHK as tb2_UPDCHK"
        Sql_Select_Set += ",tb3.UPDCHK as tb3_UPDCHK"
        Sql_Select_Set += ",tb4.UPDCHK as tb4_UPDCHK"
        Sql_Select_Set += ",tb5.UPDCHK as tb5_UPDCHK"

        ' The month, prefecture and insurer values are tested on tb1 only. The joins carry the
        ' same three values to the other four tables.
        Sql_Select_Set += " from HENKT12 as tb1"
        ' These are inner joins, so a row comes back only when all five tables hold a row for the
        ' same TUKI, TCD and HCD. If any one table lacks that row, the query returns nothing. DIV
        ' is not part of the join.
        Sql_Select_Set += " inner join HENKT122 as tb2 on tb1.TUKI =  tb2.TUKI and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Each join repeats the full three-column match against tb1. If a new table is joined on
        ' fewer of these columns, one tb1 row can match several of its rows, and the query then
        ' returns more than one row.
        Sql_Select_Set += " inner join HENKT123 as tb3 on tb1.TUKI =  tb3.TUKI and tb1.TCD =  tb3.TCD and tb1.HCD =  tb3.HCD"
        Sql_Select_Set += " inner join HENKT124 as tb4 on tb1.TUKI =  tb4.TUKI and tb1.TCD =  tb4.TCD and tb1.HCD =  tb4.HCD"
        ' The where clause that follows builds the keys from ToString on the two numeric values.
        ' For example, values 13 and 1 produce the text "tb1.TCD =  13   and   tb1.HCD =  1".
        Sql_Select_Set += " inner join HENKT125 as tb5 on tb1.TUKI =  tb5.TUKI and tb1.TCD =  tb5.TCD and tb1.HCD =  tb5.HCD"

        '連結キー
        Sql_Select_Set += "  where tb1.TUKI =  '" & gﾈﾝｹﾞﾂ & "'   and   tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "   and   tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString()
        ' The month is placed inside quotes as text, while the prefecture and insurer numbers go
        ' in bare as integers.
        Sql_Select_Set += ";"

    End Function



End Class
