' Recalculates a set of total columns in JISY07012 and writes them back one row at a time.
' J060113更52 opens one reader over the matching JISY07012 rows. For each row it combines that
' row's column values with figures Refer2 returns from JISY08K7 and JISY07011, then sends one
' UPDATE through db before reading the next row. The row filter uses gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are not declared in this method, so they must be set before the call. Any
' failure comes out as an exception whose message starts with the method name, and the reader is
' disposed in every case.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every selected row has been updated, and also when no row matches;
    ''' failures are thrown rather than returned as False. gikbn1 picks the selection: 0 limits the
    ''' work to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 takes every HCD whose 保険者マスタ SEL is 1, and any
    ''' other value matches no rows.
    ''' </summary>
    Public Function J060113更52(gikbn1 As Integer) As Boolean  '２号特別徴収分（普徴特徴）

        ' Declared outside the Try so the Finally block can see it, including when ExecuteSql2
        ' throws before anything is assigned.
        Dim MyOLDR As OdbcDataReader = Nothing
        ' Becomes True only after the loop completes; because the Catch rethrows, no path reaches
        ' the Return with this still False.
        Dim jRtn As Boolean = False

        Dim sSql As String = "select "

        ' Every column is aliased with a tb1_ prefix, and the loop reads them by these alias
        ' names, so renaming an alias here means changing the matching MyOLDR!tb1_ read below as
        ' well.
        sSql &= " tb1.PKSEQ as tb1_PKSEQ,tb1.NENDO as tb1_NENDO,tb1.TUKI as tb1_TUKI,tb1.TCD as tb1_TCD,tb1.HCD as tb1_HCD,tb1.DIV as tb1_DIV,tb1.CHKKEY as tb1_CHKKEY"
        sSql &= ",tb1.J3021 as tb1_J3021,tb1.J3031 as tb1_J3031,tb1.J300101 as tb1_J300101,tb1.J300102 as tb1_J300102,tb1.J300103 as tb1_J300103,tb1.J300104 as tb1_J300104,tb1.J300105 as tb1_J300105,tb1.J300106 as tb1_J300106,tb1.J300107 as tb1_J300107"
        sSql &= ",tb1.J300201 as tb1_J300201,tb1.J300202 as tb1_J300202,tb1.J300203 as tb1_J300203,tb1.J300204 as tb1_J300204,tb1.J300205 as tb1_J300205,tb1.J300206 as tb1_J300206,tb1.J300207 as tb1_J300207"
        sSql &= ",tb1.J300301 as tb1_J300301,tb1.J300302 as tb1_J300302,tb1.J300303 as tb1_J300303,tb1.J300304 as tb1_J300304,tb1.J300305 as tb1_J300305,tb1.J300306 as tb1_J300306,tb1.J300307 as tb1_J300307"
        sSql &= ",tb1.J300401 as tb1_J300401,tb1.J300402 as tb1_J300402,tb1.J300403 as tb1_J300403,tb1.J300404 as tb1_J300404,tb1.J300405 as tb1_J300405,tb1.J300406 as tb1_J300406,tb1.J300407 as tb1_J300407"
        sSql &= ",tb1.J304001 as tb1_J304001,tb1.J304002 as tb1_J304002,tb1.J304003 as tb1_J304003,tb1.J304004 as tb1_J304004,tb1.J304005 as tb1_J304005,tb1.J304006 as tb1_J304006,tb1.J304007 as tb1_J304007"
        sSql &= ",tb1.J304101 as tb1_J304101,tb1.J304102 as tb1_J304102,tb1.J304103 as tb1_J304103,tb1.J304104 as tb1_J304104,tb1.J304105 as tb1_J304105,tb1.J304106 as tb1_J304106,tb1.J304107 as tb1_J304107"
        sSql &= ",tb1.J304401 as tb1_J304401,tb1.J304402 as tb1_J304402,tb1.J304403 as tb1_J304403,tb1.J304404 as tb1_J304404,tb1.J304405 as tb1_J304405,tb1.J304406 as tb1_J304406,tb1.J304407 as tb1_J304407"
        sSql &= ",tb1.J304501 as tb1_J304501,tb1.J304502 as tb1_J304502,tb1.J304503 as tb1_J304503,tb1.J304504 as tb1_J304504,tb1.J304505 as tb1_J304505,tb1.J304506 as tb1_J304506,tb1.J304507 as tb1_J304507"

        sSql &= ",tb1.J3201 as tb1_J3201,tb1.J3205 as tb1_J3205,tb1.J3211 as tb1_J3211,tb1.J3215 as tb1_J3215,tb1.J3321 as tb1_J3321,tb1.J3331 as tb1_J3331"
        sSql &= ",tb1.J334101 as tb1_J334101,tb1.J334102 as tb1_J334102,tb1.J334103 as tb1_J334103,tb1.J334104 as tb1_J334104,tb1.J334105 as tb1_J334105,tb1.J334106 as tb1_J334106,tb1.J334107 as tb1_J334107"
        sSql &= ",tb1.J334501 as tb1_J334501,tb1.J334502 as tb1_J334502,tb1.J334503 as tb1_J334503,tb1.J334504 as tb1_J334504,tb1.J334505 as tb1_J334505,tb1.J334506 as tb1_J334506,tb1.J334507 as tb1_J334507"
        sSql &= ",tb1.J3501 as tb1_J3501,tb1.J3505 as tb1_J3505,tb1.J3511 as tb1_J3511,tb1.J3515 as tb1_J3515,tb1.J3621 as tb1_J3621,tb1.J3631 as tb1_J3631"
        sSql &= ",tb1.J364101 as tb1_J364101,tb1.J364102 as tb1_J364102,tb1.J364103 as tb1_J364103,tb1.J364104 as tb1_J364104,tb1.J364105 as tb1_J364105,tb1.J364106 as tb1_J364106,tb1.J364107 as tb1_J364107"
        sSql &= ",tb1.J364501 as tb1_J364501,tb1.J364502 as tb1_J364502,tb1.J364503 as tb1_J364503,tb1.J364504 as tb1_J364504,tb1.J364505 as tb1_J364505,tb1.J364506 as tb1_J364506,tb1.J364507 as tb1_J364507"
        sSql &= ",tb1.J3801 as tb1_J3801,tb1.J3805 as tb1_J3805,tb1.J3811 as tb1_J3811,tb1.J3815 as tb1_J3815"

        sSql &= ",tb1.J4021 as tb1_J4021,tb1.J4031 as tb1_J4031,tb1.J400101 as tb1_J400101,tb1.J400102 as tb1_J400102,tb1.J400103 as tb1_J400103,tb1.J400104 as tb1_J400104,tb1.J400105 as tb1_J400105,tb1.J400106 as tb1_J400106,tb1.J400107 as tb1_J400107"
        sSql &= ",tb1.J400201 as tb1_J400201,tb1.J400202 as tb1_J400202,tb1.J400203 as tb1_J400203,tb1.J400204 as tb1_J400204,tb1.J400205 as tb1_J400205,tb1.J400206 as tb1_J400206,tb1.J400207 as tb1_J400207"
        sSql &= ",tb1.J400301 as tb1_J400301,tb1.J400302 as tb1_J400302,tb1.J400303 as tb1_J400303,tb1.J400304 as tb1_J400304,tb1.J400305 as tb1_J400305,tb1.J400306 as tb1_J400306,tb1.J400307 as tb1_J400307"
        sSql &= ",tb1.J400401 as tb1_J400401,tb1.J400402 as tb1_J400402,tb1.J400403 as tb1_J400403,tb1.J400404 as tb1_J400404,tb1.J400405 as tb1_J400405,tb1.J400406 as tb1_J400406,tb1.J400407 as tb1_J400407"
        sSql &= ",tb1.J404001 as tb1_J404001,tb1.J404002 as tb1_J404002,tb1.J404003 as tb1_J404003,tb1.J404004 as tb1_J404004,tb1.J404005 as tb1_J404005,tb1.J404006 as tb1_J404006,tb1.J404007 as tb1_J404007"
        sSql &= ",tb1.J404101 as tb1_J404101,tb1.J404102 as tb1_J404102,tb1.J404103 as tb1_J404103,tb1.J404104 as tb1_J404104,tb1.J404105 as tb1_J404105,tb1.J404106 as tb1_J404106,tb1.J404107 as tb1_J404107"
        sSql &= ",tb1.J404401 as tb1_J404401,tb1.J404402 as tb1_J404402,tb1.J404403 as tb1_J404403,tb1.J404404 as tb1_J404404,tb1.J404405 as tb1_J404405,tb1.J404406 as tb1_J404406,tb1.J404407 as tb1_J404407"
        sSql &= ",tb1.J404501 as tb1_J404501,tb1.J404502 as tb1_J404502,tb1.J404503 as tb1_J404503,tb1.J404504 as tb1_J404504,tb1.J404505 as tb1_J404505,tb1.J404506 as tb1_J404506,tb1.J404507 as tb1_J404507"

        sSql &= ",tb1.J4201 as tb1_J4201,tb1.J4205 as tb1_J4205,tb1.J4211 as tb1_J4211,tb1.J4215 as tb1_J4215,tb1.J4321 as tb1_J4321,tb1.J4331 as tb1_J4331"
        sSql &= ",tb1.J434101 as tb1_J434101,tb1.J434102 as tb1_J434102,tb1.J434103 as tb1_J434103,tb1.J434104 as tb1_J434104,tb1.J434105 as tb1_J434105,tb1.J434106 as tb1_J434106,tb1.J434107 as tb1_J434107"
        sSql &= ",tb1.J434501 as tb1_J434501,tb1.J434502 as tb1_J434502,tb1.J434503 as tb1_J434503,tb1.J434504 as tb1_J434504,tb1.J434505 as tb1_J434505,tb1.J434506 as tb1_J434506,tb1.J434507 as tb1_J434507"
        sSql &= ",tb1.J4501 as tb1_J4501,tb1.J4505 as tb1_J4505,tb1.J4511 as tb1_J4511,tb1.J4515 as tb1_J4515,tb1.J4621 as tb1_J4621,tb1.J4631 as tb1_J4631"
        sSql &= ",tb1.J464101 as tb1_J464101,tb1.J464102 as tb1_J464102,tb1.J464103 as tb1_J464103,tb1.J464104 as tb1_J464104,tb1.J464105 as tb1_J464105,tb1.J464106 as tb1_J464106,tb1.J464107 as tb1_J464107"
        sSql &= ",tb1.J464501 as tb1_J464501,tb1.J464502 as tb1_J464502,tb1.J464503 as tb1_J464503,tb1.J464504 as tb1_J464504,tb1.J464505 as tb1_J464505,tb1.J464506 as tb1_J464506,tb1.J464507 as tb1_J464507"
        sSql &= ",tb1.J4801 as tb1_J4801,tb1.J4805 as tb1_J4805,tb1.J4811 as tb1_J4811,tb1.J4815 as tb1_J4815"
        sSql &= ",tb1.J5211 as tb1_J5211,tb1.J5215 as tb1_J5215,tb1.J5511 as tb1_J5511,tb1.J5515 as tb1_J5515,tb1.J5811 as tb1_J5811,tb1.J5815 as tb1_J5815"
        sSql &= ",tb1.J1191 as tb1_J1191,tb1.J2191 as tb1_J2191,tb1.J3191 as tb1_J3191,tb1.J4191 as tb1_J4191,tb1.J5191 as tb1_J5191"
        sSql &= ",tb1.J1491 as tb1_J1491,tb1.J2491 as tb1_J2491,tb1.J3491 as tb1_J3491,tb1.J4491 as tb1_J4491,tb1.J5491 as tb1_J5491"
        sSql &= ",tb1.J1791 as tb1_J1791,tb1.J2791 as tb1_J2791,tb1.J3791 as tb1_J3791,tb1.J4791 as tb1_J4791,tb1.J5791 as tb1_J5791"

        sSql &= " from JISY07012 as tb1"

        ' gikbn1 is spliced into the SQL as a literal, so each branch tests a constant. With
        ' gikbn1 = 0 the text reads "0 = 0" and "0= 1", leaving only the HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' branch; with gikbn1 = 1 only the SEL = 1 branch can hold. The subquery is compared as
        ' one value, so 保険者マスタ needs one row per TCD/HCD pair; with no row the comparison is not
        ' true and the row is skipped. HCD 300 to 887 and DIV 09 apply to both branches.
        sSql &= "  where " & "tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "'" &
                "  and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString &
                "  and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " &
                " = 1 " & " and   " & gikbn1.ToString & "= 1))" &
                "  and " & " tb1.HCD between 300 and 887" &
                "  and " & " tb1.DIV = 09 "

        Try
            ' The result is held as an OdbcDataReader; the UPDATEs below go through db.ExecuteSql
            ' while this reader is still open.
            MyOLDR = db.ExecuteSql2(sSql)

            ' With no rows the loop is skipped, the table is left untouched and the method still
            ' returns True.
            If MyOLDR.HasRows Then
                Do Until MyOLDR.Read = False

                    Dim Tnendo As Date = MyOLDR!tb1_NENDO

                    ' Refer2 receives a table, a column expression and a WHERE text built from the
                    ' current row's NENDO, TCD and HCD plus a KBN code, and its result is stored
                    ' as a Decimal. Each KBN code (7317 here, then 7417, 7318, 7418, 7319 and
                    ' 7419) yields one such pair of amounts, which feeds one group of totals
                    ' below.
                    Dim wJ3021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7317'", "")
                    Dim wJ3031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7317'", "")
                    ' The wJ3001xx locals take their values from the J3041xx columns, not from the
                    ' J3001xx columns with the same digits. Each column read this way must be
                    ' non-null, since converting DBNull to Decimal throws and ends the whole run.
                    Dim wJ300101 As Decimal = MyOLDR!tb1_J304101
                    Dim wJ300102 As Decimal = MyOLDR!tb1_J304102
                    Dim wJ300103 As Decimal = MyOLDR!tb1_J304103
                    Dim wJ300104 As Decimal = MyOLDR!tb1_J304104
                    Dim wJ300105 As Decimal = MyOLDR!tb1_J304105
                    Dim wJ300106 As Decimal = MyOLDR!tb1_J304106
                    Dim wJ300107 As Decimal = MyOLDR!tb1_J304107
                    ' Likewise, wJ3501xx is filled from J3045xx, and these seven values feed the
                    ' second sum, wJ3205.
                    Dim wJ350101 As Decimal = MyOLDR!tb1_J304501
                    Dim wJ350102 As Decimal = MyOLDR!tb1_J304502
                    Dim wJ350103 As Decimal = MyOLDR!tb1_J304503
                    Dim wJ350104 As Decimal = MyOLDR!tb1_J304504
                    Dim wJ350105 As Decimal = MyOLDR!tb1_J304505
                    Dim wJ350106 As Decimal = MyOLDR!tb1_J304506
                    Dim wJ350107 As Decimal = MyOLDR!tb1_J304507
                    ' Worked example: if J304101 to J304107 hold 10, 20, 0, 0, 5, 0 and 0, then
                    ' wJ3201 is 35.
                    Dim wJ3201 As Decimal = wJ300101 + wJ300102 + wJ300103 + wJ300104 + wJ300105 + wJ300106 + wJ300107
                    Dim wJ3205 As Decimal = wJ350101 + wJ350102 + wJ350103 + wJ350104 + wJ350105 + wJ350106 + wJ350107
                    ' Both group totals add the two Refer2 amounts to a seven-column sum. With
                    ' wJ3021 = 100, wJ3031 = 40 and wJ3201 = 35, wJ3211 is 175; wJ3215 does the
                    ' same with wJ3205.
                    Dim wJ3211 As Decimal = wJ3021 + wJ3031 + wJ3201
                    Dim wJ3215 As Decimal = wJ3021 + wJ3031 + wJ3205

                    ' Same pattern as the J3 group, using KBN 7417 and the J4041xx and J4045xx
                    ' columns; wJ340101 to wJ380107 only hold those reads before they are summed.
                    Dim wJ4021 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7417'", "")
                    Dim wJ4031 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7417'", "")
                    Dim wJ340101 As Decimal = MyOLDR!tb1_J404101
                    Dim wJ340102 As Decimal = MyOLDR!tb1_J404102
                    Dim wJ340103 As Decimal = MyOLDR!tb1_J404103
                    Dim wJ340104 As Decimal = MyOLDR!tb1_J404104
                    Dim wJ340105 As Decimal = MyOLDR!tb1_J404105
                    Dim wJ340106 As Decimal = MyOLDR!tb1_J404106
                    Dim wJ340107 As Decimal = MyOLDR!tb1_J404107
                    Dim wJ380101 As Decimal = MyOLDR!tb1_J404501
                    Dim wJ380102 As Decimal = MyOLDR!tb1_J404502
                    Dim wJ380103 As Decimal = MyOLDR!tb1_J404503
                    Dim wJ380104 As Decimal = MyOLDR!tb1_J404504
                    Dim wJ380105 As Decimal = MyOLDR!tb1_J404505
                    Dim wJ380106 As Decimal = MyOLDR!tb1_J404506
                    Dim wJ380107 As Decimal = MyOLDR!tb1_J404507
                    Dim wJ4201 As Decimal = wJ340101 + wJ340102 + wJ340103 + wJ340104 + wJ340105 + wJ340106 + wJ340107
                    Dim wJ4205 As Decimal = wJ380101 + wJ380102 + wJ380103 + wJ380104 + wJ380105 + wJ380106 + wJ380107
                    Dim wJ4211 As Decimal = wJ4021 + wJ4031 + wJ4201
                    Dim wJ4215 As Decimal = wJ4021 + wJ4031 + wJ4205

                    ' These values are written back unchanged and are also summed into J5191 by
                    ' the UPDATE.
                    Dim wJ1191 As Decimal = MyOLDR!tb1_J1191
                    Dim wJ2191 As Decimal = MyOLDR!tb1_J2191
                    Dim wJ3191 As Decimal = MyOLDR!tb1_J3191
                    Dim wJ4191 As Decimal = MyOLDR!tb1_J4191

                    ' KBN 7318 group: here each local shares the digits of the column it reads
                    ' (J3341xx, J3345xx), and the results go to J3501, J3505, J3511 and J3515.
                    Dim wJ3321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7318'", "")
                    Dim wJ3331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7318'", "")
                    Dim wJ334101 As Decimal = MyOLDR!tb1_J334101
                    Dim wJ334102 As Decimal = MyOLDR!tb1_J334102
                    Dim wJ334103 As Decimal = MyOLDR!tb1_J334103
                    Dim wJ334104 As Decimal = MyOLDR!tb1_J334104
                    Dim wJ334105 As Decimal = MyOLDR!tb1_J334105
                    Dim wJ334106 As Decimal = MyOLDR!tb1_J334106
                    Dim wJ334107 As Decimal = MyOLDR!tb1_J334107
                    Dim wJ334501 As Decimal = MyOLDR!tb1_J334501
                    Dim wJ334502 As Decimal = MyOLDR!tb1_J334502
                    Dim wJ334503 As Decimal = MyOLDR!tb1_J334503
                    Dim wJ334504 As Decimal = MyOLDR!tb1_J334504
                    Dim wJ334505 As Decimal = MyOLDR!tb1_J334505
                    Dim wJ334506 As Decimal = MyOLDR!tb1_J334506
                    Dim wJ334507 As Decimal = MyOLDR!tb1_J334507
                    Dim wJ3501 As Decimal = wJ334101 + wJ334102 + wJ334103 + wJ334104 + wJ334105 + wJ334106 + wJ334107
                    Dim wJ3505 As Decimal = wJ334501 + wJ334502 + wJ334503 + wJ334504 + wJ334505 + wJ334506 + wJ334507
                    Dim wJ3511 As Decimal = wJ3321 + wJ3331 + wJ3501
                    Dim wJ3515 As Decimal = wJ3321 + wJ3331 + wJ3505

                    ' KBN 7418 group, mirroring the 7318 group for the J434xxx columns and
                    ' producing J4501 to J4515.
                    Dim wJ4321 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7418'", "")
                    Dim wJ4331 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7418'", "")
                    Dim wJ434101 As Decimal = MyOLDR!tb1_J434101
                    Dim wJ434102 As Decimal = MyOLDR!tb1_J434102
                    Dim wJ434103 As Decimal = MyOLDR!tb1_J434103
                    Dim wJ434104 As Decimal = MyOLDR!tb1_J434104
                    Dim wJ434105 As Decimal = MyOLDR!tb1_J434105
                    Dim wJ434106 As Decimal = MyOLDR!tb1_J434106
                    Dim wJ434107 As Decimal = MyOLDR!tb1_J434107
                    Dim wJ434501 As Decimal = MyOLDR!tb1_J434501
                    Dim wJ434502 As Decimal = MyOLDR!tb1_J434502
                    Dim wJ434503 As Decimal = MyOLDR!tb1_J434503
                    Dim wJ434504 As Decimal = MyOLDR!tb1_J434504
                    Dim wJ434505 As Decimal = MyOLDR!tb1_J434505
                    Dim wJ434506 As Decimal = MyOLDR!tb1_J434506
                    Dim wJ434507 As Decimal = MyOLDR!tb1_J434507
                    Dim wJ4501 As Decimal = wJ434101 + wJ434102 + wJ434103 + wJ434104 + wJ434105 + wJ434106 + wJ434107
                    Dim wJ4505 As Decimal = wJ434501 + wJ434502 + wJ434503 + wJ434504 + wJ434505 + wJ434506 + wJ434507
                    Dim wJ4511 As Decimal = wJ4321 + wJ4331 + wJ4501
                    Dim wJ4515 As Decimal = wJ4321 + wJ4331 + wJ4505

                    ' Written back unchanged and summed into J5491.
                    Dim wJ1491 As Decimal = MyOLDR!tb1_J1491
                    Dim wJ2491 As Decimal = MyOLDR!tb1_J2491
                    Dim wJ3491 As Decimal = MyOLDR!tb1_J3491
                    Dim wJ4491 As Decimal = MyOLDR!tb1_J4491

                    ' KBN 7319 group over the J3641xx and J3645xx columns, producing J3801 to
                    ' J3815.
                    Dim wJ3621 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7319'", "")
                    Dim wJ3631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7319'", "")
                    Dim wJ364101 As Decimal = MyOLDR!tb1_J364101
                    Dim wJ364102 As Decimal = MyOLDR!tb1_J364102
                    Dim wJ364103 As Decimal = MyOLDR!tb1_J364103
                    Dim wJ364104 As Decimal = MyOLDR!tb1_J364104
                    Dim wJ364105 As Decimal = MyOLDR!tb1_J364105
                    Dim wJ364106 As Decimal = MyOLDR!tb1_J364106
                    Dim wJ364107 As Decimal = MyOLDR!tb1_J364107
                    Dim wJ364501 As Decimal = MyOLDR!tb1_J364501
                    Dim wJ364502 As Decimal = MyOLDR!tb1_J364502
                    Dim wJ364503 As Decimal = MyOLDR!tb1_J364503
                    Dim wJ364504 As Decimal = MyOLDR!tb1_J364504
                    Dim wJ364505 As Decimal = MyOLDR!tb1_J364505
                    Dim wJ364506 As Decimal = MyOLDR!tb1_J364506
                    Dim wJ364507 As Decimal = MyOLDR!tb1_J364507
                    Dim wJ3801 As Decimal = wJ364101 + wJ364102 + wJ364103 + wJ364104 + wJ364105 + wJ364106 + wJ364107
                    Dim wJ3805 As Decimal = wJ364501 + wJ364502 + wJ364503 + wJ364504 + wJ364505 + wJ364506 + wJ364507
                    Dim wJ3811 As Decimal = wJ3621 + wJ3631 + wJ3801
                    Dim wJ3815 As Decimal = wJ3621 + wJ3631 + wJ3805

                    ' KBN 7419 group, the J4 counterpart of the 7319 group, producing J4801 to
                    ' J4815.
                    Dim wJ4621 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7419'", "")
                    Dim wJ4631 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And KBN = '7419'", "")
                    Dim wJ464101 As Decimal = MyOLDR!tb1_J464101
                    Dim wJ464102 As Decimal = MyOLDR!tb1_J464102
                    Dim wJ464103 As Decimal = MyOLDR!tb1_J464103
                    Dim wJ464104 As Decimal = MyOLDR!tb1_J464104
                    Dim wJ464105 As Decimal = MyOLDR!tb1_J464105
                    Dim wJ464106 As Decimal = MyOLDR!tb1_J464106
                    Dim wJ464107 As Decimal = MyOLDR!tb1_J464107
                    Dim wJ464501 As Decimal = MyOLDR!tb1_J464501
                    Dim wJ464502 As Decimal = MyOLDR!tb1_J464502
                    Dim wJ464503 As Decimal = MyOLDR!tb1_J464503
                    Dim wJ464504 As Decimal = MyOLDR!tb1_J464504
                    Dim wJ464505 As Decimal = MyOLDR!tb1_J464505
                    Dim wJ464506 As Decimal = MyOLDR!tb1_J464506
                    Dim wJ464507 As Decimal = MyOLDR!tb1_J464507
                    Dim wJ4801 As Decimal = wJ464101 + wJ464102 + wJ464103 + wJ464104 + wJ464105 + wJ464106 + wJ464107
                    Dim wJ4805 As Decimal = wJ464501 + wJ464502 + wJ464503 + wJ464504 + wJ464505 + wJ464506 + wJ464507
                    Dim wJ4811 As Decimal = wJ4621 + wJ4631 + wJ4801
                    Dim wJ4815 As Decimal = wJ4621 + wJ4631 + wJ4805

                    ' Written back unchanged and summed into J5791.
                    Dim wJ1791 As Decimal = MyOLDR!tb1_J1791
                    Dim wJ2791 As Decimal = MyOLDR!tb1_J2791
                    Dim wJ3791 As Decimal = MyOLDR!tb1_J3791
                    Dim wJ4791 As Decimal = MyOLDR!tb1_J4791

                    ' The statement is built as text: numbers are concatenated in their string
                    ' form, and NENDO and CHKKEY are wrapped in single quotes.
                    Dim sSql1 As String = Nothing
                    sSql1 = "UPDATE JISY07012 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read, so the row
                    ' still matches the SELECT filter and, in effect, only the computed columns
                    ' change.
                    sSql1 += " NENDO = " & " '" & MyOLDR!tb1_NENDO & "'"
                    sSql1 += ",TCD = " & " " & MyOLDR!tb1_TCD
                    sSql1 += ",HCD = " & " " & MyOLDR!tb1_HCD
                    sSql1 += ",DIV = " & " " & MyOLDR!tb1_DIV
                    sSql1 += ",CHKKEY = " & " '" & MyOLDR!tb1_CHKKEY & "'"

                    ' Each KBN group writes its six results in the same order: the two Refer2
                    ' amounts, the two seven-column sums, then the two group totals.
                    sSql1 += ",J3021 = " & " " & wJ3021
                    sSql1 += ",J3031 = " & " " & wJ3031
                    sSql1 += ",J3201 = " & " " & wJ3201
                    sSql1 += ",J3205 = " & " " & wJ3205
                    sSql1 += ",J3211 = " & " " & wJ3211
                    sSql1 += ",J3215 = " & " " & wJ3215

                    sSql1 += ",J3321 = " & " " & wJ3321
                    sSql1 += ",J3331 = " & " " & wJ3331
                    sSql1 += ",J3501 = " & " " & wJ3501
                    sSql1 += ",J3505 = " & " " & wJ3505
                    sSql1 += ",J3511 = " & " " & wJ3511
                    sSql1 += ",J3515 = " & " " & wJ3515

                    sSql1 += ",J3621 = " & " " & wJ3621
                    sSql1 += ",J3631 = " & " " & wJ3631
                    sSql1 += ",J3801 = " & " " & wJ3801
                    sSql1 += ",J3805 = " & " " & wJ3805
                    sSql1 += ",J3811 = " & " " & wJ3811
                    sSql1 += ",J3815 = " & " " & wJ3815

                    sSql1 += ",J4021 = " & " " & wJ4021
                    sSql1 += ",J4031 = " & " " & wJ4031
                    sSql1 += ",J4201 = " & " " & wJ4201
                    sSql1 += ",J4205 = " & " " & wJ4205
                    sSql1 += ",J4211 = " & " " & wJ4211
                    sSql1 += ",J4215 = " & " " & wJ4215

                    sSql1 += ",J4321 = " & " " & wJ4321
                    sSql1 += ",J4331 = " & " " & wJ4331
                    sSql1 += ",J4501 = " & " " & wJ4501
                    sSql1 += ",J4505 = " & " " & wJ4505
                    sSql1 += ",J4511 = " & " " & wJ4511
                    sSql1 += ",J4515 = " & " " & wJ4515

                    sSql1 += ",J4621 = " & " " & wJ4621
                    sSql1 += ",J4631 = " & " " & wJ4631
                    sSql1 += ",J4801 = " & " " & wJ4801
                    sSql1 += ",J4805 = " & " " & wJ4805
                    sSql1 += ",J4811 = " & " " & wJ4811
                    sSql1 += ",J4815 = " & " " & wJ4815
                    ' Each J5 total adds the JISY07011 row with the same NENDO, TCD, HCD and DIV
                    ' 09 to this row's J3 and J4 results. For example, with J1211+J2211 = 300
                    ' there, wJ3211 = 175 and wJ4211 = 60, J5211 becomes 535. J5215, J5511, J5515,
                    ' J5811 and J5815 pair their own J1/J2 columns with the matching J3/J4 totals
                    ' in the same way.
                    sSql1 += ",J5211 = " & " " & (Refer2("JISY07011", "J1211+J2211", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3211 + wJ4211)
                    sSql1 += ",J5215 = " & " " & (Refer2("JISY07011", "J1215+J2215", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3215 + wJ4215)
                    sSql1 += ",J5511 = " & " " & (Refer2("JISY07011", "J1511+J2511", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3511 + wJ4511)
                    sSql1 += ",J5515 = " & " " & (Refer2("JISY07011", "J1515+J2515", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3515 + wJ4515)
                    sSql1 += ",J5811 = " & " " & (Refer2("JISY07011", "J1811+J2811", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3811 + wJ4811)
                    sSql1 += ",J5815 = " & " " & (Refer2("JISY07011", "J1815+J2815", "NENDO = " & "'" & MyOLDR!tb1_NENDO & "'" & " And TCD = " & MyOLDR!tb1_TCD & " And HCD = " & MyOLDR!tb1_HCD & " And DIV = 09", "") + wJ3815 + wJ4815)

                    sSql1 += ",J1191 = " & " " & wJ1191
                    sSql1 += ",J2191 = " & " " & wJ2191
                    sSql1 += ",J3191 = " & " " & wJ3191
                    sSql1 += ",J4191 = " & " " & wJ4191
                    ' With J1191 to J4191 at 1, 2, 3 and 4, J5191 becomes 10; J5491 and J5791 use
                    ' the same four-way sum.
                    sSql1 += ",J5191 = " & " " & (wJ1191 + wJ2191 + wJ3191 + wJ4191)
                    sSql1 += ",J1491 = " & " " & wJ1491
                    sSql1 += ",J2491 = " & " " & wJ2491
                    sSql1 += ",J3491 = " & " " & wJ3491
                    sSql1 += ",J4491 = " & " " & wJ4491
                    sSql1 += ",J5491 = " & " " & (wJ1491 + wJ2491 + wJ3491 + wJ4491)

                    sSql1 += ",J1791 = " & " " & wJ1791
                    sSql1 += ",J2791 = " & " " & wJ2791
                    sSql1 += ",J3791 = " & " " & wJ3791
                    sSql1 += ",J4791 = " & " " & wJ4791
                    sSql1 += ",J5791 = " & " " & (wJ1791 + wJ2791 + wJ3791 + wJ4791)

                    ' The UPDATE is keyed on the PKSEQ of the row the reader is currently on; the
                    ' semicolon ends the statement text.
                    sSql1 += " where PKSEQ = " & MyOLDR!tb1_PKSEQ & ";"

                    ' Runs before the next Read, so a failure here stops the loop; rows updated
                    ' earlier in the loop are not rolled back by this method.
                    db.ExecuteSql(sSql1)

                Loop
            End If

            ' Reached only after every matching row has been read and its UPDATE executed.
            jRtn = True

        Catch ex As Exception
            ' Wraps any error, such as a failed Decimal conversion or a SQL error from either
            ' call, prefixing the method name to the message and keeping the original as
            ' InnerException.
            Throw New Exception("J060113更52 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is released before any exception
            ' leaves the method.
            If MyOLDR IsNot Nothing Then
                MyOLDR.Dispose()
            End If
        End Try

        Return jRtn

    End Function

End Class
