' Recomputes derived columns of the JISNC13 summary table for one fiscal year and prefecture. A
' reader query picks the target rows, each row's detail columns are summed in Decimal, and one
' UPDATE per row writes the sums back by PKSEQ. The year, prefecture and insurer code are not
' parameters, and neither is the db object; the function reads them from surrounding members at
' call time. Which insurers are selected depends on gikbn1 and, in the all-insurer mode, on the
' SEL flag in 保険者マスタ. Option Strict Off lets reader values go straight into Decimal variables and
' into SQL text without explicit casts.
Option Explicit On
Option Strict Off

Partial Public Class ClsKousin

    '------------------------------------------------------------------------------
    '　機能：総括表１（１３）更新
    '  引数：gikbn1:被保険者区分
    ' 戻り値: True:更新成功、False：更新失敗
    '------------------------------------------------------------------------------
    Public Function TALRORA13更(ByVal gikbn1 As Integer) As Boolean
        ' Recomputes the 041–043 subtotals and the 081–083 totals of each selected JISNC13 row
        ' from that row's other J columns. It works on the NENDO in gﾈﾝﾄﾞ and the TCD in
        ' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.
        Dim dataReader As System.Data.Odbc.OdbcDataReader = Nothing

        ' The caller gets True or an exception, never False. Every error leaves through the Throw
        ' in the Catch.
        TALRORA13更 = False

        ' The SELECT text is built in strSQL before the Try but only executed inside it, so a
        ' failing query still reaches the Catch and gets the function-name prefix.
        Dim strSQL As String = ""

        '総括表１（１３）テーブル項目（更新データ参照用）
        strSQL = "select "
        ' PKSEQ is carried through to the end of each loop pass, where it becomes the key of that
        ' row's UPDATE.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each J column name is J, then a block digit 1–7, a two-digit row 01–08 and a column
        ' digit 1–3. That gives 24 columns per block and 168 in all, and the list repeats the same
        ' order block by block.
        strSQL &= ",tb1.J1011 as tb1_J1011"
        strSQL &= ",tb1.J1012 as tb1_J1012"
        strSQL &= ",tb1.J1013 as tb1_J1013"
        strSQL &= ",tb1.J1021 as tb1_J1021"
        strSQL &= ",tb1.J1022 as tb1_J1022"
        strSQL &= ",tb1.J1023 as tb1_J1023"
        strSQL &= ",tb1.J1031 as tb1_J1031"
        strSQL &= ",tb1.J1032 as tb1_J1032"
        strSQL &= ",tb1.J1033 as tb1_J1033"
        strSQL &= ",tb1.J1041 as tb1_J1041"
        strSQL &= ",tb1.J1042 as tb1_J1042"
        strSQL &= ",tb1.J1043 as tb1_J1043"
        strSQL &= ",tb1.J1051 as tb1_J1051"
        strSQL &= ",tb1.J1052 as tb1_J1052"
        strSQL &= ",tb1.J1053 as tb1_J1053"
        strSQL &= ",tb1.J1061 as tb1_J1061"
        strSQL &= ",tb1.J1062 as tb1_J1062"
        strSQL &= ",tb1.J1063 as tb1_J1063"
        strSQL &= ",tb1.J1071 as tb1_J1071"
        strSQL &= ",tb1.J1072 as tb1_J1072"
        strSQL &= ",tb1.J1073 as tb1_J1073"
        strSQL &= ",tb1.J1081 as tb1_J1081"
        strSQL &= ",tb1.J1082 as tb1_J1082"
        strSQL &= ",tb1.J1083 as tb1_J1083"
        ' Block 2 starts here with the same row-by-column order as block 1. Blocks 3 to 7 start at
        ' their own J3011, J4011, J5011, J6011 and J7011 lines.
        strSQL &= ",tb1.J2011 as tb1_J2011"
        strSQL &= ",tb1.J2012 as tb1_J2012"
        strSQL &= ",tb1.J2013 as tb1_J2013"
        strSQL &= ",tb1.J2021 as tb1_J2021"
        strSQL &= ",tb1.J2022 as tb1_J2022"
        strSQL &= ",tb1.J2023 as tb1_J2023"
        strSQL &= ",tb1.J2031 as tb1_J2031"
        strSQL &= ",tb1.J2032 as tb1_J2032"
        strSQL &= ",tb1.J2033 as tb1_J2033"
        strSQL &= ",tb1.J2041 as tb1_J2041"
        strSQL &= ",tb1.J2042 as tb1_J2042"
        strSQL &= ",tb1.J2043 as tb1_J2043"
        strSQL &= ",tb1.J2051 as tb1_J2051"
        strSQL &= ",tb1.J2052 as tb1_J2052"
        strSQL &= ",tb1.J2053 as tb1_J2053"
        strSQL &= ",tb1.J2061 as tb1_J2061"
        strSQL &= ",tb1.J2062 as tb1_J2062"
        strSQL &= ",tb1.J2063 as tb1_J2063"
        strSQL &= ",tb1.J2071 as tb1_J2071"
        strSQL &= ",tb1.J2072 as tb1_J2072"
        strSQL &= ",tb1.J2073 as tb1_J2073"
        strSQL &= ",tb1.J2081 as tb1_J2081"
        strSQL &= ",tb1.J2082 as tb1_J2082"
        strSQL &= ",tb1.J2083 as tb1_J2083"
        strSQL &= ",tb1.J3011 as tb1_J3011"
        strSQL &= ",tb1.J3012 as tb1_J3012"
        strSQL &= ",tb1.J3013 as tb1_J3013"
        strSQL &= ",tb1.J3021 as tb1_J3021"
        strSQL &= ",tb1.J3022 as tb1_J3022"
        strSQL &= ",tb1.J3023 as tb1_J3023"
        strSQL &= ",tb1.J3031 as tb1_J3031"
        strSQL &= ",tb1.J3032 as tb1_J3032"
        strSQL &= ",tb1.J3033 as tb1_J3033"
        strSQL &= ",tb1.J3041 as tb1_J3041"
        strSQL &= ",tb1.J3042 as tb1_J3042"
        strSQL &= ",tb1.J3043 as tb1_J3043"
        strSQL &= ",tb1.J3051 as tb1_J3051"
        strSQL &= ",tb1.J3052 as tb1_J3052"
        strSQL &= ",tb1.J3053 as tb1_J3053"
        strSQL &= ",tb1.J3061 as tb1_J3061"
        strSQL &= ",tb1.J3062 as tb1_J3062"
        strSQL &= ",tb1.J3063 as tb1_J3063"
        strSQL &= ",tb1.J3071 as tb1_J3071"
        strSQL &= ",tb1.J3072 as tb1_J3072"
        strSQL &= ",tb1.J3073 as tb1_J3073"
        strSQL &= ",tb1.J3081 as tb1_J3081"
        strSQL &= ",tb1.J3082 as tb1_J3082"
        strSQL &= ",tb1.J3083 as tb1_J3083"
        strSQL &= ",tb1.J4011 as tb1_J4011"
        strSQL &= ",tb1.J4012 as tb1_J4012"
        strSQL &= ",tb1.J4013 as tb1_J4013"
        strSQL &= ",tb1.J4021 as tb1_J4021"
        strSQL &= ",tb1.J4022 as tb1_J4022"
        strSQL &= ",tb1.J4023 as tb1_J4023"
        strSQL &= ",tb1.J4031 as tb1_J4031"
        strSQL &= ",tb1.J4032 as tb1_J4032"
        strSQL &= ",tb1.J4033 as tb1_J4033"
        strSQL &= ",tb1.J4041 as tb1_J4041"
        strSQL &= ",tb1.J4042 as tb1_J4042"
        strSQL &= ",tb1.J4043 as tb1_J4043"
        strSQL &= ",tb1.J4051 as tb1_J4051"
        strSQL &= ",tb1.J4052 as tb1_J4052"
        strSQL &= ",tb1.J4053 as tb1_J4053"
        strSQL &= ",tb1.J4061 as tb1_J4061"
        strSQL &= ",tb1.J4062 as tb1_J4062"
        strSQL &= ",tb1.J4063 as tb1_J4063"
        strSQL &= ",tb1.J4071 as tb1_J4071"
        strSQL &= ",tb1.J4072 as tb1_J4072"
        strSQL &= ",tb1.J4073 as tb1_J4073"
        strSQL &= ",tb1.J4081 as tb1_J4081"
        strSQL &= ",tb1.J4082 as tb1_J4082"
        strSQL &= ",tb1.J4083 as tb1_J4083"
        strSQL &= ",tb1.J5011 as tb1_J5011"
        strSQL &= ",tb1.J5012 as tb1_J5012"
        strSQL &= ",tb1.J5013 as tb1_J5013"
        strSQL &= ",tb1.J5021 as tb1_J5021"
        strSQL &= ",tb1.J5022 as tb1_J5022"
        strSQL &= ",tb1.J5023 as tb1_J5023"
        strSQL &= ",tb1.J5031 as tb1_J5031"
        strSQL &= ",tb1.J5032 as tb1_J5032"
        strSQL &= ",tb1.J5033 as tb1_J5033"
        strSQL &= ",tb1.J5041 as tb1_J5041"
        strSQL &= ",tb1.J5042 as tb1_J5042"
        strSQL &= ",tb1.J5043 as tb1_J5043"
        strSQL &= ",tb1.J5051 as tb1_J5051"
        strSQL &= ",tb1.J5052 as tb1_J5052"
        strSQL &= ",tb1.J5053 as tb1_J5053"
        strSQL &= ",tb1.J5061 as tb1_J5061"
        strSQL &= ",tb1.J5062 as tb1_J5062"
        strSQL &= ",tb1.J5063 as tb1_J5063"
        strSQL &= ",tb1.J5071 as tb1_J5071"
        strSQL &= ",tb1.J5072 as tb1_J5072"
        strSQL &= ",tb1.J5073 as tb1_J5073"
        strSQL &= ",tb1.J5081 as tb1_J5081"
        strSQL &= ",tb1.J5082 as tb1_J5082"
        strSQL &= ",tb1.J5083 as tb1_J5083"
        strSQL &= ",tb1.J6011 as tb1_J6011"
        strSQL &= ",tb1.J6012 as tb1_J6012"
        strSQL &= ",tb1.J6013 as tb1_J6013"
        strSQL &= ",tb1.J6021 as tb1_J6021"
        strSQL &= ",tb1.J6022 as tb1_J6022"
        strSQL &= ",tb1.J6023 as tb1_J6023"
        strSQL &= ",tb1.J6031 as tb1_J6031"
        strSQL &= ",tb1.J6032 as tb1_J6032"
        strSQL &= ",tb1.J6033 as tb1_J6033"
        strSQL &= ",tb1.J6041 as tb1_J6041"
        strSQL &= ",tb1.J6042 as tb1_J6042"
        strSQL &= ",tb1.J6043 as tb1_J6043"
        strSQL &= ",tb1.J6051 as tb1_J6051"
        strSQL &= ",tb1.J6052 as tb1_J6052"
        strSQL &= ",tb1.J6053 as tb1_J6053"
        strSQL &= ",tb1.J6061 as tb1_J6061"
        strSQL &= ",tb1.J6062 as tb1_J6062"
        strSQL &= ",tb1.J6063 as tb1_J6063"
        strSQL &= ",tb1.J6071 as tb1_J6071"
        strSQL &= ",tb1.J6072 as tb1_J6072"
        strSQL &= ",tb1.J6073 as tb1_J6073"
        strSQL &= ",tb1.J6081 as tb1_J6081"
        strSQL &= ",tb1.J6082 as tb1_J6082"
        strSQL &= ",tb1.J6083 as tb1_J6083"
        strSQL &= ",tb1.J7011 as tb1_J7011"
        strSQL &= ",tb1.J7012 as tb1_J7012"
        strSQL &= ",tb1.J7013 as tb1_J7013"
        strSQL &= ",tb1.J7021 as tb1_J7021"
        strSQL &= ",tb1.J7022 as tb1_J7022"
        strSQL &= ",tb1.J7023 as tb1_J7023"
        strSQL &= ",tb1.J7031 as tb1_J7031"
        strSQL &= ",tb1.J7032 as tb1_J7032"
        strSQL &= ",tb1.J7033 as tb1_J7033"
        strSQL &= ",tb1.J7041 as tb1_J7041"
        strSQL &= ",tb1.J7042 as tb1_J7042"
        strSQL &= ",tb1.J7043 as tb1_J7043"
        strSQL &= ",tb1.J7051 as tb1_J7051"
        strSQL &= ",tb1.J7052 as tb1_J7052"
        strSQL &= ",tb1.J7053 as tb1_J7053"
        strSQL &= ",tb1.J7061 as tb1_J7061"
        strSQL &= ",tb1.J7062 as tb1_J7062"
        strSQL &= ",tb1.J7063 as tb1_J7063"
        strSQL &= ",tb1.J7071 as tb1_J7071"
        strSQL &= ",tb1.J7072 as tb1_J7072"
        strSQL &= ",tb1.J7073 as tb1_J7073"
        strSQL &= ",tb1.J7081 as tb1_J7081"
        strSQL &= ",tb1.J7082 as tb1_J7082"
        strSQL &= ",tb1.J7083 as tb1_J7083"
        ' The alias tb1 lets the correlated subquery refer to the outer row's TCD and HCD, which
        ' share their names with columns of 保険者マスタ. With gikbn1 = 1, an HCD with no 保険者マスタ row
        ' makes the subquery yield NULL, which never equals 1, so that row is skipped. NENDO is
        ' compared as quoted text with single quotes doubled, while TCD, HCD and gikbn1 go in as
        ' bare numbers. The between bound limits HCD to 1–887 in both modes, so with gikbn1 = 0 an
        ' insurer code outside that range selects nothing.
        strSQL &= " from JISNC13 as tb1"
        ' With gikbn1 = 0, only the row for the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is selected. With gikbn1 = 1,
        ' every HCD whose 保険者マスタ row has SEL = 1 is selected. Any other value matches no rows, and
        ' the function still returns True.
        strSQL &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 887 "
        ' Everything that touches the database sits inside this Try. A failed query, a failed
        ' conversion, a Decimal overflow in a sum and a failed UPDATE all leave through the same
        ' Catch.
        Try
            ' strSQL2 is declared once but reassigned with the UPDATE head at the start of each
            ' row, so no SET text from one row carries into the next.
            Dim strSQL2 As String

            ' The reader goes into the variable declared outside the Try so that Finally can reach
            ' it and dispose it whatever happens here.
            dataReader = db.ExecuteSql2(strSQL)

            ' With no matching rows nothing is updated, and the function still returns True.
            If dataReader.HasRows = True Then
                ' Each pass handles exactly one selected row: it reads the needed J columns,
                ' builds one UPDATE and executes it before Read moves on. The loop ends when Read
                ' returns False.
                While dataReader.Read
                    ' Under Option Strict Off each field is converted to Decimal at run time. A
                    ' NULL (DBNull) in any of these columns throws, and that ends the whole run
                    ' through the Catch below.
                    Dim dec1011 As Decimal = dataReader("tb1_J1011")
                    ' Per block k only fifteen columns feed the arithmetic: Jk011 to Jk033, plus
                    ' Jk051, Jk053, Jk063, Jk071, Jk072 and Jk073. That makes 105 reads for the
                    ' seven blocks. Values are fetched by alias, so the order of these reads does
                    ' not matter.
                    Dim dec1012 As Decimal = dataReader("tb1_J1012")
                    Dim dec1013 As Decimal = dataReader("tb1_J1013")
                    Dim dec1021 As Decimal = dataReader("tb1_J1021")
                    Dim dec1022 As Decimal = dataReader("tb1_J1022")
                    Dim dec1023 As Decimal = dataReader("tb1_J1023")
                    Dim dec1031 As Decimal = dataReader("tb1_J1031")
                    Dim dec1032 As Decimal = dataReader("tb1_J1032")
                    Dim dec1033 As Decimal = dataReader("tb1_J1033")
                    Dim dec1051 As Decimal = dataReader("tb1_J1051")
                    Dim dec1053 As Decimal = dataReader("tb1_J1053")
                    Dim dec1063 As Decimal = dataReader("tb1_J1063")
                    Dim dec1071 As Decimal = dataReader("tb1_J1071")
                    Dim dec1072 As Decimal = dataReader("tb1_J1072")
                    Dim dec1073 As Decimal = dataReader("tb1_J1073")
                    ' Block 2 reads the same fifteen positions as block 1. Each later block begins
                    ' again at its own 011 column.
                    Dim dec2011 As Decimal = dataReader("tb1_J2011")
                    Dim dec2012 As Decimal = dataReader("tb1_J2012")
                    Dim dec2013 As Decimal = dataReader("tb1_J2013")
                    Dim dec2021 As Decimal = dataReader("tb1_J2021")
                    Dim dec2022 As Decimal = dataReader("tb1_J2022")
                    Dim dec2023 As Decimal = dataReader("tb1_J2023")
                    Dim dec2031 As Decimal = dataReader("tb1_J2031")
                    Dim dec2032 As Decimal = dataReader("tb1_J2032")
                    Dim dec2033 As Decimal = dataReader("tb1_J2033")
                    Dim dec2051 As Decimal = dataReader("tb1_J2051")
                    Dim dec2053 As Decimal = dataReader("tb1_J2053")
                    Dim dec2063 As Decimal = dataReader("tb1_J2063")
                    Dim dec2071 As Decimal = dataReader("tb1_J2071")
                    Dim dec2072 As Decimal = dataReader("tb1_J2072")
                    Dim dec2073 As Decimal = dataReader("tb1_J2073")
                    Dim dec3011 As Decimal = dataReader("tb1_J3011")
                    Dim dec3012 As Decimal = dataReader("tb1_J3012")
                    Dim dec3013 As Decimal = dataReader("tb1_J3013")
                    Dim dec3021 As Decimal = dataReader("tb1_J3021")
                    Dim dec3022 As Decimal = dataReader("tb1_J3022")
                    Dim dec3023 As Decimal = dataReader("tb1_J3023")
                    Dim dec3031 As Decimal = dataReader("tb1_J3031")
                    Dim dec3032 As Decimal = dataReader("tb1_J3032")
                    Dim dec3033 As Decimal = dataReader("tb1_J3033")
                    Dim dec3051 As Decimal = dataReader("tb1_J3051")
                    Dim dec3053 As Decimal = dataReader("tb1_J3053")
                    Dim dec3063 As Decimal = dataReader("tb1_J3063")
                    Dim dec3071 As Decimal = dataReader("tb1_J3071")
                    Dim dec3072 As Decimal = dataReader("tb1_J3072")
                    Dim dec3073 As Decimal = dataReader("tb1_J3073")
                    Dim dec4011 As Decimal = dataReader("tb1_J4011")
                    Dim dec4012 As Decimal = dataReader("tb1_J4012")
                    Dim dec4013 As Decimal = dataReader("tb1_J4013")
                    Dim dec4021 As Decimal = dataReader("tb1_J4021")
                    Dim dec4022 As Decimal = dataReader("tb1_J4022")
                    Dim dec4023 As Decimal = dataReader("tb1_J4023")
                    Dim dec4031 As Decimal = dataReader("tb1_J4031")
                    Dim dec4032 As Decimal = dataReader("tb1_J4032")
                    Dim dec4033 As Decimal = dataReader("tb1_J4033")
                    Dim dec4051 As Decimal = dataReader("tb1_J4051")
                    Dim dec4053 As Decimal = dataReader("tb1_J4053")
                    Dim dec4063 As Decimal = dataReader("tb1_J4063")
                    Dim dec4071 As Decimal = dataReader("tb1_J4071")
                    Dim dec4072 As Decimal = dataReader("tb1_J4072")
                    Dim dec4073 As Decimal = dataReader("tb1_J4073")
                    Dim dec5011 As Decimal = dataReader("tb1_J5011")
                    Dim dec5012 As Decimal = dataReader("tb1_J5012")
                    Dim dec5013 As Decimal = dataReader("tb1_J5013")
                    Dim dec5021 As Decimal = dataReader("tb1_J5021")
                    Dim dec5022 As Decimal = dataReader("tb1_J5022")
                    Dim dec5023 As Decimal = dataReader("tb1_J5023")
                    Dim dec5031 As Decimal = dataReader("tb1_J5031")
                    Dim dec5032 As Decimal = dataReader("tb1_J5032")
                    Dim dec5033 As Decimal = dataReader("tb1_J5033")
                    Dim dec5051 As Decimal = dataReader("tb1_J5051")
                    Dim dec5053 As Decimal = dataReader("tb1_J5053")
                    Dim dec5063 As Decimal = dataReader("tb1_J5063")
                    Dim dec5071 As Decimal = dataReader("tb1_J5071")
                    Dim dec5072 As Decimal = dataReader("tb1_J5072")
                    Dim dec5073 As Decimal = dataReader("tb1_J5073")
                    Dim dec6011 As Decimal = dataReader("tb1_J6011")
                    Dim dec6012 As Decimal = dataReader("tb1_J6012")
                    Dim dec6013 As Decimal = dataReader("tb1_J6013")
                    Dim dec6021 As Decimal = dataReader("tb1_J6021")
                    Dim dec6022 As Decimal = dataReader("tb1_J6022")
                    Dim dec6023 As Decimal = dataReader("tb1_J6023")
                    Dim dec6031 As Decimal = dataReader("tb1_J6031")
                    Dim dec6032 As Decimal = dataReader("tb1_J6032")
                    Dim dec6033 As Decimal = dataReader("tb1_J6033")
                    Dim dec6051 As Decimal = dataReader("tb1_J6051")
                    Dim dec6053 As Decimal = dataReader("tb1_J6053")
                    Dim dec6063 As Decimal = dataReader("tb1_J6063")
                    Dim dec6071 As Decimal = dataReader("tb1_J6071")
                    Dim dec6072 As Decimal = dataReader("tb1_J6072")
                    Dim dec6073 As Decimal = dataReader("tb1_J6073")
                    Dim dec7011 As Decimal = dataReader("tb1_J7011")
                    Dim dec7012 As Decimal = dataReader("tb1_J7012")
                    Dim dec7013 As Decimal = dataReader("tb1_J7013")
                    Dim dec7021 As Decimal = dataReader("tb1_J7021")
                    Dim dec7022 As Decimal = dataReader("tb1_J7022")
                    Dim dec7023 As Decimal = dataReader("tb1_J7023")
                    Dim dec7031 As Decimal = dataReader("tb1_J7031")
                    Dim dec7032 As Decimal = dataReader("tb1_J7032")
                    Dim dec7033 As Decimal = dataReader("tb1_J7033")
                    Dim dec7051 As Decimal = dataReader("tb1_J7051")
                    Dim dec7053 As Decimal = dataReader("tb1_J7053")
                    Dim dec7063 As Decimal = dataReader("tb1_J7063")
                    Dim dec7071 As Decimal = dataReader("tb1_J7071")
                    Dim dec7072 As Decimal = dataReader("tb1_J7072")
                    Dim dec7073 As Decimal = dataReader("tb1_J7073")

                    ' Each of these sums equals the Jk041, Jk042 or Jk043 value written for the
                    ' same block, so the 081–083 totals build on the subtotals. Pair them by the
                    ' variables summed, because the digit in the name does not follow the block
                    ' number.
                    Dim decドッキング1列計 As Decimal = dec1011 + dec1021 + dec1031
                    ' This is the column-2 subtotal of block 1. For example, J1012=4, J1022=5 and
                    ' J1032=6 give 15, which is written as J1042 and reused as the base of J1082.
                    Dim decドッキング2列計 As Decimal = dec1012 + dec1022 + dec1032
                    Dim decドッキング3列計 As Decimal = dec1013 + dec1023 + dec1033
                    ' The _2 suffix marks block 2, and here the leading 2 belongs to the first
                    ' column. J2011=10, J2021=20 and J2031=30 give 60, which becomes J2041 and the
                    ' base of J2081.
                    Dim decドッキング2列計_2 As Decimal = dec2011 + dec2021 + dec2031
                    Dim decドッキング3列計_2 As Decimal = dec2012 + dec2022 + dec2032
                    Dim decドッキング4列計_2 As Decimal = dec2013 + dec2023 + dec2033
                    Dim decドッキング3列計_3 As Decimal = dec3011 + dec3021 + dec3031
                    Dim decドッキング4列計_3 As Decimal = dec3012 + dec3022 + dec3032
                    Dim decドッキング5列計_3 As Decimal = dec3013 + dec3023 + dec3033
                    Dim decドッキング4列計_4 As Decimal = dec4011 + dec4021 + dec4031
                    Dim decドッキング5列計_4 As Decimal = dec4012 + dec4022 + dec4032
                    Dim decドッキング6列計_4 As Decimal = dec4013 + dec4023 + dec4033
                    Dim decドッキング6列計_5 As Decimal = dec5011 + dec5021 + dec5031
                    Dim decドッキング7列計_5 As Decimal = dec5012 + dec5022 + dec5032
                    Dim decドッキング8列計_5 As Decimal = dec5013 + dec5023 + dec5033
                    Dim decドッキング7列計_6 As Decimal = dec6011 + dec6021 + dec6031
                    Dim decドッキング8列計_6 As Decimal = dec6012 + dec6022 + dec6032
                    Dim decドッキング9列計_6 As Decimal = dec6013 + dec6023 + dec6033
                    ' In block 7 the numbers run 8, 9, 10. decドッキング8列計_7 feeds J7081,
                    ' decドッキング9列計_7 feeds J7082 and decドッキング10列計_7 feeds J7083.
                    Dim decドッキング8列計_7 As Decimal = dec7011 + dec7021 + dec7031
                    Dim decドッキング9列計_7 As Decimal = dec7012 + dec7022 + dec7032
                    Dim decドッキング10列計_7 As Decimal = dec7013 + dec7023 + dec7033

                    ' The written columns are computed only from columns this statement never
                    ' writes. The old 041–043 and 081–083 values are overwritten rather than added
                    ' to, so running again on unchanged data gives the same result.
                    strSQL2 = "UPDATE JISNC13 SET "
                    ' In VB "+" binds tighter than "&", so the three Decimals are added before the
                    ' total is appended; every SET line below relies on this. Example: 3, 2 and 1
                    ' give "J1041 =  6", not "321".
                    strSQL2 &= " J1041 =  " & dec1011 + dec1021 + dec1031
                    ' J1042 sums column 2 of the first three rows, the same sum as decドッキング2列計, so
                    ' the subtotal and the 延日数 total start from one value.
                    strSQL2 &= ",J1042 =  " & dec1012 + dec1022 + dec1032
                    ' With J1013=1, J1023=0 and J1033=2, J1043 becomes 3, and J1083 starts from
                    ' that 3 before adding J1053, J1063 and J1073.
                    strSQL2 &= ",J1043 =  " & dec1013 + dec1023 + dec1033
                    ' Every block k (1 to 7) has the same shape. Jk081 =
                    ' Jk011+Jk021+Jk031+Jk051+Jk071, Jk082 = Jk012+Jk022+Jk032+Jk072, and Jk083 =
                    ' Jk013+Jk023+Jk033+Jk053+Jk063+Jk073. Example: 3+2+1 with Jk051=4 and Jk071=5
                    ' gives 15.
                    strSQL2 &= ",J1081 =  " & decドッキング1列計 + dec1051 + dec1071  '実日数
                    ' Apart from the subtotal, only Jk072 is added to 延日数.
                    strSQL2 &= ",J1082 =  " & decドッキング2列計 + dec1072  '延日数
                    ' 実人数 adds three further columns (Jk053, Jk063, Jk073) to the subtotal, one
                    ' more than 実日数.
                    strSQL2 &= ",J1083 =  " & decドッキング3列計 + dec1053 + dec1063 + dec1073 '実人数

                    ' Block 2 follows block 1 exactly, using the 2xxx columns. Blocks 3 to 7 below
                    ' do the same with their own digits.
                    strSQL2 &= ",J2041 =  " & dec2011 + dec2021 + dec2031
                    ' Column 2 of block 2: J2012, J2022 and J2032 of 7, 0 and 5 give J2042 = 12,
                    ' the same 12 held in decドッキング3列計_2.
                    strSQL2 &= ",J2042 =  " & dec2012 + dec2022 + dec2032
                    strSQL2 &= ",J2043 =  " & dec2013 + dec2023 + dec2033
                    strSQL2 &= ",J2081 =  " & decドッキング2列計_2 + dec2051 + dec2071  '実日数
                    ' Continuing the example, a subtotal of 12 plus J2072 = 8 gives J2082 = 20.
                    strSQL2 &= ",J2082 =  " & decドッキング3列計_2 + dec2072  '延日数
                    ' With a subtotal of 6 and J2053=1, J2063=2 and J2073=3, J2083 becomes 12.
                    strSQL2 &= ",J2083 =  " & decドッキング4列計_2 + dec2053 + dec2063 + dec2073 '実人数

                    ' The Decimal sums become SQL text through the current culture's formatting. A
                    ' whole value such as 6 appears as plain digits, and a fractional total uses
                    ' that culture's decimal separator.
                    strSQL2 &= ",J3041 =  " & dec3011 + dec3021 + dec3031
                    strSQL2 &= ",J3042 =  " & dec3012 + dec3022 + dec3032
                    strSQL2 &= ",J3043 =  " & dec3013 + dec3023 + dec3033
                    strSQL2 &= ",J3081 =  " & decドッキング3列計_3 + dec3051 + dec3071  '実日数
                    strSQL2 &= ",J3082 =  " & decドッキング4列計_3 + dec3072  '延日数
                    strSQL2 &= ",J3083 =  " & decドッキング5列計_3 + dec3053 + dec3063 + dec3073 '実人数

                    strSQL2 &= ",J4041 =  " & dec4011 + dec4021 + dec4031
                    strSQL2 &= ",J4042 =  " & dec4012 + dec4022 + dec4032
                    strSQL2 &= ",J4043 =  " & dec4013 + dec4023 + dec4033
                    ' All SET values come from VB variables fixed before the statement is sent, so
                    ' reordering the SET items does not change what any column receives.
                    strSQL2 &= ",J4081 =  " & decドッキング4列計_4 + dec4051 + dec4071  '実日数
                    strSQL2 &= ",J4082 =  " & decドッキング5列計_4 + dec4072  '延日数
                    strSQL2 &= ",J4083 =  " & decドッキング6列計_4 + dec4053 + dec4063 + dec4073 '実人数

                    strSQL2 &= ",J5041 =  " & dec5011 + dec5021 + dec5031
                    strSQL2 &= ",J5042 =  " & dec5012 + dec5022 + dec5032
                    strSQL2 &= ",J5043 =  " & dec5013 + dec5023 + dec5033
                    ' Block 5 example: a column-1 subtotal of 9 with J5051=0 and J5071=2 gives
                    ' J5081 = 11.
                    strSQL2 &= ",J5081 =  " & decドッキング6列計_5 + dec5051 + dec5071  '実日数
                    strSQL2 &= ",J5082 =  " & decドッキング7列計_5 + dec5072  '延日数
                    strSQL2 &= ",J5083 =  " & decドッキング8列計_5 + dec5053 + dec5063 + dec5073 '実人数

                    strSQL2 &= ",J6041 =  " & dec6011 + dec6021 + dec6031
                    strSQL2 &= ",J6042 =  " & dec6012 + dec6022 + dec6032
                    strSQL2 &= ",J6043 =  " & dec6013 + dec6023 + dec6033
                    ' Block 6 example: a subtotal of 0 with J6051=0 and J6071=0 writes J6081 = 0,
                    ' so zero inputs still overwrite any earlier total.
                    strSQL2 &= ",J6081 =  " & decドッキング7列計_6 + dec6051 + dec6071  '実日数
                    strSQL2 &= ",J6082 =  " & decドッキング8列計_6 + dec6072  '延日数
                    strSQL2 &= ",J6083 =  " & decドッキング9列計_6 + dec6053 + dec6063 + dec6073 '実人数

                    strSQL2 &= ",J7041 =  " & dec7011 + dec7021 + dec7031
                    strSQL2 &= ",J7042 =  " & dec7012 + dec7022 + dec7032
                    strSQL2 &= ",J7043 =  " & dec7013 + dec7023 + dec7033
                    ' Block 7 example: decドッキング8列計_7 of 30 plus J7051=5 and J7071=5 gives J7081 =
                    ' 40.
                    strSQL2 &= ",J7081 =  " & decドッキング8列計_7 + dec7051 + dec7071  '実日数
                    strSQL2 &= ",J7082 =  " & decドッキング9列計_7 + dec7072  '延日数
                    ' Every SET item except the first begins with a comma, and the where clause is
                    ' appended straight after this last item. A column added or removed here must
                    ' keep that leading-comma pattern for the statement to stay valid.
                    strSQL2 &= ",J7083 =  " & decドッキング10列計_7 + dec7053 + dec7063 + dec7073 '実人数

                    ' One UPDATE is issued per row, keyed by its PKSEQ, while the reader is still
                    ' open on the remaining rows. Rows updated before a later failure are not
                    ' undone here.
                    strSQL2 += " where PKSEQ = " & dataReader("tb1_PKSEQ") & ";"

                    '総括表１（１３）データ更新
                    db.ExecuteSql(strSQL2)
                End While
            End If

            ' True is set only after the last selected row's UPDATE has run, so a normal return
            ' means every selected row was rewritten.
            TALRORA13更 = True
        Catch ex As Exception
            ' The message is prefixed with the function name, and the original exception is kept
            ' as InnerException for the caller.
            Throw New Exception("TALRORA13更 " & ex.Message, ex)

        Finally
            ' This runs on success and on failure. The reader is still Nothing only when
            ' ExecuteSql2 itself threw.
            If dataReader IsNot Nothing Then
                ' Dispose closes the reader after the final row or after a failure. Because
                ' Finally runs before the rethrown exception leaves the function, the reader is
                ' never left open by an error.
                dataReader.Dispose()
            End If
        End Try
    End Function
End Class
