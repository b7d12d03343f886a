' Recomputes derived count columns of JISY07012 for the rows chosen by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the caller's gikbn1 flag. J060112更52 opens a reader over the matching DIV 06
' rows. For each row it fetches base counts from JISY08K7 through Refer2 and sums the seven
' adjustment columns of each group. It then writes the results back with one UPDATE keyed on
' PKSEQ. The J5xxx columns also add values Refer2 returns from JISY07011 for the same NENDO, TCD
' and HCD, so changes to that table must be in place before this runs for them to show up here.
Option Strict Off
Imports System.Data.Odbc


Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks the row filter. 0 limits the update to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1 takes
    ''' every HCD whose 保険者マスタ row for the same TCD has SEL = 1. Any other value matches neither
    ''' branch, so no rows are read and the method still returns True. It returns True once every
    ''' selected row has been updated, or when none match; on failure it throws instead of returning
    ''' False.
    ''' </summary>
    Public Function J060112更52(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try and set to Nothing, so the Finally block can test it and skip
        ' disposal when ExecuteSql2 throws before a reader is assigned.
        Dim dr As OdbcDataReader = Nothing
        ' Becomes True only after the loop completes; because the Catch rethrows, the False value
        ' is never handed back to a caller.
        Dim res As Boolean = False

        ' Every column gets a tb1_ alias, and the loop reads values only by those alias names, so
        ' adding or renaming a column here means changing the matching dr("tb1_...") lookup as
        ' well.
        Dim sql As String = "select "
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
        sql &= ",tb1.J300201 as tb1_J300201"
        sql &= ",tb1.J300202 as tb1_J300202"
        sql &= ",tb1.J300203 as tb1_J300203"
        sql &= ",tb1.J300204 as tb1_J300204"
        sql &= ",tb1.J300205 as tb1_J300205"
        sql &= ",tb1.J300206 as tb1_J300206"
        sql &= ",tb1.J300207 as tb1_J300207"
        sql &= ",tb1.J300301 as tb1_J300301"
        sql &= ",tb1.J300302 as tb1_J300302"
        sql &= ",tb1.J300303 as tb1_J300303"
        sql &= ",tb1.J300304 as tb1_J300304"
        sql &= ",tb1.J300305 as tb1_J300305"
        sql &= ",tb1.J300306 as tb1_J300306"
        sql &= ",tb1.J300307 as tb1_J300307"
        sql &= ",tb1.J300401 as tb1_J300401"
        sql &= ",tb1.J300402 as tb1_J300402"
        sql &= ",tb1.J300403 as tb1_J300403"
        sql &= ",tb1.J300404 as tb1_J300404"
        sql &= ",tb1.J300405 as tb1_J300405"
        sql &= ",tb1.J300406 as tb1_J300406"
        sql &= ",tb1.J300407 as tb1_J300407"
        sql &= ",tb1.J304001 as tb1_J304001"
        sql &= ",tb1.J304002 as tb1_J304002"
        sql &= ",tb1.J304003 as tb1_J304003"
        sql &= ",tb1.J304004 as tb1_J304004"
        sql &= ",tb1.J304005 as tb1_J304005"
        sql &= ",tb1.J304006 as tb1_J304006"
        sql &= ",tb1.J304007 as tb1_J304007"
        sql &= ",tb1.J304101 as tb1_J304101"
        sql &= ",tb1.J304102 as tb1_J304102"
        sql &= ",tb1.J304103 as tb1_J304103"
        sql &= ",tb1.J304104 as tb1_J304104"
        sql &= ",tb1.J304105 as tb1_J304105"
        sql &= ",tb1.J304106 as tb1_J304106"
        sql &= ",tb1.J304107 as tb1_J304107"
        sql &= ",tb1.J304401 as tb1_J304401"
        sql &= ",tb1.J304402 as tb1_J304402"
        sql &= ",tb1.J304403 as tb1_J304403"
        sql &= ",tb1.J304404 as tb1_J304404"
        sql &= ",tb1.J304405 as tb1_J304405"
        sql &= ",tb1.J304406 as tb1_J304406"
        sql &= ",tb1.J304407 as tb1_J304407"
        sql &= ",tb1.J304501 as tb1_J304501"
        sql &= ",tb1.J304502 as tb1_J304502"
        sql &= ",tb1.J304503 as tb1_J304503"
        sql &= ",tb1.J304504 as tb1_J304504"
        sql &= ",tb1.J304505 as tb1_J304505"
        sql &= ",tb1.J304506 as tb1_J304506"
        sql &= ",tb1.J304507 as tb1_J304507"
        ' J3201 through J3815 and the matching J4 columns are selected together with the inputs,
        ' but the loop never reads them; the UPDATE overwrites them with freshly computed values.
        sql &= ",tb1.J3201 as tb1_J3201"
        sql &= ",tb1.J3205 as tb1_J3205"
        sql &= ",tb1.J3211 as tb1_J3211"
        sql &= ",tb1.J3215 as tb1_J3215"
        sql &= ",tb1.J3321 as tb1_J3321"
        sql &= ",tb1.J3331 as tb1_J3331"
        sql &= ",tb1.J334101 as tb1_J334101"
        sql &= ",tb1.J334102 as tb1_J334102"
        sql &= ",tb1.J334103 as tb1_J334103"
        sql &= ",tb1.J334104 as tb1_J334104"
        sql &= ",tb1.J334105 as tb1_J334105"
        sql &= ",tb1.J334106 as tb1_J334106"
        sql &= ",tb1.J334107 as tb1_J334107"
        sql &= ",tb1.J334501 as tb1_J334501"
        sql &= ",tb1.J334502 as tb1_J334502"
        sql &= ",tb1.J334503 as tb1_J334503"
        sql &= ",tb1.J334504 as tb1_J334504"
        sql &= ",tb1.J334505 as tb1_J334505"
        sql &= ",tb1.J334506 as tb1_J334506"
        sql &= ",tb1.J334507 as tb1_J334507"
        sql &= ",tb1.J3501 as tb1_J3501"
        sql &= ",tb1.J3505 as tb1_J3505"
        sql &= ",tb1.J3511 as tb1_J3511"
        sql &= ",tb1.J3515 as tb1_J3515"
        sql &= ",tb1.J3621 as tb1_J3621"
        sql &= ",tb1.J3631 as tb1_J3631"
        sql &= ",tb1.J364101 as tb1_J364101"
        sql &= ",tb1.J364102 as tb1_J364102"
        sql &= ",tb1.J364103 as tb1_J364103"
        sql &= ",tb1.J364104 as tb1_J364104"
        sql &= ",tb1.J364105 as tb1_J364105"
        sql &= ",tb1.J364106 as tb1_J364106"
        sql &= ",tb1.J364107 as tb1_J364107"
        sql &= ",tb1.J364501 as tb1_J364501"
        sql &= ",tb1.J364502 as tb1_J364502"
        sql &= ",tb1.J364503 as tb1_J364503"
        sql &= ",tb1.J364504 as tb1_J364504"
        sql &= ",tb1.J364505 as tb1_J364505"
        sql &= ",tb1.J364506 as tb1_J364506"
        sql &= ",tb1.J364507 as tb1_J364507"
        sql &= ",tb1.J3801 as tb1_J3801"
        sql &= ",tb1.J3805 as tb1_J3805"
        sql &= ",tb1.J3811 as tb1_J3811"
        sql &= ",tb1.J3815 as tb1_J3815"
        sql &= ",tb1.J4021 as tb1_J4021"
        sql &= ",tb1.J4031 as tb1_J4031"
        sql &= ",tb1.J400101 as tb1_J400101"
        sql &= ",tb1.J400102 as tb1_J400102"
        sql &= ",tb1.J400103 as tb1_J400103"
        sql &= ",tb1.J400104 as tb1_J400104"
        sql &= ",tb1.J400105 as tb1_J400105"
        sql &= ",tb1.J400106 as tb1_J400106"
        sql &= ",tb1.J400107 as tb1_J400107"
        sql &= ",tb1.J400201 as tb1_J400201"
        sql &= ",tb1.J400202 as tb1_J400202"
        sql &= ",tb1.J400203 as tb1_J400203"
        sql &= ",tb1.J400204 as tb1_J400204"
        sql &= ",tb1.J400205 as tb1_J400205"
        sql &= ",tb1.J400206 as tb1_J400206"
        sql &= ",tb1.J400207 as tb1_J400207"
        sql &= ",tb1.J400301 as tb1_J400301"
        sql &= ",tb1.J400302 as tb1_J400302"
        sql &= ",tb1.J400303 as tb1_J400303"
        sql &= ",tb1.J400304 as tb1_J400304"
        sql &= ",tb1.J400305 as tb1_J400305"
        sql &= ",tb1.J400306 as tb1_J400306"
        sql &= ",tb1.J400307 as tb1_J400307"
        sql &= ",tb1.J400401 as tb1_J400401"
        sql &= ",tb1.J400402 as tb1_J400402"
        sql &= ",tb1.J400403 as tb1_J400403"
        sql &= ",tb1.J400404 as tb1_J400404"
        sql &= ",tb1.J400405 as tb1_J400405"
        sql &= ",tb1.J400406 as tb1_J400406"
        sql &= ",tb1.J400407 as tb1_J400407"
        sql &= ",tb1.J404001 as tb1_J404001"
        sql &= ",tb1.J404002 as tb1_J404002"
        sql &= ",tb1.J404003 as tb1_J404003"
        sql &= ",tb1.J404004 as tb1_J404004"
        sql &= ",tb1.J404005 as tb1_J404005"
        sql &= ",tb1.J404006 as tb1_J404006"
        sql &= ",tb1.J404007 as tb1_J404007"
        sql &= ",tb1.J404101 as tb1_J404101"
        sql &= ",tb1.J404102 as tb1_J404102"
        sql &= ",tb1.J404103 as tb1_J404103"
        sql &= ",tb1.J404104 as tb1_J404104"
        sql &= ",tb1.J404105 as tb1_J404105"
        sql &= ",tb1.J404106 as tb1_J404106"
        sql &= ",tb1.J404107 as tb1_J404107"
        sql &= ",tb1.J404401 as tb1_J404401"
        sql &= ",tb1.J404402 as tb1_J404402"
        sql &= ",tb1.J404403 as tb1_J404403"
        sql &= ",tb1.J404404 as tb1_J404404"
        sql &= ",tb1.J404405 as tb1_J404405"
        sql &= ",tb1.J404406 as tb1_J404406"
        sql &= ",tb1.J404407 as tb1_J404407"
        sql &= ",tb1.J404501 as tb1_J404501"
        sql &= ",tb1.J404502 as tb1_J404502"
        sql &= ",tb1.J404503 as tb1_J404503"
        sql &= ",tb1.J404504 as tb1_J404504"
        sql &= ",tb1.J404505 as tb1_J404505"
        sql &= ",tb1.J404506 as tb1_J404506"
        sql &= ",tb1.J404507 as tb1_J404507"
        sql &= ",tb1.J4201 as tb1_J4201"
        sql &= ",tb1.J4205 as tb1_J4205"
        sql &= ",tb1.J4211 as tb1_J4211"
        sql &= ",tb1.J4215 as tb1_J4215"
        sql &= ",tb1.J4321 as tb1_J4321"
        sql &= ",tb1.J4331 as tb1_J4331"
        sql &= ",tb1.J434101 as tb1_J434101"
        sql &= ",tb1.J434102 as tb1_J434102"
        sql &= ",tb1.J434103 as tb1_J434103"
        sql &= ",tb1.J434104 as tb1_J434104"
        sql &= ",tb1.J434105 as tb1_J434105"
        sql &= ",tb1.J434106 as tb1_J434106"
        sql &= ",tb1.J434107 as tb1_J434107"
        sql &= ",tb1.J434501 as tb1_J434501"
        sql &= ",tb1.J434502 as tb1_J434502"
        sql &= ",tb1.J434503 as tb1_J434503"
        sql &= ",tb1.J434504 as tb1_J434504"
        sql &= ",tb1.J434505 as tb1_J434505"
        sql &= ",tb1.J434506 as tb1_J434506"
        sql &= ",tb1.J434507 as tb1_J434507"
        sql &= ",tb1.J4501 as tb1_J4501"
        sql &= ",tb1.J4505 as tb1_J4505"
        sql &= ",tb1.J4511 as tb1_J4511"
        sql &= ",tb1.J4515 as tb1_J4515"
        sql &= ",tb1.J4621 as tb1_J4621"
        sql &= ",tb1.J4631 as tb1_J4631"
        sql &= ",tb1.J464101 as tb1_J464101"
        sql &= ",tb1.J464102 as tb1_J464102"
        sql &= ",tb1.J464103 as tb1_J464103"
        sql &= ",tb1.J464104 as tb1_J464104"
        sql &= ",tb1.J464105 as tb1_J464105"
        sql &= ",tb1.J464106 as tb1_J464106"
        sql &= ",tb1.J464107 as tb1_J464107"
        sql &= ",tb1.J464501 as tb1_J464501"
        sql &= ",tb1.J464502 as tb1_J464502"
        sql &= ",tb1.J464503 as tb1_J464503"
        sql &= ",tb1.J464504 as tb1_J464504"
        sql &= ",tb1.J464505 as tb1_J464505"
        sql &= ",tb1.J464506 as tb1_J464506"
        sql &= ",tb1.J464507 as tb1_J464507"
        sql &= ",tb1.J4801 as tb1_J4801"
        sql &= ",tb1.J4805 as tb1_J4805"
        sql &= ",tb1.J4811 as tb1_J4811"
        sql &= ",tb1.J4815 as tb1_J4815"
        sql &= ",tb1.J5211 as tb1_J5211"
        sql &= ",tb1.J5215 as tb1_J5215"
        sql &= ",tb1.J5511 as tb1_J5511"
        sql &= ",tb1.J5515 as tb1_J5515"
        sql &= ",tb1.J5811 as tb1_J5811"
        sql &= ",tb1.J5815 as tb1_J5815"
        ' The three carry groups J1191–J5191, J1491–J5491 and J1791–J5791 are read so that their
        ' first four members can be written back as they are and their fifth member replaced by
        ' the total of those four.
        sql &= ",tb1.J1191 as tb1_J1191"
        sql &= ",tb1.J2191 as tb1_J2191"
        sql &= ",tb1.J3191 as tb1_J3191"
        sql &= ",tb1.J4191 as tb1_J4191"
        sql &= ",tb1.J5191 as tb1_J5191"
        sql &= ",tb1.J1491 as tb1_J1491"
        sql &= ",tb1.J2491 as tb1_J2491"
        sql &= ",tb1.J3491 as tb1_J3491"
        sql &= ",tb1.J4491 as tb1_J4491"
        sql &= ",tb1.J5491 as tb1_J5491"
        sql &= ",tb1.J1791 as tb1_J1791"
        sql &= ",tb1.J2791 as tb1_J2791"
        sql &= ",tb1.J3791 as tb1_J3791"
        sql &= ",tb1.J4791 as tb1_J4791"
        sql &= ",tb1.J5791 as tb1_J5791"
        sql &= " from JISY07012 as tb1"
        ' NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers built
        ' from the default string form of the values.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The OR has two branches switched on or off by gikbn1 itself, as a literal comparison
        ' inside the SQL. With gikbn1 = 0 the first branch becomes HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0,
        ' and the second ends in 0 = 1, which is false. With gikbn1 = 1 the reverse holds.
        sql &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString
        sql &= "  and   " & gikbn1.ToString & " = 0)"
        ' The scalar subquery looks up SEL for the row's own TCD and HCD. When no 保険者マスタ row
        ' exists it yields NULL, the comparison is not true, and that row is left out.
        sql &= " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' Applies to both branches. For example, with gikbn1 = 0 and a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300 to
        ' 887 (both ends included), nothing is selected.
        sql &= "  and  tb1.HCD between 300 and 887"
        ' Written unquoted, so 06 is the numeric literal 6.
        sql &= "  and  tb1.DIV = 06 "

        Try
            ' When HasRows is false the loop is skipped entirely and control goes straight to res
            ' = True, so an empty selection counts as success.
            dr = db.ExecuteSql2(sql)
            If dr.HasRows Then
                While dr.Read

                    Dim tb1_NENDO_0 As Date = CDate(dr("tb1_NENDO"))
                    '国保件数
                    Dim 国保件数1 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7314'", "")
                    '退職件数
                    Dim 退職件数1 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7314'", "")
                    ' The first block pairs the KBN '7314' counts from JISY08K7 with the
                    ' J304101–J304107 and J304501–J304507 columns of the current row; its results
                    ' go to J3021 through J3215.
                    Dim 国保再審査減2 As Decimal = dr("tb1_J304101")
                    ' Reader values go to Decimal by implicit conversion under Option Strict Off.
                    ' A NULL in any of these columns cannot convert and throws, which ends the
                    ' whole run through the Catch.
                    Dim 国保再審査減3 As Decimal = dr("tb1_J304102")
                    Dim 国保再審査減4 As Decimal = dr("tb1_J304103")
                    Dim 国保再審査減5 As Decimal = dr("tb1_J304104")
                    Dim 国保再審査減6 As Decimal = dr("tb1_J304105")
                    Dim 退継続療養再減 As Decimal = dr("tb1_J304106")
                    Dim 国保再審査減計 As Decimal = dr("tb1_J304107")
                    Dim 退職再審査増2 As Decimal = dr("tb1_J304501")
                    Dim 退職再審査増3 As Decimal = dr("tb1_J304502")
                    Dim 退職再審査増4 As Decimal = dr("tb1_J304503")
                    Dim 退職再審査増5 As Decimal = dr("tb1_J304504")
                    Dim 退職再審査増6 As Decimal = dr("tb1_J304505")
                    Dim 退継続療養再増 As Decimal = dr("tb1_J304506")
                    Dim 退職再審査増計 As Decimal = dr("tb1_J304507")
                    ' Adds all seven J30410x values, the 07 column included; for example
                    ' 1+0+2+0+0+0+3 gives 6. The next line does the same over J30450x.
                    Dim 国保計 As Decimal = 国保再審査減2 + 国保再審査減3 + 国保再審査減4 + 国保再審査減5 + 国保再審査減6 + 退継続療養再減 + 国保再審査減計
                    Dim 退職計 As Decimal = 退職再審査増2 + 退職再審査増3 + 退職再審査増4 + 退職再審査増5 + 退職再審査増6 + 退継続療養再増 + 退職再審査増計
                    ' 合計 adds the 国 sum to the two counts, and 当月利用 adds the 退 sum instead. Counts
                    ' 10 and 3 with 国保計 6 and 退職計 -2 give 合計 19 and 当月利用 11, written to J3211 and
                    ' J3215.
                    Dim 合計 As Decimal = 国保件数1 + 退職件数1 + 国保計
                    Dim 当月利用 As Decimal = 国保件数1 + 退職件数1 + 退職計
                    '国保件数
                    Dim 国保件数2 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7414'", "")
                    '退職件数
                    Dim 退職件数2 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7414'", "")
                    ' The second block uses KBN '7414' counts with the J40410x and J40450x
                    ' columns; its results go to J4021 through J4215.
                    Dim 国保増減2 As Decimal = dr("tb1_J404101")
                    Dim 国保増減3 As Decimal = dr("tb1_J404102")
                    Dim 国保増減4 As Decimal = dr("tb1_J404103")
                    Dim 国保増減5 As Decimal = dr("tb1_J404104")
                    Dim 国保増減6 As Decimal = dr("tb1_J404105")
                    Dim 国継続療養増減 As Decimal = dr("tb1_J404106")
                    Dim 国保増減計 As Decimal = dr("tb1_J404107")
                    Dim 退職増減2 As Decimal = dr("tb1_J404501")
                    Dim 退職増減3 As Decimal = dr("tb1_J404502")
                    Dim 退職増減4 As Decimal = dr("tb1_J404503")
                    Dim 退職増減5 As Decimal = dr("tb1_J404504")
                    Dim 退職増減6 As Decimal = dr("tb1_J404505")
                    Dim 退継続療養増 As Decimal = dr("tb1_J404506")
                    Dim 退職増減計 As Decimal = dr("tb1_J404507")
                    Dim 国増減計 As Decimal = 国保増減2 + 国保増減3 + 国保増減4 + 国保増減5 + 国保増減6 + 国継続療養増減 + 国保増減計
                    Dim 退増減計 As Decimal = 退職増減2 + 退職増減3 + 退職増減4 + 退職増減5 + 退職増減6 + 退継続療養増 + 退職増減計
                    ' Same rule as 合計/当月利用: the counts plus 国増減計 for 合計2, the counts plus 退増減計 for
                    ' 当月利用2.
                    Dim 合計2 As Decimal = 国保件数2 + 退職件数2 + 国増減計
                    Dim 当月利用2 As Decimal = 国保件数2 + 退職件数2 + 退増減計
                    ' The J1191–J4191 carry values are not changed here; they are only passed
                    ' through to the UPDATE, which also writes their total to J5191.
                    Dim 繰1191 As Decimal = dr("tb1_J1191")
                    Dim 繰2191 As Decimal = dr("tb1_J2191")
                    Dim 繰3191 As Decimal = dr("tb1_J3191")
                    Dim 繰4191 As Decimal = dr("tb1_J4191")
                    '国保件数
                    Dim 国保件数3 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7315'", "")
                    '退職件数
                    Dim 退職件数3 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7315'", "")
                    ' The third block uses KBN '7315' counts with J33410x and J33450x; its results
                    ' go to J3321 through J3515.
                    Dim 国保再減2 As Decimal = dr("tb1_J334101")
                    Dim 国保再減3 As Decimal = dr("tb1_J334102")
                    Dim 国保再減4 As Decimal = dr("tb1_J334103")
                    Dim 国保再減5 As Decimal = dr("tb1_J334104")
                    Dim 国保再減6 As Decimal = dr("tb1_J334105")
                    Dim 国継続療養再減 As Decimal = dr("tb1_J334106")
                    Dim 国再減計 As Decimal = dr("tb1_J334107")
                    Dim 退再増2 As Decimal = dr("tb1_J334501")
                    Dim 退再増3 As Decimal = dr("tb1_J334502")
                    Dim 退再増4 As Decimal = dr("tb1_J334503")
                    Dim 退再増5 As Decimal = dr("tb1_J334504")
                    Dim 退再増6 As Decimal = dr("tb1_J334505")
                    Dim 退継続療養再増2 As Decimal = dr("tb1_J334506")
                    Dim 退再増計 As Decimal = dr("tb1_J334507")
                    Dim 国再減計2 As Decimal = 国保再減2 + 国保再減3 + 国保再減4 + 国保再減5 + 国保再減6 + 国継続療養再減 + 国再減計
                    Dim 退再増計2 As Decimal = 退再増2 + 退再増3 + 退再増4 + 退再増5 + 退再増6 + 退継続療養再増2 + 退再増計
                    ' 合計3 takes the 国 sum and 当月利用3 the 退 sum, each added to the two KBN '7315'
                    ' counts.
                    Dim 合計3 As Decimal = 国保件数3 + 退職件数3 + 国再減計2
                    Dim 当月利用3 As Decimal = 国保件数3 + 退職件数3 + 退再増計2
                    '国保件数
                    Dim 国保件数4 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7415'", "")
                    '退職件数
                    Dim 退職件数4 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7415'", "")
                    ' The fourth block uses KBN '7415' counts with J43410x and J43450x; its
                    ' results go to J4321 through J4515.
                    Dim 国保再増支2 As Decimal = dr("tb1_J434101")
                    Dim 国保再増支3 As Decimal = dr("tb1_J434102")
                    Dim 国保再増支4 As Decimal = dr("tb1_J434103")
                    Dim 国保再増支5 As Decimal = dr("tb1_J434104")
                    Dim 国保再増支6 As Decimal = dr("tb1_J434105")
                    Dim 国継続療養再増支 As Decimal = dr("tb1_J434106")
                    Dim 国再増支計 As Decimal = dr("tb1_J434107")
                    Dim 退再減支2 As Decimal = dr("tb1_J434501")
                    Dim 退再減支3 As Decimal = dr("tb1_J434502")
                    Dim 退再減支4 As Decimal = dr("tb1_J434503")
                    Dim 退再減支5 As Decimal = dr("tb1_J434504")
                    Dim 退再減支6 As Decimal = dr("tb1_J434505")
                    Dim 退継続療養再減支 As Decimal = dr("tb1_J434506")
                    Dim 退再減支計 As Decimal = dr("tb1_J434507")
                    Dim 国再増支計2 As Decimal = 国保再増支2 + 国保再増支3 + 国保再増支4 + 国保再増支5 + 国保再増支6 + 国継続療養再増支 + 国再増支計
                    Dim 退再減支計2 As Decimal = 退再減支2 + 退再減支3 + 退再減支4 + 退再減支5 + 退再減支6 + 退継続療養再減支 + 退再減支計
                    ' As in the other blocks, 合計4 adds the 国 sum and 当月利用4 adds the 退 sum to the
                    ' two counts.
                    Dim 合計4 As Decimal = 国保件数4 + 退職件数4 + 国再増支計2
                    Dim 当月利用4 As Decimal = 国保件数4 + 退職件数4 + 退再減支計2
                    ' The J1491–J4491 carry values are passed through, and their total becomes
                    ' J5491.
                    Dim 繰1491 As Decimal = dr("tb1_J1491")
                    Dim 繰2491 As Decimal = dr("tb1_J2491")
                    Dim 繰3491 As Decimal = dr("tb1_J3491")
                    Dim 繰4491 As Decimal = dr("tb1_J4491")
                    '国保件数
                    Dim 国保件数5 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7316'", "")
                    '退職件数
                    Dim 退職件数5 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7316'", "")
                    ' The fifth block uses KBN '7316' counts with J36410x and J36450x; its results
                    ' go to J3621 through J3815.
                    Dim 国二四点再増2 As Decimal = dr("tb1_J364101")
                    Dim 国二四点再増3 As Decimal = dr("tb1_J364102")
                    Dim 国二四点再増4 As Decimal = dr("tb1_J364103")
                    Dim 国二四点再増5 As Decimal = dr("tb1_J364104")
                    Dim 国二四点再増6 As Decimal = dr("tb1_J364105")
                    Dim 国二四点継続再増 As Decimal = dr("tb1_J364106")
                    Dim 国二四点再増計 As Decimal = dr("tb1_J364107")
                    Dim 退二四点再減2 As Decimal = dr("tb1_J364501")
                    Dim 退二四点再減3 As Decimal = dr("tb1_J364502")
                    Dim 退二四点再減4 As Decimal = dr("tb1_J364503")
                    Dim 退二四点再減5 As Decimal = dr("tb1_J364504")
                    Dim 退二四点再減6 As Decimal = dr("tb1_J364505")
                    Dim 退二四点継続再減 As Decimal = dr("tb1_J364506")
                    Dim 退二四点再減計 As Decimal = dr("tb1_J364507")
                    Dim 国二四点計 As Decimal = 国二四点再増2 + 国二四点再増3 + 国二四点再増4 + 国二四点再増5 + 国二四点再増6 + 国二四点継続再増 + 国二四点再増計
                    Dim 退二四点計 As Decimal = 退二四点再減2 + 退二四点再減3 + 退二四点再減4 + 退二四点再減5 + 退二四点再減6 + 退二四点継続再減 + 退二四点再減計
                    ' 合計5 adds 国二四点計 to the counts, and 当月利用5 adds 退二四点計.
                    Dim 合計5 As Decimal = 国保件数5 + 退職件数5 + 国二四点計
                    Dim 当月利用5 As Decimal = 国保件数5 + 退職件数5 + 退二四点計
                    '国保件数
                    Dim 国保件数6 As Decimal = Refer2("JISY08K7", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7416'", "")
                    '退職件数
                    Dim 退職件数6 As Decimal = Refer2("JISY08K7", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And KBN = '7416'", "")
                    ' The sixth block uses KBN '7416' counts with J46410x and J46450x; its results
                    ' go to J4621 through J4815.
                    Dim 保推再増2 As Decimal = dr("tb1_J464101")
                    Dim 保推再増3 As Decimal = dr("tb1_J464102")
                    Dim 保推再増4 As Decimal = dr("tb1_J464103")
                    Dim 保推再増5 As Decimal = dr("tb1_J464104")
                    Dim 保推再増6 As Decimal = dr("tb1_J464105")
                    Dim 保推継続再増 As Decimal = dr("tb1_J464106")
                    Dim 保推再増計 As Decimal = dr("tb1_J464107")
                    Dim 退推再減2 As Decimal = dr("tb1_J464501")
                    Dim 退推再減3 As Decimal = dr("tb1_J464502")
                    Dim 退推再減4 As Decimal = dr("tb1_J464503")
                    Dim 退推再減5 As Decimal = dr("tb1_J464504")
                    Dim 退推再減6 As Decimal = dr("tb1_J464505")
                    Dim 退推継続再減 As Decimal = dr("tb1_J464506")
                    Dim 退推再減計 As Decimal = dr("tb1_J464507")
                    Dim 保推計 As Decimal = 保推再増2 + 保推再増3 + 保推再増4 + 保推再増5 + 保推再増6 + 保推継続再増 + 保推再増計
                    Dim 退推計 As Decimal = 退推再減2 + 退推再減3 + 退推再減4 + 退推再減5 + 退推再減6 + 退推継続再減 + 退推再減計
                    ' 合計6 adds 保推計 to the counts, and 当月利用6 adds 退推計.
                    Dim 合計6 As Decimal = 国保件数6 + 退職件数6 + 保推計
                    Dim 当月利用6 As Decimal = 国保件数6 + 退職件数6 + 退推計
                    ' Read from J1791–J4791, written back as they are, and totalled into J5791.
                    Dim 国保繰1315 As Decimal = dr("tb1_J1791")
                    Dim 退職繰1315 As Decimal = dr("tb1_J2791")
                    Dim 保推繰1315 As Decimal = dr("tb1_J3791")
                    Dim 退推繰1315 As Decimal = dr("tb1_J4791")

                    ' Reuses the sql variable, which no longer holds the SELECT text; the open
                    ' reader already holds that query's result.
                    sql = "UPDATE JISY07012 SET "


                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read from the
                    ' same row, so these columns keep their contents and only the derived columns
                    ' change.
                    sql &= " NENDO =  '" & dr("tb1_NENDO") & "'"

                    sql &= ",TCD =  " & dr("tb1_TCD")

                    sql &= ",HCD =  " & dr("tb1_HCD")

                    sql &= ",DIV =  " & dr("tb1_DIV")

                    sql &= ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"

                    ' The SET list runs in block order: '7314' fills J3021–J3215, '7315' fills
                    ' J3321–J3515, and '7316' fills J3621–J3815.
                    sql &= ",J3021 =  " & 国保件数1

                    sql &= ",J3031 =  " & 退職件数1

                    sql &= ",J3201 =  " & 国保計

                    sql &= ",J3205 =  " & 退職計

                    sql &= ",J3211 =  " & 合計

                    sql &= ",J3215 =  " & 当月利用

                    sql &= ",J3321 =  " & 国保件数3

                    sql &= ",J3331 =  " & 退職件数3

                    sql &= ",J3501 =  " & 国再減計2

                    sql &= ",J3505 =  " & 退再増計2

                    sql &= ",J3511 =  " & 合計3

                    sql &= ",J3515 =  " & 当月利用3

                    sql &= ",J3621 =  " & 国保件数5

                    sql &= ",J3631 =  " & 退職件数5

                    sql &= ",J3801 =  " & 国二四点計

                    sql &= ",J3805 =  " & 退二四点計

                    sql &= ",J3811 =  " & 合計5

                    sql &= ",J3815 =  " & 当月利用5

                    ' From here the '74' blocks follow: '7414' fills J4021–J4215, '7415' fills
                    ' J4321–J4515, and '7416' fills J4621–J4815.
                    sql &= ",J4021 =  " & 国保件数2

                    sql &= ",J4031 =  " & 退職件数2

                    sql &= ",J4201 =  " & 国増減計

                    sql &= ",J4205 =  " & 退増減計

                    sql &= ",J4211 =  " & 合計2

                    sql &= ",J4215 =  " & 当月利用2

                    sql &= ",J4321 =  " & 国保件数4

                    sql &= ",J4331 =  " & 退職件数4

                    sql &= ",J4501 =  " & 国再増支計2

                    sql &= ",J4505 =  " & 退再減支計2

                    sql &= ",J4511 =  " & 合計4

                    sql &= ",J4515 =  " & 当月利用4

                    sql &= ",J4621 =  " & 国保件数6

                    sql &= ",J4631 =  " & 退職件数6

                    sql &= ",J4801 =  " & 保推計

                    sql &= ",J4805 =  " & 退推計

                    sql &= ",J4811 =  " & 合計6

                    sql &= ",J4815 =  " & 当月利用6

                    ' In VB, + binds tighter than &, so the JISY07011 value, 合計 and 合計2 are added
                    ' first and the sum is appended as text. For example 40 + 19 + 5 writes 64.
                    ' Each J5 pair joins the matching J1/J2 columns of that DIV 06 row with the
                    ' two blocks sharing a suffix: '7314'/'7414' here, '7315'/'7415' for J5511,
                    ' '7316'/'7416' for J5811.
                    sql &= ",J5211 =  " & Refer2("JISY07011", "J1211+J2211", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 合計 + 合計2

                    ' Same pattern for the usage value: J1215+J2215 from JISY07011 plus 当月利用 and
                    ' 当月利用2.
                    sql &= ",J5215 =  " & Refer2("JISY07011", "J1215+J2215", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 当月利用 + 当月利用2

                    ' J1511+J2511 plus 合計3 and 合計4, that is, the '7315' and '7415' blocks.
                    sql &= ",J5511 =  " & Refer2("JISY07011", "J1511+J2511", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 合計3 + 合計4

                    ' J1515+J2515 plus 当月利用3 and 当月利用4.
                    sql &= ",J5515 =  " & Refer2("JISY07011", "J1515+J2515", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 当月利用3 + 当月利用4

                    ' J1811+J2811 plus 合計5 and 合計6, from the '7316' and '7416' blocks.
                    sql &= ",J5811 =  " & Refer2("JISY07011", "J1811+J2811", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 合計5 + 合計6

                    ' J1815+J2815 plus 当月利用5 and 当月利用6.
                    sql &= ",J5815 =  " & Refer2("JISY07011", "J1815+J2815", "NENDO = '" & dr("tb1_NENDO") & "'" & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 06", "") + 当月利用5 + 当月利用6

                    ' The four carry values go back unchanged.
                    sql &= ",J1191 =  " & 繰1191
                    sql &= ",J2191 =  " & 繰2191
                    sql &= ",J3191 =  " & 繰3191
                    sql &= ",J4191 =  " & 繰4191
                    ' The sum is computed before concatenation, so carry values 1, 2, 0 and 4
                    ' write 7 into J5191.
                    sql &= ",J5191 =  " & 繰1191 + 繰2191 + 繰3191 + 繰4191
                    sql &= ",J1491 =  " & 繰1491
                    sql &= ",J2491 =  " & 繰2491
                    sql &= ",J3491 =  " & 繰3491
                    sql &= ",J4491 =  " & 繰4491
                    ' Same total rule for the 1491 group, stored in J5491.
                    sql &= ",J5491 =  " & 繰1491 + 繰2491 + 繰3491 + 繰4491
                    sql &= ",J1791 =  " & 国保繰1315
                    sql &= ",J2791 =  " & 退職繰1315
                    sql &= ",J3791 =  " & 保推繰1315
                    sql &= ",J4791 =  " & 退推繰1315
                    ' Same total rule for the 1791 group, stored in J5791.
                    sql &= ",J5791 =  " & 国保繰1315 + 退職繰1315 + 保推繰1315 + 退推繰1315

                    ' The PKSEQ read from the same row limits each UPDATE to the one row its
                    ' values came from.
                    sql &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' One statement per selected row, issued while the reader is still on that
                    ' row.
                    db.ExecuteSql(sql)

                End While
            End If
            ' Reached after the last row is updated, or directly when the selection was empty.
            res = True

        Catch ex As Exception
            ' Puts the method name in front of the message and keeps the original exception as
            ' InnerException, so callers can tell which step failed.
            Throw New Exception("J060112更52 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure, closing the reader opened by ExecuteSql2; the
            ' Nothing check covers a failure before it was assigned.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        ' Assigning to the function name sets the return value, which is True whenever this line
        ' is reached.
        J060112更52 = res

    End Function


End Class
