' Recomputes derived figures in JISY05 rows and writes each row back in place. J04更 builds one
' SELECT from the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus its gikbn1 argument, and
' reads the matching rows through an OdbcDataReader. For each row it takes twenty-slot groups of
' stored inputs and works out per-slot products, which it rounds. It then forms row totals and a
' ratio, and issues one UPDATE keyed on PKSEQ that rewrites every selected column. The globals and
' db must be ready before the call, because the query text is assembled from them. Any failure is
' rethrown with the method name prepended, and the reader is disposed in every case.
Partial Public Class ClsKousin


#Region "入力チェックリスト"

    ''' <summary>
    ''' gikbn1 selects which rows are processed. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' qualify. With 1, rows qualify when the 保険者マスタ entry with the same TCD and HCD has SEL = 1.
    ''' Any other value satisfies neither branch of the WHERE clause, so nothing is read and the
    ''' function still returns True. In all modes only HCD values from 300 to 887 inclusive are
    ''' touched.
    ''' </summary>
    Public Function J04更(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether a reader was ever obtained, for
        ' example when building or running the query throws before dr is assigned.
        Dim dr As System.Data.Odbc.OdbcDataReader = Nothing
        ' Holds the SELECT text first, then is overwritten inside the loop with each row's UPDATE.
        ' The SELECT is already executed by then, so reusing the variable does not affect the open
        ' reader.
        Dim recStr As String

        ' The twenty salrate values are declared outside the loop, but each row assigns all twenty
        ' before any is used, so no value carries over from one row to the next.
        Dim salrate_1 As Decimal
        Dim salrate_2 As Decimal
        Dim salrate_3 As Decimal
        Dim salrate_4 As Decimal
        Dim salrate_5 As Decimal
        Dim salrate_6 As Decimal
        Dim salrate_7 As Decimal
        Dim salrate_8 As Decimal
        Dim salrate_9 As Decimal
        Dim salrate_10 As Decimal
        Dim salrate_11 As Decimal
        Dim salrate_12 As Decimal
        Dim salrate_13 As Decimal
        Dim salrate_14 As Decimal
        Dim salrate_15 As Decimal
        Dim salrate_16 As Decimal
        Dim salrate_17 As Decimal
        Dim salrate_18 As Decimal
        Dim salrate_19 As Decimal
        Dim salrate_20 As Decimal

        ' The default only matters on paths that never reach the True assignment, and those paths
        ' all leave through the rethrow in Catch. A caller therefore either gets True or an
        ' exception.
        J04更 = False

        ' Every column is aliased with a tb1_ prefix, and all later dr("tb1_...") lookups use
        ' those aliases. Changing an alias here without changing its lookup makes the reader throw
        ' for that field name.
        recStr = "select "
        recStr += " tb1.PKSEQ as tb1_PKSEQ"
        recStr += ",tb1.NENDO as tb1_NENDO"
        recStr += ",tb1.TUKI as tb1_TUKI"
        recStr += ",tb1.TCD as tb1_TCD"
        recStr += ",tb1.HCD as tb1_HCD"
        recStr += ",tb1.DIV as tb1_DIV"
        recStr += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The slot columns come in groups of twenty, numbered 01 to 20 in the last two digits. The
        ' preceding two digits, 10 through 19, give the group. J0010xx is one of the text groups
        ' that is only copied back.
        recStr += ",tb1.J001001 as tb1_J001001"
        recStr += ",tb1.J001002 as tb1_J001002"
        recStr += ",tb1.J001003 as tb1_J001003"
        recStr += ",tb1.J001004 as tb1_J001004"
        recStr += ",tb1.J001005 as tb1_J001005"
        recStr += ",tb1.J001006 as tb1_J001006"
        recStr += ",tb1.J001007 as tb1_J001007"
        recStr += ",tb1.J001008 as tb1_J001008"
        recStr += ",tb1.J001009 as tb1_J001009"
        recStr += ",tb1.J001010 as tb1_J001010"
        recStr += ",tb1.J001011 as tb1_J001011"
        recStr += ",tb1.J001012 as tb1_J001012"
        recStr += ",tb1.J001013 as tb1_J001013"
        recStr += ",tb1.J001014 as tb1_J001014"
        recStr += ",tb1.J001015 as tb1_J001015"
        recStr += ",tb1.J001016 as tb1_J001016"
        recStr += ",tb1.J001017 as tb1_J001017"
        recStr += ",tb1.J001018 as tb1_J001018"
        recStr += ",tb1.J001019 as tb1_J001019"
        recStr += ",tb1.J001020 as tb1_J001020"
        ' J0011xx are numeric and are summed per row into J0211.
        recStr += ",tb1.J001101 as tb1_J001101"
        recStr += ",tb1.J001102 as tb1_J001102"
        recStr += ",tb1.J001103 as tb1_J001103"
        recStr += ",tb1.J001104 as tb1_J001104"
        recStr += ",tb1.J001105 as tb1_J001105"
        recStr += ",tb1.J001106 as tb1_J001106"
        recStr += ",tb1.J001107 as tb1_J001107"
        recStr += ",tb1.J001108 as tb1_J001108"
        recStr += ",tb1.J001109 as tb1_J001109"
        recStr += ",tb1.J001110 as tb1_J001110"
        recStr += ",tb1.J001111 as tb1_J001111"
        recStr += ",tb1.J001112 as tb1_J001112"
        recStr += ",tb1.J001113 as tb1_J001113"
        recStr += ",tb1.J001114 as tb1_J001114"
        recStr += ",tb1.J001115 as tb1_J001115"
        recStr += ",tb1.J001116 as tb1_J001116"
        recStr += ",tb1.J001117 as tb1_J001117"
        recStr += ",tb1.J001118 as tb1_J001118"
        recStr += ",tb1.J001119 as tb1_J001119"
        recStr += ",tb1.J001120 as tb1_J001120"
        ' J0012xx and the following J0013xx are text groups that are read and written back
        ' unchanged, apart from NULL becoming an empty string.
        recStr += ",tb1.J001201 as tb1_J001201"
        recStr += ",tb1.J001202 as tb1_J001202"
        recStr += ",tb1.J001203 as tb1_J001203"
        recStr += ",tb1.J001204 as tb1_J001204"
        recStr += ",tb1.J001205 as tb1_J001205"
        recStr += ",tb1.J001206 as tb1_J001206"
        recStr += ",tb1.J001207 as tb1_J001207"
        recStr += ",tb1.J001208 as tb1_J001208"
        recStr += ",tb1.J001209 as tb1_J001209"
        recStr += ",tb1.J001210 as tb1_J001210"
        recStr += ",tb1.J001211 as tb1_J001211"
        recStr += ",tb1.J001212 as tb1_J001212"
        recStr += ",tb1.J001213 as tb1_J001213"
        recStr += ",tb1.J001214 as tb1_J001214"
        recStr += ",tb1.J001215 as tb1_J001215"
        recStr += ",tb1.J001216 as tb1_J001216"
        recStr += ",tb1.J001217 as tb1_J001217"
        recStr += ",tb1.J001218 as tb1_J001218"
        recStr += ",tb1.J001219 as tb1_J001219"
        recStr += ",tb1.J001220 as tb1_J001220"
        recStr += ",tb1.J001301 as tb1_J001301"
        recStr += ",tb1.J001302 as tb1_J001302"
        recStr += ",tb1.J001303 as tb1_J001303"
        recStr += ",tb1.J001304 as tb1_J001304"
        recStr += ",tb1.J001305 as tb1_J001305"
        recStr += ",tb1.J001306 as tb1_J001306"
        recStr += ",tb1.J001307 as tb1_J001307"
        recStr += ",tb1.J001308 as tb1_J001308"
        recStr += ",tb1.J001309 as tb1_J001309"
        recStr += ",tb1.J001310 as tb1_J001310"
        recStr += ",tb1.J001311 as tb1_J001311"
        recStr += ",tb1.J001312 as tb1_J001312"
        recStr += ",tb1.J001313 as tb1_J001313"
        recStr += ",tb1.J001314 as tb1_J001314"
        recStr += ",tb1.J001315 as tb1_J001315"
        recStr += ",tb1.J001316 as tb1_J001316"
        recStr += ",tb1.J001317 as tb1_J001317"
        recStr += ",tb1.J001318 as tb1_J001318"
        recStr += ",tb1.J001319 as tb1_J001319"
        recStr += ",tb1.J001320 as tb1_J001320"
        ' J0014xx are numeric and are multiplied slot by slot with J0016xx to produce J0017xx.
        recStr += ",tb1.J001401 as tb1_J001401"
        recStr += ",tb1.J001402 as tb1_J001402"
        recStr += ",tb1.J001403 as tb1_J001403"
        recStr += ",tb1.J001404 as tb1_J001404"
        recStr += ",tb1.J001405 as tb1_J001405"
        recStr += ",tb1.J001406 as tb1_J001406"
        recStr += ",tb1.J001407 as tb1_J001407"
        recStr += ",tb1.J001408 as tb1_J001408"
        recStr += ",tb1.J001409 as tb1_J001409"
        recStr += ",tb1.J001410 as tb1_J001410"
        recStr += ",tb1.J001411 as tb1_J001411"
        recStr += ",tb1.J001412 as tb1_J001412"
        recStr += ",tb1.J001413 as tb1_J001413"
        recStr += ",tb1.J001414 as tb1_J001414"
        recStr += ",tb1.J001415 as tb1_J001415"
        recStr += ",tb1.J001416 as tb1_J001416"
        recStr += ",tb1.J001417 as tb1_J001417"
        recStr += ",tb1.J001418 as tb1_J001418"
        recStr += ",tb1.J001419 as tb1_J001419"
        recStr += ",tb1.J001420 as tb1_J001420"
        ' J0015xx is another text group that is passed through unchanged.
        recStr += ",tb1.J001501 as tb1_J001501"
        recStr += ",tb1.J001502 as tb1_J001502"
        recStr += ",tb1.J001503 as tb1_J001503"
        recStr += ",tb1.J001504 as tb1_J001504"
        recStr += ",tb1.J001505 as tb1_J001505"
        recStr += ",tb1.J001506 as tb1_J001506"
        recStr += ",tb1.J001507 as tb1_J001507"
        recStr += ",tb1.J001508 as tb1_J001508"
        recStr += ",tb1.J001509 as tb1_J001509"
        recStr += ",tb1.J001510 as tb1_J001510"
        recStr += ",tb1.J001511 as tb1_J001511"
        recStr += ",tb1.J001512 as tb1_J001512"
        recStr += ",tb1.J001513 as tb1_J001513"
        recStr += ",tb1.J001514 as tb1_J001514"
        recStr += ",tb1.J001515 as tb1_J001515"
        recStr += ",tb1.J001516 as tb1_J001516"
        recStr += ",tb1.J001517 as tb1_J001517"
        recStr += ",tb1.J001518 as tb1_J001518"
        recStr += ",tb1.J001519 as tb1_J001519"
        recStr += ",tb1.J001520 as tb1_J001520"
        ' J0016xx is the numeric factor shared by both per-slot products. It is rounded to one
        ' decimal on read, and the rounded value is also what gets stored back.
        recStr += ",tb1.J001601 as tb1_J001601"
        recStr += ",tb1.J001602 as tb1_J001602"
        recStr += ",tb1.J001603 as tb1_J001603"
        recStr += ",tb1.J001604 as tb1_J001604"
        recStr += ",tb1.J001605 as tb1_J001605"
        recStr += ",tb1.J001606 as tb1_J001606"
        recStr += ",tb1.J001607 as tb1_J001607"
        recStr += ",tb1.J001608 as tb1_J001608"
        recStr += ",tb1.J001609 as tb1_J001609"
        recStr += ",tb1.J001610 as tb1_J001610"
        recStr += ",tb1.J001611 as tb1_J001611"
        recStr += ",tb1.J001612 as tb1_J001612"
        recStr += ",tb1.J001613 as tb1_J001613"
        recStr += ",tb1.J001614 as tb1_J001614"
        recStr += ",tb1.J001615 as tb1_J001615"
        recStr += ",tb1.J001616 as tb1_J001616"
        recStr += ",tb1.J001617 as tb1_J001617"
        recStr += ",tb1.J001618 as tb1_J001618"
        recStr += ",tb1.J001619 as tb1_J001619"
        recStr += ",tb1.J001620 as tb1_J001620"
        ' J0017xx are selected but never read from the reader. The UPDATE replaces them with
        ' freshly computed salrate values.
        recStr += ",tb1.J001701 as tb1_J001701"
        recStr += ",tb1.J001702 as tb1_J001702"
        recStr += ",tb1.J001703 as tb1_J001703"
        recStr += ",tb1.J001704 as tb1_J001704"
        recStr += ",tb1.J001705 as tb1_J001705"
        recStr += ",tb1.J001706 as tb1_J001706"
        recStr += ",tb1.J001707 as tb1_J001707"
        recStr += ",tb1.J001708 as tb1_J001708"
        recStr += ",tb1.J001709 as tb1_J001709"
        recStr += ",tb1.J001710 as tb1_J001710"
        recStr += ",tb1.J001711 as tb1_J001711"
        recStr += ",tb1.J001712 as tb1_J001712"
        recStr += ",tb1.J001713 as tb1_J001713"
        recStr += ",tb1.J001714 as tb1_J001714"
        recStr += ",tb1.J001715 as tb1_J001715"
        recStr += ",tb1.J001716 as tb1_J001716"
        recStr += ",tb1.J001717 as tb1_J001717"
        recStr += ",tb1.J001718 as tb1_J001718"
        recStr += ",tb1.J001719 as tb1_J001719"
        recStr += ",tb1.J001720 as tb1_J001720"
        ' J0018xx are numeric and are multiplied with J0016xx to give J0019xx.
        recStr += ",tb1.J001801 as tb1_J001801"
        recStr += ",tb1.J001802 as tb1_J001802"
        recStr += ",tb1.J001803 as tb1_J001803"
        recStr += ",tb1.J001804 as tb1_J001804"
        recStr += ",tb1.J001805 as tb1_J001805"
        recStr += ",tb1.J001806 as tb1_J001806"
        recStr += ",tb1.J001807 as tb1_J001807"
        recStr += ",tb1.J001808 as tb1_J001808"
        recStr += ",tb1.J001809 as tb1_J001809"
        recStr += ",tb1.J001810 as tb1_J001810"
        recStr += ",tb1.J001811 as tb1_J001811"
        recStr += ",tb1.J001812 as tb1_J001812"
        recStr += ",tb1.J001813 as tb1_J001813"
        recStr += ",tb1.J001814 as tb1_J001814"
        recStr += ",tb1.J001815 as tb1_J001815"
        recStr += ",tb1.J001816 as tb1_J001816"
        recStr += ",tb1.J001817 as tb1_J001817"
        recStr += ",tb1.J001818 as tb1_J001818"
        recStr += ",tb1.J001819 as tb1_J001819"
        recStr += ",tb1.J001820 as tb1_J001820"
        ' Like J0017xx, the J0019xx columns are only outputs. Their stored values are ignored and
        ' overwritten with the salevy results.
        recStr += ",tb1.J001901 as tb1_J001901"
        recStr += ",tb1.J001902 as tb1_J001902"
        recStr += ",tb1.J001903 as tb1_J001903"
        recStr += ",tb1.J001904 as tb1_J001904"
        recStr += ",tb1.J001905 as tb1_J001905"
        recStr += ",tb1.J001906 as tb1_J001906"
        recStr += ",tb1.J001907 as tb1_J001907"
        recStr += ",tb1.J001908 as tb1_J001908"
        recStr += ",tb1.J001909 as tb1_J001909"
        recStr += ",tb1.J001910 as tb1_J001910"
        recStr += ",tb1.J001911 as tb1_J001911"
        recStr += ",tb1.J001912 as tb1_J001912"
        recStr += ",tb1.J001913 as tb1_J001913"
        recStr += ",tb1.J001914 as tb1_J001914"
        recStr += ",tb1.J001915 as tb1_J001915"
        recStr += ",tb1.J001916 as tb1_J001916"
        recStr += ",tb1.J001917 as tb1_J001917"
        recStr += ",tb1.J001918 as tb1_J001918"
        recStr += ",tb1.J001919 as tb1_J001919"
        recStr += ",tb1.J001920 as tb1_J001920"
        ' J0210 is an input that is kept as is and serves as the divisor for J0220. J0211, J0217,
        ' J0219 and J0220 are outputs recomputed from the slot groups.
        recStr += ",tb1.J0210 as tb1_J0210"
        recStr += ",tb1.J0211 as tb1_J0211"
        recStr += ",tb1.J0217 as tb1_J0217"
        recStr += ",tb1.J0219 as tb1_J0219"
        recStr += ",tb1.J0220 as tb1_J0220"

        recStr += " from JISY05 as tb1"


        ' NENDO is compared as a quoted string literal. TCD and HCD are compared as bare numbers
        ' built with ToString, so those globals must hold numeric values.
        recStr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        recStr += " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The outer parentheses bind the two alternatives together so the NENDO, TCD and HCD-range
        ' conditions apply to both. Removing them would let the OR escape those filters.
        recStr += " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' Inlining gikbn1 turns each branch into a constant test. For example, with gikbn1 = 1 the
        ' first branch becomes "1 = 0" and is always false, leaving only the SEL check. The scalar
        ' subquery yields NULL when no 保険者マスタ row matches, and NULL = 1 is not true, so such rows
        ' are skipped.
        recStr += " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' BETWEEN is inclusive, so HCD 300 and HCD 887 themselves are included. This range limit
        ' applies whichever gikbn1 branch matched.
        recStr += " and  tb1.HCD between 300 and 887 "

        Try

            ' The query result is held in dr, which the loop reads row by row and the Finally
            ' block disposes.
            dr = db.ExecuteSql2(recStr)

            ' With no matching rows the loop is skipped, nothing is updated, and the method still
            ' reaches the True assignment.
            If dr.HasRows Then
                ' Each row read produces exactly one UPDATE for that row's PKSEQ, issued before
                ' the next row is read.
                Do While dr.Read

                    ' CType to Decimal throws InvalidCastException on a DBNull value. All numeric
                    ' columns read this way must therefore be non-null, unlike the text columns
                    ' further down, which map NULL to an empty string.
                    Dim J001101 As Decimal = CType(dr("tb1_J001101"), Decimal)
                    Dim J001102 As Decimal = CType(dr("tb1_J001102"), Decimal)
                    Dim J001103 As Decimal = CType(dr("tb1_J001103"), Decimal)
                    Dim J001104 As Decimal = CType(dr("tb1_J001104"), Decimal)
                    Dim J001105 As Decimal = CType(dr("tb1_J001105"), Decimal)
                    Dim J001106 As Decimal = CType(dr("tb1_J001106"), Decimal)
                    Dim J001107 As Decimal = CType(dr("tb1_J001107"), Decimal)
                    Dim J001108 As Decimal = CType(dr("tb1_J001108"), Decimal)
                    Dim J001109 As Decimal = CType(dr("tb1_J001109"), Decimal)
                    Dim J001110 As Decimal = CType(dr("tb1_J001110"), Decimal)
                    Dim J001111 As Decimal = CType(dr("tb1_J001111"), Decimal)
                    Dim J001112 As Decimal = CType(dr("tb1_J001112"), Decimal)
                    Dim J001113 As Decimal = CType(dr("tb1_J001113"), Decimal)
                    Dim J001114 As Decimal = CType(dr("tb1_J001114"), Decimal)
                    Dim J001115 As Decimal = CType(dr("tb1_J001115"), Decimal)
                    Dim J001116 As Decimal = CType(dr("tb1_J001116"), Decimal)
                    Dim J001117 As Decimal = CType(dr("tb1_J001117"), Decimal)
                    Dim J001118 As Decimal = CType(dr("tb1_J001118"), Decimal)
                    Dim J001119 As Decimal = CType(dr("tb1_J001119"), Decimal)
                    Dim J001120 As Decimal = CType(dr("tb1_J001120"), Decimal)

                    ' J0014xx are taken as stored, with no rounding, before being multiplied by
                    ' the rounded J0016xx factors.
                    Dim J001401 As Decimal = CType(dr("tb1_J001401"), Decimal)
                    Dim J001402 As Decimal = CType(dr("tb1_J001402"), Decimal)
                    Dim J001403 As Decimal = CType(dr("tb1_J001403"), Decimal)
                    Dim J001404 As Decimal = CType(dr("tb1_J001404"), Decimal)
                    Dim J001405 As Decimal = CType(dr("tb1_J001405"), Decimal)
                    Dim J001406 As Decimal = CType(dr("tb1_J001406"), Decimal)
                    Dim J001407 As Decimal = CType(dr("tb1_J001407"), Decimal)
                    Dim J001408 As Decimal = CType(dr("tb1_J001408"), Decimal)
                    Dim J001409 As Decimal = CType(dr("tb1_J001409"), Decimal)
                    Dim J001410 As Decimal = CType(dr("tb1_J001410"), Decimal)
                    Dim J001411 As Decimal = CType(dr("tb1_J001411"), Decimal)
                    Dim J001412 As Decimal = CType(dr("tb1_J001412"), Decimal)
                    Dim J001413 As Decimal = CType(dr("tb1_J001413"), Decimal)
                    Dim J001414 As Decimal = CType(dr("tb1_J001414"), Decimal)
                    Dim J001415 As Decimal = CType(dr("tb1_J001415"), Decimal)
                    Dim J001416 As Decimal = CType(dr("tb1_J001416"), Decimal)
                    Dim J001417 As Decimal = CType(dr("tb1_J001417"), Decimal)
                    Dim J001418 As Decimal = CType(dr("tb1_J001418"), Decimal)
                    Dim J001419 As Decimal = CType(dr("tb1_J001419"), Decimal)
                    Dim J001420 As Decimal = CType(dr("tb1_J001420"), Decimal)

                    ' This uses banker's rounding to one decimal. For example, 2.25 becomes 2.2
                    ' and 2.35 becomes 2.4. The rounding happens before both products below, so
                    ' every product uses the one-decimal factor.
                    Dim J001601 As Decimal = Math.Round(CType(dr("tb1_J001601"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001602 As Decimal = Math.Round(CType(dr("tb1_J001602"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001603 As Decimal = Math.Round(CType(dr("tb1_J001603"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001604 As Decimal = Math.Round(CType(dr("tb1_J001604"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001605 As Decimal = Math.Round(CType(dr("tb1_J001605"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001606 As Decimal = Math.Round(CType(dr("tb1_J001606"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001607 As Decimal = Math.Round(CType(dr("tb1_J001607"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001608 As Decimal = Math.Round(CType(dr("tb1_J001608"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001609 As Decimal = Math.Round(CType(dr("tb1_J001609"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001610 As Decimal = Math.Round(CType(dr("tb1_J001610"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001611 As Decimal = Math.Round(CType(dr("tb1_J001611"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001612 As Decimal = Math.Round(CType(dr("tb1_J001612"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001613 As Decimal = Math.Round(CType(dr("tb1_J001613"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001614 As Decimal = Math.Round(CType(dr("tb1_J001614"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001615 As Decimal = Math.Round(CType(dr("tb1_J001615"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001616 As Decimal = Math.Round(CType(dr("tb1_J001616"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001617 As Decimal = Math.Round(CType(dr("tb1_J001617"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001618 As Decimal = Math.Round(CType(dr("tb1_J001618"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001619 As Decimal = Math.Round(CType(dr("tb1_J001619"), Decimal), 1, MidpointRounding.ToEven)
                    Dim J001620 As Decimal = Math.Round(CType(dr("tb1_J001620"), Decimal), 1, MidpointRounding.ToEven)

                    ' salrate_n = J0014n × J0016n ÷ 12, rounded to two decimals with ToEven. For
                    ' example, J001401 = 1234 and J001601 = 5.5 give 6787 ÷ 12 = 565.58333…, which
                    ' rounds to 565.58. The division is done in Decimal, so no floating-point
                    ' error enters before the rounding.
                    salrate_1 = Math.Round(J001401 * J001601 / 12, 2, MidpointRounding.ToEven)
                    salrate_2 = Math.Round(J001402 * J001602 / 12, 2, MidpointRounding.ToEven)
                    salrate_3 = Math.Round(J001403 * J001603 / 12, 2, MidpointRounding.ToEven)
                    salrate_4 = Math.Round(J001404 * J001604 / 12, 2, MidpointRounding.ToEven)
                    salrate_5 = Math.Round(J001405 * J001605 / 12, 2, MidpointRounding.ToEven)
                    salrate_6 = Math.Round(J001406 * J001606 / 12, 2, MidpointRounding.ToEven)
                    salrate_7 = Math.Round(J001407 * J001607 / 12, 2, MidpointRounding.ToEven)
                    salrate_8 = Math.Round(J001408 * J001608 / 12, 2, MidpointRounding.ToEven)
                    salrate_9 = Math.Round(J001409 * J001609 / 12, 2, MidpointRounding.ToEven)
                    salrate_10 = Math.Round(J001410 * J001610 / 12, 2, MidpointRounding.ToEven)
                    salrate_11 = Math.Round(J001411 * J001611 / 12, 2, MidpointRounding.ToEven)
                    salrate_12 = Math.Round(J001412 * J001612 / 12, 2, MidpointRounding.ToEven)
                    salrate_13 = Math.Round(J001413 * J001613 / 12, 2, MidpointRounding.ToEven)
                    salrate_14 = Math.Round(J001414 * J001614 / 12, 2, MidpointRounding.ToEven)
                    salrate_15 = Math.Round(J001415 * J001615 / 12, 2, MidpointRounding.ToEven)
                    salrate_16 = Math.Round(J001416 * J001616 / 12, 2, MidpointRounding.ToEven)
                    salrate_17 = Math.Round(J001417 * J001617 / 12, 2, MidpointRounding.ToEven)
                    salrate_18 = Math.Round(J001418 * J001618 / 12, 2, MidpointRounding.ToEven)
                    salrate_19 = Math.Round(J001419 * J001619 / 12, 2, MidpointRounding.ToEven)
                    salrate_20 = Math.Round(J001420 * J001620 / 12, 2, MidpointRounding.ToEven)

                    ' J0018xx are read without rounding and are also written back unchanged.
                    Dim J001801 As Decimal = CType(dr("tb1_J001801"), Decimal)
                    Dim J001802 As Decimal = CType(dr("tb1_J001802"), Decimal)
                    Dim J001803 As Decimal = CType(dr("tb1_J001803"), Decimal)
                    Dim J001804 As Decimal = CType(dr("tb1_J001804"), Decimal)
                    Dim J001805 As Decimal = CType(dr("tb1_J001805"), Decimal)
                    Dim J001806 As Decimal = CType(dr("tb1_J001806"), Decimal)
                    Dim J001807 As Decimal = CType(dr("tb1_J001807"), Decimal)
                    Dim J001808 As Decimal = CType(dr("tb1_J001808"), Decimal)
                    Dim J001809 As Decimal = CType(dr("tb1_J001809"), Decimal)
                    Dim J001810 As Decimal = CType(dr("tb1_J001810"), Decimal)
                    Dim J001811 As Decimal = CType(dr("tb1_J001811"), Decimal)
                    Dim J001812 As Decimal = CType(dr("tb1_J001812"), Decimal)
                    Dim J001813 As Decimal = CType(dr("tb1_J001813"), Decimal)
                    Dim J001814 As Decimal = CType(dr("tb1_J001814"), Decimal)
                    Dim J001815 As Decimal = CType(dr("tb1_J001815"), Decimal)
                    Dim J001816 As Decimal = CType(dr("tb1_J001816"), Decimal)
                    Dim J001817 As Decimal = CType(dr("tb1_J001817"), Decimal)
                    Dim J001818 As Decimal = CType(dr("tb1_J001818"), Decimal)
                    Dim J001819 As Decimal = CType(dr("tb1_J001819"), Decimal)
                    Dim J001820 As Decimal = CType(dr("tb1_J001820"), Decimal)

                    ' salevy_19nn = J0016n × J0018n rounded to a whole number, with halves rounded
                    ' away from zero rather than to even. For example, 5.5 × 3 = 16.5 gives 17
                    ' here, whereas ToEven would give 16. The mode differs from the salrate
                    ' calculation, so keep each as it is when changing either.
                    Dim salevy_1901 As Decimal = Math.Round(J001601 * J001801, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1902 As Decimal = Math.Round(J001602 * J001802, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1903 As Decimal = Math.Round(J001603 * J001803, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1904 As Decimal = Math.Round(J001604 * J001804, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1905 As Decimal = Math.Round(J001605 * J001805, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1906 As Decimal = Math.Round(J001606 * J001806, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1907 As Decimal = Math.Round(J001607 * J001807, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1908 As Decimal = Math.Round(J001608 * J001808, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1909 As Decimal = Math.Round(J001609 * J001809, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1910 As Decimal = Math.Round(J001610 * J001810, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1911 As Decimal = Math.Round(J001611 * J001811, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1912 As Decimal = Math.Round(J001612 * J001812, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1913 As Decimal = Math.Round(J001613 * J001813, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1914 As Decimal = Math.Round(J001614 * J001814, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1915 As Decimal = Math.Round(J001615 * J001815, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1916 As Decimal = Math.Round(J001616 * J001816, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1917 As Decimal = Math.Round(J001617 * J001817, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1918 As Decimal = Math.Round(J001618 * J001818, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1919 As Decimal = Math.Round(J001619 * J001819, 0, MidpointRounding.AwayFromZero)
                    Dim salevy_1920 As Decimal = Math.Round(J001620 * J001820, 0, MidpointRounding.AwayFromZero)


                    ' Read only to be stored back unchanged and to serve as the divisor for J0220.
                    Dim J0210 As Decimal = CType(dr("tb1_J0210"), Decimal)

                    ' J0211 is the plain sum of the twenty J0011xx values, with no rounding. For
                    ' example, twenty slots of 2.25 give 45.00.
                    Dim J0211 As Decimal = J001101 + J001102 + J001103 + J001104 + J001105 + J001106 + J001107 + J001108 + J001109 + J001110 + J001111 + J001112 + J001113 + J001114 + J001115 + J001116 + J001117 + J001118 + J001119 + J001120

                    ' A NULL text value becomes an empty string, and each single quote is doubled
                    ' so the value can sit inside a quoted SQL literal. For example, a'b becomes
                    ' a''b. As a result, NULL text columns are stored back as empty strings rather
                    ' than NULL.
                    Dim J001001 As String = CStr(If(IsDBNull(dr("tb1_J001001")), "", dr("tb1_J001001"))).Replace("'", "''")
                    Dim J001002 As String = CStr(If(IsDBNull(dr("tb1_J001002")), "", dr("tb1_J001002"))).Replace("'", "''")
                    Dim J001003 As String = CStr(If(IsDBNull(dr("tb1_J001003")), "", dr("tb1_J001003"))).Replace("'", "''")
                    Dim J001004 As String = CStr(If(IsDBNull(dr("tb1_J001004")), "", dr("tb1_J001004"))).Replace("'", "''")
                    Dim J001005 As String = CStr(If(IsDBNull(dr("tb1_J001005")), "", dr("tb1_J001005"))).Replace("'", "''")
                    Dim J001006 As String = CStr(If(IsDBNull(dr("tb1_J001006")), "", dr("tb1_J001006"))).Replace("'", "''")
                    Dim J001007 As String = CStr(If(IsDBNull(dr("tb1_J001007")), "", dr("tb1_J001007"))).Replace("'", "''")
                    Dim J001008 As String = CStr(If(IsDBNull(dr("tb1_J001008")), "", dr("tb1_J001008"))).Replace("'", "''")
                    Dim J001009 As String = CStr(If(IsDBNull(dr("tb1_J001009")), "", dr("tb1_J001009"))).Replace("'", "''")
                    Dim J001010 As String = CStr(If(IsDBNull(dr("tb1_J001010")), "", dr("tb1_J001010"))).Replace("'", "''")
                    Dim J001011 As String = CStr(If(IsDBNull(dr("tb1_J001011")), "", dr("tb1_J001011"))).Replace("'", "''")
                    Dim J001012 As String = CStr(If(IsDBNull(dr("tb1_J001012")), "", dr("tb1_J001012"))).Replace("'", "''")
                    Dim J001013 As String = CStr(If(IsDBNull(dr("tb1_J001013")), "", dr("tb1_J001013"))).Replace("'", "''")
                    Dim J001014 As String = CStr(If(IsDBNull(dr("tb1_J001014")), "", dr("tb1_J001014"))).Replace("'", "''")
                    Dim J001015 As String = CStr(If(IsDBNull(dr("tb1_J001015")), "", dr("tb1_J001015"))).Replace("'", "''")
                    Dim J001016 As String = CStr(If(IsDBNull(dr("tb1_J001016")), "", dr("tb1_J001016"))).Replace("'", "''")
                    Dim J001017 As String = CStr(If(IsDBNull(dr("tb1_J001017")), "", dr("tb1_J001017"))).Replace("'", "''")
                    Dim J001018 As String = CStr(If(IsDBNull(dr("tb1_J001018")), "", dr("tb1_J001018"))).Replace("'", "''")
                    Dim J001019 As String = CStr(If(IsDBNull(dr("tb1_J001019")), "", dr("tb1_J001019"))).Replace("'", "''")
                    Dim J001020 As String = CStr(If(IsDBNull(dr("tb1_J001020")), "", dr("tb1_J001020"))).Replace("'", "''")
                    ' J0012xx and J0013xx receive the same NULL-to-empty and quote-doubling
                    ' treatment before being written back.
                    Dim J001201 As String = CStr(If(IsDBNull(dr("tb1_J001201")), "", dr("tb1_J001201"))).Replace("'", "''")
                    Dim J001202 As String = CStr(If(IsDBNull(dr("tb1_J001202")), "", dr("tb1_J001202"))).Replace("'", "''")
                    Dim J001203 As String = CStr(If(IsDBNull(dr("tb1_J001203")), "", dr("tb1_J001203"))).Replace("'", "''")
                    Dim J001204 As String = CStr(If(IsDBNull(dr("tb1_J001204")), "", dr("tb1_J001204"))).Replace("'", "''")
                    Dim J001205 As String = CStr(If(IsDBNull(dr("tb1_J001205")), "", dr("tb1_J001205"))).Replace("'", "''")
                    Dim J001206 As String = CStr(If(IsDBNull(dr("tb1_J001206")), "", dr("tb1_J001206"))).Replace("'", "''")
                    Dim J001207 As String = CStr(If(IsDBNull(dr("tb1_J001207")), "", dr("tb1_J001207"))).Replace("'", "''")
                    Dim J001208 As String = CStr(If(IsDBNull(dr("tb1_J001208")), "", dr("tb1_J001208"))).Replace("'", "''")
                    Dim J001209 As String = CStr(If(IsDBNull(dr("tb1_J001209")), "", dr("tb1_J001209"))).Replace("'", "''")
                    Dim J001210 As String = CStr(If(IsDBNull(dr("tb1_J001210")), "", dr("tb1_J001210"))).Replace("'", "''")
                    Dim J001211 As String = CStr(If(IsDBNull(dr("tb1_J001211")), "", dr("tb1_J001211"))).Replace("'", "''")
                    Dim J001212 As String = CStr(If(IsDBNull(dr("tb1_J001212")), "", dr("tb1_J001212"))).Replace("'", "''")
                    Dim J001213 As String = CStr(If(IsDBNull(dr("tb1_J001213")), "", dr("tb1_J001213"))).Replace("'", "''")
                    Dim J001214 As String = CStr(If(IsDBNull(dr("tb1_J001214")), "", dr("tb1_J001214"))).Replace("'", "''")
                    Dim J001215 As String = CStr(If(IsDBNull(dr("tb1_J001215")), "", dr("tb1_J001215"))).Replace("'", "''")
                    Dim J001216 As String = CStr(If(IsDBNull(dr("tb1_J001216")), "", dr("tb1_J001216"))).Replace("'", "''")
                    Dim J001217 As String = CStr(If(IsDBNull(dr("tb1_J001217")), "", dr("tb1_J001217"))).Replace("'", "''")
                    Dim J001218 As String = CStr(If(IsDBNull(dr("tb1_J001218")), "", dr("tb1_J001218"))).Replace("'", "''")
                    Dim J001219 As String = CStr(If(IsDBNull(dr("tb1_J001219")), "", dr("tb1_J001219"))).Replace("'", "''")
                    Dim J001220 As String = CStr(If(IsDBNull(dr("tb1_J001220")), "", dr("tb1_J001220"))).Replace("'", "''")
                    Dim J001301 As String = CStr(If(IsDBNull(dr("tb1_J001301")), "", dr("tb1_J001301"))).Replace("'", "''")
                    Dim J001302 As String = CStr(If(IsDBNull(dr("tb1_J001302")), "", dr("tb1_J001302"))).Replace("'", "''")
                    Dim J001303 As String = CStr(If(IsDBNull(dr("tb1_J001303")), "", dr("tb1_J001303"))).Replace("'", "''")
                    Dim J001304 As String = CStr(If(IsDBNull(dr("tb1_J001304")), "", dr("tb1_J001304"))).Replace("'", "''")
                    Dim J001305 As String = CStr(If(IsDBNull(dr("tb1_J001305")), "", dr("tb1_J001305"))).Replace("'", "''")
                    Dim J001306 As String = CStr(If(IsDBNull(dr("tb1_J001306")), "", dr("tb1_J001306"))).Replace("'", "''")
                    Dim J001307 As String = CStr(If(IsDBNull(dr("tb1_J001307")), "", dr("tb1_J001307"))).Replace("'", "''")
                    Dim J001308 As String = CStr(If(IsDBNull(dr("tb1_J001308")), "", dr("tb1_J001308"))).Replace("'", "''")
                    Dim J001309 As String = CStr(If(IsDBNull(dr("tb1_J001309")), "", dr("tb1_J001309"))).Replace("'", "''")
                    Dim J001310 As String = CStr(If(IsDBNull(dr("tb1_J001310")), "", dr("tb1_J001310"))).Replace("'", "''")
                    Dim J001311 As String = CStr(If(IsDBNull(dr("tb1_J001311")), "", dr("tb1_J001311"))).Replace("'", "''")
                    Dim J001312 As String = CStr(If(IsDBNull(dr("tb1_J001312")), "", dr("tb1_J001312"))).Replace("'", "''")
                    Dim J001313 As String = CStr(If(IsDBNull(dr("tb1_J001313")), "", dr("tb1_J001313"))).Replace("'", "''")
                    Dim J001314 As String = CStr(If(IsDBNull(dr("tb1_J001314")), "", dr("tb1_J001314"))).Replace("'", "''")
                    Dim J001315 As String = CStr(If(IsDBNull(dr("tb1_J001315")), "", dr("tb1_J001315"))).Replace("'", "''")
                    Dim J001316 As String = CStr(If(IsDBNull(dr("tb1_J001316")), "", dr("tb1_J001316"))).Replace("'", "''")
                    Dim J001317 As String = CStr(If(IsDBNull(dr("tb1_J001317")), "", dr("tb1_J001317"))).Replace("'", "''")
                    Dim J001318 As String = CStr(If(IsDBNull(dr("tb1_J001318")), "", dr("tb1_J001318"))).Replace("'", "''")
                    Dim J001319 As String = CStr(If(IsDBNull(dr("tb1_J001319")), "", dr("tb1_J001319"))).Replace("'", "''")
                    Dim J001320 As String = CStr(If(IsDBNull(dr("tb1_J001320")), "", dr("tb1_J001320"))).Replace("'", "''")
                    ' The J0015xx text group is handled the same way as the other text groups.
                    Dim J001501 As String = CStr(If(IsDBNull(dr("tb1_J001501")), "", dr("tb1_J001501"))).Replace("'", "''")
                    Dim J001502 As String = CStr(If(IsDBNull(dr("tb1_J001502")), "", dr("tb1_J001502"))).Replace("'", "''")
                    Dim J001503 As String = CStr(If(IsDBNull(dr("tb1_J001503")), "", dr("tb1_J001503"))).Replace("'", "''")
                    Dim J001504 As String = CStr(If(IsDBNull(dr("tb1_J001504")), "", dr("tb1_J001504"))).Replace("'", "''")
                    Dim J001505 As String = CStr(If(IsDBNull(dr("tb1_J001505")), "", dr("tb1_J001505"))).Replace("'", "''")
                    Dim J001506 As String = CStr(If(IsDBNull(dr("tb1_J001506")), "", dr("tb1_J001506"))).Replace("'", "''")
                    Dim J001507 As String = CStr(If(IsDBNull(dr("tb1_J001507")), "", dr("tb1_J001507"))).Replace("'", "''")
                    Dim J001508 As String = CStr(If(IsDBNull(dr("tb1_J001508")), "", dr("tb1_J001508"))).Replace("'", "''")
                    Dim J001509 As String = CStr(If(IsDBNull(dr("tb1_J001509")), "", dr("tb1_J001509"))).Replace("'", "''")
                    Dim J001510 As String = CStr(If(IsDBNull(dr("tb1_J001510")), "", dr("tb1_J001510"))).Replace("'", "''")
                    Dim J001511 As String = CStr(If(IsDBNull(dr("tb1_J001511")), "", dr("tb1_J001511"))).Replace("'", "''")
                    Dim J001512 As String = CStr(If(IsDBNull(dr("tb1_J001512")), "", dr("tb1_J001512"))).Replace("'", "''")
                    Dim J001513 As String = CStr(If(IsDBNull(dr("tb1_J001513")), "", dr("tb1_J001513"))).Replace("'", "''")
                    Dim J001514 As String = CStr(If(IsDBNull(dr("tb1_J001514")), "", dr("tb1_J001514"))).Replace("'", "''")
                    Dim J001515 As String = CStr(If(IsDBNull(dr("tb1_J001515")), "", dr("tb1_J001515"))).Replace("'", "''")
                    Dim J001516 As String = CStr(If(IsDBNull(dr("tb1_J001516")), "", dr("tb1_J001516"))).Replace("'", "''")
                    Dim J001517 As String = CStr(If(IsDBNull(dr("tb1_J001517")), "", dr("tb1_J001517"))).Replace("'", "''")
                    Dim J001518 As String = CStr(If(IsDBNull(dr("tb1_J001518")), "", dr("tb1_J001518"))).Replace("'", "''")
                    Dim J001519 As String = CStr(If(IsDBNull(dr("tb1_J001519")), "", dr("tb1_J001519"))).Replace("'", "''")
                    Dim J001520 As String = CStr(If(IsDBNull(dr("tb1_J001520")), "", dr("tb1_J001520"))).Replace("'", "''")


                    ' The UPDATE lists every selected column, including NENDO, TCD, HCD, DIV and
                    ' CHKKEY with the row's own values. Only the recomputed columns, the rounded
                    ' J0016xx values and former NULL text fields end up different.
                    recStr = "UPDATE JISY05 SET "
                    ' NENDO and CHKKEY go through ToString and quote doubling because they are
                    ' written as quoted literals.
                    recStr += " NENDO =  '" & dr("tb1_NENDO").ToString.Replace("'", "''") & "'"
                    ' TCD, HCD and DIV are appended without quotes, using the default string form
                    ' of the reader value. A DBNull among them would convert to an empty string
                    ' and leave the assignment without a value, so these columns must be non-null.
                    recStr += ",TCD =  " & dr("tb1_TCD")
                    recStr += ",HCD =  " & dr("tb1_HCD")
                    recStr += ",DIV =  " & dr("tb1_DIV")
                    recStr += ",CHKKEY =  '" & dr("tb1_CHKKEY").ToString.Replace("'", "''") & "'"

                    ' The text groups go back inside single quotes, using the already escaped
                    ' strings from the loop body.
                    recStr += ",J001001 =  '" & J001001 & "'"
                    recStr += ",J001002 =  '" & J001002 & "'"
                    recStr += ",J001003 =  '" & J001003 & "'"
                    recStr += ",J001004 =  '" & J001004 & "'"
                    recStr += ",J001005 =  '" & J001005 & "'"
                    recStr += ",J001006 =  '" & J001006 & "'"
                    recStr += ",J001007 =  '" & J001007 & "'"
                    recStr += ",J001008 =  '" & J001008 & "'"
                    recStr += ",J001009 =  '" & J001009 & "'"
                    recStr += ",J001010 =  '" & J001010 & "'"
                    recStr += ",J001011 =  '" & J001011 & "'"
                    recStr += ",J001012 =  '" & J001012 & "'"
                    recStr += ",J001013 =  '" & J001013 & "'"
                    recStr += ",J001014 =  '" & J001014 & "'"
                    recStr += ",J001015 =  '" & J001015 & "'"
                    recStr += ",J001016 =  '" & J001016 & "'"
                    recStr += ",J001017 =  '" & J001017 & "'"
                    recStr += ",J001018 =  '" & J001018 & "'"
                    recStr += ",J001019 =  '" & J001019 & "'"
                    recStr += ",J001020 =  '" & J001020 & "'"
                    ' Decimal values are turned into text by VB string conversion, which follows
                    ' the current culture. The generated SQL relies on that culture using a period
                    ' as the decimal separator and no digit grouping.
                    recStr += ",J001101 =  " & J001101
                    recStr += ",J001102 =  " & J001102
                    recStr += ",J001103 =  " & J001103
                    recStr += ",J001104 =  " & J001104
                    recStr += ",J001105 =  " & J001105
                    recStr += ",J001106 =  " & J001106
                    recStr += ",J001107 =  " & J001107
                    recStr += ",J001108 =  " & J001108
                    recStr += ",J001109 =  " & J001109
                    recStr += ",J001110 =  " & J001110
                    recStr += ",J001111 =  " & J001111
                    recStr += ",J001112 =  " & J001112
                    recStr += ",J001113 =  " & J001113
                    recStr += ",J001114 =  " & J001114
                    recStr += ",J001115 =  " & J001115
                    recStr += ",J001116 =  " & J001116
                    recStr += ",J001117 =  " & J001117
                    recStr += ",J001118 =  " & J001118
                    recStr += ",J001119 =  " & J001119
                    recStr += ",J001120 =  " & J001120
                    ' The second and third text groups, J0012xx and J0013xx, are written back
                    ' here.
                    recStr += ",J001201 =  '" & J001201 & "'"
                    recStr += ",J001202 =  '" & J001202 & "'"
                    recStr += ",J001203 =  '" & J001203 & "'"
                    recStr += ",J001204 =  '" & J001204 & "'"
                    recStr += ",J001205 =  '" & J001205 & "'"
                    recStr += ",J001206 =  '" & J001206 & "'"
                    recStr += ",J001207 =  '" & J001207 & "'"
                    recStr += ",J001208 =  '" & J001208 & "'"
                    recStr += ",J001209 =  '" & J001209 & "'"
                    recStr += ",J001210 =  '" & J001210 & "'"
                    recStr += ",J001211 =  '" & J001211 & "'"
                    recStr += ",J001212 =  '" & J001212 & "'"
                    recStr += ",J001213 =  '" & J001213 & "'"
                    recStr += ",J001214 =  '" & J001214 & "'"
                    recStr += ",J001215 =  '" & J001215 & "'"
                    recStr += ",J001216 =  '" & J001216 & "'"
                    recStr += ",J001217 =  '" & J001217 & "'"
                    recStr += ",J001218 =  '" & J001218 & "'"
                    recStr += ",J001219 =  '" & J001219 & "'"
                    recStr += ",J001220 =  '" & J001220 & "'"
                    recStr += ",J001301 =  '" & J001301 & "'"
                    recStr += ",J001302 =  '" & J001302 & "'"
                    recStr += ",J001303 =  '" & J001303 & "'"
                    recStr += ",J001304 =  '" & J001304 & "'"
                    recStr += ",J001305 =  '" & J001305 & "'"
                    recStr += ",J001306 =  '" & J001306 & "'"
                    recStr += ",J001307 =  '" & J001307 & "'"
                    recStr += ",J001308 =  '" & J001308 & "'"
                    recStr += ",J001309 =  '" & J001309 & "'"
                    recStr += ",J001310 =  '" & J001310 & "'"
                    recStr += ",J001311 =  '" & J001311 & "'"
                    recStr += ",J001312 =  '" & J001312 & "'"
                    recStr += ",J001313 =  '" & J001313 & "'"
                    recStr += ",J001314 =  '" & J001314 & "'"
                    recStr += ",J001315 =  '" & J001315 & "'"
                    recStr += ",J001316 =  '" & J001316 & "'"
                    recStr += ",J001317 =  '" & J001317 & "'"
                    recStr += ",J001318 =  '" & J001318 & "'"
                    recStr += ",J001319 =  '" & J001319 & "'"
                    recStr += ",J001320 =  '" & J001320 & "'"
                    ' J0014xx are written back exactly as read.
                    recStr += ",J001401 =  " & J001401
                    recStr += ",J001402 =  " & J001402
                    recStr += ",J001403 =  " & J001403
                    recStr += ",J001404 =  " & J001404
                    recStr += ",J001405 =  " & J001405
                    recStr += ",J001406 =  " & J001406
                    recStr += ",J001407 =  " & J001407
                    recStr += ",J001408 =  " & J001408
                    recStr += ",J001409 =  " & J001409
                    recStr += ",J001410 =  " & J001410
                    recStr += ",J001411 =  " & J001411
                    recStr += ",J001412 =  " & J001412
                    recStr += ",J001413 =  " & J001413
                    recStr += ",J001414 =  " & J001414
                    recStr += ",J001415 =  " & J001415
                    recStr += ",J001416 =  " & J001416
                    recStr += ",J001417 =  " & J001417
                    recStr += ",J001418 =  " & J001418
                    recStr += ",J001419 =  " & J001419
                    recStr += ",J001420 =  " & J001420
                    ' The J0015xx text group is written back.
                    recStr += ",J001501 =  '" & J001501 & "'"
                    recStr += ",J001502 =  '" & J001502 & "'"
                    recStr += ",J001503 =  '" & J001503 & "'"
                    recStr += ",J001504 =  '" & J001504 & "'"
                    recStr += ",J001505 =  '" & J001505 & "'"
                    recStr += ",J001506 =  '" & J001506 & "'"
                    recStr += ",J001507 =  '" & J001507 & "'"
                    recStr += ",J001508 =  '" & J001508 & "'"
                    recStr += ",J001509 =  '" & J001509 & "'"
                    recStr += ",J001510 =  '" & J001510 & "'"
                    recStr += ",J001511 =  '" & J001511 & "'"
                    recStr += ",J001512 =  '" & J001512 & "'"
                    recStr += ",J001513 =  '" & J001513 & "'"
                    recStr += ",J001514 =  '" & J001514 & "'"
                    recStr += ",J001515 =  '" & J001515 & "'"
                    recStr += ",J001516 =  '" & J001516 & "'"
                    recStr += ",J001517 =  '" & J001517 & "'"
                    recStr += ",J001518 =  '" & J001518 & "'"
                    recStr += ",J001519 =  '" & J001519 & "'"
                    recStr += ",J001520 =  '" & J001520 & "'"

                    ' The stored J0016xx values are replaced by their one-decimal rounded forms.
                    ' Running the method again therefore leaves them unchanged, since rounding an
                    ' already rounded value is a no-op.
                    recStr += ",J001601 =  " & J001601
                    recStr += ",J001602 =  " & J001602
                    recStr += ",J001603 =  " & J001603
                    recStr += ",J001604 =  " & J001604
                    recStr += ",J001605 =  " & J001605
                    recStr += ",J001606 =  " & J001606
                    recStr += ",J001607 =  " & J001607
                    recStr += ",J001608 =  " & J001608
                    recStr += ",J001609 =  " & J001609
                    recStr += ",J001610 =  " & J001610
                    recStr += ",J001611 =  " & J001611
                    recStr += ",J001612 =  " & J001612
                    recStr += ",J001613 =  " & J001613
                    recStr += ",J001614 =  " & J001614
                    recStr += ",J001615 =  " & J001615
                    recStr += ",J001616 =  " & J001616
                    recStr += ",J001617 =  " & J001617
                    recStr += ",J001618 =  " & J001618
                    recStr += ",J001619 =  " & J001619
                    recStr += ",J001620 =  " & J001620

                    ' J0017xx receive the salrate values computed above, discarding whatever was
                    ' stored before.
                    recStr += ",J001701 =  " & salrate_1
                    recStr += ",J001702 =  " & salrate_2
                    recStr += ",J001703 =  " & salrate_3
                    recStr += ",J001704 =  " & salrate_4
                    recStr += ",J001705 =  " & salrate_5
                    recStr += ",J001706 =  " & salrate_6
                    recStr += ",J001707 =  " & salrate_7
                    recStr += ",J001708 =  " & salrate_8
                    recStr += ",J001709 =  " & salrate_9
                    recStr += ",J001710 =  " & salrate_10
                    recStr += ",J001711 =  " & salrate_11
                    recStr += ",J001712 =  " & salrate_12
                    recStr += ",J001713 =  " & salrate_13
                    recStr += ",J001714 =  " & salrate_14
                    recStr += ",J001715 =  " & salrate_15
                    recStr += ",J001716 =  " & salrate_16
                    recStr += ",J001717 =  " & salrate_17
                    recStr += ",J001718 =  " & salrate_18
                    recStr += ",J001719 =  " & salrate_19
                    recStr += ",J001720 =  " & salrate_20

                    ' J0018xx are written back unchanged.
                    recStr += ",J001801 =  " & J001801
                    recStr += ",J001802 =  " & J001802
                    recStr += ",J001803 =  " & J001803
                    recStr += ",J001804 =  " & J001804
                    recStr += ",J001805 =  " & J001805
                    recStr += ",J001806 =  " & J001806
                    recStr += ",J001807 =  " & J001807
                    recStr += ",J001808 =  " & J001808
                    recStr += ",J001809 =  " & J001809
                    recStr += ",J001810 =  " & J001810
                    recStr += ",J001811 =  " & J001811
                    recStr += ",J001812 =  " & J001812
                    recStr += ",J001813 =  " & J001813
                    recStr += ",J001814 =  " & J001814
                    recStr += ",J001815 =  " & J001815
                    recStr += ",J001816 =  " & J001816
                    recStr += ",J001817 =  " & J001817
                    recStr += ",J001818 =  " & J001818
                    recStr += ",J001819 =  " & J001819
                    recStr += ",J001820 =  " & J001820

                    ' J0019xx receive the whole-number salevy products.
                    recStr += ",J001901 =  " & salevy_1901
                    recStr += ",J001902 =  " & salevy_1902
                    recStr += ",J001903 =  " & salevy_1903
                    recStr += ",J001904 =  " & salevy_1904
                    recStr += ",J001905 =  " & salevy_1905
                    recStr += ",J001906 =  " & salevy_1906
                    recStr += ",J001907 =  " & salevy_1907
                    recStr += ",J001908 =  " & salevy_1908
                    recStr += ",J001909 =  " & salevy_1909
                    recStr += ",J001910 =  " & salevy_1910
                    recStr += ",J001911 =  " & salevy_1911
                    recStr += ",J001912 =  " & salevy_1912
                    recStr += ",J001913 =  " & salevy_1913
                    recStr += ",J001914 =  " & salevy_1914
                    recStr += ",J001915 =  " & salevy_1915
                    recStr += ",J001916 =  " & salevy_1916
                    recStr += ",J001917 =  " & salevy_1917
                    recStr += ",J001918 =  " & salevy_1918
                    recStr += ",J001919 =  " & salevy_1919
                    recStr += ",J001920 =  " & salevy_1920

                    ' J0210 is written back unchanged.
                    recStr += ",J0210 =  " & J0210

                    ' J0211 is overwritten with the fresh sum, so it always matches the J0011xx
                    ' values at the moment of this update.
                    recStr += ",J0211 =  " & J0211

                    ' J0217 is the sum of the twenty salrate values. Each has at most two decimals
                    ' already, so the sum also has at most two, and this rounding does not change
                    ' it. For example, 565.58 + 230000.00 stays 230565.58.
                    recStr += ",J0217 =  " & Math.Round(salrate_1 + salrate_2 + salrate_3 + salrate_4 + salrate_5 + salrate_6 + salrate_7 + salrate_8 + salrate_9 + salrate_10 + salrate_11 + salrate_12 + salrate_13 + salrate_14 + salrate_15 + salrate_16 + salrate_17 + salrate_18 + salrate_19 + salrate_20, 2, MidpointRounding.ToEven)
                    ' J0219 sums the twenty salevy values. Each is already a whole number, so no
                    ' further rounding is applied.
                    recStr += ",J0219 =  " & (salevy_1901 + salevy_1902 + salevy_1903 + salevy_1904 + salevy_1905 + salevy_1906 + salevy_1907 + salevy_1908 + salevy_1909 + salevy_1910 + salevy_1911 + salevy_1912 + salevy_1913 + salevy_1914 + salevy_1915 + salevy_1916 + salevy_1917 + salevy_1918 + salevy_1919 + salevy_1920)

                    ' J0220 = J0211 ÷ J0210, rounded to one decimal with ToEven. The zero check
                    ' avoids the DivideByZeroException that Decimal division would raise. For
                    ' example, J0211 = 45 and J0210 = 12 give 3.75, which becomes 3.8, while J0210
                    ' = 0 stores 0.
                    recStr += ",J0220 =  " & If(J0210 = 0, 0, Math.Round(J0211 / J0210, 1, MidpointRounding.ToEven))

                    ' PKSEQ, taken from the row just read, limits the UPDATE to that one row.
                    recStr += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' The update is issued while the reader is still positioned on the row. If a
                    ' later row throws, the rows already processed keep their new values and the
                    ' loop stops at the failing row.
                    db.ExecuteSql(recStr)

                Loop
            End If

            ' Set only after every row has been updated without an exception.
            J04更 = True

        Catch ex As Exception
            ' The method name is prepended to the message, and the original exception is kept as
            ' InnerException so the cause and stack trace stay available to the caller.
            Throw New Exception("J04更 " & ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is disposed even when the
            ' SELECT or an UPDATE throws. It is skipped if the query never produced a reader.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function


#End Region


End Class
