' Builds one prefecture-wide total row in JBNC13 for the current year and prefecture. It does this
' by summing per-body figures from JISNC13, deriving two extra column blocks in code, and writing
' the result through SQL text built by string concatenation. The function uses the shared year and
' prefecture values and the shared db helper. It runs in a fixed order: first the aggregate select
' through ExecuteSql2, which yields an OdbcDataReader, then the delete, then the insert through
' ExecuteSql. Because of that order, a failure while reading or converting leaves the previous
' total row untouched. Any database error is rewrapped with the function name and rethrown, and
' the reader is disposed on every path.
Imports System.Web


Imports iTextSharp.text
Imports iTextSharp.text.pdf

Partial Public Class ClsSumm

    ''' <summary>
    ''' Rebuilds the prefecture-wide total row (HCD 0) in JBNC13 for the current year and
    ''' prefecture. The figures come from the JISNC13 rows of reporting bodies 1 to 887 that are
    ''' flagged for addition. Returns True on success and throws on any failure.
    ''' </summary>
    Function JBC13集3() As Boolean
        ' Declared outside the Try and set to Nothing so the Finally block can test it and dispose
        ' it, even when ExecuteSql2 throws before anything is assigned.
        Dim dbr As System.Data.Odbc.OdbcDataReader = Nothing
        ' The select text, the delete text and the key below are all built before the Try. An
        ' exception while building them reaches the caller without the function-name prefix that
        ' the Catch adds.
        Dim tSQL As String
        ' Built only inside the HasRows branch. On the empty branch it is never assigned and stays
        ' Nothing.
        Dim iSQL As String
        ' Built once and executed on both branches, so every successful run removes the existing
        ' total row for this year and prefecture.
        Dim dSQL As String
        Dim FCODE As String
        ' Computed from the globals rather than from the result row, and written into the CHKKEY
        ' column as a quoted string.
        Dim CHKKEY As String
        ' Kept outside the Try so that the Return after End Try can read it.
        Dim ret As Boolean = False

        ' FCODE supplies the DIV value of the total row. The literal 00003 at the end of CHKKEY is
        ' written separately and is not taken from FCODE, so changing one does not change the
        ' other.
        FCODE = "03"

        ' Key layout: the year, six zeros, the two-digit prefecture number, then 00003. With a
        ' year that formats as 2023 and prefecture 5, the key is 20230000000500003 (17
        ' characters). d2 only pads, so a prefecture number of 100 or more would make the key
        ' longer.
        CHKKEY = "" & gﾈﾝﾄﾞ.ToString("yyyy") & "000000" & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString("d2") & "00003"

        '既存データ削除 
        dSQL = "delete from JBNC13"
        ' The year is quoted and the prefecture number is not, matching the select below. The
        ' delete must hit exactly the row the insert writes, or total rows pile up.
        dSQL &= " where nendo = '" & gﾈﾝﾄﾞ & "' and tcd = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " and hcd = 000;"

        ' Sums 18 columns per group: positions 1–3 of 01, 02, 03, 05, 06 and 07, across seven
        ' groups, 126 in all. Columns 04 and 08 are not selected; they are derived after the read.
        tSQL = "select "
        ' NENDO and TCD appear in the group by, so they can be selected without an aggregate. They
        ' are read back later as the first and third insert values.
        tSQL &= " NENDO as tb1_NENDO "
        ' The alias tb1_TCD is looked up by name when the insert is built, so renaming it here
        ' requires the same change there.
        tSQL &= ",TCD   as tb1_TCD "

        ' Each alias is the source column name with a tb1_ prefix. The reader below looks values
        ' up by these alias strings, and a name that is not in the result throws only at read
        ' time, not when the SQL text is built.
        tSQL &= ",sum(J1011) as tb1_J1011"
        ' SQL SUM skips NULL inputs. A body with a NULL in one column still contributes its values
        ' in the other columns, and the NULL adds nothing to that column's total.
        tSQL &= ",sum(J1012) as tb1_J1012"
        tSQL &= ",sum(J1013) as tb1_J1013"
        tSQL &= ",sum(J1021) as tb1_J1021"
        tSQL &= ",sum(J1022) as tb1_J1022"
        tSQL &= ",sum(J1023) as tb1_J1023"
        tSQL &= ",sum(J1031) as tb1_J1031"
        tSQL &= ",sum(J1032) as tb1_J1032"
        tSQL &= ",sum(J1033) as tb1_J1033"
        tSQL &= ",sum(J1051) as tb1_J1051"
        tSQL &= ",sum(J1052) as tb1_J1052"
        tSQL &= ",sum(J1053) as tb1_J1053"
        tSQL &= ",sum(J1061) as tb1_J1061"
        tSQL &= ",sum(J1062) as tb1_J1062"
        tSQL &= ",sum(J1063) as tb1_J1063"
        tSQL &= ",sum(J1071) as tb1_J1071"
        tSQL &= ",sum(J1072) as tb1_J1072"
        tSQL &= ",sum(J1073) as tb1_J1073"

        ' Every group repeats the same 18 sums in the same order; only the leading digit changes.
        ' Groups 1 to 7 are covered.
        tSQL &= ",sum(J2011) as tb1_J2011"
        tSQL &= ",sum(J2012) as tb1_J2012"
        tSQL &= ",sum(J2013) as tb1_J2013"
        tSQL &= ",sum(J2021) as tb1_J2021"
        tSQL &= ",sum(J2022) as tb1_J2022"
        tSQL &= ",sum(J2023) as tb1_J2023"
        tSQL &= ",sum(J2031) as tb1_J2031"
        tSQL &= ",sum(J2032) as tb1_J2032"
        tSQL &= ",sum(J2033) as tb1_J2033"
        tSQL &= ",sum(J2051) as tb1_J2051"
        tSQL &= ",sum(J2052) as tb1_J2052"
        tSQL &= ",sum(J2053) as tb1_J2053"
        tSQL &= ",sum(J2061) as tb1_J2061"
        tSQL &= ",sum(J2062) as tb1_J2062"
        tSQL &= ",sum(J2063) as tb1_J2063"
        tSQL &= ",sum(J2071) as tb1_J2071"
        tSQL &= ",sum(J2072) as tb1_J2072"
        tSQL &= ",sum(J2073) as tb1_J2073"

        tSQL &= ",sum(J3011) as tb1_J3011"
        tSQL &= ",sum(J3012) as tb1_J3012"
        tSQL &= ",sum(J3013) as tb1_J3013"
        tSQL &= ",sum(J3021) as tb1_J3021"
        tSQL &= ",sum(J3022) as tb1_J3022"
        tSQL &= ",sum(J3023) as tb1_J3023"
        tSQL &= ",sum(J3031) as tb1_J3031"
        tSQL &= ",sum(J3032) as tb1_J3032"
        tSQL &= ",sum(J3033) as tb1_J3033"
        tSQL &= ",sum(J3051) as tb1_J3051"
        tSQL &= ",sum(J3052) as tb1_J3052"
        tSQL &= ",sum(J3053) as tb1_J3053"
        tSQL &= ",sum(J3061) as tb1_J3061"
        tSQL &= ",sum(J3062) as tb1_J3062"
        tSQL &= ",sum(J3063) as tb1_J3063"
        tSQL &= ",sum(J3071) as tb1_J3071"
        tSQL &= ",sum(J3072) as tb1_J3072"
        tSQL &= ",sum(J3073) as tb1_J3073"

        tSQL &= ",sum(J4011) as tb1_J4011"
        tSQL &= ",sum(J4012) as tb1_J4012"
        tSQL &= ",sum(J4013) as tb1_J4013"
        tSQL &= ",sum(J4021) as tb1_J4021"
        tSQL &= ",sum(J4022) as tb1_J4022"
        tSQL &= ",sum(J4023) as tb1_J4023"
        tSQL &= ",sum(J4031) as tb1_J4031"
        tSQL &= ",sum(J4032) as tb1_J4032"
        tSQL &= ",sum(J4033) as tb1_J4033"
        tSQL &= ",sum(J4051) as tb1_J4051"
        tSQL &= ",sum(J4052) as tb1_J4052"
        tSQL &= ",sum(J4053) as tb1_J4053"
        tSQL &= ",sum(J4061) as tb1_J4061"
        tSQL &= ",sum(J4062) as tb1_J4062"
        tSQL &= ",sum(J4063) as tb1_J4063"
        tSQL &= ",sum(J4071) as tb1_J4071"
        tSQL &= ",sum(J4072) as tb1_J4072"
        tSQL &= ",sum(J4073) as tb1_J4073"

        tSQL &= ",sum(J5011) as tb1_J5011"
        tSQL &= ",sum(J5012) as tb1_J5012"
        tSQL &= ",sum(J5013) as tb1_J5013"
        tSQL &= ",sum(J5021) as tb1_J5021"
        tSQL &= ",sum(J5022) as tb1_J5022"
        tSQL &= ",sum(J5023) as tb1_J5023"
        tSQL &= ",sum(J5031) as tb1_J5031"
        tSQL &= ",sum(J5032) as tb1_J5032"
        tSQL &= ",sum(J5033) as tb1_J5033"
        tSQL &= ",sum(J5051) as tb1_J5051"
        tSQL &= ",sum(J5052) as tb1_J5052"
        tSQL &= ",sum(J5053) as tb1_J5053"
        tSQL &= ",sum(J5061) as tb1_J5061"
        tSQL &= ",sum(J5062) as tb1_J5062"
        tSQL &= ",sum(J5063) as tb1_J5063"
        tSQL &= ",sum(J5071) as tb1_J5071"
        tSQL &= ",sum(J5072) as tb1_J5072"
        tSQL &= ",sum(J5073) as tb1_J5073"

        tSQL &= ",sum(J6011) as tb1_J6011"
        tSQL &= ",sum(J6012) as tb1_J6012"
        tSQL &= ",sum(J6013) as tb1_J6013"
        tSQL &= ",sum(J6021) as tb1_J6021"
        tSQL &= ",sum(J6022) as tb1_J6022"
        tSQL &= ",sum(J6023) as tb1_J6023"
        tSQL &= ",sum(J6031) as tb1_J6031"
        tSQL &= ",sum(J6032) as tb1_J6032"
        tSQL &= ",sum(J6033) as tb1_J6033"
        tSQL &= ",sum(J6051) as tb1_J6051"
        tSQL &= ",sum(J6052) as tb1_J6052"
        tSQL &= ",sum(J6053) as tb1_J6053"
        tSQL &= ",sum(J6061) as tb1_J6061"
        tSQL &= ",sum(J6062) as tb1_J6062"
        tSQL &= ",sum(J6063) as tb1_J6063"
        tSQL &= ",sum(J6071) as tb1_J6071"
        tSQL &= ",sum(J6072) as tb1_J6072"
        tSQL &= ",sum(J6073) as tb1_J6073"

        ' Group 7 is the last group. Adding another group would need matching changes in five
        ' places: this select, the reads, the subtotal locals, the insert column list and the
        ' value list.
        tSQL &= ",sum(J7011) as tb1_J7011"
        tSQL &= ",sum(J7012) as tb1_J7012"
        tSQL &= ",sum(J7013) as tb1_J7013"
        tSQL &= ",sum(J7021) as tb1_J7021"
        tSQL &= ",sum(J7022) as tb1_J7022"
        tSQL &= ",sum(J7023) as tb1_J7023"
        tSQL &= ",sum(J7031) as tb1_J7031"
        tSQL &= ",sum(J7032) as tb1_J7032"
        tSQL &= ",sum(J7033) as tb1_J7033"
        tSQL &= ",sum(J7051) as tb1_J7051"
        tSQL &= ",sum(J7052) as tb1_J7052"
        tSQL &= ",sum(J7053) as tb1_J7053"
        tSQL &= ",sum(J7061) as tb1_J7061"
        tSQL &= ",sum(J7062) as tb1_J7062"
        tSQL &= ",sum(J7063) as tb1_J7063"
        tSQL &= ",sum(J7071) as tb1_J7071"
        tSQL &= ",sum(J7072) as tb1_J7072"
        tSQL &= ",sum(J7073) as tb1_J7073"


        ' The where clause fixes NENDO and TCD, and the grouping uses the same pair, so the result
        ' has at most one row.
        tSQL &= " from JISNC13 as tb1"

        ' The year is embedded through the default string conversion of gﾈﾝﾄﾞ, whereas CHKKEY
        ' formats it with yyyy. The delete uses the same default conversion as this filter, so the
        ' two always match each other.
        tSQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' ToString on the prefecture number gives plain digits with no padding. Prefecture 5
        ' therefore appears as 5 here, while CHKKEY carries 05.
        tSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
        ' The range starts at 001, so the total row itself (HCD 000) never feeds into its own sum.
        ' The literals are read as the numbers 1 and 887, not as padded codes.
        tSQL &= " and  tb1.HCD between 001 and 887 "
        ' Only bodies whose 報告マスタ row has J_ADD = 1 are counted. A body with no master row gets
        ' NULL from the subquery and drops out. A body with more than one master row makes the
        ' scalar subquery fail, so the whole select errors.
        tSQL &= " and  " _
          & " (select J_ADD from 報告マスタ where " _
          & " TCD = tb1.TCD " _
          & " and  HCD = tb1.HCD" _
          & ")  = 1" _
          & " group by nendo, tcd;"

        ' The Try covers all three database steps: the select, the delete and the insert.
        Try

            ' The old total row is removed after the new figures are read, just before the insert.
            ' If the select returns no rows, or the insert fails, this year and prefecture are left
            ' with no total row.

            dbr = db.ExecuteSql2(tSQL)

            ' When no body matches, nothing is inserted and the function still returns True. An
            ' empty year therefore ends with the total row deleted, not zeroed.
            If dbr.HasRows Then
                ' Only the first row is read; the grouping leaves no second row.
                dbr.Read()

                ' Each sum comes back as an object and is converted to Decimal implicitly. If
                ' every matching value in a column is NULL, SUM returns NULL and the DBNull cannot
                ' convert. The exception then reaches the Catch below, before the delete has run.
                Dim J1011 As Decimal = dbr("tb1_J1011")
                ' The reads look values up by alias, so the order of these lines does not matter.
                ' This differs from the insert lists below, where position alone decides which
                ' column gets which value.
                Dim J1012 As Decimal = dbr("tb1_J1012")
                Dim J1013 As Decimal = dbr("tb1_J1013")
                Dim J1021 As Decimal = dbr("tb1_J1021")
                Dim J1022 As Decimal = dbr("tb1_J1022")
                Dim J1023 As Decimal = dbr("tb1_J1023")
                Dim J1031 As Decimal = dbr("tb1_J1031")
                Dim J1032 As Decimal = dbr("tb1_J1032")
                Dim J1033 As Decimal = dbr("tb1_J1033")
                Dim J1051 As Decimal = dbr("tb1_J1051")
                Dim J1052 As Decimal = dbr("tb1_J1052")
                Dim J1053 As Decimal = dbr("tb1_J1053")
                Dim J1061 As Decimal = dbr("tb1_J1061")
                Dim J1062 As Decimal = dbr("tb1_J1062")
                Dim J1063 As Decimal = dbr("tb1_J1063")
                Dim J1071 As Decimal = dbr("tb1_J1071")
                Dim J1072 As Decimal = dbr("tb1_J1072")
                Dim J1073 As Decimal = dbr("tb1_J1073")

                Dim J2011 As Decimal = dbr("tb1_J2011")
                Dim J2012 As Decimal = dbr("tb1_J2012")
                Dim J2013 As Decimal = dbr("tb1_J2013")
                Dim J2021 As Decimal = dbr("tb1_J2021")
                Dim J2022 As Decimal = dbr("tb1_J2022")
                Dim J2023 As Decimal = dbr("tb1_J2023")
                Dim J2031 As Decimal = dbr("tb1_J2031")
                Dim J2032 As Decimal = dbr("tb1_J2032")
                Dim J2033 As Decimal = dbr("tb1_J2033")
                Dim J2051 As Decimal = dbr("tb1_J2051")
                Dim J2052 As Decimal = dbr("tb1_J2052")
                Dim J2053 As Decimal = dbr("tb1_J2053")
                Dim J2061 As Decimal = dbr("tb1_J2061")
                Dim J2062 As Decimal = dbr("tb1_J2062")
                Dim J2063 As Decimal = dbr("tb1_J2063")
                Dim J2071 As Decimal = dbr("tb1_J2071")
                Dim J2072 As Decimal = dbr("tb1_J2072")
                Dim J2073 As Decimal = dbr("tb1_J2073")

                Dim J3011 As Decimal = dbr("tb1_J3011")
                Dim J3012 As Decimal = dbr("tb1_J3012")
                Dim J3013 As Decimal = dbr("tb1_J3013")
                Dim J3021 As Decimal = dbr("tb1_J3021")
                Dim J3022 As Decimal = dbr("tb1_J3022")
                Dim J3023 As Decimal = dbr("tb1_J3023")
                Dim J3031 As Decimal = dbr("tb1_J3031")
                Dim J3032 As Decimal = dbr("tb1_J3032")
                Dim J3033 As Decimal = dbr("tb1_J3033")
                Dim J3051 As Decimal = dbr("tb1_J3051")
                Dim J3052 As Decimal = dbr("tb1_J3052")
                Dim J3053 As Decimal = dbr("tb1_J3053")
                Dim J3061 As Decimal = dbr("tb1_J3061")
                Dim J3062 As Decimal = dbr("tb1_J3062")
                Dim J3063 As Decimal = dbr("tb1_J3063")
                Dim J3071 As Decimal = dbr("tb1_J3071")
                Dim J3072 As Decimal = dbr("tb1_J3072")
                Dim J3073 As Decimal = dbr("tb1_J3073")

                Dim J4011 As Decimal = dbr("tb1_J4011")
                Dim J4012 As Decimal = dbr("tb1_J4012")
                Dim J4013 As Decimal = dbr("tb1_J4013")
                Dim J4021 As Decimal = dbr("tb1_J4021")
                Dim J4022 As Decimal = dbr("tb1_J4022")
                Dim J4023 As Decimal = dbr("tb1_J4023")
                Dim J4031 As Decimal = dbr("tb1_J4031")
                Dim J4032 As Decimal = dbr("tb1_J4032")
                Dim J4033 As Decimal = dbr("tb1_J4033")
                Dim J4051 As Decimal = dbr("tb1_J4051")
                Dim J4052 As Decimal = dbr("tb1_J4052")
                Dim J4053 As Decimal = dbr("tb1_J4053")
                Dim J4061 As Decimal = dbr("tb1_J4061")
                Dim J4062 As Decimal = dbr("tb1_J4062")
                Dim J4063 As Decimal = dbr("tb1_J4063")
                Dim J4071 As Decimal = dbr("tb1_J4071")
                Dim J4072 As Decimal = dbr("tb1_J4072")
                Dim J4073 As Decimal = dbr("tb1_J4073")

                Dim J5011 As Decimal = dbr("tb1_J5011")
                Dim J5012 As Decimal = dbr("tb1_J5012")
                Dim J5013 As Decimal = dbr("tb1_J5013")
                Dim J5021 As Decimal = dbr("tb1_J5021")
                Dim J5022 As Decimal = dbr("tb1_J5022")
                Dim J5023 As Decimal = dbr("tb1_J5023")
                Dim J5031 As Decimal = dbr("tb1_J5031")
                Dim J5032 As Decimal = dbr("tb1_J5032")
                Dim J5033 As Decimal = dbr("tb1_J5033")
                Dim J5051 As Decimal = dbr("tb1_J5051")
                Dim J5052 As Decimal = dbr("tb1_J5052")
                Dim J5053 As Decimal = dbr("tb1_J5053")
                Dim J5061 As Decimal = dbr("tb1_J5061")
                Dim J5062 As Decimal = dbr("tb1_J5062")
                Dim J5063 As Decimal = dbr("tb1_J5063")
                Dim J5071 As Decimal = dbr("tb1_J5071")
                Dim J5072 As Decimal = dbr("tb1_J5072")
                Dim J5073 As Decimal = dbr("tb1_J5073")

                Dim J6011 As Decimal = dbr("tb1_J6011")
                Dim J6012 As Decimal = dbr("tb1_J6012")
                Dim J6013 As Decimal = dbr("tb1_J6013")
                Dim J6021 As Decimal = dbr("tb1_J6021")
                Dim J6022 As Decimal = dbr("tb1_J6022")
                Dim J6023 As Decimal = dbr("tb1_J6023")
                Dim J6031 As Decimal = dbr("tb1_J6031")
                Dim J6032 As Decimal = dbr("tb1_J6032")
                Dim J6033 As Decimal = dbr("tb1_J6033")
                Dim J6051 As Decimal = dbr("tb1_J6051")
                Dim J6052 As Decimal = dbr("tb1_J6052")
                Dim J6053 As Decimal = dbr("tb1_J6053")
                Dim J6061 As Decimal = dbr("tb1_J6061")
                Dim J6062 As Decimal = dbr("tb1_J6062")
                Dim J6063 As Decimal = dbr("tb1_J6063")
                Dim J6071 As Decimal = dbr("tb1_J6071")
                Dim J6072 As Decimal = dbr("tb1_J6072")
                Dim J6073 As Decimal = dbr("tb1_J6073")

                Dim J7011 As Decimal = dbr("tb1_J7011")
                Dim J7012 As Decimal = dbr("tb1_J7012")
                Dim J7013 As Decimal = dbr("tb1_J7013")
                Dim J7021 As Decimal = dbr("tb1_J7021")
                Dim J7022 As Decimal = dbr("tb1_J7022")
                Dim J7023 As Decimal = dbr("tb1_J7023")
                Dim J7031 As Decimal = dbr("tb1_J7031")
                Dim J7032 As Decimal = dbr("tb1_J7032")
                Dim J7033 As Decimal = dbr("tb1_J7033")
                Dim J7051 As Decimal = dbr("tb1_J7051")
                Dim J7052 As Decimal = dbr("tb1_J7052")
                Dim J7053 As Decimal = dbr("tb1_J7053")
                Dim J7061 As Decimal = dbr("tb1_J7061")
                Dim J7062 As Decimal = dbr("tb1_J7062")
                Dim J7063 As Decimal = dbr("tb1_J7063")
                Dim J7071 As Decimal = dbr("tb1_J7071")
                Dim J7072 As Decimal = dbr("tb1_J7072")
                Dim J7073 As Decimal = dbr("tb1_J7073")

                ' J?081–J?083 hold the same 01+02+03 subtotal per position that goes into the 04x
                ' columns. They are reused as the starting point of the 08x totals.
                Dim J1081 As Decimal = J1011 + J1021 + J1031
                ' The subtotal works by position. For example, if 01, 02 and 03 hold 10, 20 and 30
                ' at position 2, J1082 starts at 60.
                Dim J1082 As Decimal = J1012 + J1022 + J1032
                Dim J1083 As Decimal = J1013 + J1023 + J1033

                ' Each of these locals has an inline twin that produces the 04x values. The two
                ' expressions must stay identical so that the 04x figures and the base of the 08x
                ' figures agree.
                Dim J2081 As Decimal = J2011 + J2021 + J2031
                Dim J2082 As Decimal = J2012 + J2022 + J2032
                Dim J2083 As Decimal = J2013 + J2023 + J2033

                Dim J3081 As Decimal = J3011 + J3021 + J3031
                Dim J3082 As Decimal = J3012 + J3022 + J3032
                Dim J3083 As Decimal = J3013 + J3023 + J3033

                Dim J4081 As Decimal = J4011 + J4021 + J4031
                Dim J4082 As Decimal = J4012 + J4022 + J4032
                Dim J4083 As Decimal = J4013 + J4023 + J4033

                Dim J5081 As Decimal = J5011 + J5021 + J5031
                Dim J5082 As Decimal = J5012 + J5022 + J5032
                Dim J5083 As Decimal = J5013 + J5023 + J5033

                Dim J6081 As Decimal = J6011 + J6021 + J6031
                Dim J6082 As Decimal = J6012 + J6022 + J6032
                Dim J6083 As Decimal = J6013 + J6023 + J6033

                Dim J7081 As Decimal = J7011 + J7021 + J7031
                Dim J7082 As Decimal = J7012 + J7022 + J7032
                Dim J7083 As Decimal = J7013 + J7023 + J7033


                ' The values below must follow this column list exactly: six key columns, then 24
                ' values for each of the seven groups. Within a group the order is 01, 02, 03, 04,
                ' 05, 06, 07, 08, with three positions each, giving 174 values in all. Only 01–03
                ' and 05–07 come from the select; 04 and 08 are computed here.
                iSQL = "insert into JBNC13("

                ' The six key columns come first. Their values are appended in this same order
                ' right after values(: year, null month, prefecture, 0, FCODE and CHKKEY.
                iSQL &= "  NENDO"
                iSQL &= " ,TUKI"
                iSQL &= " ,TCD"
                iSQL &= " ,HCD"
                ' DIV receives FCODE.
                iSQL &= " ,DIV"
                ' CHKKEY receives the key built from the globals, not a value from the select.
                iSQL &= " ,CHKKEY"

                ' Each group lists JBn011 through JBn083, 24 columns in all. The JB names mirror
                ' the J names of the source columns, with the 04 and 08 slots added.
                iSQL &= " ,JB1011"
                iSQL &= " ,JB1012"
                iSQL &= " ,JB1013"
                iSQL &= " ,JB1021"
                iSQL &= " ,JB1022"
                iSQL &= " ,JB1023"
                iSQL &= " ,JB1031"
                iSQL &= " ,JB1032"
                iSQL &= " ,JB1033"
                iSQL &= " ,JB1041"
                iSQL &= " ,JB1042"
                iSQL &= " ,JB1043"
                iSQL &= " ,JB1051"
                iSQL &= " ,JB1052"
                iSQL &= " ,JB1053"
                iSQL &= " ,JB1061"
                iSQL &= " ,JB1062"
                iSQL &= " ,JB1063"
                iSQL &= " ,JB1071"
                iSQL &= " ,JB1072"
                iSQL &= " ,JB1073"
                iSQL &= " ,JB1081"
                iSQL &= " ,JB1082"
                iSQL &= " ,JB1083"

                ' The JB2 block keeps the same 24-column order as JB1, and the group 2 values
                ' below must follow that order.
                iSQL &= " ,JB2011"
                iSQL &= " ,JB2012"
                iSQL &= " ,JB2013"
                iSQL &= " ,JB2021"
                iSQL &= " ,JB2022"
                iSQL &= " ,JB2023"
                iSQL &= " ,JB2031"
                iSQL &= " ,JB2032"
                iSQL &= " ,JB2033"
                iSQL &= " ,JB2041"
                iSQL &= " ,JB2042"
                iSQL &= " ,JB2043"
                iSQL &= " ,JB2051"
                iSQL &= " ,JB2052"
                iSQL &= " ,JB2053"
                iSQL &= " ,JB2061"
                iSQL &= " ,JB2062"
                iSQL &= " ,JB2063"
                iSQL &= " ,JB2071"
                iSQL &= " ,JB2072"
                iSQL &= " ,JB2073"
                iSQL &= " ,JB2081"
                iSQL &= " ,JB2082"
                iSQL &= " ,JB2083"

                iSQL &= " ,JB3011"
                iSQL &= " ,JB3012"
                iSQL &= " ,JB3013"
                iSQL &= " ,JB3021"
                iSQL &= " ,JB3022"
                iSQL &= " ,JB3023"
                iSQL &= " ,JB3031"
                iSQL &= " ,JB3032"
                iSQL &= " ,JB3033"
                iSQL &= " ,JB3041"
                iSQL &= " ,JB3042"
                iSQL &= " ,JB3043"
                iSQL &= " ,JB3051"
                iSQL &= " ,JB3052"
                iSQL &= " ,JB3053"
                iSQL &= " ,JB3061"
                iSQL &= " ,JB3062"
                iSQL &= " ,JB3063"
                iSQL &= " ,JB3071"
                iSQL &= " ,JB3072"
                iSQL &= " ,JB3073"
                iSQL &= " ,JB3081"
                iSQL &= " ,JB3082"
                iSQL &= " ,JB3083"

                iSQL &= " ,JB4011"
                iSQL &= " ,JB4012"
                iSQL &= " ,JB4013"
                iSQL &= " ,JB4021"
                iSQL &= " ,JB4022"
                iSQL &= " ,JB4023"
                iSQL &= " ,JB4031"
                iSQL &= " ,JB4032"
                iSQL &= " ,JB4033"
                iSQL &= " ,JB4041"
                iSQL &= " ,JB4042"
                iSQL &= " ,JB4043"
                iSQL &= " ,JB4051"
                iSQL &= " ,JB4052"
                iSQL &= " ,JB4053"
                iSQL &= " ,JB4061"
                iSQL &= " ,JB4062"
                iSQL &= " ,JB4063"
                iSQL &= " ,JB4071"
                iSQL &= " ,JB4072"
                iSQL &= " ,JB4073"
                iSQL &= " ,JB4081"
                iSQL &= " ,JB4082"
                iSQL &= " ,JB4083"

                iSQL &= " ,JB5011"
                iSQL &= " ,JB5012"
                iSQL &= " ,JB5013"
                iSQL &= " ,JB5021"
                iSQL &= " ,JB5022"
                iSQL &= " ,JB5023"
                iSQL &= " ,JB5031"
                iSQL &= " ,JB5032"
                iSQL &= " ,JB5033"
                iSQL &= " ,JB5041"
                iSQL &= " ,JB5042"
                iSQL &= " ,JB5043"
                iSQL &= " ,JB5051"
                iSQL &= " ,JB5052"
                iSQL &= " ,JB5053"
                iSQL &= " ,JB5061"
                iSQL &= " ,JB5062"
                iSQL &= " ,JB5063"
                iSQL &= " ,JB5071"
                iSQL &= " ,JB5072"
                iSQL &= " ,JB5073"
                iSQL &= " ,JB5081"
                iSQL &= " ,JB5082"
                iSQL &= " ,JB5083"

                iSQL &= " ,JB6011"
                iSQL &= " ,JB6012"
                iSQL &= " ,JB6013"
                iSQL &= " ,JB6021"
                iSQL &= " ,JB6022"
                iSQL &= " ,JB6023"
                iSQL &= " ,JB6031"
                iSQL &= " ,JB6032"
                iSQL &= " ,JB6033"
                iSQL &= " ,JB6041"
                iSQL &= " ,JB6042"
                iSQL &= " ,JB6043"
                iSQL &= " ,JB6051"
                iSQL &= " ,JB6052"
                iSQL &= " ,JB6053"
                iSQL &= " ,JB6061"
                iSQL &= " ,JB6062"
                iSQL &= " ,JB6063"
                iSQL &= " ,JB6071"
                iSQL &= " ,JB6072"
                iSQL &= " ,JB6073"
                iSQL &= " ,JB6081"
                iSQL &= " ,JB6082"
                iSQL &= " ,JB6083"

                iSQL &= " ,JB7011"
                iSQL &= " ,JB7012"
                iSQL &= " ,JB7013"
                iSQL &= " ,JB7021"
                iSQL &= " ,JB7022"
                iSQL &= " ,JB7023"
                iSQL &= " ,JB7031"
                iSQL &= " ,JB7032"
                iSQL &= " ,JB7033"
                iSQL &= " ,JB7041"
                iSQL &= " ,JB7042"
                iSQL &= " ,JB7043"
                iSQL &= " ,JB7051"
                iSQL &= " ,JB7052"
                iSQL &= " ,JB7053"
                iSQL &= " ,JB7061"
                iSQL &= " ,JB7062"
                iSQL &= " ,JB7063"
                iSQL &= " ,JB7071"
                iSQL &= " ,JB7072"
                iSQL &= " ,JB7073"
                iSQL &= " ,JB7081"
                iSQL &= " ,JB7082"
                iSQL &= " ,JB7083"
                ' Closes the column list. The number of names here, 174, must equal the number of
                ' values appended after values(.
                iSQL &= ")"

                iSQL &= " values("
                ' Year and prefecture come from the result row rather than the globals. The where
                ' clause makes them equal to the values the delete used.
                iSQL += " '" & dbr("tb1_NENDO") & "'"
                ' The total row carries no month.
                iSQL += ",null"
                ' The prefecture comes from the result object and is appended unquoted, through
                ' its default string conversion.
                iSQL += "," & dbr("tb1_TCD")
                ' HCD 0 is what the delete above matches (hcd = 000), so the next run clears this
                ' row before writing a new one. Changing either side alone would stop old total
                ' rows from being removed.
                iSQL += "," & "" & 0 & ""
                ' FCODE is written unquoted, so it reaches the database as the numeric literal 03.
                iSQL += "," & FCODE
                ' CHKKEY is quoted, so the database receives it as text and the zeros inside it
                ' are kept.
                iSQL += ",'" & CHKKEY & "'"
                ' Each Decimal becomes text through the language's default conversion. A whole
                ' number becomes plain digits such as 120, and a fractional value uses the decimal
                ' separator of the current culture.
                iSQL += "," & J1011
                iSQL += "," & J1012
                iSQL += "," & J1013
                iSQL += "," & J1021
                iSQL += "," & J1022
                iSQL += "," & J1023
                iSQL += "," & J1031
                iSQL += "," & J1032
                iSQL += "," & J1033
                ' The 04x columns are not read from JISNC13. Each is the sum of the 01x, 02x and
                ' 03x values at the same group and position; for example 120 + 30 + 50 gives 200.
                ' Arithmetic binds tighter than &, so the sum is formed before it is appended as
                ' text.
                iSQL += "," & J1011 + J1021 + J1031
                iSQL += "," & J1012 + J1022 + J1032
                iSQL += "," & J1013 + J1023 + J1033
                ' The 05x, 06x and 07x values go in exactly as the select returned them.
                iSQL += "," & J1051
                iSQL += "," & J1052
                iSQL += "," & J1053
                iSQL += "," & J1061
                iSQL += "," & J1062
                iSQL += "," & J1063
                iSQL += "," & J1071
                iSQL += "," & J1072
                iSQL += "," & J1073
                iSQL += "," & J1081 + J1051 + J1071
                iSQL += "," & J1082 + J1072
                iSQL += "," & J1083 + J1053 + J1063 + J1073

                ' Groups 2 to 7 repeat the group 1 value pattern with only the leading digit
                ' changed. Their order must match the JB columns of the same group.
                iSQL += "," & J2011
                iSQL += "," & J2012
                iSQL += "," & J2013
                iSQL += "," & J2021
                iSQL += "," & J2022
                iSQL += "," & J2023
                iSQL += "," & J2031
                iSQL += "," & J2032
                iSQL += "," & J2033
                iSQL += "," & J2011 + J2021 + J2031
                iSQL += "," & J2012 + J2022 + J2032
                iSQL += "," & J2013 + J2023 + J2033
                iSQL += "," & J2051
                iSQL += "," & J2052
                iSQL += "," & J2053
                iSQL += "," & J2061
                iSQL += "," & J2062
                iSQL += "," & J2063
                iSQL += "," & J2071
                iSQL += "," & J2072
                iSQL += "," & J2073
                iSQL += "," & J2081 + J2051 + J2071
                iSQL += "," & J2082 + J2072
                iSQL += "," & J2083 + J2053 + J2063 + J2073

                iSQL += "," & J3011
                iSQL += "," & J3012
                iSQL += "," & J3013
                iSQL += "," & J3021
                iSQL += "," & J3022
                iSQL += "," & J3023
                iSQL += "," & J3031
                iSQL += "," & J3032
                iSQL += "," & J3033
                iSQL += "," & J3011 + J3021 + J3031
                iSQL += "," & J3012 + J3022 + J3032
                iSQL += "," & J3013 + J3023 + J3033
                iSQL += "," & J3051
                iSQL += "," & J3052
                iSQL += "," & J3053
                iSQL += "," & J3061
                iSQL += "," & J3062
                iSQL += "," & J3063
                iSQL += "," & J3071
                iSQL += "," & J3072
                iSQL += "," & J3073
                iSQL += "," & J3081 + J3051 + J3071
                iSQL += "," & J3082 + J3072
                iSQL += "," & J3083 + J3053 + J3063 + J3073

                iSQL += "," & J4011
                iSQL += "," & J4012
                iSQL += "," & J4013
                iSQL += "," & J4021
                iSQL += "," & J4022
                iSQL += "," & J4023
                iSQL += "," & J4031
                iSQL += "," & J4032
                iSQL += "," & J4033
                iSQL += "," & J4011 + J4021 + J4031
                iSQL += "," & J4012 + J4022 + J4032
                iSQL += "," & J4013 + J4023 + J4033
                iSQL += "," & J4051
                iSQL += "," & J4052
                iSQL += "," & J4053
                iSQL += "," & J4061
                iSQL += "," & J4062
                iSQL += "," & J4063
                iSQL += "," & J4071
                iSQL += "," & J4072
                iSQL += "," & J4073
                iSQL += "," & J4081 + J4051 + J4071
                iSQL += "," & J4082 + J4072
                iSQL += "," & J4083 + J4053 + J4063 + J4073

                iSQL += "," & J5011
                iSQL += "," & J5012
                iSQL += "," & J5013
                iSQL += "," & J5021
                iSQL += "," & J5022
                iSQL += "," & J5023
                iSQL += "," & J5031
                iSQL += "," & J5032
                iSQL += "," & J5033
                iSQL += "," & J5011 + J5021 + J5031
                iSQL += "," & J5012 + J5022 + J5032
                iSQL += "," & J5013 + J5023 + J5033
                iSQL += "," & J5051
                iSQL += "," & J5052
                iSQL += "," & J5053
                iSQL += "," & J5061
                iSQL += "," & J5062
                iSQL += "," & J5063
                iSQL += "," & J5071
                iSQL += "," & J5072
                iSQL += "," & J5073
                iSQL += "," & J5081 + J5051 + J5071
                iSQL += "," & J5082 + J5072
                iSQL += "," & J5083 + J5053 + J5063 + J5073

                iSQL += "," & J6011
                iSQL += "," & J6012
                iSQL += "," & J6013
                iSQL += "," & J6021
                iSQL += "," & J6022
                iSQL += "," & J6023
                iSQL += "," & J6031
                iSQL += "," & J6032
                iSQL += "," & J6033
                iSQL += "," & J6011 + J6021 + J6031
                iSQL += "," & J6012 + J6022 + J6032
                iSQL += "," & J6013 + J6023 + J6033
                iSQL += "," & J6051
                iSQL += "," & J6052
                iSQL += "," & J6053
                iSQL += "," & J6061
                iSQL += "," & J6062
                iSQL += "," & J6063
                iSQL += "," & J6071
                iSQL += "," & J6072
                iSQL += "," & J6073
                iSQL += "," & J6081 + J6051 + J6071
                iSQL += "," & J6082 + J6072
                iSQL += "," & J6083 + J6053 + J6063 + J6073

                iSQL += "," & J7011
                iSQL += "," & J7012
                iSQL += "," & J7013
                iSQL += "," & J7021
                iSQL += "," & J7022
                iSQL += "," & J7023
                iSQL += "," & J7031
                iSQL += "," & J7032
                iSQL += "," & J7033
                iSQL += "," & J7011 + J7021 + J7031
                iSQL += "," & J7012 + J7022 + J7032
                iSQL += "," & J7013 + J7023 + J7033
                iSQL += "," & J7051
                iSQL += "," & J7052
                iSQL += "," & J7053
                iSQL += "," & J7061
                iSQL += "," & J7062
                iSQL += "," & J7063
                iSQL += "," & J7071
                iSQL += "," & J7072
                iSQL += "," & J7073
                iSQL += "," & J7081 + J7051 + J7071
                iSQL += "," & J7082 + J7072
                iSQL += "," & J7083 + J7053 + J7063 + J7073

                ' Both lists are plain strings, so a count mismatch between this value list and
                ' the column list shows up only when the database rejects the insert.
                iSQL &= ");"

                ' The delete must run before the insert. Both statements address HCD 0 for the
                ' same year and prefecture, so reversing the two calls would remove the row just
                ' inserted.
                db.ExecuteSql(dSQL)
                ' The insert is the last database call. If it throws, the Catch wraps the error
                ' and ret keeps its initial False.
                db.ExecuteSql(iSQL)

            Else
                ' Only the delete is sent on this path; iSQL is never built.
                db.ExecuteSql(dSQL)
            End If

            ' Reached only after both statements ran without error. Every failure throws, so False
            ' is never returned.
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New Exception("JBC13集3 " & ex.Message, ex)
        Finally
            ' The reader is disposed on every path. If the select failed, dbr is still Nothing and
            ' is skipped.
            If dbr IsNot Nothing Then
                ' Dispose runs only after the delete and insert have finished, so the reader stays
                ' open while those statements go through db.
                dbr.Dispose()
            End If
        End Try

        ' Runs after the Finally block, and control reaches it only when the Try completed, since
        ' the Catch always rethrows.
        Return ret

    End Function


End Class
