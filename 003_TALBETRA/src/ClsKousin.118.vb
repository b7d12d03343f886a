' Recomputes derived totals on the DIV 02 rows of JISY07002 for the global NENDO and TCD, either
' for one HCD or for every HCD whose 保険者マスタ SEL is 1. For each selected row, Refer2 fetches two
' signed column expressions from JISY0932 (feeding the 3xxx columns) and from JISY093 (feeding the
' 4xxx columns). The nine-column J3041/J3045/J4041/J4045 groups are summed, and an UPDATE keyed by
' PKSEQ writes the results back. The J5211/J5215 grand totals also add J1211+J2211 and J1215+J2215
' from the matching DIV 02 row of JISY07001. The reader stays open while each row's UPDATE runs,
' so reading and writing interleave row by row.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>特別集計３ 再集計 集計</summary>
    Public Function J06003更52(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it even when ExecuteSql2 or a
        ' later read throws.
        Dim dr As OdbcDataReader = Nothing
        ' Stays False only until the loop finishes; since the Catch rethrows, the function either
        ' returns True or raises an exception.
        Dim R As Boolean = False
        Dim sql As String
        Dim updsql As String

        ' The select list is built by concatenation, and every column is aliased with a tb1_
        ' prefix; the reader lookups below depend on those alias names.
        sql = "select "
        sql = sql + " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql + ",tb1.NENDO as tb1_NENDO"
        sql = sql + ",tb1.TUKI as tb1_TUKI"
        sql = sql + ",tb1.TCD as tb1_TCD"
        sql = sql + ",tb1.HCD as tb1_HCD"
        sql = sql + ",tb1.DIV as tb1_DIV"
        sql = sql + ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql + ",tb1.J3021 as tb1_J3021"
        sql = sql + ",tb1.J3031 as tb1_J3031"
        sql = sql + ",tb1.J300101 as tb1_J300101"
        sql = sql + ",tb1.J300102 as tb1_J300102"
        sql = sql + ",tb1.J300103 as tb1_J300103"
        sql = sql + ",tb1.J300104 as tb1_J300104"
        sql = sql + ",tb1.J300105 as tb1_J300105"
        sql = sql + ",tb1.J300106 as tb1_J300106"
        sql = sql + ",tb1.J300107 as tb1_J300107"
        sql = sql + ",tb1.J300108 as tb1_J300108"
        sql = sql + ",tb1.J300109 as tb1_J300109"
        sql = sql + ",tb1.J300201 as tb1_J300201"
        sql = sql + ",tb1.J300202 as tb1_J300202"
        sql = sql + ",tb1.J300203 as tb1_J300203"
        sql = sql + ",tb1.J300204 as tb1_J300204"
        sql = sql + ",tb1.J300205 as tb1_J300205"
        sql = sql + ",tb1.J300206 as tb1_J300206"
        sql = sql + ",tb1.J300207 as tb1_J300207"
        sql = sql + ",tb1.J300208 as tb1_J300208"
        sql = sql + ",tb1.J300209 as tb1_J300209"
        sql = sql + ",tb1.J300301 as tb1_J300301"
        sql = sql + ",tb1.J300302 as tb1_J300302"
        sql = sql + ",tb1.J300303 as tb1_J300303"
        sql = sql + ",tb1.J300304 as tb1_J300304"
        sql = sql + ",tb1.J300305 as tb1_J300305"
        sql = sql + ",tb1.J300306 as tb1_J300306"
        sql = sql + ",tb1.J300307 as tb1_J300307"
        sql = sql + ",tb1.J300308 as tb1_J300308"
        sql = sql + ",tb1.J300309 as tb1_J300309"
        sql = sql + ",tb1.J300401 as tb1_J300401"
        sql = sql + ",tb1.J300402 as tb1_J300402"
        sql = sql + ",tb1.J300403 as tb1_J300403"
        sql = sql + ",tb1.J300404 as tb1_J300404"
        sql = sql + ",tb1.J300405 as tb1_J300405"
        sql = sql + ",tb1.J300406 as tb1_J300406"
        sql = sql + ",tb1.J300407 as tb1_J300407"
        sql = sql + ",tb1.J300408 as tb1_J300408"
        sql = sql + ",tb1.J300409 as tb1_J300409"
        sql = sql + ",tb1.J304001 as tb1_J304001"
        sql = sql + ",tb1.J304002 as tb1_J304002"
        sql = sql + ",tb1.J304003 as tb1_J304003"
        sql = sql + ",tb1.J304004 as tb1_J304004"
        sql = sql + ",tb1.J304005 as tb1_J304005"
        sql = sql + ",tb1.J304006 as tb1_J304006"
        sql = sql + ",tb1.J304007 as tb1_J304007"
        sql = sql + ",tb1.J304008 as tb1_J304008"
        sql = sql + ",tb1.J304009 as tb1_J304009"
        sql = sql + ",tb1.J304101 as tb1_J304101"
        sql = sql + ",tb1.J304102 as tb1_J304102"
        sql = sql + ",tb1.J304103 as tb1_J304103"
        sql = sql + ",tb1.J304104 as tb1_J304104"
        sql = sql + ",tb1.J304105 as tb1_J304105"
        sql = sql + ",tb1.J304106 as tb1_J304106"
        sql = sql + ",tb1.J304107 as tb1_J304107"
        sql = sql + ",tb1.J304108 as tb1_J304108"
        sql = sql + ",tb1.J304109 as tb1_J304109"
        sql = sql + ",tb1.J304401 as tb1_J304401"
        sql = sql + ",tb1.J304402 as tb1_J304402"
        sql = sql + ",tb1.J304403 as tb1_J304403"
        sql = sql + ",tb1.J304404 as tb1_J304404"
        sql = sql + ",tb1.J304405 as tb1_J304405"
        sql = sql + ",tb1.J304406 as tb1_J304406"
        sql = sql + ",tb1.J304407 as tb1_J304407"
        sql = sql + ",tb1.J304408 as tb1_J304408"
        sql = sql + ",tb1.J304409 as tb1_J304409"
        sql = sql + ",tb1.J304501 as tb1_J304501"
        sql = sql + ",tb1.J304502 as tb1_J304502"
        sql = sql + ",tb1.J304503 as tb1_J304503"
        sql = sql + ",tb1.J304504 as tb1_J304504"
        sql = sql + ",tb1.J304505 as tb1_J304505"
        sql = sql + ",tb1.J304506 as tb1_J304506"
        sql = sql + ",tb1.J304507 as tb1_J304507"
        sql = sql + ",tb1.J304508 as tb1_J304508"
        sql = sql + ",tb1.J304509 as tb1_J304509"
        sql = sql + ",tb1.J3201 as tb1_J3201"
        sql = sql + ",tb1.J3205 as tb1_J3205"
        sql = sql + ",tb1.J3211 as tb1_J3211"
        sql = sql + ",tb1.J3215 as tb1_J3215"
        sql = sql + ",tb1.J4021 as tb1_J4021"
        sql = sql + ",tb1.J4031 as tb1_J4031"
        sql = sql + ",tb1.J400101 as tb1_J400101"
        sql = sql + ",tb1.J400102 as tb1_J400102"
        sql = sql + ",tb1.J400103 as tb1_J400103"
        sql = sql + ",tb1.J400104 as tb1_J400104"
        sql = sql + ",tb1.J400105 as tb1_J400105"
        sql = sql + ",tb1.J400106 as tb1_J400106"
        sql = sql + ",tb1.J400107 as tb1_J400107"
        sql = sql + ",tb1.J400108 as tb1_J400108"
        sql = sql + ",tb1.J400109 as tb1_J400109"
        sql = sql + ",tb1.J400201 as tb1_J400201"
        sql = sql + ",tb1.J400202 as tb1_J400202"
        sql = sql + ",tb1.J400203 as tb1_J400203"
        sql = sql + ",tb1.J400204 as tb1_J400204"
        sql = sql + ",tb1.J400205 as tb1_J400205"
        sql = sql + ",tb1.J400206 as tb1_J400206"
        sql = sql + ",tb1.J400207 as tb1_J400207"
        sql = sql + ",tb1.J400208 as tb1_J400208"
        sql = sql + ",tb1.J400209 as tb1_J400209"
        sql = sql + ",tb1.J400301 as tb1_J400301"
        sql = sql + ",tb1.J400302 as tb1_J400302"
        sql = sql + ",tb1.J400303 as tb1_J400303"
        sql = sql + ",tb1.J400304 as tb1_J400304"
        sql = sql + ",tb1.J400305 as tb1_J400305"
        sql = sql + ",tb1.J400306 as tb1_J400306"
        sql = sql + ",tb1.J400307 as tb1_J400307"
        sql = sql + ",tb1.J400308 as tb1_J400308"
        sql = sql + ",tb1.J400309 as tb1_J400309"
        sql = sql + ",tb1.J400401 as tb1_J400401"
        sql = sql + ",tb1.J400402 as tb1_J400402"
        sql = sql + ",tb1.J400403 as tb1_J400403"
        sql = sql + ",tb1.J400404 as tb1_J400404"
        sql = sql + ",tb1.J400405 as tb1_J400405"
        sql = sql + ",tb1.J400406 as tb1_J400406"
        sql = sql + ",tb1.J400407 as tb1_J400407"
        sql = sql + ",tb1.J400408 as tb1_J400408"
        sql = sql + ",tb1.J400409 as tb1_J400409"
        sql = sql + ",tb1.J404001 as tb1_J404001"
        sql = sql + ",tb1.J404002 as tb1_J404002"
        sql = sql + ",tb1.J404003 as tb1_J404003"
        sql = sql + ",tb1.J404004 as tb1_J404004"
        sql = sql + ",tb1.J404005 as tb1_J404005"
        sql = sql + ",tb1.J404006 as tb1_J404006"
        sql = sql + ",tb1.J404007 as tb1_J404007"
        sql = sql + ",tb1.J404008 as tb1_J404008"
        sql = sql + ",tb1.J404009 as tb1_J404009"
        sql = sql + ",tb1.J404101 as tb1_J404101"
        sql = sql + ",tb1.J404102 as tb1_J404102"
        sql = sql + ",tb1.J404103 as tb1_J404103"
        sql = sql + ",tb1.J404104 as tb1_J404104"
        sql = sql + ",tb1.J404105 as tb1_J404105"
        sql = sql + ",tb1.J404106 as tb1_J404106"
        sql = sql + ",tb1.J404107 as tb1_J404107"
        sql = sql + ",tb1.J404108 as tb1_J404108"
        sql = sql + ",tb1.J404109 as tb1_J404109"
        sql = sql + ",tb1.J404401 as tb1_J404401"
        sql = sql + ",tb1.J404402 as tb1_J404402"
        sql = sql + ",tb1.J404403 as tb1_J404403"
        sql = sql + ",tb1.J404404 as tb1_J404404"
        sql = sql + ",tb1.J404405 as tb1_J404405"
        sql = sql + ",tb1.J404406 as tb1_J404406"
        sql = sql + ",tb1.J404407 as tb1_J404407"
        sql = sql + ",tb1.J404408 as tb1_J404408"
        sql = sql + ",tb1.J404409 as tb1_J404409"
        sql = sql + ",tb1.J404501 as tb1_J404501"
        sql = sql + ",tb1.J404502 as tb1_J404502"
        sql = sql + ",tb1.J404503 as tb1_J404503"
        sql = sql + ",tb1.J404504 as tb1_J404504"
        sql = sql + ",tb1.J404505 as tb1_J404505"
        sql = sql + ",tb1.J404506 as tb1_J404506"
        sql = sql + ",tb1.J404507 as tb1_J404507"
        sql = sql + ",tb1.J404508 as tb1_J404508"
        sql = sql + ",tb1.J404509 as tb1_J404509"
        sql = sql + ",tb1.J4201 as tb1_J4201"
        sql = sql + ",tb1.J4205 as tb1_J4205"
        sql = sql + ",tb1.J4211 as tb1_J4211"
        sql = sql + ",tb1.J4215 as tb1_J4215"
        sql = sql + ",tb1.J5211 as tb1_J5211"
        sql = sql + ",tb1.J5215 as tb1_J5215"
        sql = sql + ",tb1.J1191 as tb1_J1191"
        sql = sql + ",tb1.J2191 as tb1_J2191"
        sql = sql + ",tb1.J3191 as tb1_J3191"
        sql = sql + ",tb1.J4191 as tb1_J4191"
        sql = sql + ",tb1.J5191 as tb1_J5191"
        ' Only these tb1_ aliases exist in the reader, so any new column used in the loop must be
        ' added to this list first.
        sql = sql + " from JISY07002 as tb1"
        ' gikbn1 chooses between two OR branches. With 0, only the row whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies. With 1, every HCD whose 保険者マスタ row for the same TCD/HCD has SEL
        ' = 1 qualifies. Any other value satisfies neither branch, so no rows are updated and True
        ' is still returned. HCD is further limited to 1–299 (001 is a numeric literal) and DIV to
        ' 2.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & _
            " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & _
            " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & _
            " and   " & gikbn1.ToString & " = 0) or ( " & _
            "(select SEL from 保険者マスタ where " & _
            " TCD = tb1.TCD " & _
            " and  HCD = tb1.HCD)  = 1 " & _
            " and   " & gikbn1.ToString & "= 1)) " & _
            " and  tb1.HCD between 001 and 299 " & _
            " and  tb1.DIV = 02 "
        ' Any failure from here on, including a failed UPDATE, stops processing of the remaining
        ' rows and is rethrown as one wrapped exception.
        Try
            dr = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped entirely, and the function still reports
            ' success.
            If dr.HasRows Then
                Do Until dr.Read = False
                    Dim wk_nendo As Date = dr("tb1_NENDO")

                    ' The group-3 count is the signed expression
                    ' J0011-J0015+J0071-J0075+J0171-J0175, evaluated on JISY0932 for this row's
                    ' NENDO/TCD/HCD. For example, 100-20+50-10+0-0 gives 120, which becomes J3021.
                    Dim av_j0011 As Decimal = Refer2("JISY0932", "J0011" & "-" & "J0015" & "+" & "J0071" & "-" & "J0075" & "+" & "J0171" & "-" & "J0175", "" & "NENDO" & " = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & "", "")
                    ' The companion expression uses ten columns from the same table and key,
                    ' adding the 1 columns and subtracting the 5 columns. For example,
                    ' 30-5+0-0+10-0+0-0+0-0 gives 35, which becomes J3031.
                    Dim av_j0031 As Decimal = Refer2("JISY0932", "J0031" & "-" & "J0035" & "+" & "J0051" & "-" & "J0055" & "+" & "J0091" & "-" & "J0095" & "+" & "J0111" & "-" & "J0115" & "+" & "J0161" & "-" & "J0165", "" & "NENDO" & " = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & "", "")

                    Dim av_j300101 As String = dr("tb1_J300101")
                    Dim av_j300102 As String = dr("tb1_J300102")
                    Dim av_j300103 As String = dr("tb1_J300103")
                    Dim av_j300104 As String = dr("tb1_J300104")
                    Dim av_j300105 As String = dr("tb1_J300105")
                    Dim av_j300106 As String = dr("tb1_J300106")
                    Dim av_j300107 As String = dr("tb1_J300107")
                    Dim av_j300108 As String = dr("tb1_J300108")
                    Dim av_j300109 As String = dr("tb1_J300109")

                    ' Each Decimal assignment converts the reader value implicitly under Option
                    ' Strict Off. A NULL column arrives as DBNull, which cannot convert to
                    ' Decimal, so the resulting exception aborts the whole run.
                    Dim av_j304101 As Decimal = dr("tb1_J304101")
                    Dim av_j304102 As Decimal = dr("tb1_J304102")
                    Dim av_j304103 As Decimal = dr("tb1_J304103")
                    Dim av_j304104 As Decimal = dr("tb1_J304104")
                    Dim av_j304105 As Decimal = dr("tb1_J304105")
                    Dim av_j304106 As Decimal = dr("tb1_J304106")
                    Dim av_j304107 As Decimal = dr("tb1_J304107")
                    Dim av_j304108 As Decimal = dr("tb1_J304108")
                    Dim av_j304109 As Decimal = dr("tb1_J304109")

                    Dim av_j304401 As Decimal = dr("tb1_J304401")
                    Dim av_j304402 As Decimal = dr("tb1_J304402")
                    Dim av_j304403 As Decimal = dr("tb1_J304403")
                    Dim av_j304404 As Decimal = dr("tb1_J304404")
                    Dim av_j304405 As Decimal = dr("tb1_J304405")
                    Dim av_j304406 As Decimal = dr("tb1_J304406")
                    Dim av_j304407 As Decimal = dr("tb1_J304407")
                    Dim av_j304408 As Decimal = dr("tb1_J304408")
                    Dim av_j304409 As Decimal = dr("tb1_J304409")

                    Dim av_j304501 As Decimal = dr("tb1_J304501")
                    Dim av_j304502 As Decimal = dr("tb1_J304502")
                    Dim av_j304503 As Decimal = dr("tb1_J304503")
                    Dim av_j304504 As Decimal = dr("tb1_J304504")
                    Dim av_j304505 As Decimal = dr("tb1_J304505")
                    Dim av_j304506 As Decimal = dr("tb1_J304506")
                    Dim av_j304507 As Decimal = dr("tb1_J304507")
                    Dim av_j304508 As Decimal = dr("tb1_J304508")
                    Dim av_j304509 As Decimal = dr("tb1_J304509")

                    ' Row totals of the nine J3041nn and nine J3045nn columns. They are computed
                    ' here because J3211/J3215 below depend on them.
                    Dim av_j3201 As Decimal = av_j304101 + av_j304102 + av_j304103 + av_j304104 + av_j304105 + av_j304106 + av_j304107 + av_j304108 + av_j304109
                    Dim av_j3205 As Decimal = av_j304501 + av_j304502 + av_j304503 + av_j304504 + av_j304505 + av_j304506 + av_j304507 + av_j304508 + av_j304509
                    ' Combines the two JISY0932 expressions with the row totals. With 120, 35 and
                    ' J3201 = 45, J3211 becomes 200.
                    Dim av_j3211 As Decimal = av_j0011 + av_j0031 + av_j3201
                    Dim av_j3215 As Decimal = av_j0011 + av_j0031 + av_j3205

                    ' Same two expressions as above, but read from JISY093; these feed the 4xxx
                    ' columns instead of the 3xxx ones.
                    Dim av_j0011_4 As Decimal = Refer2("JISY093", "J0011" & "-" & "J0015" & "+" & "J0071" & "-" & "J0075" & "+" & "J0171" & "-" & "J0175", "" & "NENDO" & " = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & "", "")
                    Dim av_j0031_4 As Decimal = Refer2("JISY093", "J0031" & "-" & "J0035" & "+" & "J0051" & "-" & "J0055" & "+" & "J0091" & "-" & "J0095" & "+" & "J0111" & "-" & "J0115" & "+" & "J0161" & "-" & "J0165", "" & "NENDO" & " = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & "", "")

                    Dim av_j400101 As String = dr("tb1_J400101")
                    Dim av_j400102 As String = dr("tb1_J400102")
                    Dim av_j400103 As String = dr("tb1_J400103")
                    Dim av_j400104 As String = dr("tb1_J400104")
                    Dim av_j400105 As String = dr("tb1_J400105")
                    Dim av_j400106 As String = dr("tb1_J400106")
                    Dim av_j400107 As String = dr("tb1_J400107")
                    Dim av_j400108 As String = dr("tb1_J400108")
                    Dim av_j400109 As String = dr("tb1_J400109")

                    ' Mirrors the 3041/3045 handling for the J4041nn/J4045nn columns of the same
                    ' row.
                    Dim av_j404101 As Decimal = dr("tb1_J404101")
                    Dim av_j404102 As Decimal = dr("tb1_J404102")
                    Dim av_j404103 As Decimal = dr("tb1_J404103")
                    Dim av_j404104 As Decimal = dr("tb1_J404104")
                    Dim av_j404105 As Decimal = dr("tb1_J404105")
                    Dim av_j404106 As Decimal = dr("tb1_J404106")
                    Dim av_j404107 As Decimal = dr("tb1_J404107")
                    Dim av_j404108 As Decimal = dr("tb1_J404108")
                    Dim av_j404109 As Decimal = dr("tb1_J404109")

                    Dim av_j404401 As Decimal = dr("tb1_J404401")
                    Dim av_j404402 As Decimal = dr("tb1_J404402")
                    Dim av_j404403 As Decimal = dr("tb1_J404403")
                    Dim av_j404404 As Decimal = dr("tb1_J404404")
                    Dim av_j404405 As Decimal = dr("tb1_J404405")
                    Dim av_j404406 As Decimal = dr("tb1_J404406")
                    Dim av_j404407 As Decimal = dr("tb1_J404407")
                    Dim av_j404408 As Decimal = dr("tb1_J404408")
                    Dim av_j404409 As Decimal = dr("tb1_J404409")

                    Dim av_j404501 As Decimal = dr("tb1_J404501")
                    Dim av_j404502 As Decimal = dr("tb1_J404502")
                    Dim av_j404503 As Decimal = dr("tb1_J404503")
                    Dim av_j404504 As Decimal = dr("tb1_J404504")
                    Dim av_j404505 As Decimal = dr("tb1_J404505")
                    Dim av_j404506 As Decimal = dr("tb1_J404506")
                    Dim av_j404507 As Decimal = dr("tb1_J404507")
                    Dim av_j404508 As Decimal = dr("tb1_J404508")
                    Dim av_j404509 As Decimal = dr("tb1_J404509")

                    ' The 4xxx-side totals follow the same scheme as J3201/J3205/J3211/J3215,
                    ' using the JISY093 values in place of the JISY0932 ones.
                    Dim av_j4201 As Decimal = av_j404101 + av_j404102 + av_j404103 + av_j404104 + av_j404105 + av_j404106 + av_j404107 + av_j404108 + av_j404109
                    Dim av_j4205 As Decimal = av_j404501 + av_j404502 + av_j404503 + av_j404504 + av_j404505 + av_j404506 + av_j404507 + av_j404508 + av_j404509
                    Dim av_j4211 As Decimal = av_j0011_4 + av_j0031_4 + av_j4201
                    Dim av_j4215 As Decimal = av_j0011_4 + av_j0031_4 + av_j4205

                    ' These four stored columns are read as they are and only summed into J5191;
                    ' none of them is recalculated here.
                    Dim av_j1191 As Decimal = dr("tb1_J1191")
                    Dim av_j2191 As Decimal = dr("tb1_J2191")
                    Dim av_j3191 As Decimal = dr("tb1_J3191")
                    Dim av_j4191 As Decimal = dr("tb1_J4191")

                    ' The statement is assembled as text with the computed values concatenated
                    ' directly into it. Each value therefore relies on the Decimal's default
                    ' string conversion producing a valid SQL number.
                    updsql = "UPDATE JISY07002 SET "
                    ' J3021 and J3031 are overwritten with the freshly fetched JISY0932
                    ' expressions, so earlier stored values are discarded.
                    updsql = updsql & " J3021 = " & " " & av_j0011
                    updsql = updsql & ",J3031 = " & " " & av_j0031
                    ' Arithmetic + binds tighter than &, so the nine columns are summed first and
                    ' only the total is appended. The result equals av_j3201, which is computed
                    ' separately above.
                    updsql = updsql & ",J3201 = " & " " & av_j304101 _
                         + av_j304102 _
                         + av_j304103 _
                         + av_j304104 _
                         + av_j304105 _
                         + av_j304106 _
                         + av_j304107 _
                         + av_j304108 _
                         + av_j304109
                    updsql = updsql & ",J3205 = " & " " & av_j304501 _
                         + av_j304502 _
                         + av_j304503 _
                         + av_j304504 _
                         + av_j304505 _
                         + av_j304506 _
                         + av_j304507 _
                         + av_j304508 _
                         + av_j304509
                    ' The + again completes before &, so the appended value is the numeric sum,
                    ' matching av_j3211.
                    updsql = updsql & ",J3211 = " & " " & av_j0011 + av_j0031 + av_j3201
                    updsql = updsql & ",J3215 = " & " " & av_j0011 + av_j0031 + av_j3205
                    ' The 4xxx side mirrors the 3xxx side, using the JISY093 expressions.
                    updsql = updsql & ",J4021 = " & " " & av_j0011_4
                    updsql = updsql & ",J4031 = " & " " & av_j0031_4
                    ' Same precedence rule as J3201: the appended value equals av_j4201.
                    updsql = updsql & ",J4201 = " & " " & av_j404101 _
                         + av_j404102 _
                         + av_j404103 _
                         + av_j404104 _
                         + av_j404105 _
                         + av_j404106 _
                         + av_j404107 _
                         + av_j404108 _
                         + av_j404109
                    updsql = updsql & ",J4205 = " & " " & av_j404501 _
                         + av_j404502 _
                         + av_j404503 _
                         + av_j404504 _
                         + av_j404505 _
                         + av_j404506 _
                         + av_j404507 _
                         + av_j404508 _
                         + av_j404509
                    ' J4211/J4215 must use the JISY093 values (_4 suffix), not the JISY0932 ones
                    ' used for J3211/J3215.
                    updsql = updsql & ",J4211 = " & " " & av_j0011_4 + av_j0031_4 + av_j4201
                    updsql = updsql & ",J4215 = " & " " & av_j0011_4 + av_j0031_4 + av_j4205

                    ' Takes J1211+J2211 from the JISY07001 row with the same NENDO/TCD/HCD and DIV
                    ' 02, then adds this row's J3211 and J4211. For example, 300 + 200 + 150 gives
                    ' 650 for J5211.
                    updsql = updsql & ",J5211 = " & " " & Refer2("JISY07001", "J1211+J2211", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 02", "") + av_j3211 + av_j4211
                    ' Same construction for the 5 series: J1215+J2215 from JISY07001, plus
                    ' av_j3215 and av_j4215.
                    updsql = updsql & ",J5215 = " & " " & Refer2("JISY07001", "J1215+J2215", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 02", "") + av_j3215 + av_j4215
                    ' Adds the four stored 191 columns of this row. For example, 1+2+3+4 gives
                    ' J5191 = 10.
                    updsql = updsql & ",J5191 = " & " " & av_j1191 + av_j2191 + av_j3191 + av_j4191

                    ' PKSEQ identifies the row being read, so each UPDATE touches only that row.
                    updsql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' The UPDATE runs before the next Read, while the reader is still open.
                    db.ExecuteSql(updsql)
                Loop
            End If
            ' Reached only after every selected row has been updated without an exception.
            R = True

        Catch e As Exception
            ' The method name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which step failed.
            Throw New Exception("J06003更52 " & e.Message, e)
        Finally
            ' The reader is disposed on every path, including when the exception is rethrown.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        ' R is True whenever execution reaches this point.
        Return R
    End Function

End Class
