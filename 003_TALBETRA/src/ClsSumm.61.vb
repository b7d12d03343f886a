' Builds one summary row per year and prefecture. It sums 126 numeric columns of JISNC13 over the
' reports with HCD 1 to 299 whose 報告マスタ entry has J_ADD = 1. It then replaces the HCD 999 row of
' JBNC13 for the same year and prefecture with those sums, plus 42 values derived from them. The
' year and prefecture come from gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ as they stand at call time, and all three
' statements are built as SQL strings. The delete runs whenever the select succeeds, but the
' insert runs only when at least one report qualified.
Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsSumm

    ''' <summary>
    ''' Takes no arguments and returns True once the chosen statements have run. It never returns
    ''' False, because the Catch rethrows every exception. The delete and select strings are both
    ''' complete before the Try starts. The insert string is built only after the single result row
    ''' has been read, because its values come from that row.
    ''' </summary>
    Public Function JBC13集1() As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 returned a reader.
        ' If the select itself throws, there is nothing to dispose.
        Dim reader As OdbcDataReader = Nothing
        ' Stays False only on the exception path, where the Return is never reached.
        Dim RET As Boolean = False
        ' sql holds the aggregate select, sqlD the delete and sqlI the insert. sqlI is assigned
        ' only inside the HasRows branch.
        Dim sql As String
        Dim sqlD As String
        Dim sqlI As String
        ' Appended to the insert without quotes, so the statement carries the literal 01 rather
        ' than a quoted string. The same two digits end CHKKEY.
        Dim DIV As String = "01"
        Dim CHKKEY As String

        ' The key is the year formatted with "yyyy", six zeros, the prefecture number padded to
        ' two digits by "d2", and the fixed tail "99901". For prefecture number 7 the middle part
        ' becomes "07", giving 4 + 6 + 2 + 5 = 17 characters with a four-digit year. The tail
        ' repeats the HCD 999 and the DIV 01 that the insert writes.
        CHKKEY = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "99901"

        ' Removes the earlier summary row so a rerun does not leave two HCD 999 rows for the same
        ' year and prefecture. It runs after the sums have been read, just before the insert. When
        ' no report qualifies, the old row is still deleted and no new one is written.
        sqlD = "delete from JBNC13"
        ' Uses the same year and prefecture filters as the select, with nendo quoted and tcd and
        ' hcd as bare numbers. This makes the delete target the rows keyed like the one the insert
        ' recreates.
        sqlD = sqlD & " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 999;"

        ' Each aggregate is aliased with the tb1_ prefix, and the reads below look values up by
        ' those alias names. Renaming an alias therefore needs the matching reader.Item key
        ' changed too.
        sql = "select "
        sql = sql & " NENDO as tb1_NENDO "
        sql = sql & ",TCD   as tb1_TCD "

        '事業学校

        sql = sql & ",sum(J1011) as tb1_J1011"
        sql = sql & ",sum(J1012) as tb1_J1012"
        sql = sql & ",sum(J1013) as tb1_J1013"
        sql = sql & ",sum(J1021) as tb1_J1021"
        sql = sql & ",sum(J1022) as tb1_J1022"
        sql = sql & ",sum(J1023) as tb1_J1023"
        sql = sql & ",sum(J1031) as tb1_J1031"
        sql = sql & ",sum(J1032) as tb1_J1032"
        sql = sql & ",sum(J1033) as tb1_J1033"
        sql = sql & ",sum(J1051) as tb1_J1051"
        sql = sql & ",sum(J1052) as tb1_J1052"
        sql = sql & ",sum(J1053) as tb1_J1053"
        sql = sql & ",sum(J1061) as tb1_J1061"
        sql = sql & ",sum(J1062) as tb1_J1062"
        sql = sql & ",sum(J1063) as tb1_J1063"
        sql = sql & ",sum(J1071) as tb1_J1071"
        sql = sql & ",sum(J1072) as tb1_J1072"
        sql = sql & ",sum(J1073) as tb1_J1073"

        ' Same 18-column layout as J1. Adding a column to any group also needs a reader.Item read,
        ' plus an insert column and value in matching positions.
        sql = sql & ",sum(J2011) as tb1_J2011"
        sql = sql & ",sum(J2012) as tb1_J2012"
        sql = sql & ",sum(J2013) as tb1_J2013"
        sql = sql & ",sum(J2021) as tb1_J2021"
        sql = sql & ",sum(J2022) as tb1_J2022"
        sql = sql & ",sum(J2023) as tb1_J2023"
        sql = sql & ",sum(J2031) as tb1_J2031"
        sql = sql & ",sum(J2032) as tb1_J2032"
        sql = sql & ",sum(J2033) as tb1_J2033"
        sql = sql & ",sum(J2051) as tb1_J2051"
        sql = sql & ",sum(J2052) as tb1_J2052"
        sql = sql & ",sum(J2053) as tb1_J2053"
        sql = sql & ",sum(J2061) as tb1_J2061"
        sql = sql & ",sum(J2062) as tb1_J2062"
        sql = sql & ",sum(J2063) as tb1_J2063"
        sql = sql & ",sum(J2071) as tb1_J2071"
        sql = sql & ",sum(J2072) as tb1_J2072"
        sql = sql & ",sum(J2073) as tb1_J2073"

        sql = sql & ",sum(J3011) as tb1_J3011"
        sql = sql & ",sum(J3012) as tb1_J3012"
        sql = sql & ",sum(J3013) as tb1_J3013"
        sql = sql & ",sum(J3021) as tb1_J3021"
        sql = sql & ",sum(J3022) as tb1_J3022"
        sql = sql & ",sum(J3023) as tb1_J3023"
        sql = sql & ",sum(J3031) as tb1_J3031"
        sql = sql & ",sum(J3032) as tb1_J3032"
        sql = sql & ",sum(J3033) as tb1_J3033"
        sql = sql & ",sum(J3051) as tb1_J3051"
        sql = sql & ",sum(J3052) as tb1_J3052"
        sql = sql & ",sum(J3053) as tb1_J3053"
        sql = sql & ",sum(J3061) as tb1_J3061"
        sql = sql & ",sum(J3062) as tb1_J3062"
        sql = sql & ",sum(J3063) as tb1_J3063"
        sql = sql & ",sum(J3071) as tb1_J3071"
        sql = sql & ",sum(J3072) as tb1_J3072"
        sql = sql & ",sum(J3073) as tb1_J3073"

        sql = sql & ",sum(J4011) as tb1_J4011"
        sql = sql & ",sum(J4012) as tb1_J4012"
        sql = sql & ",sum(J4013) as tb1_J4013"
        sql = sql & ",sum(J4021) as tb1_J4021"
        sql = sql & ",sum(J4022) as tb1_J4022"
        sql = sql & ",sum(J4023) as tb1_J4023"
        sql = sql & ",sum(J4031) as tb1_J4031"
        sql = sql & ",sum(J4032) as tb1_J4032"
        sql = sql & ",sum(J4033) as tb1_J4033"
        sql = sql & ",sum(J4051) as tb1_J4051"
        sql = sql & ",sum(J4052) as tb1_J4052"
        sql = sql & ",sum(J4053) as tb1_J4053"
        sql = sql & ",sum(J4061) as tb1_J4061"
        sql = sql & ",sum(J4062) as tb1_J4062"
        sql = sql & ",sum(J4063) as tb1_J4063"
        sql = sql & ",sum(J4071) as tb1_J4071"
        sql = sql & ",sum(J4072) as tb1_J4072"
        sql = sql & ",sum(J4073) as tb1_J4073"

        sql = sql & ",sum(J5011) as tb1_J5011"
        sql = sql & ",sum(J5012) as tb1_J5012"
        sql = sql & ",sum(J5013) as tb1_J5013"
        sql = sql & ",sum(J5021) as tb1_J5021"
        sql = sql & ",sum(J5022) as tb1_J5022"
        sql = sql & ",sum(J5023) as tb1_J5023"
        sql = sql & ",sum(J5031) as tb1_J5031"
        sql = sql & ",sum(J5032) as tb1_J5032"
        sql = sql & ",sum(J5033) as tb1_J5033"
        sql = sql & ",sum(J5051) as tb1_J5051"
        sql = sql & ",sum(J5052) as tb1_J5052"
        sql = sql & ",sum(J5053) as tb1_J5053"
        sql = sql & ",sum(J5061) as tb1_J5061"
        sql = sql & ",sum(J5062) as tb1_J5062"
        sql = sql & ",sum(J5063) as tb1_J5063"
        sql = sql & ",sum(J5071) as tb1_J5071"
        sql = sql & ",sum(J5072) as tb1_J5072"
        sql = sql & ",sum(J5073) as tb1_J5073"

        sql = sql & ",sum(J6011) as tb1_J6011"
        sql = sql & ",sum(J6012) as tb1_J6012"
        sql = sql & ",sum(J6013) as tb1_J6013"
        sql = sql & ",sum(J6021) as tb1_J6021"
        sql = sql & ",sum(J6022) as tb1_J6022"
        sql = sql & ",sum(J6023) as tb1_J6023"
        sql = sql & ",sum(J6031) as tb1_J6031"
        sql = sql & ",sum(J6032) as tb1_J6032"
        sql = sql & ",sum(J6033) as tb1_J6033"
        sql = sql & ",sum(J6051) as tb1_J6051"
        sql = sql & ",sum(J6052) as tb1_J6052"
        sql = sql & ",sum(J6053) as tb1_J6053"
        sql = sql & ",sum(J6061) as tb1_J6061"
        sql = sql & ",sum(J6062) as tb1_J6062"
        sql = sql & ",sum(J6063) as tb1_J6063"
        sql = sql & ",sum(J6071) as tb1_J6071"
        sql = sql & ",sum(J6072) as tb1_J6072"
        sql = sql & ",sum(J6073) as tb1_J6073"


        ' The last group follows the identical pattern, so the select returns 2 key columns plus
        ' 126 sums.
        sql = sql & ",sum(J7011) as tb1_J7011"
        sql = sql & ",sum(J7012) as tb1_J7012"
        sql = sql & ",sum(J7013) as tb1_J7013"
        sql = sql & ",sum(J7021) as tb1_J7021"
        sql = sql & ",sum(J7022) as tb1_J7022"
        sql = sql & ",sum(J7023) as tb1_J7023"
        sql = sql & ",sum(J7031) as tb1_J7031"
        sql = sql & ",sum(J7032) as tb1_J7032"
        sql = sql & ",sum(J7033) as tb1_J7033"
        sql = sql & ",sum(J7051) as tb1_J7051"
        sql = sql & ",sum(J7052) as tb1_J7052"
        sql = sql & ",sum(J7053) as tb1_J7053"
        sql = sql & ",sum(J7061) as tb1_J7061"
        sql = sql & ",sum(J7062) as tb1_J7062"
        sql = sql & ",sum(J7063) as tb1_J7063"
        sql = sql & ",sum(J7071) as tb1_J7071"
        sql = sql & ",sum(J7072) as tb1_J7072"
        sql = sql & ",sum(J7073) as tb1_J7073"


        ' Reads from JISNC13, while the delete and insert target JBNC13, so the HCD 999 row
        ' written here is never fed back into its own sums.
        sql = sql & " from JISNC13 as tb1"
        '事業所・学校（園）（郵便番号１～99901～299）
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        ' TCD is compared as a bare number and NENDO as a quoted string; the delete uses the same
        ' forms.
        sql = sql & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString

        ' BETWEEN is inclusive, so HCD 1 and HCD 299 are both counted. The leading zeros are just
        ' part of the numeric literals.
        sql = sql & " and  tb1.HCD between 001 and 299 "
        '加算しない報告は除外
        sql = sql & " and   (select J_ADD from 報告マスタ where "
        sql = sql & " TCD = tb1.TCD "
        sql = sql & " and  HCD = tb1.HCD)  = 1"
        ' The where clause fixes both grouping columns, so at most one group comes back. The GROUP
        ' BY also makes an empty match return no row at all, rather than one row of NULL sums.
        ' That is what sends the empty case to the Else branch instead of into the Decimal
        ' conversions.
        sql = sql & " group by nendo, tcd;"


        Try


            ' Runs the aggregate. The reader stays open while the delete and insert run below and
            ' is released only in Finally.
            reader = db.ExecuteSql2(sql)
            ' False when no report passes the filters, because the grouped query then returns no
            ' row.
            If reader.HasRows = True Then

                ' One Read is enough because the query returns at most one row. Its return value
                ' is not checked, since HasRows has already shown that a row exists.
                Call reader.Read()

                ' A sum is NULL when the column is NULL in every counted report. Converting that
                ' DBNull to Decimal throws, and the run fails before the delete has run.
                Dim wJ1011 As Decimal = reader.Item("tb1_J1011")
                ' Item returns Object, and the assignment converts it to Decimal implicitly, which
                ' compiles only with Option Strict off.
                Dim wJ1012 As Decimal = reader.Item("tb1_J1012")
                Dim wJ1013 As Decimal = reader.Item("tb1_J1013")
                Dim wJ1021 As Decimal = reader.Item("tb1_J1021")
                Dim wJ1022 As Decimal = reader.Item("tb1_J1022")
                Dim wJ1023 As Decimal = reader.Item("tb1_J1023")
                Dim wJ1031 As Decimal = reader.Item("tb1_J1031")
                Dim wJ1032 As Decimal = reader.Item("tb1_J1032")
                Dim wJ1033 As Decimal = reader.Item("tb1_J1033")
                Dim wJ1051 As Decimal = reader.Item("tb1_J1051")
                Dim wJ1052 As Decimal = reader.Item("tb1_J1052")
                Dim wJ1053 As Decimal = reader.Item("tb1_J1053")
                Dim wJ1061 As Decimal = reader.Item("tb1_J1061")
                Dim wJ1062 As Decimal = reader.Item("tb1_J1062")
                Dim wJ1063 As Decimal = reader.Item("tb1_J1063")
                Dim wJ1071 As Decimal = reader.Item("tb1_J1071")
                Dim wJ1072 As Decimal = reader.Item("tb1_J1072")
                Dim wJ1073 As Decimal = reader.Item("tb1_J1073")


                Dim wJ2011 As Decimal = reader.Item("tb1_J2011")
                Dim wJ2012 As Decimal = reader.Item("tb1_J2012")
                Dim wJ2013 As Decimal = reader.Item("tb1_J2013")
                Dim wJ2021 As Decimal = reader.Item("tb1_J2021")
                Dim wJ2022 As Decimal = reader.Item("tb1_J2022")
                Dim wJ2023 As Decimal = reader.Item("tb1_J2023")
                Dim wJ2031 As Decimal = reader.Item("tb1_J2031")
                Dim wJ2032 As Decimal = reader.Item("tb1_J2032")
                Dim wJ2033 As Decimal = reader.Item("tb1_J2033")
                Dim wJ2051 As Decimal = reader.Item("tb1_J2051")
                Dim wJ2052 As Decimal = reader.Item("tb1_J2052")
                Dim wJ2053 As Decimal = reader.Item("tb1_J2053")
                Dim wJ2061 As Decimal = reader.Item("tb1_J2061")
                Dim wJ2062 As Decimal = reader.Item("tb1_J2062")
                Dim wJ2063 As Decimal = reader.Item("tb1_J2063")
                Dim wJ2071 As Decimal = reader.Item("tb1_J2071")
                Dim wJ2072 As Decimal = reader.Item("tb1_J2072")
                Dim wJ2073 As Decimal = reader.Item("tb1_J2073")

                Dim wJ3011 As Decimal = reader.Item("tb1_J3011")
                Dim wJ3012 As Decimal = reader.Item("tb1_J3012")
                Dim wJ3013 As Decimal = reader.Item("tb1_J3013")
                Dim wJ3021 As Decimal = reader.Item("tb1_J3021")
                Dim wJ3022 As Decimal = reader.Item("tb1_J3022")
                Dim wJ3023 As Decimal = reader.Item("tb1_J3023")
                Dim wJ3031 As Decimal = reader.Item("tb1_J3031")
                Dim wJ3032 As Decimal = reader.Item("tb1_J3032")
                Dim wJ3033 As Decimal = reader.Item("tb1_J3033")
                Dim wJ3051 As Decimal = reader.Item("tb1_J3051")
                Dim wJ3052 As Decimal = reader.Item("tb1_J3052")
                Dim wJ3053 As Decimal = reader.Item("tb1_J3053")
                Dim wJ3061 As Decimal = reader.Item("tb1_J3061")
                Dim wJ3062 As Decimal = reader.Item("tb1_J3062")
                Dim wJ3063 As Decimal = reader.Item("tb1_J3063")
                Dim wJ3071 As Decimal = reader.Item("tb1_J3071")
                Dim wJ3072 As Decimal = reader.Item("tb1_J3072")
                Dim wJ3073 As Decimal = reader.Item("tb1_J3073")


                Dim wJ4011 As Decimal = reader.Item("tb1_J4011")
                Dim wJ4012 As Decimal = reader.Item("tb1_J4012")
                Dim wJ4013 As Decimal = reader.Item("tb1_J4013")
                Dim wJ4021 As Decimal = reader.Item("tb1_J4021")
                Dim wJ4022 As Decimal = reader.Item("tb1_J4022")
                Dim wJ4023 As Decimal = reader.Item("tb1_J4023")
                Dim wJ4031 As Decimal = reader.Item("tb1_J4031")
                Dim wJ4032 As Decimal = reader.Item("tb1_J4032")
                Dim wJ4033 As Decimal = reader.Item("tb1_J4033")
                Dim wJ4051 As Decimal = reader.Item("tb1_J4051")
                Dim wJ4052 As Decimal = reader.Item("tb1_J4052")
                Dim wJ4053 As Decimal = reader.Item("tb1_J4053")
                Dim wJ4061 As Decimal = reader.Item("tb1_J4061")
                Dim wJ4062 As Decimal = reader.Item("tb1_J4062")
                Dim wJ4063 As Decimal = reader.Item("tb1_J4063")
                Dim wJ4071 As Decimal = reader.Item("tb1_J4071")
                Dim wJ4072 As Decimal = reader.Item("tb1_J4072")
                Dim wJ4073 As Decimal = reader.Item("tb1_J4073")


                Dim wJ5011 As Decimal = reader.Item("tb1_J5011")
                Dim wJ5012 As Decimal = reader.Item("tb1_J5012")
                Dim wJ5013 As Decimal = reader.Item("tb1_J5013")
                Dim wJ5021 As Decimal = reader.Item("tb1_J5021")
                Dim wJ5022 As Decimal = reader.Item("tb1_J5022")
                Dim wJ5023 As Decimal = reader.Item("tb1_J5023")
                Dim wJ5031 As Decimal = reader.Item("tb1_J5031")
                Dim wJ5032 As Decimal = reader.Item("tb1_J5032")
                Dim wJ5033 As Decimal = reader.Item("tb1_J5033")
                Dim wJ5051 As Decimal = reader.Item("tb1_J5051")
                Dim wJ5052 As Decimal = reader.Item("tb1_J5052")
                Dim wJ5053 As Decimal = reader.Item("tb1_J5053")
                Dim wJ5061 As Decimal = reader.Item("tb1_J5061")
                Dim wJ5062 As Decimal = reader.Item("tb1_J5062")
                Dim wJ5063 As Decimal = reader.Item("tb1_J5063")
                Dim wJ5071 As Decimal = reader.Item("tb1_J5071")
                Dim wJ5072 As Decimal = reader.Item("tb1_J5072")
                Dim wJ5073 As Decimal = reader.Item("tb1_J5073")

                Dim wJ6011 As Decimal = reader.Item("tb1_J6011")
                Dim wJ6012 As Decimal = reader.Item("tb1_J6012")
                Dim wJ6013 As Decimal = reader.Item("tb1_J6013")
                Dim wJ6021 As Decimal = reader.Item("tb1_J6021")
                Dim wJ6022 As Decimal = reader.Item("tb1_J6022")
                Dim wJ6023 As Decimal = reader.Item("tb1_J6023")
                Dim wJ6031 As Decimal = reader.Item("tb1_J6031")
                Dim wJ6032 As Decimal = reader.Item("tb1_J6032")
                Dim wJ6033 As Decimal = reader.Item("tb1_J6033")
                Dim wJ6051 As Decimal = reader.Item("tb1_J6051")
                Dim wJ6052 As Decimal = reader.Item("tb1_J6052")
                Dim wJ6053 As Decimal = reader.Item("tb1_J6053")
                Dim wJ6061 As Decimal = reader.Item("tb1_J6061")
                Dim wJ6062 As Decimal = reader.Item("tb1_J6062")
                Dim wJ6063 As Decimal = reader.Item("tb1_J6063")
                Dim wJ6071 As Decimal = reader.Item("tb1_J6071")
                Dim wJ6072 As Decimal = reader.Item("tb1_J6072")
                Dim wJ6073 As Decimal = reader.Item("tb1_J6073")

                Dim wJ7011 As Decimal = reader.Item("tb1_J7011")
                Dim wJ7012 As Decimal = reader.Item("tb1_J7012")
                Dim wJ7013 As Decimal = reader.Item("tb1_J7013")
                Dim wJ7021 As Decimal = reader.Item("tb1_J7021")
                Dim wJ7022 As Decimal = reader.Item("tb1_J7022")
                Dim wJ7023 As Decimal = reader.Item("tb1_J7023")
                Dim wJ7031 As Decimal = reader.Item("tb1_J7031")
                Dim wJ7032 As Decimal = reader.Item("tb1_J7032")
                Dim wJ7033 As Decimal = reader.Item("tb1_J7033")
                Dim wJ7051 As Decimal = reader.Item("tb1_J7051")
                Dim wJ7052 As Decimal = reader.Item("tb1_J7052")
                Dim wJ7053 As Decimal = reader.Item("tb1_J7053")
                Dim wJ7061 As Decimal = reader.Item("tb1_J7061")
                Dim wJ7062 As Decimal = reader.Item("tb1_J7062")
                Dim wJ7063 As Decimal = reader.Item("tb1_J7063")
                Dim wJ7071 As Decimal = reader.Item("tb1_J7071")
                Dim wJ7072 As Decimal = reader.Item("tb1_J7072")
                Dim wJ7073 As Decimal = reader.Item("tb1_J7073")


                ' The JB locals hold each group's 01+02+03 subtotal for the three column positions
                ' and feed the 08 values below. Despite the name, JB1011 is not what goes into the
                ' JB1011 column; that column gets wJ1011. Example: wJ1011 = 4, wJ1021 = 5 and
                ' wJ1031 = 6 give JB1011 = 15.
                Dim JB1011 As Decimal = wJ1011 + wJ1021 + wJ1031
                Dim JB1012 As Decimal = wJ1012 + wJ1022 + wJ1032
                Dim JB1013 As Decimal = wJ1013 + wJ1023 + wJ1033

                ' For groups 2 to 7 the same subtotals are named JBn061 to JBn063 instead of
                ' JBn011 to JBn013, but they play the same role as JB1011 to JB1013.
                Dim JB2061 As Decimal = wJ2011 + wJ2021 + wJ2031
                Dim JB2062 As Decimal = wJ2012 + wJ2022 + wJ2032
                Dim JB2063 As Decimal = wJ2013 + wJ2023 + wJ2033

                Dim JB3061 As Decimal = wJ3011 + wJ3021 + wJ3031
                Dim JB3062 As Decimal = wJ3012 + wJ3022 + wJ3032
                Dim JB3063 As Decimal = wJ3013 + wJ3023 + wJ3033

                Dim JB4061 As Decimal = wJ4011 + wJ4021 + wJ4031
                Dim JB4062 As Decimal = wJ4012 + wJ4022 + wJ4032
                Dim JB4063 As Decimal = wJ4013 + wJ4023 + wJ4033

                Dim JB5061 As Decimal = wJ5011 + wJ5021 + wJ5031
                Dim JB5062 As Decimal = wJ5012 + wJ5022 + wJ5032
                Dim JB5063 As Decimal = wJ5013 + wJ5023 + wJ5033

                Dim JB6061 As Decimal = wJ6011 + wJ6021 + wJ6031
                Dim JB6062 As Decimal = wJ6012 + wJ6022 + wJ6032
                Dim JB6063 As Decimal = wJ6013 + wJ6023 + wJ6033

                Dim JB7061 As Decimal = wJ7011 + wJ7021 + wJ7031
                Dim JB7062 As Decimal = wJ7012 + wJ7022 + wJ7032
                Dim JB7063 As Decimal = wJ7013 + wJ7023 + wJ7033

                ' Lists 6 key columns, then for each group 1 to 7 eight subgroups 01 to 08 of
                ' three columns each, 174 columns in total. Values are appended later purely by
                ' position, so this list and the values list must keep the same order and count.
                sqlI = "insert into JBNC13("
                sqlI = sqlI & "  NENDO"
                sqlI = sqlI & " ,TUKI"
                sqlI = sqlI & " ,TCD"
                sqlI = sqlI & " ,HCD"
                sqlI = sqlI & " ,DIV"
                sqlI = sqlI & " ,CHKKEY"

                ' The raw triples 01, 02 and 03 of each group take the summed source values
                ' unchanged.
                sqlI = sqlI & " ,JB1011"
                sqlI = sqlI & " ,JB1012"
                sqlI = sqlI & " ,JB1013"

                sqlI = sqlI & " ,JB1021"
                sqlI = sqlI & " ,JB1022"
                sqlI = sqlI & " ,JB1023"

                sqlI = sqlI & " ,JB1031"
                sqlI = sqlI & " ,JB1032"
                sqlI = sqlI & " ,JB1033"

                ' JB1041 to JB1043 have no source column; their values are computed as 01+02+03 in
                ' the values list.
                sqlI = sqlI & " ,JB1041"
                sqlI = sqlI & " ,JB1042"
                sqlI = sqlI & " ,JB1043"

                sqlI = sqlI & " ,JB1051"
                sqlI = sqlI & " ,JB1052"
                sqlI = sqlI & " ,JB1053"

                sqlI = sqlI & " ,JB1061"
                sqlI = sqlI & " ,JB1062"
                sqlI = sqlI & " ,JB1063"

                sqlI = sqlI & " ,JB1071"
                sqlI = sqlI & " ,JB1072"
                sqlI = sqlI & " ,JB1073"

                ' JB1081 to JB1083 are computed as well; see the value lines below for their
                ' formulas.
                sqlI = sqlI & " ,JB1081"
                sqlI = sqlI & " ,JB1082"
                sqlI = sqlI & " ,JB1083"

                sqlI = sqlI & " ,JB2011"
                sqlI = sqlI & " ,JB2012"
                sqlI = sqlI & " ,JB2013"

                sqlI = sqlI & " ,JB2021"
                sqlI = sqlI & " ,JB2022"
                sqlI = sqlI & " ,JB2023"

                sqlI = sqlI & " ,JB2031"
                sqlI = sqlI & " ,JB2032"
                sqlI = sqlI & " ,JB2033"

                sqlI = sqlI & " ,JB2041"
                sqlI = sqlI & " ,JB2042"
                sqlI = sqlI & " ,JB2043"

                sqlI = sqlI & " ,JB2051"
                sqlI = sqlI & " ,JB2052"
                sqlI = sqlI & " ,JB2053"

                sqlI = sqlI & " ,JB2061"
                sqlI = sqlI & " ,JB2062"
                sqlI = sqlI & " ,JB2063"

                sqlI = sqlI & " ,JB2071"
                sqlI = sqlI & " ,JB2072"
                sqlI = sqlI & " ,JB2073"

                sqlI = sqlI & " ,JB2081"
                sqlI = sqlI & " ,JB2082"
                sqlI = sqlI & " ,JB2083"

                sqlI = sqlI & " ,JB3011"
                sqlI = sqlI & " ,JB3012"
                sqlI = sqlI & " ,JB3013"

                sqlI = sqlI & " ,JB3021"
                sqlI = sqlI & " ,JB3022"
                sqlI = sqlI & " ,JB3023"

                sqlI = sqlI & " ,JB3031"
                sqlI = sqlI & " ,JB3032"
                sqlI = sqlI & " ,JB3033"

                sqlI = sqlI & " ,JB3041"
                sqlI = sqlI & " ,JB3042"
                sqlI = sqlI & " ,JB3043"

                sqlI = sqlI & " ,JB3051"
                sqlI = sqlI & " ,JB3052"
                sqlI = sqlI & " ,JB3053"

                sqlI = sqlI & " ,JB3061"
                sqlI = sqlI & " ,JB3062"
                sqlI = sqlI & " ,JB3063"

                sqlI = sqlI & " ,JB3071"
                sqlI = sqlI & " ,JB3072"
                sqlI = sqlI & " ,JB3073"

                sqlI = sqlI & " ,JB3081"
                sqlI = sqlI & " ,JB3082"
                sqlI = sqlI & " ,JB3083"

                sqlI = sqlI & " ,JB4011"
                sqlI = sqlI & " ,JB4012"
                sqlI = sqlI & " ,JB4013"

                sqlI = sqlI & " ,JB4021"
                sqlI = sqlI & " ,JB4022"
                sqlI = sqlI & " ,JB4023"

                sqlI = sqlI & " ,JB4031"
                sqlI = sqlI & " ,JB4032"
                sqlI = sqlI & " ,JB4033"

                sqlI = sqlI & " ,JB4041"
                sqlI = sqlI & " ,JB4042"
                sqlI = sqlI & " ,JB4043"

                sqlI = sqlI & " ,JB4051"
                sqlI = sqlI & " ,JB4052"
                sqlI = sqlI & " ,JB4053"

                sqlI = sqlI & " ,JB4061"
                sqlI = sqlI & " ,JB4062"
                sqlI = sqlI & " ,JB4063"

                sqlI = sqlI & " ,JB4071"
                sqlI = sqlI & " ,JB4072"
                sqlI = sqlI & " ,JB4073"

                sqlI = sqlI & " ,JB4081"
                sqlI = sqlI & " ,JB4082"
                sqlI = sqlI & " ,JB4083"

                sqlI = sqlI & " ,JB5011"
                sqlI = sqlI & " ,JB5012"
                sqlI = sqlI & " ,JB5013"

                sqlI = sqlI & " ,JB5021"
                sqlI = sqlI & " ,JB5022"
                sqlI = sqlI & " ,JB5023"

                sqlI = sqlI & " ,JB5031"
                sqlI = sqlI & " ,JB5032"
                sqlI = sqlI & " ,JB5033"

                sqlI = sqlI & " ,JB5041"
                sqlI = sqlI & " ,JB5042"
                sqlI = sqlI & " ,JB5043"

                sqlI = sqlI & " ,JB5051"
                sqlI = sqlI & " ,JB5052"
                sqlI = sqlI & " ,JB5053"

                sqlI = sqlI & " ,JB5061"
                sqlI = sqlI & " ,JB5062"
                sqlI = sqlI & " ,JB5063"

                sqlI = sqlI & " ,JB5071"
                sqlI = sqlI & " ,JB5072"
                sqlI = sqlI & " ,JB5073"

                sqlI = sqlI & " ,JB5081"
                sqlI = sqlI & " ,JB5082"
                sqlI = sqlI & " ,JB5083"

                sqlI = sqlI & " ,JB6011"
                sqlI = sqlI & " ,JB6012"
                sqlI = sqlI & " ,JB6013"

                sqlI = sqlI & " ,JB6021"
                sqlI = sqlI & " ,JB6022"
                sqlI = sqlI & " ,JB6023"

                sqlI = sqlI & " ,JB6031"
                sqlI = sqlI & " ,JB6032"
                sqlI = sqlI & " ,JB6033"

                sqlI = sqlI & " ,JB6041"
                sqlI = sqlI & " ,JB6042"
                sqlI = sqlI & " ,JB6043"

                sqlI = sqlI & " ,JB6051"
                sqlI = sqlI & " ,JB6052"
                sqlI = sqlI & " ,JB6053"

                sqlI = sqlI & " ,JB6061"
                sqlI = sqlI & " ,JB6062"
                sqlI = sqlI & " ,JB6063"

                sqlI = sqlI & " ,JB6071"
                sqlI = sqlI & " ,JB6072"
                sqlI = sqlI & " ,JB6073"

                sqlI = sqlI & " ,JB6081"
                sqlI = sqlI & " ,JB6082"
                sqlI = sqlI & " ,JB6083"

                sqlI = sqlI & " ,JB7011"
                sqlI = sqlI & " ,JB7012"
                sqlI = sqlI & " ,JB7013"

                sqlI = sqlI & " ,JB7021"
                sqlI = sqlI & " ,JB7022"
                sqlI = sqlI & " ,JB7023"

                sqlI = sqlI & " ,JB7031"
                sqlI = sqlI & " ,JB7032"
                sqlI = sqlI & " ,JB7033"

                sqlI = sqlI & " ,JB7041"
                sqlI = sqlI & " ,JB7042"
                sqlI = sqlI & " ,JB7043"

                sqlI = sqlI & " ,JB7051"
                sqlI = sqlI & " ,JB7052"
                sqlI = sqlI & " ,JB7053"

                sqlI = sqlI & " ,JB7061"
                sqlI = sqlI & " ,JB7062"
                sqlI = sqlI & " ,JB7063"

                sqlI = sqlI & " ,JB7071"
                sqlI = sqlI & " ,JB7072"
                sqlI = sqlI & " ,JB7073"

                sqlI = sqlI & " ,JB7081"
                sqlI = sqlI & " ,JB7082"
                sqlI = sqlI & " ,JB7083"


                sqlI = sqlI & ")"
                ' From here the values follow the column list position by position.
                sqlI = sqlI & " values("

                ' NENDO is taken from the grouped result row and wrapped in quotes.
                sqlI = sqlI & " '" & reader.Item("tb1_NENDO") & "'" 'NENDO
                ' TUKI is always written as SQL NULL for this summary row.
                sqlI = sqlI & ",null" 'TUKI

                ' TCD is appended unquoted from the result row.
                sqlI = sqlI & "," & reader.Item("tb1_TCD") 'TCD
                ' 999 is the hcd that sqlD removes, so a rerun replaces this row instead of adding
                ' a second one.
                sqlI = sqlI & "," & 999 'HCD
                sqlI = sqlI & "," & DIV '"01"
                ' Apart from NENDO, CHKKEY is the only quoted value in the list.
                sqlI = sqlI & ",'" & CHKKEY & "'"

                ' For each group the order is: the raw 01, 02 and 03 triples, their computed 04
                ' triple, the raw 05, 06 and 07 triples, and then the computed 08 triple.
                sqlI = sqlI & "," & wJ1011
                sqlI = sqlI & "," & wJ1012
                sqlI = sqlI & "," & wJ1013

                sqlI = sqlI & "," & wJ1021
                sqlI = sqlI & "," & wJ1022
                sqlI = sqlI & "," & wJ1023

                sqlI = sqlI & "," & wJ1031
                sqlI = sqlI & "," & wJ1032
                sqlI = sqlI & "," & wJ1033

                ' In VB, + binds tighter than &, so the three Decimals are added before the result
                ' is appended as text. With wJ1011 = 4, wJ1021 = 5 and wJ1031 = 6, this appends
                ' ",15", not ",456".
                sqlI = sqlI & "," & wJ1011 + wJ1021 + wJ1031
                sqlI = sqlI & "," & wJ1012 + wJ1022 + wJ1032
                sqlI = sqlI & "," & wJ1013 + wJ1023 + wJ1033

                sqlI = sqlI & "," & wJ1051
                sqlI = sqlI & "," & wJ1052
                sqlI = sqlI & "," & wJ1053

                sqlI = sqlI & "," & wJ1061
                sqlI = sqlI & "," & wJ1062
                sqlI = sqlI & "," & wJ1063

                sqlI = sqlI & "," & wJ1071
                sqlI = sqlI & "," & wJ1072
                sqlI = sqlI & "," & wJ1073

                ' The first 08 value adds subgroups 05 and 07 to the 01+02+03 subtotal, but not
                ' 06. With JB1011 = 15, wJ1051 = 2, wJ1061 = 9 and wJ1071 = 3, this appends ",20";
                ' the 9 is not counted.
                sqlI = sqlI & "," & JB1011 + wJ1051 + wJ1071
                ' The second 08 value adds only subgroup 07 to the subtotal. JB1012 = 10 and
                ' wJ1072 = 1 give ",11", whatever wJ1052 and wJ1062 hold.
                sqlI = sqlI & "," & JB1012 + wJ1072
                ' The third 08 value adds all of 05, 06 and 07. JB1013 = 8 plus 1, 2 and 3 gives
                ' ",14".
                sqlI = sqlI & "," & JB1013 + wJ1053 + wJ1063 + wJ1073

                sqlI = sqlI & "," & wJ2011
                sqlI = sqlI & "," & wJ2012
                sqlI = sqlI & "," & wJ2013

                sqlI = sqlI & "," & wJ2021
                sqlI = sqlI & "," & wJ2022
                sqlI = sqlI & "," & wJ2023

                sqlI = sqlI & "," & wJ2031
                sqlI = sqlI & "," & wJ2032
                sqlI = sqlI & "," & wJ2033

                ' Group 2 repeats the J1 pattern. This 04 triple equals JB2061 to JB2063, which
                ' are computed once above and reused in the 08 line.
                sqlI = sqlI & "," & wJ2011 + wJ2021 + wJ2031
                sqlI = sqlI & "," & wJ2012 + wJ2022 + wJ2032
                sqlI = sqlI & "," & wJ2013 + wJ2023 + wJ2033

                sqlI = sqlI & "," & wJ2051
                sqlI = sqlI & "," & wJ2052
                sqlI = sqlI & "," & wJ2053

                sqlI = sqlI & "," & wJ2061
                sqlI = sqlI & "," & wJ2062
                sqlI = sqlI & "," & wJ2063

                sqlI = sqlI & "," & wJ2071
                sqlI = sqlI & "," & wJ2072
                sqlI = sqlI & "," & wJ2073

                ' Same three 08 formulas as group 1, each built on the JB2061 to JB2063 subtotals.
                sqlI = sqlI & "," & JB2061 + wJ2051 + wJ2071
                sqlI = sqlI & "," & JB2062 + wJ2072
                sqlI = sqlI & "," & JB2063 + wJ2053 + wJ2063 + wJ2073

                sqlI = sqlI & "," & wJ3011
                sqlI = sqlI & "," & wJ3012
                sqlI = sqlI & "," & wJ3013

                sqlI = sqlI & "," & wJ3021
                sqlI = sqlI & "," & wJ3022
                sqlI = sqlI & "," & wJ3023

                sqlI = sqlI & "," & wJ3031
                sqlI = sqlI & "," & wJ3032
                sqlI = sqlI & "," & wJ3033

                sqlI = sqlI & "," & wJ3011 + wJ3021 + wJ3031
                sqlI = sqlI & "," & wJ3012 + wJ3022 + wJ3032
                sqlI = sqlI & "," & wJ3013 + wJ3023 + wJ3033

                sqlI = sqlI & "," & wJ3051
                sqlI = sqlI & "," & wJ3052
                sqlI = sqlI & "," & wJ3053

                sqlI = sqlI & "," & wJ3061
                sqlI = sqlI & "," & wJ3062
                sqlI = sqlI & "," & wJ3063

                sqlI = sqlI & "," & wJ3071
                sqlI = sqlI & "," & wJ3072
                sqlI = sqlI & "," & wJ3073

                ' Each group writes its own copy of the 08 formulas, so changing one group's
                ' formula does not carry over to the others.
                sqlI = sqlI & "," & JB3061 + wJ3051 + wJ3071
                sqlI = sqlI & "," & JB3062 + wJ3072
                sqlI = sqlI & "," & JB3063 + wJ3053 + wJ3063 + wJ3073

                sqlI = sqlI & "," & wJ4011
                sqlI = sqlI & "," & wJ4012
                sqlI = sqlI & "," & wJ4013

                sqlI = sqlI & "," & wJ4021
                sqlI = sqlI & "," & wJ4022
                sqlI = sqlI & "," & wJ4023

                sqlI = sqlI & "," & wJ4031
                sqlI = sqlI & "," & wJ4032
                sqlI = sqlI & "," & wJ4033

                sqlI = sqlI & "," & wJ4011 + wJ4021 + wJ4031
                sqlI = sqlI & "," & wJ4012 + wJ4022 + wJ4032
                sqlI = sqlI & "," & wJ4013 + wJ4023 + wJ4033

                sqlI = sqlI & "," & wJ4051
                sqlI = sqlI & "," & wJ4052
                sqlI = sqlI & "," & wJ4053

                sqlI = sqlI & "," & wJ4061
                sqlI = sqlI & "," & wJ4062
                sqlI = sqlI & "," & wJ4063

                sqlI = sqlI & "," & wJ4071
                sqlI = sqlI & "," & wJ4072
                sqlI = sqlI & "," & wJ4073

                ' Group 4 uses the same unequal 08 terms: 05 and 07 in the first, 07 alone in the
                ' second, and 05, 06 and 07 in the third.
                sqlI = sqlI & "," & JB4061 + wJ4051 + wJ4071
                sqlI = sqlI & "," & JB4062 + wJ4072
                sqlI = sqlI & "," & JB4063 + wJ4053 + wJ4063 + wJ4073

                sqlI = sqlI & "," & wJ5011
                sqlI = sqlI & "," & wJ5012
                sqlI = sqlI & "," & wJ5013

                sqlI = sqlI & "," & wJ5021
                sqlI = sqlI & "," & wJ5022
                sqlI = sqlI & "," & wJ5023

                sqlI = sqlI & "," & wJ5031
                sqlI = sqlI & "," & wJ5032
                sqlI = sqlI & "," & wJ5033

                sqlI = sqlI & "," & wJ5011 + wJ5021 + wJ5031
                sqlI = sqlI & "," & wJ5012 + wJ5022 + wJ5032
                sqlI = sqlI & "," & wJ5013 + wJ5023 + wJ5033

                sqlI = sqlI & "," & wJ5051
                sqlI = sqlI & "," & wJ5052
                sqlI = sqlI & "," & wJ5053

                sqlI = sqlI & "," & wJ5061
                sqlI = sqlI & "," & wJ5062
                sqlI = sqlI & "," & wJ5063

                sqlI = sqlI & "," & wJ5071
                sqlI = sqlI & "," & wJ5072
                sqlI = sqlI & "," & wJ5073

                ' Group 5 follows the same three formulas on JB5061 to JB5063.
                sqlI = sqlI & "," & JB5061 + wJ5051 + wJ5071
                sqlI = sqlI & "," & JB5062 + wJ5072
                sqlI = sqlI & "," & JB5063 + wJ5053 + wJ5063 + wJ5073


                sqlI = sqlI & "," & wJ6011
                sqlI = sqlI & "," & wJ6012
                sqlI = sqlI & "," & wJ6013

                sqlI = sqlI & "," & wJ6021
                sqlI = sqlI & "," & wJ6022
                sqlI = sqlI & "," & wJ6023

                sqlI = sqlI & "," & wJ6031
                sqlI = sqlI & "," & wJ6032
                sqlI = sqlI & "," & wJ6033

                sqlI = sqlI & "," & wJ6011 + wJ6021 + wJ6031
                sqlI = sqlI & "," & wJ6012 + wJ6022 + wJ6032
                sqlI = sqlI & "," & wJ6013 + wJ6023 + wJ6033

                sqlI = sqlI & "," & wJ6051
                sqlI = sqlI & "," & wJ6052
                sqlI = sqlI & "," & wJ6053

                sqlI = sqlI & "," & wJ6061
                sqlI = sqlI & "," & wJ6062
                sqlI = sqlI & "," & wJ6063

                sqlI = sqlI & "," & wJ6071
                sqlI = sqlI & "," & wJ6072
                sqlI = sqlI & "," & wJ6073

                ' Group 6 follows the same three formulas on JB6061 to JB6063.
                sqlI = sqlI & "," & JB6061 + wJ6051 + wJ6071
                sqlI = sqlI & "," & JB6062 + wJ6072
                sqlI = sqlI & "," & JB6063 + wJ6053 + wJ6063 + wJ6073

                sqlI = sqlI & "," & wJ7011
                sqlI = sqlI & "," & wJ7012
                sqlI = sqlI & "," & wJ7013

                sqlI = sqlI & "," & wJ7021
                sqlI = sqlI & "," & wJ7022
                sqlI = sqlI & "," & wJ7023

                sqlI = sqlI & "," & wJ7031
                sqlI = sqlI & "," & wJ7032
                sqlI = sqlI & "," & wJ7033

                sqlI = sqlI & "," & wJ7011 + wJ7021 + wJ7031
                sqlI = sqlI & "," & wJ7012 + wJ7022 + wJ7032
                sqlI = sqlI & "," & wJ7013 + wJ7023 + wJ7033

                sqlI = sqlI & "," & wJ7051
                sqlI = sqlI & "," & wJ7052
                sqlI = sqlI & "," & wJ7053

                sqlI = sqlI & "," & wJ7061
                sqlI = sqlI & "," & wJ7062
                sqlI = sqlI & "," & wJ7063

                sqlI = sqlI & "," & wJ7071
                sqlI = sqlI & "," & wJ7072
                sqlI = sqlI & "," & wJ7073

                ' The last group's 08 triple ends the values list, matching JB7081 to JB7083 at
                ' the end of the column list.
                sqlI = sqlI & "," & JB7061 + wJ7051 + wJ7071
                sqlI = sqlI & "," & JB7062 + wJ7072
                sqlI = sqlI & "," & JB7063 + wJ7053 + wJ7063 + wJ7073


                ' At this point the list holds 174 values, matching the 174 columns named above.
                sqlI = sqlI & ");"

                '既存ﾚｺｰﾄﾞを削除
                Call db.ExecuteSql(sqlD)
                ' The delete runs before the insert so the table does not end up with two HCD 999
                ' rows for this key. Both calls happen while the reader is still open. If the
                ' insert throws, the delete has already executed when the exception leaves.
                Call db.ExecuteSql(sqlI)
            Else
                ' Runs the same sqlD built before the Try, so the empty and non-empty paths remove
                ' the same rows.
                Call db.ExecuteSql(sqlD)
            End If

            ' Reached only when every statement in the chosen branch ran without throwing.
            RET = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original as InnerException.
            ' Callers can then tell which summary step failed while still seeing the database
            ' error.
            Throw New Exception("JBC13集1 " & ex.Message, ex)
        Finally
            ' Also covers the exception path. Because it runs after the delete and insert, the
            ' reader stays open during them.
            If reader IsNot Nothing Then
                reader.Dispose()
            End If

        End Try

        ' Only reached with RET True, since the Catch always throws.
        Return RET
    End Function
End Class
