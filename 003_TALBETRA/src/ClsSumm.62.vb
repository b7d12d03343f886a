' Rebuilds one year-level summary row, HCD 888, in JBNC13 from the per-body rows in JISNC13, for
' the year gﾈﾝﾄﾞ and the region gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. JBC13集2 sends a grouped select through
' db.ExecuteSql2 and reads its single row from the returned OdbcDataReader into 126 Decimal
' locals. From those it derives the group 04 and group 08 figures for each of the seven categories
' and builds a 174-value insert. It then passes the delete and the insert, in that order, to
' db.ExecuteSql. The select, the delete and the CHKKEY are all built from the same two shared
' values, gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Data.OleDb
Imports System.Linq

Partial Public Class ClsSumm

    ''' <summary>
    ''' テーブル作成(JBNC13集2)
    ''' </summary>
    Public Function JBC13集2() As Boolean
        ' Replaces this year's HCD 888 summary row for the region in JBNC13 with totals from
        ' JISNC13. The steps run in this order: select, then delete, then insert.
        Dim res As Odbc.OdbcDataReader = Nothing
        ' This is set to True only after every statement has run. The Catch always throws, so the
        ' method either returns True or raises an exception and never returns False.
        Dim re As Boolean = False
        ' SQL receives the aggregate select. It is assembled before the Try, so only its execution
        ' and the reads that follow fall under the exception wrapper.
        Dim SQL As String
        ' UpSQL is built up front because both branches run it, while InsSQL is assigned only
        ' inside the HasRows branch.
        Dim InsSQL, UpSQL As String
        ' This value goes into DIV and also forms the last two characters of W_CHKKEY, so the two
        ' must stay in step.
        Dim W_div As String = "02"
        ' The key is the year of gﾈﾝﾄﾞ as four digits, six zeros, the two-digit TCD, then 888 and
        ' 02, the HCD and DIV this routine writes. For example, year 2016 and TCD 7 give
        ' "20160000000788802", which is 17 characters.
        Dim W_CHKKEY As String = gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "88802"

        ' The previous 888 row is removed before the insert, so a rerun replaces the summary
        ' instead of adding a second row.
        UpSQL = "delete from JBNC13"
        ' The filter has no DIV or CHKKEY condition, so it removes every HCD 888 row for this year
        ' and region whatever their DIV. nendo is quoted as text while tcd goes in as a bare
        ' number, the same way the select's where clause writes them.
        UpSQL += " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and hcd = 888;"

        ' Returns one aggregate row per year and region: seven categories (J1 to J7) × six groups
        ' (01, 02, 03, 05, 06, 07) × three values each. No 04 or 08 columns are read; those are
        ' derived in the insert.
        SQL = "select "
        ' NENDO and TCD come back with the sums because they are the group-by columns, and the
        ' insert reads them again as tb1_NENDO and tb1_TCD.
        SQL += " NENDO as tb1_NENDO "
        SQL += ",TCD   as tb1_TCD "

        ' Each alias is tb1_ plus the source column name, and the reader assignments below look
        ' values up by exactly these aliases. If an alias changes on one side only, the named
        ' lookup throws, and the call ends in the wrapped exception. In a name such as J1011, the
        ' first digit after J is the category, the next two are the group and the last is the
        ' value number.
        SQL += ",sum(J1011) as tb1_J1011"
        SQL += ",sum(J1012) as tb1_J1012"
        SQL += ",sum(J1013) as tb1_J1013"
        SQL += ",sum(J1021) as tb1_J1021"
        SQL += ",sum(J1022) as tb1_J1022"
        SQL += ",sum(J1023) as tb1_J1023"
        SQL += ",sum(J1031) as tb1_J1031"
        SQL += ",sum(J1032) as tb1_J1032"
        SQL += ",sum(J1033) as tb1_J1033"

        ' Groups 01 to 03 later feed the tJ base totals, while groups 05 to 07 are copied as they
        ' are and are added only inside the group 08 formulas.
        SQL += ",sum(J1051) as tb1_J1051"
        SQL += ",sum(J1052) as tb1_J1052"
        SQL += ",sum(J1053) as tb1_J1053"
        SQL += ",sum(J1061) as tb1_J1061"
        SQL += ",sum(J1062) as tb1_J1062"
        SQL += ",sum(J1063) as tb1_J1063"
        SQL += ",sum(J1071) as tb1_J1071"
        SQL += ",sum(J1072) as tb1_J1072"
        SQL += ",sum(J1073) as tb1_J1073"

        ' Category 2 repeats the 18-sum layout of category 1. The reader and insert sections
        ' depend on every block having this same shape.
        SQL += ",sum(J2011) as tb1_J2011"
        SQL += ",sum(J2012) as tb1_J2012"
        SQL += ",sum(J2013) as tb1_J2013"
        SQL += ",sum(J2021) as tb1_J2021"
        SQL += ",sum(J2022) as tb1_J2022"
        SQL += ",sum(J2023) as tb1_J2023"
        SQL += ",sum(J2031) as tb1_J2031"
        SQL += ",sum(J2032) as tb1_J2032"
        SQL += ",sum(J2033) as tb1_J2033"

        SQL += ",sum(J2051) as tb1_J2051"
        SQL += ",sum(J2052) as tb1_J2052"
        SQL += ",sum(J2053) as tb1_J2053"
        SQL += ",sum(J2061) as tb1_J2061"
        SQL += ",sum(J2062) as tb1_J2062"
        SQL += ",sum(J2063) as tb1_J2063"
        SQL += ",sum(J2071) as tb1_J2071"
        SQL += ",sum(J2072) as tb1_J2072"
        SQL += ",sum(J2073) as tb1_J2073"

        ' Category 3 block, with the same 18 sums.
        SQL += ",sum(J3011) as tb1_J3011"
        SQL += ",sum(J3012) as tb1_J3012"
        SQL += ",sum(J3013) as tb1_J3013"
        SQL += ",sum(J3021) as tb1_J3021"
        SQL += ",sum(J3022) as tb1_J3022"
        SQL += ",sum(J3023) as tb1_J3023"
        SQL += ",sum(J3031) as tb1_J3031"
        SQL += ",sum(J3032) as tb1_J3032"
        SQL += ",sum(J3033) as tb1_J3033"

        SQL += ",sum(J3051) as tb1_J3051"
        SQL += ",sum(J3052) as tb1_J3052"
        SQL += ",sum(J3053) as tb1_J3053"
        SQL += ",sum(J3061) as tb1_J3061"
        SQL += ",sum(J3062) as tb1_J3062"
        SQL += ",sum(J3063) as tb1_J3063"
        SQL += ",sum(J3071) as tb1_J3071"
        SQL += ",sum(J3072) as tb1_J3072"
        SQL += ",sum(J3073) as tb1_J3073"

        ' The category 4 sums for groups 01 to 03 later feed tJ51 to tJ53, not names containing a
        ' 4.
        SQL += ",sum(J4011) as tb1_J4011"
        SQL += ",sum(J4012) as tb1_J4012"
        SQL += ",sum(J4013) as tb1_J4013"
        SQL += ",sum(J4021) as tb1_J4021"
        SQL += ",sum(J4022) as tb1_J4022"
        SQL += ",sum(J4023) as tb1_J4023"
        SQL += ",sum(J4031) as tb1_J4031"
        SQL += ",sum(J4032) as tb1_J4032"
        SQL += ",sum(J4033) as tb1_J4033"

        SQL += ",sum(J4051) as tb1_J4051"
        SQL += ",sum(J4052) as tb1_J4052"
        SQL += ",sum(J4053) as tb1_J4053"
        SQL += ",sum(J4061) as tb1_J4061"
        SQL += ",sum(J4062) as tb1_J4062"
        SQL += ",sum(J4063) as tb1_J4063"
        SQL += ",sum(J4071) as tb1_J4071"
        SQL += ",sum(J4072) as tb1_J4072"
        SQL += ",sum(J4073) as tb1_J4073"

        ' The category 5 sums for groups 01 to 03 later feed tJ61 to tJ63.
        SQL += ",sum(J5011) as tb1_J5011"
        SQL += ",sum(J5012) as tb1_J5012"
        SQL += ",sum(J5013) as tb1_J5013"
        SQL += ",sum(J5021) as tb1_J5021"
        SQL += ",sum(J5022) as tb1_J5022"
        SQL += ",sum(J5023) as tb1_J5023"
        SQL += ",sum(J5031) as tb1_J5031"
        SQL += ",sum(J5032) as tb1_J5032"
        SQL += ",sum(J5033) as tb1_J5033"

        SQL += ",sum(J5051) as tb1_J5051"
        SQL += ",sum(J5052) as tb1_J5052"
        SQL += ",sum(J5053) as tb1_J5053"
        SQL += ",sum(J5061) as tb1_J5061"
        SQL += ",sum(J5062) as tb1_J5062"
        SQL += ",sum(J5063) as tb1_J5063"
        SQL += ",sum(J5071) as tb1_J5071"
        SQL += ",sum(J5072) as tb1_J5072"
        SQL += ",sum(J5073) as tb1_J5073"

        ' The category 6 sums for groups 01 to 03 later feed tJ71 to tJ73.
        SQL += ",sum(J6011) as tb1_J6011"
        SQL += ",sum(J6012) as tb1_J6012"
        SQL += ",sum(J6013) as tb1_J6013"
        SQL += ",sum(J6021) as tb1_J6021"
        SQL += ",sum(J6022) as tb1_J6022"
        SQL += ",sum(J6023) as tb1_J6023"
        SQL += ",sum(J6031) as tb1_J6031"
        SQL += ",sum(J6032) as tb1_J6032"
        SQL += ",sum(J6033) as tb1_J6033"

        SQL += ",sum(J6051) as tb1_J6051"
        SQL += ",sum(J6052) as tb1_J6052"
        SQL += ",sum(J6053) as tb1_J6053"
        SQL += ",sum(J6061) as tb1_J6061"
        SQL += ",sum(J6062) as tb1_J6062"
        SQL += ",sum(J6063) as tb1_J6063"
        SQL += ",sum(J6071) as tb1_J6071"
        SQL += ",sum(J6072) as tb1_J6072"
        SQL += ",sum(J6073) as tb1_J6073"

        ' The category 7 block is the last one, and its sums for groups 01 to 03 feed tJ18 to
        ' tJ20.
        SQL += ",sum(J7011) as tb1_J7011"
        SQL += ",sum(J7012) as tb1_J7012"
        SQL += ",sum(J7013) as tb1_J7013"
        SQL += ",sum(J7021) as tb1_J7021"
        SQL += ",sum(J7022) as tb1_J7022"
        SQL += ",sum(J7023) as tb1_J7023"
        SQL += ",sum(J7031) as tb1_J7031"
        SQL += ",sum(J7032) as tb1_J7032"
        SQL += ",sum(J7033) as tb1_J7033"

        SQL += ",sum(J7051) as tb1_J7051"
        SQL += ",sum(J7052) as tb1_J7052"
        SQL += ",sum(J7053) as tb1_J7053"
        SQL += ",sum(J7061) as tb1_J7061"
        SQL += ",sum(J7062) as tb1_J7062"
        SQL += ",sum(J7063) as tb1_J7063"
        SQL += ",sum(J7071) as tb1_J7071"
        SQL += ",sum(J7072) as tb1_J7072"
        SQL += ",sum(J7073) as tb1_J7073"

        ' The alias tb1 lets the correlated subquery in the where clause tie each 報告マスタ lookup to
        ' the current JISNC13 row's TCD and HCD.
        SQL += " from JISNC13 as tb1"
        ' Only bodies with HCD 300 to 887 whose 報告マスタ row has J_ADD = 1 are summed. A body with no
        ' 報告マスタ row compares NULL with 1 and is left out. Two rows for the same TCD/HCD make the
        ' scalar subquery fail. With NENDO and TCD fixed here, the group by yields at most one
        ' row.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " and  tb1.HCD between 300 and 887 " & " and  " &
                " (select J_ADD from 報告マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " &
                "group by nendo, tcd;"
        ' Every step from running the select to running the insert sits inside this block, so any
        ' database or conversion error reaches the single Catch.
        Try


            ' The old row is deleted after the totals are read, just before the insert. When no
            ' body qualifies, it is still deleted, nothing is inserted and the method still returns
            ' True, so the region is left with no 888 row.

            ' SUM returns NULL when every included value in a column is NULL. The Decimal
            ' assignments below then fail and the call ends in the wrapped exception, so each
            ' summed column needs at least one non-NULL value among the included bodies.
            res = db.ExecuteSql2(SQL)
            ' The select has a group by, so when no body passes the where clause it returns zero
            ' rows rather than one row of NULL sums. HasRows is therefore False exactly when no
            ' body qualified.
            If res.HasRows = True Then
                ' Each of the 126 locals holds one summed value and is named after its source
                ' column. Holding them lets the same sum be written as its own column and also
                ' reused inside the derived 04 and 08 totals.
                Dim W_J1011, W_J1012, W_J1013 As Decimal
                Dim W_J1021, W_J1022, W_J1023 As Decimal
                Dim W_J1031, W_J1032, W_J1033 As Decimal
                Dim W_J1051, W_J1052, W_J1053 As Decimal
                Dim W_J1061, W_J1062, W_J1063 As Decimal
                Dim W_J1071, W_J1072, W_J1073 As Decimal
                Dim W_J2011, W_J2012, W_J2013 As Decimal
                Dim W_J2021, W_J2022, W_J2023 As Decimal
                Dim W_J2031, W_J2032, W_J2033 As Decimal
                Dim W_J2051, W_J2052, W_J2053 As Decimal
                Dim W_J2061, W_J2062, W_J2063 As Decimal
                Dim W_J2071, W_J2072, W_J2073 As Decimal
                Dim W_J3011, W_J3012, W_J3013 As Decimal
                Dim W_J3021, W_J3022, W_J3023 As Decimal
                Dim W_J3031, W_J3032, W_J3033 As Decimal
                Dim W_J3051, W_J3052, W_J3053 As Decimal
                Dim W_J3061, W_J3062, W_J3063 As Decimal
                Dim W_J3071, W_J3072, W_J3073 As Decimal
                Dim W_J4011, W_J4012, W_J4013 As Decimal
                Dim W_J4021, W_J4022, W_J4023 As Decimal
                Dim W_J4031, W_J4032, W_J4033 As Decimal
                Dim W_J4051, W_J4052, W_J4053 As Decimal
                Dim W_J4061, W_J4062, W_J4063 As Decimal
                Dim W_J4071, W_J4072, W_J4073 As Decimal
                Dim W_J5011, W_J5012, W_J5013 As Decimal
                Dim W_J5021, W_J5022, W_J5023 As Decimal
                Dim W_J5031, W_J5032, W_J5033 As Decimal
                Dim W_J5051, W_J5052, W_J5053 As Decimal
                Dim W_J5061, W_J5062, W_J5063 As Decimal
                Dim W_J5071, W_J5072, W_J5073 As Decimal
                Dim W_J6011, W_J6012, W_J6013 As Decimal
                Dim W_J6021, W_J6022, W_J6023 As Decimal
                Dim W_J6031, W_J6032, W_J6033 As Decimal
                Dim W_J6051, W_J6052, W_J6053 As Decimal
                Dim W_J6061, W_J6062, W_J6063 As Decimal
                Dim W_J6071, W_J6072, W_J6073 As Decimal
                Dim W_J7011, W_J7012, W_J7013 As Decimal
                Dim W_J7021, W_J7022, W_J7023 As Decimal
                Dim W_J7031, W_J7032, W_J7033 As Decimal
                Dim W_J7051, W_J7052, W_J7053 As Decimal
                Dim W_J7061, W_J7062, W_J7063 As Decimal
                Dim W_J7071, W_J7072, W_J7073 As Decimal
                ' The tJ locals hold the per-category 01 + 02 + 03 totals, which serve as the base
                ' of each group 08 figure.
                Dim tJ11, tJ12, tJ13 As Decimal
                Dim tJ21, tJ22, tJ23 As Decimal
                Dim tJ31, tJ32, tJ33 As Decimal
                Dim tJ51, tJ52, tJ53 As Decimal
                Dim tJ61, tJ62, tJ63 As Decimal
                Dim tJ71, tJ72, tJ73 As Decimal
                ' tJ18 to tJ20 hold the category 7 totals, outside the category-digit naming of
                ' the tJ lines above.
                Dim tJ18, tJ19, tJ20 As Decimal

                ' HasRows guarantees this Read finds the single grouped row, so no loop is needed.
                res.Read()
                ' 住宅用
                W_J1011 = res("tb1_J1011") : W_J1012 = res("tb1_J1012") : W_J1013 = res("tb1_J1013")
                ' Each assignment converts the reader's Object value to Decimal implicitly. Values
                ' are looked up by alias name, so the order here does not have to match the select
                ' list.
                W_J1021 = res("tb1_J1021") : W_J1022 = res("tb1_J1022") : W_J1023 = res("tb1_J1023")
                W_J1031 = res("tb1_J1031") : W_J1032 = res("tb1_J1032") : W_J1033 = res("tb1_J1033")
                W_J1051 = res("tb1_J1051") : W_J1052 = res("tb1_J1052") : W_J1053 = res("tb1_J1053")
                W_J1061 = res("tb1_J1061") : W_J1062 = res("tb1_J1062") : W_J1063 = res("tb1_J1063")
                W_J1071 = res("tb1_J1071") : W_J1072 = res("tb1_J1072") : W_J1073 = res("tb1_J1073")
                ' 非住宅用
                W_J2011 = res("tb1_J2011") : W_J2012 = res("tb1_J2012") : W_J2013 = res("tb1_J2013")
                ' The category 2 values are read in the same pattern, one row per group.
                W_J2021 = res("tb1_J2021") : W_J2022 = res("tb1_J2022") : W_J2023 = res("tb1_J2023")
                W_J2031 = res("tb1_J2031") : W_J2032 = res("tb1_J2032") : W_J2033 = res("tb1_J2033")
                W_J2051 = res("tb1_J2051") : W_J2052 = res("tb1_J2052") : W_J2053 = res("tb1_J2053")
                W_J2061 = res("tb1_J2061") : W_J2062 = res("tb1_J2062") : W_J2063 = res("tb1_J2063")
                W_J2071 = res("tb1_J2071") : W_J2072 = res("tb1_J2072") : W_J2073 = res("tb1_J2073")
                ' 工業用水道
                W_J3011 = res("tb1_J3011") : W_J3012 = res("tb1_J3012") : W_J3013 = res("tb1_J3013")
                ' The category 3 values are read in the same pattern.
                W_J3021 = res("tb1_J3021") : W_J3022 = res("tb1_J3022") : W_J3023 = res("tb1_J3023")
                W_J3031 = res("tb1_J3031") : W_J3032 = res("tb1_J3032") : W_J3033 = res("tb1_J3033")
                W_J3051 = res("tb1_J3051") : W_J3052 = res("tb1_J3052") : W_J3053 = res("tb1_J3053")
                W_J3061 = res("tb1_J3061") : W_J3062 = res("tb1_J3062") : W_J3063 = res("tb1_J3063")
                W_J3071 = res("tb1_J3071") : W_J3072 = res("tb1_J3072") : W_J3073 = res("tb1_J3073")
                ' 大口用
                W_J4011 = res("tb1_J4011") : W_J4012 = res("tb1_J4012") : W_J4013 = res("tb1_J4013")
                ' The category 4 values land in W_J4xxx even though their base totals are named
                ' tJ5x.
                W_J4021 = res("tb1_J4021") : W_J4022 = res("tb1_J4022") : W_J4023 = res("tb1_J4023")
                W_J4031 = res("tb1_J4031") : W_J4032 = res("tb1_J4032") : W_J4033 = res("tb1_J4033")
                W_J4051 = res("tb1_J4051") : W_J4052 = res("tb1_J4052") : W_J4053 = res("tb1_J4053")
                W_J4061 = res("tb1_J4061") : W_J4062 = res("tb1_J4062") : W_J4063 = res("tb1_J4063")
                W_J4071 = res("tb1_J4071") : W_J4072 = res("tb1_J4072") : W_J4073 = res("tb1_J4073")
                ' 小口用
                W_J5011 = res("tb1_J5011") : W_J5012 = res("tb1_J5012") : W_J5013 = res("tb1_J5013")
                ' The category 5 values land in W_J5xxx, and their base totals are named tJ6x.
                W_J5021 = res("tb1_J5021") : W_J5022 = res("tb1_J5022") : W_J5023 = res("tb1_J5023")
                W_J5031 = res("tb1_J5031") : W_J5032 = res("tb1_J5032") : W_J5033 = res("tb1_J5033")
                W_J5051 = res("tb1_J5051") : W_J5052 = res("tb1_J5052") : W_J5053 = res("tb1_J5053")
                W_J5061 = res("tb1_J5061") : W_J5062 = res("tb1_J5062") : W_J5063 = res("tb1_J5063")
                W_J5071 = res("tb1_J5071") : W_J5072 = res("tb1_J5072") : W_J5073 = res("tb1_J5073")
                ' 水道用水供給事業
                W_J6011 = res("tb1_J6011") : W_J6012 = res("tb1_J6012") : W_J6013 = res("tb1_J6013")
                ' The category 6 values land in W_J6xxx, and their base totals are named tJ7x.
                W_J6021 = res("tb1_J6021") : W_J6022 = res("tb1_J6022") : W_J6023 = res("tb1_J6023")
                W_J6031 = res("tb1_J6031") : W_J6032 = res("tb1_J6032") : W_J6033 = res("tb1_J6033")
                W_J6051 = res("tb1_J6051") : W_J6052 = res("tb1_J6052") : W_J6053 = res("tb1_J6053")
                W_J6061 = res("tb1_J6061") : W_J6062 = res("tb1_J6062") : W_J6063 = res("tb1_J6063")
                W_J6071 = res("tb1_J6071") : W_J6072 = res("tb1_J6072") : W_J6073 = res("tb1_J6073")
                ' 工業用水道事業
                W_J7011 = res("tb1_J7011") : W_J7012 = res("tb1_J7012") : W_J7013 = res("tb1_J7013")
                ' The category 7 values land in W_J7xxx, and their base totals are tJ18 to tJ20.
                W_J7021 = res("tb1_J7021") : W_J7022 = res("tb1_J7022") : W_J7023 = res("tb1_J7023")
                W_J7031 = res("tb1_J7031") : W_J7032 = res("tb1_J7032") : W_J7033 = res("tb1_J7033")
                W_J7051 = res("tb1_J7051") : W_J7052 = res("tb1_J7052") : W_J7053 = res("tb1_J7053")
                W_J7061 = res("tb1_J7061") : W_J7062 = res("tb1_J7062") : W_J7063 = res("tb1_J7063")
                W_J7071 = res("tb1_J7071") : W_J7072 = res("tb1_J7072") : W_J7073 = res("tb1_J7073")

                ' For each category, this is the sum of groups 01, 02 and 03 for each of the three
                ' values. For example, J1011 = 10, J1021 = 20 and J1031 = 5 give tJ11 = 35.
                tJ11 = W_J1011 + W_J1021 + W_J1031 : tJ12 = W_J1012 + W_J1022 + W_J1032 : tJ13 = W_J1013 + W_J1023 + W_J1033
                ' The category 2 and 3 bases follow the pattern of tJ11 to tJ13, and here the tJ
                ' digit still equals the category.
                tJ21 = W_J2011 + W_J2021 + W_J2031 : tJ22 = W_J2012 + W_J2022 + W_J2032 : tJ23 = W_J2013 + W_J2023 + W_J2033
                tJ31 = W_J3011 + W_J3021 + W_J3031 : tJ32 = W_J3012 + W_J3022 + W_J3032 : tJ33 = W_J3013 + W_J3023 + W_J3033
                ' From category 4 on, the tJ names no longer follow the source digit. J4 feeds
                ' tJ5x, J5 feeds tJ6x, J6 feeds tJ7x, and J7 feeds tJ18 to tJ20. The JB column
                ' digits still match the source category.
                tJ51 = W_J4011 + W_J4021 + W_J4031 : tJ52 = W_J4012 + W_J4022 + W_J4032 : tJ53 = W_J4013 + W_J4023 + W_J4033
                ' tJ61 to tJ63 are the category 5 base and are used only in the JB508x values.
                tJ61 = W_J5011 + W_J5021 + W_J5031 : tJ62 = W_J5012 + W_J5022 + W_J5032 : tJ63 = W_J5013 + W_J5023 + W_J5033
                ' tJ71 to tJ73 are the category 6 base and are used only in the JB608x values.
                tJ71 = W_J6011 + W_J6021 + W_J6031 : tJ72 = W_J6012 + W_J6022 + W_J6032 : tJ73 = W_J6013 + W_J6023 + W_J6033
                ' 20160904
                tJ18 = W_J7011 + W_J7021 + W_J7031 : tJ19 = W_J7012 + W_J7022 + W_J7032 : tJ20 = W_J7013 + W_J7023 + W_J7033
                ' 20160904
                InsSQL = "insert into JBNC13("
                ' The column list and the values list must stay in the same order. There are six
                ' key columns, then for each of the seven categories groups 01 to 08 with three
                ' values each: 6 + 7 × 24 = 174 columns.
                InsSQL += "  NENDO"
                ' TUKI is the second column, and it pairs with the literal null in the values
                ' list.
                InsSQL += " ,TUKI"
                ' TCD, HCD, DIV and CHKKEY take the third to sixth values: the grouped TCD, the
                ' literal 888, W_div and W_CHKKEY.
                InsSQL += " ,TCD"
                InsSQL += " ,HCD"
                InsSQL += " ,DIV"
                InsSQL += " ,CHKKEY"
                ' From here each category has 24 columns: groups 01 to 08 with values 1 to 3.
                ' These include the derived 04 and 08 groups, which JISNC13 does not hold.
                InsSQL += " ,JB1011"
                InsSQL += " ,JB1012"
                InsSQL += " ,JB1013"
                InsSQL += " ,JB1021"
                InsSQL += " ,JB1022"
                InsSQL += " ,JB1023"
                InsSQL += " ,JB1031"
                InsSQL += " ,JB1032"
                InsSQL += " ,JB1033"
                ' JB1041 to JB1043 receive the 01 + 02 + 03 totals.
                InsSQL += " ,JB1041"
                InsSQL += " ,JB1042"
                InsSQL += " ,JB1043"
                InsSQL += " ,JB1051"
                InsSQL += " ,JB1052"
                InsSQL += " ,JB1053"
                InsSQL += " ,JB1061"
                InsSQL += " ,JB1062"
                InsSQL += " ,JB1063"
                InsSQL += " ,JB1071"
                InsSQL += " ,JB1072"
                InsSQL += " ,JB1073"
                ' JB1081 to JB1083 receive the group 08 totals, each built from a different mix of
                ' groups 05, 06 and 07.
                InsSQL += " ,JB1081"
                InsSQL += " ,JB1082"
                InsSQL += " ,JB1083"
                ' The category 2 columns follow the same 24-column order as category 1.
                InsSQL += " ,JB2011"
                InsSQL += " ,JB2012"
                InsSQL += " ,JB2013"
                InsSQL += " ,JB2021"
                InsSQL += " ,JB2022"
                InsSQL += " ,JB2023"
                InsSQL += " ,JB2031"
                InsSQL += " ,JB2032"
                InsSQL += " ,JB2033"
                InsSQL += " ,JB2041"
                InsSQL += " ,JB2042"
                InsSQL += " ,JB2043"
                InsSQL += " ,JB2051"
                InsSQL += " ,JB2052"
                InsSQL += " ,JB2053"
                InsSQL += " ,JB2061"
                InsSQL += " ,JB2062"
                InsSQL += " ,JB2063"
                InsSQL += " ,JB2071"
                InsSQL += " ,JB2072"
                InsSQL += " ,JB2073"
                InsSQL += " ,JB2081"
                InsSQL += " ,JB2082"
                InsSQL += " ,JB2083"
                ' The category 3 column block follows the same order.
                InsSQL += " ,JB3011"
                InsSQL += " ,JB3012"
                InsSQL += " ,JB3013"
                InsSQL += " ,JB3021"
                InsSQL += " ,JB3022"
                InsSQL += " ,JB3023"
                InsSQL += " ,JB3031"
                InsSQL += " ,JB3032"
                InsSQL += " ,JB3033"
                InsSQL += " ,JB3041"
                InsSQL += " ,JB3042"
                InsSQL += " ,JB3043"
                InsSQL += " ,JB3051"
                InsSQL += " ,JB3052"
                InsSQL += " ,JB3053"
                InsSQL += " ,JB3061"
                InsSQL += " ,JB3062"
                InsSQL += " ,JB3063"
                InsSQL += " ,JB3071"
                InsSQL += " ,JB3072"
                InsSQL += " ,JB3073"
                InsSQL += " ,JB3081"
                InsSQL += " ,JB3082"
                InsSQL += " ,JB3083"
                ' The category 4 column block follows the same order.
                InsSQL += " ,JB4011"
                InsSQL += " ,JB4012"
                InsSQL += " ,JB4013"
                InsSQL += " ,JB4021"
                InsSQL += " ,JB4022"
                InsSQL += " ,JB4023"
                InsSQL += " ,JB4031"
                InsSQL += " ,JB4032"
                InsSQL += " ,JB4033"
                InsSQL += " ,JB4041"
                InsSQL += " ,JB4042"
                InsSQL += " ,JB4043"
                InsSQL += " ,JB4051"
                InsSQL += " ,JB4052"
                InsSQL += " ,JB4053"
                InsSQL += " ,JB4061"
                InsSQL += " ,JB4062"
                InsSQL += " ,JB4063"
                InsSQL += " ,JB4071"
                InsSQL += " ,JB4072"
                InsSQL += " ,JB4073"
                InsSQL += " ,JB4081"
                InsSQL += " ,JB4082"
                InsSQL += " ,JB4083"
                ' The category 5 column block follows the same order.
                InsSQL += " ,JB5011"
                InsSQL += " ,JB5012"
                InsSQL += " ,JB5013"
                InsSQL += " ,JB5021"
                InsSQL += " ,JB5022"
                InsSQL += " ,JB5023"
                InsSQL += " ,JB5031"
                InsSQL += " ,JB5032"
                InsSQL += " ,JB5033"
                InsSQL += " ,JB5041"
                InsSQL += " ,JB5042"
                InsSQL += " ,JB5043"
                InsSQL += " ,JB5051"
                InsSQL += " ,JB5052"
                InsSQL += " ,JB5053"
                InsSQL += " ,JB5061"
                InsSQL += " ,JB5062"
                InsSQL += " ,JB5063"
                InsSQL += " ,JB5071"
                InsSQL += " ,JB5072"
                InsSQL += " ,JB5073"
                InsSQL += " ,JB5081"
                InsSQL += " ,JB5082"
                InsSQL += " ,JB5083"
                ' The category 6 column block follows the same order.
                InsSQL += " ,JB6011"
                InsSQL += " ,JB6012"
                InsSQL += " ,JB6013"
                InsSQL += " ,JB6021"
                InsSQL += " ,JB6022"
                InsSQL += " ,JB6023"
                InsSQL += " ,JB6031"
                InsSQL += " ,JB6032"
                InsSQL += " ,JB6033"
                InsSQL += " ,JB6041"
                InsSQL += " ,JB6042"
                InsSQL += " ,JB6043"
                InsSQL += " ,JB6051"
                InsSQL += " ,JB6052"
                InsSQL += " ,JB6053"
                InsSQL += " ,JB6061"
                InsSQL += " ,JB6062"
                InsSQL += " ,JB6063"
                InsSQL += " ,JB6071"
                InsSQL += " ,JB6072"
                InsSQL += " ,JB6073"
                InsSQL += " ,JB6081"
                InsSQL += " ,JB6082"
                InsSQL += " ,JB6083"
                ' The category 7 column block is the last, and it brings the column list to 174.
                InsSQL += " ,JB7011"
                InsSQL += " ,JB7012"
                InsSQL += " ,JB7013"
                InsSQL += " ,JB7021"
                InsSQL += " ,JB7022"
                InsSQL += " ,JB7023"
                InsSQL += " ,JB7031"
                InsSQL += " ,JB7032"
                InsSQL += " ,JB7033"
                InsSQL += " ,JB7041"
                InsSQL += " ,JB7042"
                InsSQL += " ,JB7043"
                InsSQL += " ,JB7051"
                InsSQL += " ,JB7052"
                InsSQL += " ,JB7053"
                InsSQL += " ,JB7061"
                InsSQL += " ,JB7062"
                InsSQL += " ,JB7063"
                InsSQL += " ,JB7071"
                InsSQL += " ,JB7072"
                InsSQL += " ,JB7073"
                InsSQL += " ,JB7081"
                InsSQL += " ,JB7082"
                InsSQL += " ,JB7083"
                ' This closes the column list at 174 names, the count the values list must match.
                InsSQL += ")"
                InsSQL += " values("

                ' The grouped NENDO is wrapped in single quotes, as in the where clauses.
                InsSQL += " '" & res("tb1_NENDO") & "'"
                ' TUKI is left NULL for the yearly summary.
                InsSQL += ",null"
                ' NENDO and TCD are taken from the grouped row, which the where clause has already
                ' fixed to gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
                InsSQL += "," & res("tb1_TCD")
                ' The literal 888 must equal the hcd value in the delete. Otherwise a rerun would
                ' add a row instead of replacing one.
                InsSQL += "," & 888
                ' W_div goes in without quotes, so the statement carries the bare literal 02,
                ' while CHKKEY on the next line is quoted.
                InsSQL += "," & W_div
                InsSQL += ",'" & W_CHKKEY & "'"
                ' Decimals are turned into text with the current culture's formatting. The thread
                ' must therefore use "." as its decimal separator; a comma would split one value
                ' into two and break the column count.
                InsSQL += "," & W_J1011
                InsSQL += "," & W_J1012
                InsSQL += "," & W_J1013
                InsSQL += "," & W_J1021
                InsSQL += "," & W_J1022
                InsSQL += "," & W_J1023
                InsSQL += "," & W_J1031
                InsSQL += "," & W_J1032
                InsSQL += "," & W_J1033
                ' Group 04 is not stored in JISNC13. It is recomputed as 01 + 02 + 03 for each
                ' value, the same sums as tJ11 to tJ13.
                InsSQL += "," & (W_J1011 + W_J1021 + W_J1031)
                InsSQL += "," & (W_J1012 + W_J1022 + W_J1032)
                InsSQL += "," & (W_J1013 + W_J1023 + W_J1033)
                ' Groups 05 to 07 are copied straight from the sums with no adjustment.
                InsSQL += "," & W_J1051
                InsSQL += "," & W_J1052
                InsSQL += "," & W_J1053
                InsSQL += "," & W_J1061
                InsSQL += "," & W_J1062
                InsSQL += "," & W_J1063
                InsSQL += "," & W_J1071
                InsSQL += "," & W_J1072
                InsSQL += "," & W_J1073
                ' The group 08 totals add a different set of groups for each value, on top of
                ' group 04. Value 1 adds 05 and 07, value 2 adds only 07, and value 3 adds 05, 06
                ' and 07. For example, tJ11 = 35, J1051 = 4, J1061 = 3 and J1071 = 6 give 45, with
                ' J1061 not counted. Every category below repeats this pattern.
                InsSQL += "," & (tJ11 + W_J1051 + W_J1071)
                ' Value 2 of group 08 adds only group 07. For example, tJ12 = 20, J1052 = 9 and
                ' J1072 = 2 give 22, with J1052 not counted.
                InsSQL += "," & (tJ12 + W_J1072)
                ' Value 3 of group 08 adds groups 05, 06 and 07. For example, tJ13 = 12, J1053 =
                ' 1, J1063 = 2 and J1073 = 3 give 18.
                InsSQL += "," & (tJ13 + W_J1053 + W_J1063 + W_J1073)
                ' The category 2 values start here and keep the 24-value order of category 1.
                InsSQL += "," & W_J2011
                InsSQL += "," & W_J2012
                InsSQL += "," & W_J2013
                InsSQL += "," & W_J2021
                InsSQL += "," & W_J2022
                InsSQL += "," & W_J2023
                InsSQL += "," & W_J2031
                InsSQL += "," & W_J2032
                InsSQL += "," & W_J2033
                ' Group 04 for category 2 is recomputed inline and equals tJ21 to tJ23.
                InsSQL += "," & (W_J2011 + W_J2021 + W_J2031)
                InsSQL += "," & (W_J2012 + W_J2022 + W_J2032)
                InsSQL += "," & (W_J2013 + W_J2023 + W_J2033)
                InsSQL += "," & W_J2051
                InsSQL += "," & W_J2052
                InsSQL += "," & W_J2053
                InsSQL += "," & W_J2061
                InsSQL += "," & W_J2062
                InsSQL += "," & W_J2063
                InsSQL += "," & W_J2071
                InsSQL += "," & W_J2072
                InsSQL += "," & W_J2073
                ' Group 08 for category 2 is built on tJ21 to tJ23, adding 05 and 07, then 07
                ' only, then 05, 06 and 07.
                InsSQL += "," & (tJ21 + W_J2051 + W_J2071)
                InsSQL += "," & (tJ22 + W_J2072)
                InsSQL += "," & (tJ23 + W_J2053 + W_J2063 + W_J2073)
                ' The category 3 values start here.
                InsSQL += "," & W_J3011
                InsSQL += "," & W_J3012
                InsSQL += "," & W_J3013
                InsSQL += "," & W_J3021
                InsSQL += "," & W_J3022
                InsSQL += "," & W_J3023
                InsSQL += "," & W_J3031
                InsSQL += "," & W_J3032
                InsSQL += "," & W_J3033
                ' Group 04 for category 3 equals tJ31 to tJ33.
                InsSQL += "," & (W_J3011 + W_J3021 + W_J3031)
                InsSQL += "," & (W_J3012 + W_J3022 + W_J3032)
                InsSQL += "," & (W_J3013 + W_J3023 + W_J3033)
                InsSQL += "," & W_J3051
                InsSQL += "," & W_J3052
                InsSQL += "," & W_J3053
                InsSQL += "," & W_J3061
                InsSQL += "," & W_J3062
                InsSQL += "," & W_J3063
                InsSQL += "," & W_J3071
                InsSQL += "," & W_J3072
                InsSQL += "," & W_J3073
                ' Group 08 for category 3 is built on tJ31 to tJ33 with the same mix of groups.
                InsSQL += "," & (tJ31 + W_J3051 + W_J3071)
                InsSQL += "," & (tJ32 + W_J3072)
                InsSQL += "," & (tJ33 + W_J3053 + W_J3063 + W_J3073)
                ' The category 4 values start here.
                InsSQL += "," & W_J4011
                InsSQL += "," & W_J4012
                InsSQL += "," & W_J4013
                InsSQL += "," & W_J4021
                InsSQL += "," & W_J4022
                InsSQL += "," & W_J4023
                InsSQL += "," & W_J4031
                InsSQL += "," & W_J4032
                InsSQL += "," & W_J4033
                ' These inline sums equal tJ51 to tJ53, so JB4041 to JB4043 agree with the base
                ' used in the JB408x values.
                InsSQL += "," & (W_J4011 + W_J4021 + W_J4031)
                InsSQL += "," & (W_J4012 + W_J4022 + W_J4032)
                InsSQL += "," & (W_J4013 + W_J4023 + W_J4033)
                InsSQL += "," & W_J4051
                InsSQL += "," & W_J4052
                InsSQL += "," & W_J4053
                InsSQL += "," & W_J4061
                InsSQL += "," & W_J4062
                InsSQL += "," & W_J4063
                InsSQL += "," & W_J4071
                InsSQL += "," & W_J4072
                InsSQL += "," & W_J4073
                ' For category 4 the group 04 base is tJ51, because of the offset in the tJ names.
                InsSQL += "," & (tJ51 + W_J4051 + W_J4071)
                ' Value 2 adds only J4072, as in the other categories.
                InsSQL += "," & (tJ52 + W_J4072)
                InsSQL += "," & (tJ53 + W_J4053 + W_J4063 + W_J4073)
                ' The category 5 values start here.
                InsSQL += "," & W_J5011
                InsSQL += "," & W_J5012
                InsSQL += "," & W_J5013
                InsSQL += "," & W_J5021
                InsSQL += "," & W_J5022
                InsSQL += "," & W_J5023
                InsSQL += "," & W_J5031
                InsSQL += "," & W_J5032
                InsSQL += "," & W_J5033
                ' Group 04 for category 5 equals tJ61 to tJ63.
                InsSQL += "," & (W_J5011 + W_J5021 + W_J5031)
                InsSQL += "," & (W_J5012 + W_J5022 + W_J5032)
                InsSQL += "," & (W_J5013 + W_J5023 + W_J5033)
                InsSQL += "," & W_J5051
                InsSQL += "," & W_J5052
                InsSQL += "," & W_J5053
                InsSQL += "," & W_J5061
                InsSQL += "," & W_J5062
                InsSQL += "," & W_J5063
                InsSQL += "," & W_J5071
                InsSQL += "," & W_J5072
                InsSQL += "," & W_J5073
                ' tJ61 to tJ63 hold the category 5 totals for groups 01 to 03, the same figures
                ' written to JB5041 to JB5043 just above.
                InsSQL += "," & (tJ61 + W_J5051 + W_J5071)
                InsSQL += "," & (tJ62 + W_J5072)
                InsSQL += "," & (tJ63 + W_J5053 + W_J5063 + W_J5073)
                ' The category 6 values start here.
                InsSQL += "," & W_J6011
                InsSQL += "," & W_J6012
                InsSQL += "," & W_J6013
                InsSQL += "," & W_J6021
                InsSQL += "," & W_J6022
                InsSQL += "," & W_J6023
                InsSQL += "," & W_J6031
                InsSQL += "," & W_J6032
                InsSQL += "," & W_J6033
                ' Group 04 for category 6 equals tJ71 to tJ73.
                InsSQL += "," & (W_J6011 + W_J6021 + W_J6031)
                InsSQL += "," & (W_J6012 + W_J6022 + W_J6032)
                InsSQL += "," & (W_J6013 + W_J6023 + W_J6033)
                InsSQL += "," & W_J6051
                InsSQL += "," & W_J6052
                InsSQL += "," & W_J6053
                InsSQL += "," & W_J6061
                InsSQL += "," & W_J6062
                InsSQL += "," & W_J6063
                InsSQL += "," & W_J6071
                InsSQL += "," & W_J6072
                InsSQL += "," & W_J6073
                ' tJ71 to tJ73 hold the category 6 totals for groups 01 to 03, the base for its
                ' group 08.
                InsSQL += "," & (tJ71 + W_J6051 + W_J6071)
                InsSQL += "," & (tJ72 + W_J6072)
                InsSQL += "," & (tJ73 + W_J6053 + W_J6063 + W_J6073)


                ' The category 7 values start here and are the last 24 of the 174.
                InsSQL += "," & W_J7011
                InsSQL += "," & W_J7012
                InsSQL += "," & W_J7013
                InsSQL += "," & W_J7021
                InsSQL += "," & W_J7022
                InsSQL += "," & W_J7023
                InsSQL += "," & W_J7031
                InsSQL += "," & W_J7032
                InsSQL += "," & W_J7033
                ' These inline sums equal tJ18 to tJ20.
                InsSQL += "," & (W_J7011 + W_J7021 + W_J7031)
                InsSQL += "," & (W_J7012 + W_J7022 + W_J7032)
                InsSQL += "," & (W_J7013 + W_J7023 + W_J7033)
                InsSQL += "," & W_J7051
                InsSQL += "," & W_J7052
                InsSQL += "," & W_J7053
                InsSQL += "," & W_J7061
                InsSQL += "," & W_J7062
                InsSQL += "," & W_J7063
                InsSQL += "," & W_J7071
                InsSQL += "," & W_J7072
                InsSQL += "," & W_J7073
                ' Category 7 uses tJ18 to tJ20 as its group 04 base.
                InsSQL += "," & (tJ18 + W_J7051 + W_J7071)
                ' Value 2 adds only J7072 to tJ19.
                InsSQL += "," & (tJ19 + W_J7072)
                ' Value 3 adds J7053, J7063 and J7073 to tJ20.
                InsSQL += "," & (tJ20 + W_J7053 + W_J7063 + W_J7073)

                ' This closes the values list. Six key values plus 7 × 24 figures match the 174
                ' columns.
                InsSQL += ");"

                ' The delete runs only after every value has been read and the insert text is
                ' fully built, so a failed read or conversion leaves the old 888 row in place.
                db.ExecuteSql(UpSQL)
                ' An exception here arrives after the delete call has completed, and it leaves
                ' through the Catch with the method name prefixed.
                db.ExecuteSql(InsSQL)
            Else
                ' InsSQL is never assigned on this path, and only the delete text built before the
                ' Try is sent.
                db.ExecuteSql(UpSQL)
            End If

            re = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException.
            Throw New Exception("JBC13集2 " & ex.Message, ex)
        Finally
            ' Disposing in Finally closes the reader on both success and failure.
            If res IsNot Nothing Then res.Dispose()
        End Try

        Return re
    End Function

End Class
