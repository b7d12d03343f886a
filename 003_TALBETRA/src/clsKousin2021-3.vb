' Recalculates the derived totals and ratios on selected JISY07002 rows for the current year and
' prefecture, then writes them back to the same rows. J06002更52 runs one SELECT to choose the
' rows. For each row it combines that row's own detail columns with values that Refer2 reads from
' JISY07001 and JISY08A for the same NENDO, TCD and HCD. Each result is saved with one UPDATE per
' row, keyed on PKSEQ. The NENDO, TCD and HCD filters come from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Imports System.Math

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the scope: 0 processes only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 processes every
    ''' HCD whose 保険者マスタ SEL is 1. The method returns True when the loop finishes, including when no
    ''' rows match. On any failure it throws instead of returning False.
    ''' </summary>
    Function J06002更52(gikbn1 As Integer) As Boolean
        Dim odr As Odbc.OdbcDataReader = Nothing
        Dim flg_Renamed As Boolean = False
        Dim sql As String = ""
        ' The SELECT is built by concatenating one column per line. Each column is aliased with a
        ' tb1_ prefix, and the reads below use exactly those alias names, so a renamed alias must
        ' be changed in both places.
        sql = "select "
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"

        sql &= ",tb1.J3021 as tb1_J3021"
        sql &= ",tb1.J3031 as tb1_J3031"
        sql &= ",tb1.J300101 as tb1_J300101"
        sql &= ",tb1.J300102 as tb1_J300102"
        sql &= ",tb1.J300103 as tb1_J300103"
        sql &= ",tb1.J300104 as tb1_J300104"
        sql &= ",tb1.J300105 as tb1_J300105"
        sql &= ",tb1.J300106 as tb1_J300106"
        sql &= ",tb1.J300107 as tb1_J300107"
        sql &= ",tb1.J300108 as tb1_J300108"
        sql &= ",tb1.J300109 as tb1_J300109"
        sql &= ",tb1.J300201 as tb1_J300201"
        sql &= ",tb1.J300202 as tb1_J300202"
        sql &= ",tb1.J300203 as tb1_J300203"
        sql &= ",tb1.J300204 as tb1_J300204"
        sql &= ",tb1.J300205 as tb1_J300205"
        sql &= ",tb1.J300206 as tb1_J300206"
        sql &= ",tb1.J300207 as tb1_J300207"
        sql &= ",tb1.J300208 as tb1_J300208"
        sql &= ",tb1.J300209 as tb1_J300209"
        sql &= ",tb1.J300301 as tb1_J300301"
        sql &= ",tb1.J300302 as tb1_J300302"
        sql &= ",tb1.J300303 as tb1_J300303"
        sql &= ",tb1.J300304 as tb1_J300304"
        sql &= ",tb1.J300305 as tb1_J300305"
        sql &= ",tb1.J300306 as tb1_J300306"
        sql &= ",tb1.J300307 as tb1_J300307"
        sql &= ",tb1.J300308 as tb1_J300308"
        sql &= ",tb1.J300309 as tb1_J300309"
        sql &= ",tb1.J300401 as tb1_J300401"
        sql &= ",tb1.J300402 as tb1_J300402"
        sql &= ",tb1.J300403 as tb1_J300403"
        sql &= ",tb1.J300404 as tb1_J300404"
        sql &= ",tb1.J300405 as tb1_J300405"
        sql &= ",tb1.J300406 as tb1_J300406"
        sql &= ",tb1.J300407 as tb1_J300407"
        sql &= ",tb1.J300408 as tb1_J300408"
        sql &= ",tb1.J300409 as tb1_J300409"

        sql &= ",tb1.J304001 as tb1_J304001"
        sql &= ",tb1.J304002 as tb1_J304002"
        sql &= ",tb1.J304003 as tb1_J304003"
        sql &= ",tb1.J304004 as tb1_J304004"
        sql &= ",tb1.J304005 as tb1_J304005"
        sql &= ",tb1.J304006 as tb1_J304006"
        sql &= ",tb1.J304007 as tb1_J304007"
        sql &= ",tb1.J304008 as tb1_J304008"
        sql &= ",tb1.J304009 as tb1_J304009"

        sql &= ",tb1.J304101 as tb1_J304101"
        sql &= ",tb1.J304102 as tb1_J304102"
        sql &= ",tb1.J304103 as tb1_J304103"
        sql &= ",tb1.J304104 as tb1_J304104"
        sql &= ",tb1.J304105 as tb1_J304105"
        sql &= ",tb1.J304106 as tb1_J304106"
        sql &= ",tb1.J304107 as tb1_J304107"
        sql &= ",tb1.J304108 as tb1_J304108"
        sql &= ",tb1.J304109 as tb1_J304109"
        sql &= ",tb1.J304201 as tb1_J304201"
        sql &= ",tb1.J304202 as tb1_J304202"
        sql &= ",tb1.J304203 as tb1_J304203"
        sql &= ",tb1.J304204 as tb1_J304204"
        sql &= ",tb1.J304205 as tb1_J304205"
        sql &= ",tb1.J304206 as tb1_J304206"
        sql &= ",tb1.J304207 as tb1_J304207"
        sql &= ",tb1.J304208 as tb1_J304208"
        sql &= ",tb1.J304209 as tb1_J304209"

        sql &= ",tb1.J304701 as tb1_J304701"
        sql &= ",tb1.J304702 as tb1_J304702"
        sql &= ",tb1.J304703 as tb1_J304703"
        sql &= ",tb1.J304704 as tb1_J304704"
        sql &= ",tb1.J304705 as tb1_J304705"
        sql &= ",tb1.J304706 as tb1_J304706"
        sql &= ",tb1.J304707 as tb1_J304707"
        sql &= ",tb1.J304708 as tb1_J304708"
        sql &= ",tb1.J304709 as tb1_J304709"
        sql &= ",tb1.J304801 as tb1_J304801"
        sql &= ",tb1.J304802 as tb1_J304802"
        sql &= ",tb1.J304803 as tb1_J304803"
        sql &= ",tb1.J304804 as tb1_J304804"
        sql &= ",tb1.J304805 as tb1_J304805"
        sql &= ",tb1.J304806 as tb1_J304806"
        sql &= ",tb1.J304807 as tb1_J304807"
        sql &= ",tb1.J304808 as tb1_J304808"
        sql &= ",tb1.J304809 as tb1_J304809"

        sql &= ",tb1.J304401 as tb1_J304401"
        sql &= ",tb1.J304402 as tb1_J304402"
        sql &= ",tb1.J304403 as tb1_J304403"
        sql &= ",tb1.J304404 as tb1_J304404"
        sql &= ",tb1.J304405 as tb1_J304405"
        sql &= ",tb1.J304406 as tb1_J304406"
        sql &= ",tb1.J304407 as tb1_J304407"
        sql &= ",tb1.J304408 as tb1_J304408"
        sql &= ",tb1.J304409 as tb1_J304409"

        sql &= ",tb1.J304501 as tb1_J304501"
        sql &= ",tb1.J304502 as tb1_J304502"
        sql &= ",tb1.J304503 as tb1_J304503"
        sql &= ",tb1.J304504 as tb1_J304504"
        sql &= ",tb1.J304505 as tb1_J304505"
        sql &= ",tb1.J304506 as tb1_J304506"
        sql &= ",tb1.J304507 as tb1_J304507"
        sql &= ",tb1.J304508 as tb1_J304508"
        sql &= ",tb1.J304509 as tb1_J304509"

        sql &= ",tb1.J3201 as tb1_J3201"
        sql &= ",tb1.J3202 as tb1_J3202"
        sql &= ",tb1.J3207 as tb1_J3207"
        sql &= ",tb1.J3208 as tb1_J3208"
        sql &= ",tb1.J3205 as tb1_J3205"

        sql &= ",tb1.J3211 as tb1_J3211"
        sql &= ",tb1.J3212 as tb1_J3212"
        sql &= ",tb1.J3217 as tb1_J3217"
        sql &= ",tb1.J3218 as tb1_J3218"
        sql &= ",tb1.J3215 as tb1_J3215"

        sql &= ",tb1.J3221 as tb1_J3221"

        sql &= ",tb1.J4212 as tb1_J4212"
        sql &= ",tb1.J4217 as tb1_J4217"
        sql &= ",tb1.J4218 as tb1_J4218"

        sql &= ",tb1.J5211 as tb1_J5211"
        sql &= ",tb1.J5212 as tb1_J5212"
        sql &= ",tb1.J5217 as tb1_J5217"
        sql &= ",tb1.J5219 as tb1_J5219"
        sql &= ",tb1.J5213 as tb1_J5213"
        sql &= ",tb1.J5218 as tb1_J5218"
        sql &= ",tb1.J5220 as tb1_J5220"
        sql &= ",tb1.J5215 as tb1_J5215"
        sql &= ",tb1.J2191 as tb1_J2191"
        sql &= ",tb1.J3191 as tb1_J3191"
        sql &= ",tb1.J5191 as tb1_J5191"
        sql &= " from JISY07002 as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so exactly one OR branch can hold. With
        ' gikbn1 = 0 the text becomes "0 = 0" and "0= 1", leaving only the HCD match. With gikbn1
        ' = 1 the second branch's subquery on SEL decides. Any other value makes both branches
        ' false and selects nothing. HCD is also limited to 1 through 299 and DIV to 01.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ _
            & "  and  (" _
            & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ _
            & "  and   " & gikbn1 & " = 0" _
            & ") or ( " _
            & "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " _
            & " = 1" _
            & "  and   " & gikbn1 _
            & "= 1" _
            & ")" _
            & ")" _
            & "  and  tb1.HCD between 001 and 299 " _
            & " and  tb1.DIV = 01 "

        ' Every UPDATE is sent inside this loop as soon as its row is computed. This method opens
        ' no transaction of its own, so a failure partway leaves the rows already updated as they
        ' are.
        Try
            odr = db.ExecuteSql2(sql)
            ' When no row matches, the loop is skipped and the method still reports success.
            If odr.HasRows Then
                While odr.Read
                    Dim reccnt1 As Integer = 0
                    ' Each row's NENDO, TCD and HCD are pasted back into the where clauses of the
                    ' Refer2 lookups that follow. The JISY07001 lookups also require DIV = 01, but
                    ' the JISY08A lookups do not. The three JISY07001 counts read next (J0011,
                    ' J0015, J0022) become the divisors of the three ratios computed later.
                    Dim gNENDO As Date = odr("tb1_NENDO")
                    '   県請求件数
                    Dim vJ2191 As Decimal = Refer2("JISY07001", "J0011" _
                                                  , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "")
                    '   県資格件数
                    Dim vJ3191 As Decimal = Refer2("JISY07001", "J0015" _
                                                  , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "")
                    '   合計件数
                    Dim vJ5191 As Decimal = Refer2("JISY07001", "J0022" _
                                                  , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "")

                    ' vJ3021 is a net figure from JISY08A built as three "first minus second"
                    ' pairs. For example, J0011=10, J0015=2, J0071=5, J0075=1, J0171=0 and J0175=0
                    ' give 8+4+0 = 12.
                    Dim vJ3021 As Decimal _
                        = Refer2("JISY08A", "J0011-J0015+J0071-J0075+J0171-J0175" _
                                , "NENDO = '" & odr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD") _
                                , "")

                    ' vJ3031 follows the same pattern over five pairs of JISY08A columns. It is
                    ' later added to vJ3021 to form both the J3211 and the J3215 totals.
                    Dim vJ3031 As Decimal _
                        = Refer2("JISY08A", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165" _
                                 , "NENDO = '" & odr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD") _
                                 , "")

                    Dim vJ300101 As String = odr("tb1_J300101")
                    Dim vJ300102 As String = odr("tb1_J300102")
                    Dim vJ300103 As String = odr("tb1_J300103")
                    Dim vJ300104 As String = odr("tb1_J300104")
                    Dim vJ300105 As String = odr("tb1_J300105")
                    Dim vJ300106 As String = odr("tb1_J300106")
                    Dim vJ300107 As String = odr("tb1_J300107")
                    Dim vJ300108 As String = odr("tb1_J300108")
                    Dim vJ300109 As String = odr("tb1_J300109")

                    ' These Decimal reads convert the column value implicitly. A NULL in any of
                    ' them arrives as DBNull and raises a cast exception, which the Catch below
                    ' wraps with the method name.
                    Dim vJ304101 As Decimal = odr("tb1_J304101")
                    Dim vJ304102 As Decimal = odr("tb1_J304102")
                    Dim vJ304103 As Decimal = odr("tb1_J304103")
                    Dim vJ304104 As Decimal = odr("tb1_J304104")
                    Dim vJ304105 As Decimal = odr("tb1_J304105")
                    Dim vJ304106 As Decimal = odr("tb1_J304106")
                    Dim vJ304107 As Decimal = odr("tb1_J304107")
                    Dim vJ304108 As Decimal = odr("tb1_J304108")
                    Dim vJ304109 As Decimal = odr("tb1_J304109")

                    Dim vJ304201 As Decimal = odr("tb1_J304201")
                    Dim vJ304202 As Decimal = odr("tb1_J304202")
                    Dim vJ304203 As Decimal = odr("tb1_J304203")
                    Dim vJ304204 As Decimal = odr("tb1_J304204")
                    Dim vJ304205 As Decimal = odr("tb1_J304205")
                    Dim vJ304206 As Decimal = odr("tb1_J304206")
                    Dim vJ304207 As Decimal = odr("tb1_J304207")
                    Dim vJ304208 As Decimal = odr("tb1_J304208")
                    Dim vJ304209 As Decimal = odr("tb1_J304209")

                    Dim vJ304701 As Decimal = odr("tb1_J304701")
                    Dim vJ304702 As Decimal = odr("tb1_J304702")
                    Dim vJ304703 As Decimal = odr("tb1_J304703")
                    Dim vJ304704 As Decimal = odr("tb1_J304704")
                    Dim vJ304705 As Decimal = odr("tb1_J304705")
                    Dim vJ304706 As Decimal = odr("tb1_J304706")
                    Dim vJ304707 As Decimal = odr("tb1_J304707")
                    Dim vJ304708 As Decimal = odr("tb1_J304708")
                    Dim vJ304709 As Decimal = odr("tb1_J304709")
                    Dim vJ304801 As Decimal = odr("tb1_J304801")
                    Dim vJ304802 As Decimal = odr("tb1_J304802")
                    Dim vJ304803 As Decimal = odr("tb1_J304803")
                    Dim vJ304804 As Decimal = odr("tb1_J304804")
                    Dim vJ304805 As Decimal = odr("tb1_J304805")
                    Dim vJ304806 As Decimal = odr("tb1_J304806")
                    Dim vJ304807 As Decimal = odr("tb1_J304807")
                    Dim vJ304808 As Decimal = odr("tb1_J304808")
                    Dim vJ304809 As Decimal = odr("tb1_J304809")

                    Dim vJ304401 As Decimal = odr("tb1_J304401")
                    Dim vJ304402 As Decimal = odr("tb1_J304402")
                    Dim vJ304403 As Decimal = odr("tb1_J304403")
                    Dim vJ304404 As Decimal = odr("tb1_J304404")
                    Dim vJ304405 As Decimal = odr("tb1_J304405")
                    Dim vJ304406 As Decimal = odr("tb1_J304406")
                    Dim vJ304407 As Decimal = odr("tb1_J304407")
                    Dim vJ304408 As Decimal = odr("tb1_J304408")
                    Dim vJ304409 As Decimal = odr("tb1_J304409")

                    Dim vJ304501 As Decimal = odr("tb1_J304501")
                    Dim vJ304502 As Decimal = odr("tb1_J304502")
                    Dim vJ304503 As Decimal = odr("tb1_J304503")
                    Dim vJ304504 As Decimal = odr("tb1_J304504")
                    Dim vJ304505 As Decimal = odr("tb1_J304505")
                    Dim vJ304506 As Decimal = odr("tb1_J304506")
                    Dim vJ304507 As Decimal = odr("tb1_J304507")
                    Dim vJ304508 As Decimal = odr("tb1_J304508")
                    Dim vJ304509 As Decimal = odr("tb1_J304509")

                    ' vJ3201 is the sum of the nine J304101–J304109 detail columns. It is written
                    ' to J3201 and feeds vJ3211.
                    Dim vJ3201 As Decimal _
                        = vJ304101 + vJ304102 + vJ304103 + vJ304104 + vJ304105 + vJ304106 + vJ304107 + vJ304108 + vJ304109
                    ' Despite its name, vJ3207 holds the J304501–J304509 total, the same total
                    ' that is written to the J3205 column. The J3207 column itself receives the
                    ' J304701–J304709 total in the UPDATE.
                    Dim vJ3207 As Decimal _
                        = vJ304501 + vJ304502 + vJ304503 + vJ304504 + vJ304505 + vJ304506 + vJ304507 + vJ304508 + vJ304509

                    ' vJ3211 is used for J5211 below. The UPDATE recomputes the identical sum for
                    ' the J3211 column.
                    Dim vJ3211 As Decimal _
                        = vJ3021 + vJ3031 + vJ3201

                    Dim vJ3212 As Decimal = odr("tb1_J3212")
                    Dim vJ3217 As Decimal = odr("tb1_J3217")
                    Dim vJ3218 As Decimal = odr("tb1_J3218")

                    ' vJ3215 combines the two JISY08A nets with the J3045xx total. It feeds J5215
                    ' and matches the value written to J3215.
                    Dim vJ3215 As Decimal _
                        = vJ3021 + vJ3031 + vJ3207

                    Dim vJ4212 As Decimal = odr("tb1_J4212")
                    Dim vJ4217 As Decimal = odr("tb1_J4217")
                    Dim vJ4218 As Decimal = odr("tb1_J4218")

                    ' Each J52xx total adds three parts: the JISY07001 J1xxx+J2xxx sum for this
                    ' key, this row's J3xxx value and this row's J4xxx value. Here that is
                    ' J1212+J2212, then J3212, then J4212.
                    Dim vJ5212 As Decimal _
                        = Refer2("JISY07001", "J1212+J2212" _
                                             , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "") + vJ3212 + vJ4212
                    Dim vJ5217 As Decimal _
                        = Refer2("JISY07001", "J1217+J2217" _
                                             , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "") + vJ3217 + vJ4217
                    ' vJ5219 pairs J1218+J2218 with this row's J3218 and J4218, so it is built
                    ' from the 18 columns and not from the 19 ones.
                    Dim vJ5219 As Decimal _
                        = Refer2("JISY07001", "J1218+J2218" _
                                             , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "") + vJ3218 + vJ4218

                    ' J3221 is copied straight from the JISY08A J0063+J0123 sum and is not
                    ' combined with any local value.
                    Dim vJ3221 As Decimal _
                        = Refer2("JISY08A", "J0063+J0123" _
                                 , "NENDO = '" & odr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD") _
                                 , "")

                    ' vJ5211 adds the JISY07001 J2211 value for this key to the local vJ3211
                    ' total.
                    Dim vJ5211 As Decimal _
                        = Refer2("JISY07001", "J2211" _
                                             , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "") + vJ3211

                    ' Each ratio is 0 when its count is 0, which avoids a division by zero.
                    ' Otherwise it is rounded to three decimals with midpoints away from zero. For
                    ' example, 10/3 gives 3.333, and 1/2000 = 0.0005 gives 0.001, where banker's
                    ' rounding would give 0.000.
                    Dim vJ5213 As Decimal _
                        = If(vJ2191 = 0, 0, Round(vJ5212 / vJ2191, 3, MidpointRounding.AwayFromZero))
                    Dim vJ5218 As Decimal _
                        = If(vJ3191 = 0, 0, Round(vJ5217 / vJ3191, 3, MidpointRounding.AwayFromZero))

                    ' vJ5220 divides by the JISY07001 J0022 count, not by the J5191 value stored
                    ' on this row. The row's J5191 is rewritten from J2191+J3191 in the UPDATE.
                    Dim vJ5220 As Decimal _
                        = If(vJ5191 = 0, 0, Round(vJ5219 / vJ5191, 3, MidpointRounding.AwayFromZero))

                    ' vJ5215 adds the JISY07001 J2215 value for this key to vJ3215.
                    Dim vJ5215 As Decimal _
                        = Refer2("JISY07001", "J2215" _
                                             , "NENDO = '" & odr("tb1_NENDO") & "' And TCD = " & odr("tb1_TCD") & " And HCD = " & odr("tb1_HCD") & " And DIV = 01", "") + vJ3215

                    ' These are the J2191 and J3191 values as stored on the row when the SELECT
                    ' ran. Their sum becomes the new J5191.
                    Dim tJ2191 As Decimal = odr("tb1_J2191")
                    Dim tJ3191 As Decimal = odr("tb1_J3191")

                    ' The UPDATE is assembled as text with every value inlined. Each Decimal is
                    ' turned into its string form by the & operator.
                    Dim sqlu3 As String = "UPDATE JISY07002 SET "

                    sqlu3 &= " J3021 =  " & vJ3021
                    sqlu3 &= ",J3031 =  " & vJ3031
                    sqlu3 &= ",J3201 =  " & vJ3201
                    ' In VB, + binds tighter than &, so each nine-column sum is added up
                    ' numerically first and then appended as one number. If the sums were not
                    ' added first, the digits would be concatenated.
                    sqlu3 &= ",J3202 =  " & vJ304201 + vJ304202 + vJ304203 + vJ304204 + vJ304205 + vJ304206 + vJ304207 + vJ304208 + vJ304209
                    sqlu3 &= ",J3207 =  " & vJ304701 + vJ304702 + vJ304703 + vJ304704 + vJ304705 + vJ304706 + vJ304707 + vJ304708 + vJ304709
                    sqlu3 &= ",J3208 =  " & vJ304801 + vJ304802 + vJ304803 + vJ304804 + vJ304805 + vJ304806 + vJ304807 + vJ304808 + vJ304809
                    sqlu3 &= ",J3205 =  " & vJ304501 + vJ304502 + vJ304503 + vJ304504 + vJ304505 + vJ304506 + vJ304507 + vJ304508 + vJ304509
                    ' This repeats the vJ3211 and vJ3215 sums inline, so J3211 and J3215 get the
                    ' same values that were used for J5211 and J5215.
                    sqlu3 &= ",J3211 =  " & vJ3021 + vJ3031 + vJ3201
                    sqlu3 &= ",J3215 =  " & vJ3021 + vJ3031 + vJ3207

                    sqlu3 &= ",J3221 =  " & vJ3221

                    sqlu3 &= ",J5211 =  " & vJ5211
                    sqlu3 &= ",J5212 =  " & vJ5212
                    sqlu3 &= ",J5217 =  " & vJ5217
                    sqlu3 &= ",J5219 =  " & vJ5219

                    sqlu3 &= ",J5213 =  " & vJ5213
                    sqlu3 &= ",J5218 =  " & vJ5218
                    sqlu3 &= ",J5220 =  " & vJ5220

                    sqlu3 &= ",J5215 =  " & vJ5215
                    ' J5191 is set from the row's stored J2191 and J3191 values. Neither of these
                    ' columns is rewritten by this UPDATE.
                    sqlu3 &= ",J5191 =  " & tJ2191 + tJ3191

                    ' PKSEQ identifies the single row just read, so each UPDATE changes only that
                    ' row.
                    sqlu3 &= " where PKSEQ = " & odr("tb1_PKSEQ") & ";"
                    ' The statement runs while the reader is still positioned on this row, before
                    ' the next Read.
                    db.ExecuteSql(sqlu3)

                End While
            End If
            ' The flag becomes True only after every matched row has been processed without an
            ' exception.
            flg_Renamed = True
        Catch ex As Exception
            ' The exception is wrapped with the method name prefixed to the message and the
            ' original kept as the inner exception. Callers therefore see a throw, not a False
            ' result.
            Throw New Exception("J06002更52 " & ex.Message, ex)
        Finally
            ' The reader is released whether the loop finished or threw. It stays Nothing if
            ' ExecuteSql2 itself failed, hence the check.
            If odr IsNot Nothing Then odr.Dispose()
        End Try
        ' In practice this is always True here, because every failure path leaves by the rethrow
        ' above.
        Return flg_Renamed
    End Function

End Class
