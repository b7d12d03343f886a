' Recalculates the derived columns of the GETUE0 rows that match the selection held in the class's
' g-prefixed fields, then writes each row back. GE0更6 selects one month of rows for a given TCD,
' with HCD limited to one value or to a flagged set, depending on gikbn1. For each row it reads
' the detail values and builds subtotals, balances and three capped percentages from them. It then
' sends one UPDATE per row, keyed by PKSEQ, that also sets a large group of columns to zero. The
' shared reader is disposed in Finally, and errors are re-thrown with the method name added in
' front.
Imports System.Data.Odbc

Partial Public Class ClsKousing

    ''' <summary>
    ''' gikbn1 chooses which HCD rows are processed: 0 means only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every
    ''' HCD flagged SEL = 1 in 保険者マスタ. The method returns True when it finishes and throws on any
    ''' failure, so callers never see False.
    ''' </summary>
    Public Function GE0更6(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim buf As String
        ' ret becomes True only after every row has been updated, and the Catch re-throws, so the
        ' False default never reaches the caller.
        Dim ret As Boolean = False

        Try
            ' The SELECT lists far more columns than the loop reads, and the aliases (tb1_ prefix)
            ' must match the names used with dr(...) below, or the lookup fails at run time.
            buf = "select "
            buf += " tb1.PKSEQ as tb1_PKSEQ"
            buf += ",tb1.NENDO as tb1_NENDO"
            buf += ",tb1.TUKI as tb1_TUKI"
            buf += ",tb1.TCD as tb1_TCD"
            buf += ",tb1.HCD as tb1_HCD"
            buf += ",tb1.DIV as tb1_DIV"
            buf += ",tb1.CHKKEY as tb1_CHKKEY"
            buf += ",tb1.G0E001 as tb1_G0E001"
            buf += ",tb1.G0E002 as tb1_G0E002"
            buf += ",tb1.G0E003 as tb1_G0E003"
            buf += ",tb1.G0E004 as tb1_G0E004"
            buf += ",tb1.G0E005 as tb1_G0E005"
            buf += ",tb1.G0E006 as tb1_G0E006"
            buf += ",tb1.G0E007 as tb1_G0E007"
            buf += ",tb1.G0E008 as tb1_G0E008"
            buf += ",tb1.G0E009 as tb1_G0E009"
            buf += ",tb1.G0E010 as tb1_G0E010"
            buf += ",tb1.G0E011 as tb1_G0E011"
            buf += ",tb1.G0E012 as tb1_G0E012"
            buf += ",tb1.G0E013 as tb1_G0E013"
            buf += ",tb1.G0E014 as tb1_G0E014"
            buf += ",tb1.G0E015 as tb1_G0E015"
            buf += ",tb1.G0E016 as tb1_G0E016"
            buf += ",tb1.G0E017 as tb1_G0E017"
            buf += ",tb1.G0E018 as tb1_G0E018"
            buf += ",tb1.G0E019 as tb1_G0E019"
            buf += ",tb1.G0E020 as tb1_G0E020"

            buf += ",tb1.G0E160 as tb1_G0E160"
            buf += ",tb1.G0E161 as tb1_G0E161"
            buf += ",tb1.G0E162 as tb1_G0E162"
            buf += ",tb1.G0E163 as tb1_G0E163"
            buf += ",tb1.G0E164 as tb1_G0E164"
            buf += ",tb1.G0E165 as tb1_G0E165"
            buf += ",tb1.G0E166 as tb1_G0E166"
            buf += ",tb1.G0E167 as tb1_G0E167"

            buf += ",tb1.G0E150_A as tb1_G0E150_A"
            buf += ",tb1.G0E151 as tb1_G0E151"
            buf += ",tb1.G0E152 as tb1_G0E152"
            buf += ",tb1.G0E153 as tb1_G0E153"
            buf += ",tb1.G0E154 as tb1_G0E154"
            buf += ",tb1.G0E155 as tb1_G0E155"
            buf += ",tb1.G0E021 as tb1_G0E021"
            buf += ",tb1.G0E022 as tb1_G0E022"
            buf += ",tb1.G0E023 as tb1_G0E023"
            buf += ",tb1.G0E024 as tb1_G0E024"
            buf += ",tb1.G0E025 as tb1_G0E025"
            buf += ",tb1.G0E156 as tb1_G0E156"
            buf += ",tb1.G0E157 as tb1_G0E157"
            buf += ",tb1.G0E026 as tb1_G0E026"
            buf += ",tb1.G0E027 as tb1_G0E027"
            buf += ",tb1.G0E028 as tb1_G0E028"
            buf += ",tb1.G0E183 as tb1_G0E183"
            buf += ",tb1.G0E029 as tb1_G0E029"
            buf += ",tb1.G0E030 as tb1_G0E030"
            buf += ",tb1.G0E031 as tb1_G0E031"
            buf += ",tb1.G0E032 as tb1_G0E032"
            buf += ",tb1.G0E033 as tb1_G0E033"
            buf += ",tb1.G0E034 as tb1_G0E034"
            buf += ",tb1.G0E035 as tb1_G0E035"
            buf += ",tb1.G0E135 as tb1_G0E135"
            buf += ",tb1.G0E036 as tb1_G0E036"
            buf += ",tb1.G0E037 as tb1_G0E037"
            buf += ",tb1.G0E038 as tb1_G0E038"
            buf += ",tb1.G0E039 as tb1_G0E039"
            buf += ",tb1.G0E040 as tb1_G0E040"
            buf += ",tb1.G0E041 as tb1_G0E041"
            buf += ",tb1.G0E042 as tb1_G0E042"
            buf += ",tb1.G0E043 as tb1_G0E043"
            buf += ",tb1.G0E177 as tb1_G0E177"
            buf += ",tb1.G0E136 as tb1_G0E136"
            buf += ",tb1.G0E044 as tb1_G0E044"
            buf += ",tb1.G0E184 as tb1_G0E184"
            buf += ",tb1.G0E045 as tb1_G0E045"
            buf += ",tb1.G0E046 as tb1_G0E046"
            buf += ",tb1.G0E047 as tb1_G0E047"
            buf += ",tb1.G0E048 as tb1_G0E048"
            buf += ",tb1.G0E049 as tb1_G0E049"
            buf += ",tb1.G0E050 as tb1_G0E050"
            buf += ",tb1.G0E051 as tb1_G0E051"
            buf += ",tb1.G0E052 as tb1_G0E052"
            buf += ",tb1.G0E137 as tb1_G0E137"
            buf += ",tb1.G0E054 as tb1_G0E054"
            buf += ",tb1.G0E055 as tb1_G0E055"
            buf += ",tb1.G0E056 as tb1_G0E056"
            buf += ",tb1.G0E057 as tb1_G0E057"
            buf += ",tb1.G0E058 as tb1_G0E058"
            buf += ",tb1.G0E138 as tb1_G0E138"
            buf += ",tb1.G0E060 as tb1_G0E060"
            buf += ",tb1.G0E061 as tb1_G0E061"
            buf += ",tb1.G0E062 as tb1_G0E062"
            buf += ",tb1.G0E063 as tb1_G0E063"
            buf += ",tb1.G0E064 as tb1_G0E064"
            buf += ",tb1.G0E139 as tb1_G0E139"
            buf += ",tb1.G0E066 as tb1_G0E066"
            buf += ",tb1.G0E067 as tb1_G0E067"
            buf += ",tb1.G0E068 as tb1_G0E068"
            buf += ",tb1.G0E069 as tb1_G0E069"
            buf += ",tb1.G0E070 as tb1_G0E070"
            buf += ",tb1.G0E071 as tb1_G0E071"
            buf += ",tb1.G0E072 as tb1_G0E072"
            buf += ",tb1.G0E073 as tb1_G0E073"
            buf += ",tb1.G0E074 as tb1_G0E074"
            buf += ",tb1.G0E075 as tb1_G0E075"
            buf += ",tb1.G0E076 as tb1_G0E076"
            buf += ",tb1.G0E077 as tb1_G0E077"
            buf += ",tb1.G0E078 as tb1_G0E078"
            buf += ",tb1.G0E079 as tb1_G0E079"
            buf += ",tb1.G0E080 as tb1_G0E080"
            buf += ",tb1.G0E081 as tb1_G0E081"
            buf += ",tb1.G0E082 as tb1_G0E082"
            buf += ",tb1.G0E083 as tb1_G0E083"
            buf += ",tb1.G0E084 as tb1_G0E084"
            buf += ",tb1.G0E085 as tb1_G0E085"
            buf += ",tb1.G0E086 as tb1_G0E086"
            buf += ",tb1.G0E087 as tb1_G0E087"
            buf += ",tb1.G0E088 as tb1_G0E088"
            buf += ",tb1.G0E089 as tb1_G0E089"
            buf += ",tb1.G0E090 as tb1_G0E090"
            buf += ",tb1.G0E178 as tb1_G0E178"
            buf += ",tb1.G0E179 as tb1_G0E179"
            buf += ",tb1.G0E180 as tb1_G0E180"
            buf += ",tb1.G0E181 as tb1_G0E181"
            buf += ",tb1.G0E182 as tb1_G0E182"
            buf += ",tb1.G0E140 as tb1_G0E140"
            buf += ",tb1.G0E141 as tb1_G0E141"
            buf += ",tb1.G0E142 as tb1_G0E142"
            buf += ",tb1.G0E143 as tb1_G0E143"
            buf += ",tb1.G0E144 as tb1_G0E144"
            buf += ",tb1.RITU01 as tb1_RITU01"
            buf += ",tb1.RITU02 as tb1_RITU02"
            buf += ",tb1.RITU03 as tb1_RITU03"
            buf += ",tb1.G0E148 as tb1_G0E148"
            buf += ",tb1.G0E149 as tb1_G0E149"
            buf += ",tb1.G0E150 as tb1_G0E150"
            buf += ",tb1.G0E147 as tb1_G0E147"
            buf += ",tb1.MSG101 as tb1_MSG101"
            buf += ",tb1.MSG102 as tb1_MSG102"
            buf += ",tb1.MSG103 as tb1_MSG103"

            ' Every recalculated value comes from this same table, and each row is written back to
            ' the row it was read from.
            buf += " from GETUE0 as tb1"
            buf += " "
            buf += " where tb1.NENDO >= '2018/01/01'"

            ' NENDO must equal gﾈﾝﾄﾞ exactly, which makes the lower bound on NENDO only an extra
            ' condition.
            buf += " and tb1.NENDO ='" & gﾈﾝﾄﾞ & "'"

            ' Both ends of the BETWEEN are gﾈﾝｹﾞﾂ, so only the single month equal to it is
            ' matched.
            buf += " and tb1.TUKI between '" & gﾈﾝｹﾞﾂ & "' and '" & gﾈﾝｹﾞﾂ & "'"
            buf += " and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString()
            ' gikbn1 is written into the SQL as a literal, so each OR branch turns on or off as a
            ' whole. With gikbn1 = 0 the first branch applies. With 1 the subquery branch applies.
            ' Any other value leaves both false, no rows match, and the method returns True
            ' without updating anything.
            buf += " and ((tb1.HCD = " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " and " & gikbn1.ToString() & " = 0)"
            ' The scalar subquery reads SEL for the current row's own TCD/HCD pair, so it must
            ' return at most one row for each pair, or the statement fails.
            buf += " or ((select SEL from 保険者マスタ where TCD = tb1.TCD and HCD = tb1.HCD) = 1 and " & gikbn1.ToString() & " = 1))"
            ' HCD is limited to the range 001–299 whichever branch was chosen.
            buf += " and tb1.HCD between 001 and 299;"

            ' dr stays open for the whole loop while each UPDATE is issued through db.ExecuteSql,
            ' so the reader and the updates run at the same time.
            dr = db.ExecuteSql2(buf)

            ' If nothing matches, the loop is skipped and the method still returns True.
            If dr.HasRows Then

                ' Only the detail values that feed a derived column are read into locals. The
                ' direct Decimal conversion means a DBNull in any of these columns throws, and
                ' that error is wrapped by the Catch.
                Dim G0E012 As Decimal
                Dim G0E016 As Decimal
                Dim G0E162 As Decimal

                Dim G0E156 As Decimal
                Dim G0E183 As Decimal
                Dim G0E029 As Decimal

                Dim G0E040 As Decimal
                Dim G0E041 As Decimal
                Dim G0E043 As Decimal
                Dim G0E177 As Decimal
                Dim G0E136 As Decimal
                Dim G0E184 As Decimal
                Dim G0E045 As Decimal
                Dim G0E046 As Decimal

                Dim G0E048 As Decimal
                Dim G0E049 As Decimal
                Dim G0E050 As Decimal
                Dim G0E051 As Decimal
                Dim G0E137 As Decimal

                Dim G0E054 As Decimal
                Dim G0E055 As Decimal
                Dim G0E056 As Decimal
                Dim G0E057 As Decimal
                Dim G0E138 As Decimal

                Dim G0E066 As Decimal
                Dim G0E067 As Decimal
                Dim G0E068 As Decimal
                Dim G0E069 As Decimal
                Dim G0E071 As Decimal
                Dim G0E072 As Decimal
                Dim G0E073 As Decimal
                Dim G0E074 As Decimal

                Dim G0E076 As Decimal
                Dim G0E077 As Decimal
                Dim G0E078 As Decimal
                Dim G0E079 As Decimal

                Dim G0E081 As Decimal
                Dim G0E082 As Decimal
                Dim G0E083 As Decimal
                Dim G0E084 As Decimal

                Dim G0E086 As Decimal
                Dim G0E087 As Decimal
                Dim G0E088 As Decimal
                Dim G0E089 As Decimal

                Dim G0E178 As Decimal
                Dim G0E179 As Decimal
                Dim G0E180 As Decimal
                Dim G0E181 As Decimal

                Dim G0E140 As Decimal
                Dim G0E141 As Decimal
                Dim G0E142 As Decimal
                Dim G0E143 As Decimal

                ' These three totals and 一般会計 are worked out again for each row from that row's
                ' values alone, so nothing carries over from one row to the next.
                Dim 総収益A As Decimal
                Dim 総費用B As Decimal
                Dim 収支C As Decimal

                Dim 一般会計 As Decimal
                Dim G0E060 As Decimal
                Dim G0E061 As Decimal
                Dim G0E139 As Decimal

                Dim MSG101 As String
                Dim MSG102 As String
                Dim MSG103 As String

                ' Each pass handles one GETUE0 row from start to finish: read, derive, then update
                ' by PKSEQ.
                While dr.Read
                    G0E012 = dr("tb1_G0E012")
                    G0E016 = dr("tb1_G0E016")
                    G0E162 = dr("tb1_G0E162")

                    G0E156 = dr("tb1_G0E156")
                    G0E183 = dr("tb1_G0E183")
                    G0E029 = dr("tb1_G0E029")

                    G0E040 = dr("tb1_G0E040")
                    G0E041 = dr("tb1_G0E041")
                    G0E043 = dr("tb1_G0E043")
                    G0E177 = dr("tb1_G0E177")
                    G0E136 = dr("tb1_G0E136")
                    G0E184 = dr("tb1_G0E184")
                    G0E045 = dr("tb1_G0E045")
                    G0E046 = dr("tb1_G0E046")

                    G0E048 = dr("tb1_G0E048")
                    G0E049 = dr("tb1_G0E049")
                    G0E050 = dr("tb1_G0E050")
                    G0E051 = dr("tb1_G0E051")
                    G0E137 = dr("tb1_G0E137")

                    G0E054 = dr("tb1_G0E054")
                    G0E055 = dr("tb1_G0E055")
                    G0E056 = dr("tb1_G0E056")
                    G0E057 = dr("tb1_G0E057")
                    G0E138 = dr("tb1_G0E138")

                    G0E066 = dr("tb1_G0E066")
                    G0E067 = dr("tb1_G0E067")
                    G0E068 = dr("tb1_G0E068")
                    G0E069 = dr("tb1_G0E069")
                    G0E071 = dr("tb1_G0E071")
                    G0E072 = dr("tb1_G0E072")
                    G0E073 = dr("tb1_G0E073")
                    G0E074 = dr("tb1_G0E074")

                    G0E076 = dr("tb1_G0E076")
                    G0E077 = dr("tb1_G0E077")
                    G0E078 = dr("tb1_G0E078")
                    G0E079 = dr("tb1_G0E079")

                    G0E081 = dr("tb1_G0E081")
                    G0E082 = dr("tb1_G0E082")
                    G0E083 = dr("tb1_G0E083")
                    G0E084 = dr("tb1_G0E084")

                    G0E086 = dr("tb1_G0E086")
                    G0E087 = dr("tb1_G0E087")
                    G0E088 = dr("tb1_G0E088")
                    G0E089 = dr("tb1_G0E089")

                    G0E178 = dr("tb1_G0E178")
                    G0E179 = dr("tb1_G0E179")
                    G0E180 = dr("tb1_G0E180")
                    G0E181 = dr("tb1_G0E181")

                    G0E140 = dr("tb1_G0E140")
                    G0E141 = dr("tb1_G0E141")
                    G0E142 = dr("tb1_G0E142")
                    G0E143 = dr("tb1_G0E143")

                    総収益A = G0E040 + G0E041
                    総費用B = 総収益A + G0E043 + G0E136 + G0E177
                    収支C = G0E048 - G0E049 - G0E051

                    一般会計 = G0E054 - G0E055 - G0E057
                    ' G0E060, G0E061 and G0E139 combine the two halves row by row (048/054,
                    ' 049/055, 137/138). RITU03 below is built on these combined values.
                    G0E060 = G0E048 + G0E054
                    G0E061 = G0E049 + G0E055
                    G0E139 = G0E137 + G0E138

                    ' Only the MSG columns are checked for DBNull, and a null becomes an empty
                    ' string.
                    MSG101 = If(IsDBNull(dr("tb1_MSG101")), "", dr("tb1_MSG101"))
                    MSG102 = If(IsDBNull(dr("tb1_MSG102")), "", dr("tb1_MSG102"))
                    MSG103 = If(IsDBNull(dr("tb1_MSG103")), "", dr("tb1_MSG103"))

                    ' The statement overwrites every listed column. Anything not derived below is
                    ' set to 0 on each run, so running it again gives the same result.
                    buf = "UPDATE GETUE0 SET "
                    buf += " G0E001 =  " & 0
                    buf += ",G0E002 =  " & 0
                    buf += ",G0E003 =  " & 0
                    buf += ",G0E005 =  " & 0
                    buf += ",G0E006 =  " & 0
                    buf += ",G0E007 =  " & 0
                    buf += ",G0E009 =  " & 0
                    buf += ",G0E010 =  " & 0
                    buf += ",G0E011 =  " & 0
                    buf += ",G0E013 =  " & 0
                    buf += ",G0E014 =  " & 0
                    buf += ",G0E015 =  " & 0
                    buf += ",G0E017 =  " & 0
                    buf += ",G0E018 =  " & 0
                    buf += ",G0E019 =  " & 0
                    ' G0E020 is written as the sum of G0E012 and G0E016, for example 120 + 30
                    ' gives 150.
                    buf += ",G0E020 =  " & G0E012 + G0E016
                    buf += ",G0E160 =  " & 0
                    buf += ",G0E161 =  " & 0
                    buf += ",G0E163 =  " & 0
                    buf += ",G0E164 =  " & 0
                    ' G0E165 copies G0E162 unchanged, while the other columns in this group are
                    ' cleared.
                    buf += ",G0E165 =  " & G0E162
                    buf += ",G0E166 =  " & 0
                    buf += ",G0E167 =  " & 0
                    buf += ",G0E150_A =  " & 0
                    buf += ",G0E151 =  " & 0
                    buf += ",G0E152 =  " & 0
                    buf += ",G0E153 =  " & 0
                    buf += ",G0E154 =  " & 0
                    buf += ",G0E155 =  " & 0
                    buf += ",G0E021 =  " & 0
                    buf += ",G0E022 =  " & 0
                    buf += ",G0E023 =  " & 0
                    buf += ",G0E024 =  " & 0
                    buf += ",G0E025 =  " & 0
                    buf += ",G0E157 =  " & 0
                    buf += ",G0E026 =  " & 0
                    buf += ",G0E027 =  " & 0
                    buf += ",G0E028 =  " & 0
                    ' G0E030 is the sum of three detail values: G0E156 + G0E183 + G0E029.
                    buf += ",G0E030 =  " & G0E156 + G0E183 + G0E029
                    buf += ",G0E031 =  " & 0
                    buf += ",G0E032 =  " & 0
                    buf += ",G0E033 =  " & 0
                    buf += ",G0E034 =  " & 0
                    buf += ",G0E035 =  " & 0
                    buf += ",G0E135 =  " & 0
                    buf += ",G0E036 =  " & 0
                    buf += ",G0E037 =  " & 0
                    buf += ",G0E038 =  " & 0
                    buf += ",G0E039 =  " & 0
                    ' G0E042 stores 総収益A (G0E040 + G0E041), and G0E044 stores 総費用B, which adds
                    ' G0E043, G0E136 and G0E177 on top of that sum.
                    buf += ",G0E042 =  " & 総収益A
                    buf += ",G0E044 =  " & 総費用B
                    ' G0E047 extends 総費用B with three more terms. For example, 総費用B 500 plus 10, 20
                    ' and 30 gives 560.
                    buf += ",G0E047 =  " & 総費用B + G0E184 + G0E045 + G0E046
                    ' G0E052 is G0E048 − G0E049 − G0E051. For example, 1000 − 600 − 100 gives 300.
                    buf += ",G0E052 =  " & 収支C
                    ' G0E058 follows the same pattern for the other half: G0E054 − G0E055 −
                    ' G0E057.
                    buf += ",G0E058 =  " & 一般会計
                    buf += ",G0E060 =  " & G0E060
                    buf += ",G0E061 =  " & G0E061
                    ' G0E062 and G0E063 add the matching columns of the two halves, in the same
                    ' way as G0E060 and G0E061.
                    buf += ",G0E062 =  " & G0E050 + G0E056
                    buf += ",G0E063 =  " & G0E051 + G0E057
                    ' G0E064 is the sum of the two balances. For example, 収支C 300 plus 一般会計 −50
                    ' gives 250.
                    buf += ",G0E064 =  " & 収支C + 一般会計
                    buf += ",G0E139 =  " & G0E139
                    ' Each of these seven lines applies the same four-term rule, a − b + c + d, to
                    ' its own group. For example, 100 − 30 + 20 + 10 gives 100.
                    buf += ",G0E070 =  " & G0E066 - G0E067 + G0E068 + G0E069
                    buf += ",G0E075 =  " & G0E071 - G0E072 + G0E073 + G0E074
                    buf += ",G0E080 =  " & G0E076 - G0E077 + G0E078 + G0E079
                    buf += ",G0E085 =  " & G0E081 - G0E082 + G0E083 + G0E084
                    buf += ",G0E090 =  " & G0E086 - G0E087 + G0E088 + G0E089
                    buf += ",G0E182 =  " & G0E178 - G0E179 + G0E180 + G0E181
                    buf += ",G0E144 =  " & G0E140 - G0E141 + G0E142 + G0E143
                    ' RITU01 = G0E049 / (G0E048 − G0E137) × 100, rounded through cm.Round(…, 2,
                    ' 0). A zero denominator gives 0 instead of a division error. If the rounded
                    ' ratio is above 999.99, 999.99 is stored instead. For example, 50 / (300 −
                    ' 100) × 100 gives 25.00.
                    buf += ",RITU01 =  " & cm.Round(If(G0E048 - G0E137 = 0, 0, If(cm.Round(G0E049 / (G0E048 - G0E137) * 100, 2, 0) > 999.99, 999.99, G0E049 / (G0E048 - G0E137) * 100)), 2, 0)
                    ' RITU02 applies the same rule to the second half: G0E055 / (G0E054 − G0E138)
                    ' × 100, with the same zero check and the same 999.99 cap.
                    buf += ",RITU02 =  " & cm.Round(If(G0E054 - G0E138 = 0, 0, If(cm.Round(G0E055 / (G0E054 - G0E138) * 100, 2, 0) > 999.99, 999.99, G0E055 / (G0E054 - G0E138) * 100)), 2, 0)
                    ' RITU03 applies the same rule to the combined values computed earlier in the
                    ' loop: G0E061 / (G0E060 − G0E139) × 100.
                    buf += ",RITU03 =  " & cm.Round(If(G0E060 - G0E139 = 0, 0, If(cm.Round(G0E061 / (G0E060 - G0E139) * 100, 2, 0) > 999.99, 999.99, G0E061 / (G0E060 - G0E139) * 100)), 2, 0)
                    ' PKSEQ from the row just read picks out the single row to update.
                    buf += " where PKSEQ = " & dr("tb1_PKSEQ")
                    buf += ";"
                    ' Each row is sent as its own statement. If one row fails, the updates already
                    ' made stay in place and the exception ends the loop.
                    db.ExecuteSql(buf)

                End While
            End If

            ' This is reached only after the reader has been used up without an error.
            ret = True

        Catch ex As Exception
            ' The wrapper adds the method name in front of the message and keeps the original as
            ' InnerException, so the caller can trace where the failure happened.
            Throw New Exception("GE0更6 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if building the query or calling ExecuteSql2 fails, so it is
            ' disposed only when it was actually created.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' On the normal path this is always True, because the failure path throws instead of
        ' returning.
        Return ret
    End Function
End Class
