' Recomputes the carried-forward J-columns of JISNB for one NENDO and TCD, for either one insurer
' code or every insurer flagged in 保険者マスタ. JNB0転5 first selects the matching JISNB rows with their
' key and J-column values. It then walks the reader and builds one UPDATE per row, addressed by
' PKSEQ. Each new J0011..J0045 and J0091..J0095 value is a figure looked up through Refer2 in
' GETUB0 or GETUB02, plus an add-on taken from the row's own J0051..J0105 columns. The query
' filter reads the class-level values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and db runs both the
' query and the updates.
Imports System.Data.Odbc
Imports System.Text.Encoding

Partial Public Class ClsTenki

    ''' <summary>
    ''' g選択 picks the row set: 0 targets only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 targets every HCD whose
    ''' 保険者マスタ SEL is 1. Any other value matches no rows, so nothing is updated but True is still
    ''' returned.
    ''' </summary>
    Public Function JNB0転5(ByVal g選択 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' Every exception inside the Try is rethrown, so a normal return always yields True; this
        ' False is only the starting value.
        JNB0転5 = False

        ' Each column is aliased with a tb1_ prefix, and the loop below reads values only by those
        ' aliases, so renaming an alias here means changing every dr("tb1_...") lookup to match.
        Dim sql As String = "select "
        sql += " " + "tb1" + ".PKSEQ as " + "tb1" + "_PKSEQ"
        sql += "," + "tb1" + ".NENDO as " + "tb1" + "_NENDO"
        sql += "," + "tb1" + ".TUKI as " + "tb1" + "_TUKI"
        sql += "," + "tb1" + ".TCD as " + "tb1" + "_TCD"
        sql += "," + "tb1" + ".HCD as " + "tb1" + "_HCD"
        sql += "," + "tb1" + ".DIV as " + "tb1" + "_DIV"
        sql += "," + "tb1" + ".CHKKEY as " + "tb1" + "_CHKKEY"
        sql += "," + "tb1" + ".J0011 as " + "tb1" + "_J0011"
        sql += "," + "tb1" + ".J0012 as " + "tb1" + "_J0012"
        sql += "," + "tb1" + ".J0013 as " + "tb1" + "_J0013"
        sql += "," + "tb1" + ".J0014 as " + "tb1" + "_J0014"
        sql += "," + "tb1" + ".J0015 as " + "tb1" + "_J0015"
        sql += "," + "tb1" + ".J0021 as " + "tb1" + "_J0021"
        sql += "," + "tb1" + ".J0022 as " + "tb1" + "_J0022"
        sql += "," + "tb1" + ".J0023 as " + "tb1" + "_J0023"
        sql += "," + "tb1" + ".J0024 as " + "tb1" + "_J0024"
        sql += "," + "tb1" + ".J0025 as " + "tb1" + "_J0025"
        sql += "," + "tb1" + ".J0031 as " + "tb1" + "_J0031"
        sql += "," + "tb1" + ".J0032 as " + "tb1" + "_J0032"
        sql += "," + "tb1" + ".J0033 as " + "tb1" + "_J0033"
        sql += "," + "tb1" + ".J0034 as " + "tb1" + "_J0034"
        sql += "," + "tb1" + ".J0035 as " + "tb1" + "_J0035"
        sql += "," + "tb1" + ".J0041 as " + "tb1" + "_J0041"
        sql += "," + "tb1" + ".J0042 as " + "tb1" + "_J0042"
        sql += "," + "tb1" + ".J0043 as " + "tb1" + "_J0043"
        sql += "," + "tb1" + ".J0044 as " + "tb1" + "_J0044"
        sql += "," + "tb1" + ".J0045 as " + "tb1" + "_J0045"

        ' The J0051..J0085 group does two jobs below: it supplies the add-on amounts d0011..d0045,
        ' and it is written back unchanged for HCD 300..887.
        sql += "," + "tb1" + ".J0051 as " + "tb1" + "_J0051"
        sql += "," + "tb1" + ".J0052 as " + "tb1" + "_J0052"
        sql += "," + "tb1" + ".J0053 as " + "tb1" + "_J0053"
        sql += "," + "tb1" + ".J0054 as " + "tb1" + "_J0054"
        sql += "," + "tb1" + ".J0055 as " + "tb1" + "_J0055"
        sql += "," + "tb1" + ".J0061 as " + "tb1" + "_J0061"
        sql += "," + "tb1" + ".J0062 as " + "tb1" + "_J0062"
        sql += "," + "tb1" + ".J0063 as " + "tb1" + "_J0063"
        sql += "," + "tb1" + ".J0064 as " + "tb1" + "_J0064"
        sql += "," + "tb1" + ".J0065 as " + "tb1" + "_J0065"
        sql += "," + "tb1" + ".J0071 as " + "tb1" + "_J0071"
        sql += "," + "tb1" + ".J0072 as " + "tb1" + "_J0072"
        sql += "," + "tb1" + ".J0073 as " + "tb1" + "_J0073"
        sql += "," + "tb1" + ".J0074 as " + "tb1" + "_J0074"
        sql += "," + "tb1" + ".J0075 as " + "tb1" + "_J0075"
        sql += "," + "tb1" + ".J0081 as " + "tb1" + "_J0081"
        sql += "," + "tb1" + ".J0082 as " + "tb1" + "_J0082"
        sql += "," + "tb1" + ".J0083 as " + "tb1" + "_J0083"
        sql += "," + "tb1" + ".J0084 as " + "tb1" + "_J0084"
        sql += "," + "tb1" + ".J0085 as " + "tb1" + "_J0085"

        sql += "," + "tb1" + ".J0091 as " + "tb1" + "_J0091"
        sql += "," + "tb1" + ".J0092 as " + "tb1" + "_J0092"
        sql += "," + "tb1" + ".J0093 as " + "tb1" + "_J0093"
        sql += "," + "tb1" + ".J0094 as " + "tb1" + "_J0094"
        sql += "," + "tb1" + ".J0095 as " + "tb1" + "_J0095"

        ' J0101..J0105 supply the add-ons d0051..d0055 that are added to the new J0091..J0095
        ' values.
        sql += "," + "tb1" + ".J0101 as " + "tb1" + "_J0101"
        sql += "," + "tb1" + ".J0102 as " + "tb1" + "_J0102"
        sql += "," + "tb1" + ".J0103 as " + "tb1" + "_J0103"
        sql += "," + "tb1" + ".J0104 as " + "tb1" + "_J0104"
        sql += "," + "tb1" + ".J0105 as " + "tb1" + "_J0105"

        sql += " from JISNB as " + "tb1"

        ' The two OR branches are switched by splicing g選択 in as a literal. For example, g選択 = 1
        ' yields "1 = 0" in the first branch and "1= 1" in the second, so only rows whose 保険者マスタ
        ' SEL is 1 qualify. The final BETWEEN limits HCD to 1..887, so in the loop every row falls
        ' in either the 1..299 case or the 300..887 case.
        sql += "  where " + "tb1" + ".NENDO = " + " " + "'" & gﾈﾝﾄﾞ & "'" + " " + " and " + " " + "tb1" + ".TCD = " + " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " + " " + "and" + " (" + "(" + "tb1" + ".HCD = " + " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " + " and " + "  " & g選択.ToString() & " = 0" + ") or ( " + "(select SEL from 保険者マスタ where " + " " + "TCD = " + "tb1" + ".TCD" + " " + " and " + " " + "HCD = " + "tb1" + ".HCD" + ")" + " " + " = 1" + " " + " and " + "  " & g選択.ToString() & "= 1" + "))" + " " + " and " + " " + "tb1" + ".HCD between 001 and 887 "

        Try
            dr = db.ExecuteSql2(sql, -1)

            ' If no rows match, the loop is skipped entirely and the method still reports success.
            If dr.HasRows Then
                ' u文字 holds the UPDATE text for the current row. u年月日 is the TUKI used for the
                ' J001x lookups, and 年月日2 is the TUKI used for all later lookups.
                Dim u文字 As String
                Dim u年月日 As Date
                Dim 年月日2 As Date
                ' The d values are per-row add-ons. They are reassigned on every iteration, so no
                ' amount carries over from one row to the next.
                Dim d0011 As Decimal
                Dim d0012 As Decimal
                Dim d0013 As Decimal
                Dim d0014 As Decimal
                Dim d0015 As Decimal

                Dim d0021 As Decimal
                Dim d0022 As Decimal
                Dim d0023 As Decimal
                Dim d0024 As Decimal
                Dim d0025 As Decimal

                Dim d0031 As Decimal
                Dim d0032 As Decimal
                Dim d0033 As Decimal
                Dim d0034 As Decimal
                Dim d0035 As Decimal

                Dim d0041 As Decimal
                Dim d0042 As Decimal
                Dim d0043 As Decimal
                Dim d0044 As Decimal
                Dim d0045 As Decimal

                Dim d0051 As Decimal
                Dim d0052 As Decimal
                Dim d0053 As Decimal
                Dim d0054 As Decimal
                Dim d0055 As Decimal


                '行を繰り返す＝
                While dr.Read

                    ' TUKI is NENDO shifted by whole months, and the offset depends on HCD. For
                    ' HCD 150, both u年月日 and 年月日2 are 16 months after NENDO. For HCD 500, u年月日 is
                    ' 15 months after and 年月日2 is 13 months after. IIf evaluates both DateAdd
                    ' calls regardless of the condition.
                    u年月日 = IIf(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, DateAdd("m", 16, dr("tb1_NENDO")), DateAdd("m", 15, dr("tb1_NENDO")))
                    年月日2 = IIf(dr("tb1_HCD") >= 1 And dr("tb1_HCD") <= 299, DateAdd("m", 16, dr("tb1_NENDO")), DateAdd("m", 13, dr("tb1_NENDO")))

                    ' For HCD 300..887 each add-on copies the row's own value, and for HCD 1..299
                    ' it is 0. For example, HCD 500 with J0051 = 7 gives d0011 = 7, but HCD 120
                    ' gives d0011 = 0 whatever J0051 holds.
                    d0011 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0051"), 0)
                    d0012 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0052"), 0)
                    d0013 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0053"), 0)
                    d0014 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0054"), 0)
                    d0015 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0055"), 0)

                    ' d002x comes from J006x, d003x from J007x, and d004x from J008x. The J-group
                    ' is offset by four from the d-group it feeds.
                    d0021 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0061"), 0)
                    d0022 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0062"), 0)
                    d0023 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0063"), 0)
                    d0024 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0064"), 0)
                    d0025 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0065"), 0)

                    d0031 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0071"), 0)
                    d0032 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0072"), 0)
                    d0033 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0073"), 0)
                    d0034 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0074"), 0)
                    d0035 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0075"), 0)

                    d0041 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0081"), 0)
                    d0042 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0082"), 0)
                    d0043 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0083"), 0)
                    d0044 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0084"), 0)
                    d0045 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0085"), 0)

                    ' d005x skips J009x and comes from J010x.
                    d0051 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0101"), 0)
                    d0052 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0102"), 0)
                    d0053 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0103"), 0)
                    d0054 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0104"), 0)
                    d0055 = IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0105"), 0)
                    ' The UPDATE rewrites every J-column group in one statement. Some groups come
                    ' from lookups plus add-ons, and others are the row's own values kept or
                    ' zeroed.
                    u文字 = "UPDATE JISNB SET "
                    ' Because + binds tighter than &, the Refer2 result and d0011 are added before
                    ' the sum is concatenated as text. For example, a lookup of 40 with d0011 = 7
                    ' writes "J0011 =  47". The lookup condition matches this row's NENDO, TCD and
                    ' HCD with TUKI = u年月日. Both dates are turned into text by & with the current
                    ' culture's date format, so the TUKI match depends on that format.
                    u文字 += " J0011" & " =  " & Refer2("GETUB0", "G0B114", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & u年月日 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0011
                    u文字 += ",J0012" & " =  " & Refer2("GETUB0", "G0B115", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & u年月日 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0012
                    u文字 += ",J0013" & " =  " & Refer2("GETUB0", "G0B116", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & u年月日 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0013
                    u文字 += ",J0014" & " =  " & Refer2("GETUB0", "G0B117", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & u年月日 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0014
                    u文字 += ",J0015" & " =  " & Refer2("GETUB0", "G0B118", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & u年月日 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0015

                    ' The J0021..J0045 lookups use 年月日2 instead of u年月日. For HCD 300..887 that is
                    ' two months earlier than the J001x month, and for HCD 1..299 it is the same
                    ' month.
                    u文字 += ",J0021" & " =  " & Refer2("GETUB0", "G0B124", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0021
                    u文字 += ",J0022" & " =  " & Refer2("GETUB0", "G0B125", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0022
                    u文字 += ",J0023" & " =  " & Refer2("GETUB0", "G0B126", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0023
                    u文字 += ",J0024" & " =  " & Refer2("GETUB0", "G0B127", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0024
                    u文字 += ",J0025" & " =  " & Refer2("GETUB0", "G0B128", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0025

                    u文字 += ",J0031" & " =  " & Refer2("GETUB0", "G0B134", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0031
                    u文字 += ",J0032" & " =  " & Refer2("GETUB0", "G0B135", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0032
                    u文字 += ",J0033" & " =  " & Refer2("GETUB0", "G0B136", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0033
                    u文字 += ",J0034" & " =  " & Refer2("GETUB0", "G0B137", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0034
                    u文字 += ",J0035" & " =  " & Refer2("GETUB0", "G0B138", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0035

                    ' The J004x source columns jump to G0B159..G0B163, while the earlier groups
                    ' run G0B114..G0B138 in blocks of five.
                    u文字 += ",J0041" & " =  " & Refer2("GETUB0", "G0B159", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0041
                    u文字 += ",J0042" & " =  " & Refer2("GETUB0", "G0B160", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0042
                    u文字 += ",J0043" & " =  " & Refer2("GETUB0", "G0B161", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0043
                    u文字 += ",J0044" & " =  " & Refer2("GETUB0", "G0B162", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0044
                    u文字 += ",J0045" & " =  " & Refer2("GETUB0", "G0B163", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0045

                    ' J0051..J0085 keep their current values for HCD 300..887 and are set to 0 for
                    ' HCD 1..299. Since the d add-ons were read before this statement runs,
                    ' zeroing here does not change the values added above.
                    u文字 += ",J0051" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0051"), 0)
                    u文字 += ",J0052" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0052"), 0)
                    u文字 += ",J0053" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0053"), 0)
                    u文字 += ",J0054" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0054"), 0)
                    u文字 += ",J0055" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0055"), 0)
                    u文字 += ",J0061" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0061"), 0)
                    u文字 += ",J0062" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0062"), 0)
                    u文字 += ",J0063" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0063"), 0)
                    u文字 += ",J0064" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0064"), 0)
                    u文字 += ",J0065" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0065"), 0)

                    u文字 += ",J0071" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0071"), 0)
                    u文字 += ",J0072" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0072"), 0)
                    u文字 += ",J0073" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0073"), 0)
                    u文字 += ",J0074" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0074"), 0)
                    u文字 += ",J0075" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0075"), 0)

                    u文字 += ",J0081" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0081"), 0)
                    u文字 += ",J0082" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0082"), 0)
                    u文字 += ",J0083" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0083"), 0)
                    u文字 += ",J0084" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0084"), 0)
                    u文字 += ",J0085" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0085"), 0)

                    ' J0091..J0095 are looked up in GETUB02, not GETUB0, and then have the J010x
                    ' add-ons added. Their previous values take no part in the new ones.
                    u文字 += ",J0091" & " =  " & Refer2("GETUB02", "G0B278", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0051
                    u文字 += ",J0092" & " =  " & Refer2("GETUB02", "G0B279", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0052
                    u文字 += ",J0093" & " =  " & Refer2("GETUB02", "G0B280", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0053
                    u文字 += ",J0094" & " =  " & Refer2("GETUB02", "G0B281", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0054
                    u文字 += ",J0095" & " =  " & Refer2("GETUB02", "G0B282", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TUKI" & " = " & "'" & 年月日2 & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "") + d0055

                    ' J0101..J0105 follow the same rule as J0051..J0085: kept for HCD 300..887,
                    ' zeroed otherwise.
                    u文字 += ",J0101" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0101"), 0)
                    u文字 += ",J0102" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0102"), 0)
                    u文字 += ",J0103" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0103"), 0)
                    u文字 += ",J0104" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0104"), 0)
                    u文字 += ",J0105" & " =  " & IIf(dr("tb1_HCD") >= 300 And dr("tb1_HCD") <= 887, dr("tb1_J0105"), 0)
                    ' PKSEQ addresses exactly the row just read, so each iteration touches one
                    ' JISNB row.
                    u文字 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each row's UPDATE runs before the next Read, while the select reader is
                    ' still open.
                    Call db.ExecuteSql(u文字, -1)
                End While
            End If

            ' This is reached only after every selected row has been read and its UPDATE executed
            ' without an exception.
            JNB0転5 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so callers can tell which step failed.
            Throw New Exception("JNB0転5 " + ex.Message, ex)

        Finally
            ' The Nothing check covers an exception thrown before ExecuteSql2 assigned a reader,
            ' and disposal runs on both success and failure.
            If dr IsNot Nothing Then dr.Dispose()

        End Try
    End Function

End Class
