' Recomputes the aggregate columns of the JISY07032 rows chosen by the year, prefecture and
' insurer globals, and writes each row back. Each selected row is read through an OdbcDataReader.
' The group totals J3201–J3205 and J4201–J4205 are summed from that row's own seven-part detail
' columns. J3021, J3031, J4021, J4031 and J1191–J5191 come from the matching JISY07012 and
' JISY07022 rows, and the group-1/2 figures and ratio divisors come from JISY07031. Every lookup
' goes through Refer2 keyed by the same NENDO, TCD, HCD and DIV = 00. Group 3 and group 4 results
' (the 4編 part) feed the group-5 totals (5編), which feed three ratios, so the order inside the
' loop matters. Each row is then rewritten by an UPDATE on its PKSEQ before the next row is read.
Option Explicit On

Imports System.Data.Odbc
Imports System
Imports System.Math
Imports System.Data.SqlClient
Partial Public Class ClsKousin
#Region "更新等（J06031更新）"
    ''' <summary>
    ''' Returns True once every matching row has been rewritten, including when no row matches; any
    ''' failure is rethrown instead. gikbn1 picks the scope: 0 limits the select to the single
    ''' insurer number in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer of the prefecture whose 保険者マスタ SEL
    ''' is 1. Any other value makes both branches of the where clause false, so nothing is updated.
    ''' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must hold the intended values before the call.
    ''' </summary>
    Public Function J06031更52(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so the Finally block can dispose it whether the loop completes
        ' or throws.
        Dim dr As OdbcDataReader = Nothing
        ' Nothing for a Boolean is False; it becomes True only after the loop has finished.
        Dim ret As Boolean = Nothing
        Dim sqlstr As String = "" '個SQL文字列

        ' Every column is aliased with a tb1_ prefix and read back by that alias in the loop, so a
        ' column added or renamed here must use the same alias in the dr(...) lookups.
        sqlstr = "select "
        sqlstr += " tb1.PKSEQ as tb1_PKSEQ"
        sqlstr += ",tb1.NENDO as tb1_NENDO"
        sqlstr += ",tb1.TUKI as tb1_TUKI"
        sqlstr += ",tb1.TCD as tb1_TCD"
        sqlstr += ",tb1.HCD as tb1_HCD"
        sqlstr += ",tb1.DIV as tb1_DIV"
        sqlstr += ",tb1.CHKKEY as tb1_CHKKEY"
        sqlstr += ",tb1.J3021 as tb1_J3021"
        sqlstr += ",tb1.J3031 as tb1_J3031"
        sqlstr += ",tb1.J300101 as tb1_J300101"
        sqlstr += ",tb1.J300102 as tb1_J300102"
        sqlstr += ",tb1.J300103 as tb1_J300103"
        sqlstr += ",tb1.J300104 as tb1_J300104"
        sqlstr += ",tb1.J300105 as tb1_J300105"
        sqlstr += ",tb1.J300106 as tb1_J300106"
        sqlstr += ",tb1.J300107 as tb1_J300107"
        sqlstr += ",tb1.J300201 as tb1_J300201"
        sqlstr += ",tb1.J300202 as tb1_J300202"
        sqlstr += ",tb1.J300203 as tb1_J300203"
        sqlstr += ",tb1.J300204 as tb1_J300204"
        sqlstr += ",tb1.J300205 as tb1_J300205"
        sqlstr += ",tb1.J300206 as tb1_J300206"
        sqlstr += ",tb1.J300207 as tb1_J300207"
        sqlstr += ",tb1.J300301 as tb1_J300301"
        sqlstr += ",tb1.J300302 as tb1_J300302"
        sqlstr += ",tb1.J300303 as tb1_J300303"
        sqlstr += ",tb1.J300304 as tb1_J300304"
        sqlstr += ",tb1.J300305 as tb1_J300305"
        sqlstr += ",tb1.J300306 as tb1_J300306"
        sqlstr += ",tb1.J300307 as tb1_J300307"
        sqlstr += ",tb1.J300401 as tb1_J300401"
        sqlstr += ",tb1.J300402 as tb1_J300402"
        sqlstr += ",tb1.J300403 as tb1_J300403"
        sqlstr += ",tb1.J300404 as tb1_J300404"
        sqlstr += ",tb1.J300405 as tb1_J300405"
        sqlstr += ",tb1.J300406 as tb1_J300406"
        sqlstr += ",tb1.J300407 as tb1_J300407"
        ' Each J30xxNN group holds seven detail values with suffixes 01 to 07; the loop sums the
        ' 41, 42, 47, 48 and 45 groups into J3201, J3202, J3207, J3208 and J3205 respectively.
        sqlstr += ",tb1.J304001 as tb1_J304001"
        sqlstr += ",tb1.J304002 as tb1_J304002"
        sqlstr += ",tb1.J304003 as tb1_J304003"
        sqlstr += ",tb1.J304004 as tb1_J304004"
        sqlstr += ",tb1.J304005 as tb1_J304005"
        sqlstr += ",tb1.J304006 as tb1_J304006"
        sqlstr += ",tb1.J304007 as tb1_J304007"
        sqlstr += ",tb1.J304101 as tb1_J304101"
        sqlstr += ",tb1.J304102 as tb1_J304102"
        sqlstr += ",tb1.J304103 as tb1_J304103"
        sqlstr += ",tb1.J304104 as tb1_J304104"
        sqlstr += ",tb1.J304105 as tb1_J304105"
        sqlstr += ",tb1.J304106 as tb1_J304106"
        sqlstr += ",tb1.J304107 as tb1_J304107"
        sqlstr += ",tb1.J304201 as tb1_J304201"
        sqlstr += ",tb1.J304202 as tb1_J304202"
        sqlstr += ",tb1.J304203 as tb1_J304203"
        sqlstr += ",tb1.J304204 as tb1_J304204"
        sqlstr += ",tb1.J304205 as tb1_J304205"
        sqlstr += ",tb1.J304206 as tb1_J304206"
        sqlstr += ",tb1.J304207 as tb1_J304207"
        sqlstr += ",tb1.J304701 as tb1_J304701"
        sqlstr += ",tb1.J304702 as tb1_J304702"
        sqlstr += ",tb1.J304703 as tb1_J304703"
        sqlstr += ",tb1.J304704 as tb1_J304704"
        sqlstr += ",tb1.J304705 as tb1_J304705"
        sqlstr += ",tb1.J304706 as tb1_J304706"
        sqlstr += ",tb1.J304707 as tb1_J304707"
        sqlstr += ",tb1.J304801 as tb1_J304801"
        sqlstr += ",tb1.J304802 as tb1_J304802"
        sqlstr += ",tb1.J304803 as tb1_J304803"
        sqlstr += ",tb1.J304804 as tb1_J304804"
        sqlstr += ",tb1.J304805 as tb1_J304805"
        sqlstr += ",tb1.J304806 as tb1_J304806"
        sqlstr += ",tb1.J304807 as tb1_J304807"
        sqlstr += ",tb1.J304401 as tb1_J304401"
        sqlstr += ",tb1.J304402 as tb1_J304402"
        sqlstr += ",tb1.J304403 as tb1_J304403"
        sqlstr += ",tb1.J304404 as tb1_J304404"
        sqlstr += ",tb1.J304405 as tb1_J304405"
        sqlstr += ",tb1.J304406 as tb1_J304406"
        sqlstr += ",tb1.J304407 as tb1_J304407"
        sqlstr += ",tb1.J304501 as tb1_J304501"
        sqlstr += ",tb1.J304502 as tb1_J304502"
        sqlstr += ",tb1.J304503 as tb1_J304503"
        sqlstr += ",tb1.J304504 as tb1_J304504"
        sqlstr += ",tb1.J304505 as tb1_J304505"
        sqlstr += ",tb1.J304506 as tb1_J304506"
        sqlstr += ",tb1.J304507 as tb1_J304507"
        ' J3201, J3202, J3207, J3208, J3205, J3211 and J3215 are recomputed in the loop, while
        ' J3212, J3217 and J3218 are read here and written back unchanged.
        sqlstr += ",tb1.J3201 as tb1_J3201"
        sqlstr += ",tb1.J3202 as tb1_J3202"
        sqlstr += ",tb1.J3207 as tb1_J3207"
        sqlstr += ",tb1.J3208 as tb1_J3208"
        sqlstr += ",tb1.J3205 as tb1_J3205"
        sqlstr += ",tb1.J3211 as tb1_J3211"
        sqlstr += ",tb1.J3212 as tb1_J3212"
        sqlstr += ",tb1.J3217 as tb1_J3217"
        sqlstr += ",tb1.J3218 as tb1_J3218"
        sqlstr += ",tb1.J3215 as tb1_J3215"
        ' The J4xxx columns mirror the J3xxx layout one for one and go through the same steps in
        ' the 4編 part of the loop.
        sqlstr += ",tb1.J4021 as tb1_J4021"
        sqlstr += ",tb1.J4031 as tb1_J4031"
        sqlstr += ",tb1.J400101 as tb1_J400101"
        sqlstr += ",tb1.J400102 as tb1_J400102"
        sqlstr += ",tb1.J400103 as tb1_J400103"
        sqlstr += ",tb1.J400104 as tb1_J400104"
        sqlstr += ",tb1.J400105 as tb1_J400105"
        sqlstr += ",tb1.J400106 as tb1_J400106"
        sqlstr += ",tb1.J400107 as tb1_J400107"
        sqlstr += ",tb1.J400201 as tb1_J400201"
        sqlstr += ",tb1.J400202 as tb1_J400202"
        sqlstr += ",tb1.J400203 as tb1_J400203"
        sqlstr += ",tb1.J400204 as tb1_J400204"
        sqlstr += ",tb1.J400205 as tb1_J400205"
        sqlstr += ",tb1.J400206 as tb1_J400206"
        sqlstr += ",tb1.J400207 as tb1_J400207"
        sqlstr += ",tb1.J400301 as tb1_J400301"
        sqlstr += ",tb1.J400302 as tb1_J400302"
        sqlstr += ",tb1.J400303 as tb1_J400303"
        sqlstr += ",tb1.J400304 as tb1_J400304"
        sqlstr += ",tb1.J400305 as tb1_J400305"
        sqlstr += ",tb1.J400306 as tb1_J400306"
        sqlstr += ",tb1.J400307 as tb1_J400307"
        sqlstr += ",tb1.J400401 as tb1_J400401"
        sqlstr += ",tb1.J400402 as tb1_J400402"
        sqlstr += ",tb1.J400403 as tb1_J400403"
        sqlstr += ",tb1.J400404 as tb1_J400404"
        sqlstr += ",tb1.J400405 as tb1_J400405"
        sqlstr += ",tb1.J400406 as tb1_J400406"
        sqlstr += ",tb1.J400407 as tb1_J400407"
        sqlstr += ",tb1.J404001 as tb1_J404001"
        sqlstr += ",tb1.J404002 as tb1_J404002"
        sqlstr += ",tb1.J404003 as tb1_J404003"
        sqlstr += ",tb1.J404004 as tb1_J404004"
        sqlstr += ",tb1.J404005 as tb1_J404005"
        sqlstr += ",tb1.J404006 as tb1_J404006"
        sqlstr += ",tb1.J404007 as tb1_J404007"
        sqlstr += ",tb1.J404101 as tb1_J404101"
        sqlstr += ",tb1.J404102 as tb1_J404102"
        sqlstr += ",tb1.J404103 as tb1_J404103"
        sqlstr += ",tb1.J404104 as tb1_J404104"
        sqlstr += ",tb1.J404105 as tb1_J404105"
        sqlstr += ",tb1.J404106 as tb1_J404106"
        sqlstr += ",tb1.J404107 as tb1_J404107"
        sqlstr += ",tb1.J404201 as tb1_J404201"
        sqlstr += ",tb1.J404202 as tb1_J404202"
        sqlstr += ",tb1.J404203 as tb1_J404203"
        sqlstr += ",tb1.J404204 as tb1_J404204"
        sqlstr += ",tb1.J404205 as tb1_J404205"
        sqlstr += ",tb1.J404206 as tb1_J404206"
        sqlstr += ",tb1.J404207 as tb1_J404207"
        sqlstr += ",tb1.J404701 as tb1_J404701"
        sqlstr += ",tb1.J404702 as tb1_J404702"
        sqlstr += ",tb1.J404703 as tb1_J404703"
        sqlstr += ",tb1.J404704 as tb1_J404704"
        sqlstr += ",tb1.J404705 as tb1_J404705"
        sqlstr += ",tb1.J404706 as tb1_J404706"
        sqlstr += ",tb1.J404707 as tb1_J404707"
        sqlstr += ",tb1.J404801 as tb1_J404801"
        sqlstr += ",tb1.J404802 as tb1_J404802"
        sqlstr += ",tb1.J404803 as tb1_J404803"
        sqlstr += ",tb1.J404804 as tb1_J404804"
        sqlstr += ",tb1.J404805 as tb1_J404805"
        sqlstr += ",tb1.J404806 as tb1_J404806"
        sqlstr += ",tb1.J404807 as tb1_J404807"
        sqlstr += ",tb1.J404401 as tb1_J404401"
        sqlstr += ",tb1.J404402 as tb1_J404402"
        sqlstr += ",tb1.J404403 as tb1_J404403"
        sqlstr += ",tb1.J404404 as tb1_J404404"
        sqlstr += ",tb1.J404405 as tb1_J404405"
        sqlstr += ",tb1.J404406 as tb1_J404406"
        sqlstr += ",tb1.J404407 as tb1_J404407"
        sqlstr += ",tb1.J404501 as tb1_J404501"
        sqlstr += ",tb1.J404502 as tb1_J404502"
        sqlstr += ",tb1.J404503 as tb1_J404503"
        sqlstr += ",tb1.J404504 as tb1_J404504"
        sqlstr += ",tb1.J404505 as tb1_J404505"
        sqlstr += ",tb1.J404506 as tb1_J404506"
        sqlstr += ",tb1.J404507 as tb1_J404507"
        sqlstr += ",tb1.J4201 as tb1_J4201"
        sqlstr += ",tb1.J4202 as tb1_J4202"
        sqlstr += ",tb1.J4207 as tb1_J4207"
        sqlstr += ",tb1.J4208 as tb1_J4208"
        sqlstr += ",tb1.J4205 as tb1_J4205"
        sqlstr += ",tb1.J4211 as tb1_J4211"
        sqlstr += ",tb1.J4212 as tb1_J4212"
        sqlstr += ",tb1.J4217 as tb1_J4217"
        sqlstr += ",tb1.J4218 as tb1_J4218"
        sqlstr += ",tb1.J4215 as tb1_J4215"
        ' All eight J52xx values are overwritten by the UPDATE from recomputed figures, so their
        ' stored contents do not affect the result.
        sqlstr += ",tb1.J5211 as tb1_J5211"
        sqlstr += ",tb1.J5212 as tb1_J5212"
        sqlstr += ",tb1.J5217 as tb1_J5217"
        sqlstr += ",tb1.J5219 as tb1_J5219"
        sqlstr += ",tb1.J5215 as tb1_J5215"
        sqlstr += ",tb1.J5213 as tb1_J5213"
        sqlstr += ",tb1.J5218 as tb1_J5218"
        sqlstr += ",tb1.J5220 as tb1_J5220"
        ' J1191 to J5191 are rewritten as the sum of the same-named columns in JISY07012 and
        ' JISY07022 for this row's key.
        sqlstr += ",tb1.J1191 as tb1_J1191"
        sqlstr += ",tb1.J2191 as tb1_J2191"
        sqlstr += ",tb1.J3191 as tb1_J3191"
        sqlstr += ",tb1.J4191 as tb1_J4191"
        sqlstr += ",tb1.J5191 as tb1_J5191"
        '            書類種類, 20172019,7,23,追加
        sqlstr += " from JISY07032 as tb1"
        '           保険者マスタ追加,2013/06/03
        sqlstr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & _
                  "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & _
                  "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) " & _
                         "or ( (select SEL from 保険者マスタ where " & _
                                                      " TCD = tb1.TCD " & _
                                                      " and  HCD = tb1.HCD)  = 1 " & _
                         " and   " & gikbn1.ToString & "= 1)) " & _
                  " and  tb1.HCD between 300 and 887 " & _
                  " and  tb1.DIV = 00 "

        ' The where clause built above puts NENDO in quotes and TCD and HCD as bare numbers, and
        ' admits only HCD 300 to 887 with DIV 0. The 保険者マスタ subquery is compared as a single
        ' value, so that table should hold at most one row per TCD and HCD. Example: gikbn1 = 0
        ' with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 305 updates only HCD 305. gikbn1 = 1 ignores gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and
        ' updates every HCD in range whose SEL is 1.
        Try
            ' The reader stays open for the whole loop, and each row's UPDATE is issued before the
            ' next Read.
            dr = db.ExecuteSql2(sqlstr)

            ' With no rows the loop is skipped and the method still returns True.
            If dr.HasRows Then

                While dr.Read
                    Dim J3021_2 As Date = dr("tb1_NENDO")

                    ' ryu is the J5213 divisor, looked up in JISY07031 with the current row's
                    ' NENDO, TCD and HCD and DIV 00. Counting every Refer2 call in the loop, each
                    ' row costs 26 separate lookups: 3 divisors, 8 for J3021/J3031/J4021/J4031, 5
                    ' group-5 sums and 10 for J1191–J5191.
                    Dim ryu As Decimal = Refer2("JISY07031", "J0011", "NENDO = '" & dr("tb1_NENDO") & "'" & _
            " And TCD = " & dr("tb1_TCD") & _
            " And HCD = " & dr("tb1_HCD") & _
            " And DIV = 00", "")
                    '            32今回,do,20160112,ここから
                    Dim d1515_22 As Decimal = Refer2("JISY07031", "J0015", "NENDO = '" & dr("tb1_NENDO") & "'" & _
            " And TCD = " & dr("tb1_TCD") & _
            " And HCD = " & dr("tb1_HCD") & _
            " And DIV = 00", "")
                    '            32今回,do,20160112,ここまで
                    Dim d1524_22 As Decimal = Refer2("JISY07031", "J0024", "NENDO = '" & dr("tb1_NENDO") & "'" & _
            " And TCD = " & dr("tb1_TCD") & _
            " And HCD = " & dr("tb1_HCD") & _
            " And DIV = 00", "")


                    ' J3021 is rebuilt as the sum of the two source tables' J3021 for the same
                    ' key. For example, 120 in JISY07012 and 30 in JISY07022 give 150, which is
                    ' written back and also feeds J3211 and J3215.
                    Dim d1121_2 As Decimal = Refer2("JISY07012", "J3021", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + _
                       Refer2("JISY07022", "J3021", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "")
                    ' J3031 follows the same two-table sum and likewise feeds both J3211 and
                    ' J3215.
                    Dim d1131_2 As Decimal = Refer2("JISY07012", "J3031", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + _
                       Refer2("JISY07022", "J3031", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "")

                    ' The Object from the reader is converted to Decimal implicitly. A NULL column
                    ' arrives as DBNull and makes that conversion throw InvalidCastException,
                    ' which the Catch wraps, so these detail columns must not be NULL for any
                    ' selected row.
                    Dim d304101_2 As Decimal = dr("tb1_J304101")
                    Dim d304102_2 As Decimal = dr("tb1_J304102")
                    Dim d304103_2 As Decimal = dr("tb1_J304103")
                    Dim d304104_2 As Decimal = dr("tb1_J304104")
                    Dim d304105_2 As Decimal = dr("tb1_J304105")
                    Dim d304106_2 As Decimal = dr("tb1_J304106")
                    Dim d304107_2 As Decimal = dr("tb1_J304107")

                    Dim d304201_2 As Decimal = dr("tb1_J304201")
                    Dim d304202_2 As Decimal = dr("tb1_J304202")
                    Dim d304203_2 As Decimal = dr("tb1_J304203")
                    Dim d304204_2 As Decimal = dr("tb1_J304204")
                    Dim d304205_2 As Decimal = dr("tb1_J304205")
                    Dim d304206_2 As Decimal = dr("tb1_J304206")
                    Dim d304207_2 As Decimal = dr("tb1_J304207")

                    Dim d304701_2 As Decimal = dr("tb1_J304701")
                    Dim d304702_2 As Decimal = dr("tb1_J304702")
                    Dim d304703_2 As Decimal = dr("tb1_J304703")
                    Dim d304704_2 As Decimal = dr("tb1_J304704")
                    Dim d304705_2 As Decimal = dr("tb1_J304705")
                    Dim d304706_2 As Decimal = dr("tb1_J304706")
                    Dim d304707_2 As Decimal = dr("tb1_J304707")

                    Dim d304801_2 As Decimal = dr("tb1_J304801")
                    Dim d304802_2 As Decimal = dr("tb1_J304802")
                    Dim d304803_2 As Decimal = dr("tb1_J304803")
                    Dim d304804_2 As Decimal = dr("tb1_J304804")
                    Dim d304805_2 As Decimal = dr("tb1_J304805")
                    Dim d304806_2 As Decimal = dr("tb1_J304806")
                    Dim d304807_2 As Decimal = dr("tb1_J304807")

                    Dim d304501_2 As Decimal = dr("tb1_J304501")
                    Dim d304502_2 As Decimal = dr("tb1_J304502")
                    Dim d304503_2 As Decimal = dr("tb1_J304503")
                    Dim d304504_2 As Decimal = dr("tb1_J304504")
                    Dim d304505_2 As Decimal = dr("tb1_J304505")
                    Dim d304506_2 As Decimal = dr("tb1_J304506")
                    Dim d304507_2 As Decimal = dr("tb1_J304507")

                    ' Each group total is the plain sum of its seven parts. For example, parts 10,
                    ' 20, 0, 5, 0, 0 and 15 give J3201 = 50.
                    Dim d3201_2 As Decimal = _
                    d304101_2 + d304102_2 + d304103_2 + d304104_2 + d304105_2 + d304106_2 + d304107_2
                    Dim d3202_2 As Decimal = _
                    d304201_2 + d304202_2 + d304203_2 + d304204_2 + d304205_2 + d304206_2 + d304207_2
                    Dim d3207_2 As Decimal = _
                    d304701_2 + d304702_2 + d304703_2 + d304704_2 + d304705_2 + d304706_2 + d304707_2
                    Dim d3208_2 As Decimal = _
                    d304801_2 + d304802_2 + d304803_2 + d304804_2 + d304805_2 + d304806_2 + d304807_2
                    Dim d3205_2 As Decimal = d304501_2 + d304502_2 + d304503_2 + d304504_2 + d304505_2 + d304506_2 + d304507_2
                    ' J3211 adds J3021 and J3031 to J3201, and J3215 does the same with J3205.
                    ' With J3021 = 150, J3031 = 40 and J3201 = 50, J3211 = 240.
                    Dim d3211_2 As Decimal = d1121_2 + d1131_2 + d3201_2

                    ' These three are not recomputed: they keep the value read from the row, yet
                    ' still feed J5212, J5217 and J5219 below.
                    Dim d3212_2 As Decimal = dr("tb1_J3212")
                    Dim d3217_2 As Decimal = dr("tb1_J3217")
                    Dim d3218_2 As Decimal = dr("tb1_J3218")
                    Dim d3215_2 As Decimal = d1121_2 + d1131_2 + d3205_2

                    '4編
                    Dim d1421_2 As Decimal = Refer2("JISY07012", "J4021", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + _
                       Refer2("JISY07022", "J4021", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "")
                    ' J4031 is the JISY07012 plus JISY07022 sum for the same key, as J3031 is for
                    ' group 3.
                    Dim d1431_2 As Decimal = Refer2("JISY07012", "J4031", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + _
                       Refer2("JISY07022", "J4031", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "")

                    ' Group 4 repeats group 3 step for step using the J4xxx columns and the
                    ' J4021/J4031 sums.
                    Dim d404101_2 As Decimal = dr("tb1_J404101")
                    Dim d404102_2 As Decimal = dr("tb1_J404102")
                    Dim d404103_2 As Decimal = dr("tb1_J404103")
                    Dim d404104_2 As Decimal = dr("tb1_J404104")
                    Dim d404105_2 As Decimal = dr("tb1_J404105")
                    Dim d404106_2 As Decimal = dr("tb1_J404106")
                    Dim d404107_2 As Decimal = dr("tb1_J404107")

                    Dim d404201_2 As Decimal = dr("tb1_J404201")
                    Dim d404202_2 As Decimal = dr("tb1_J404202")
                    Dim d404203_2 As Decimal = dr("tb1_J404203")
                    Dim d404204_2 As Decimal = dr("tb1_J404204")
                    Dim d404205_2 As Decimal = dr("tb1_J404205")
                    Dim d404206_2 As Decimal = dr("tb1_J404206")
                    Dim d404207_2 As Decimal = dr("tb1_J404207")

                    Dim d404701_2 As Decimal = dr("tb1_J404701")
                    Dim d404702_2 As Decimal = dr("tb1_J404702")
                    Dim d404703_2 As Decimal = dr("tb1_J404703")
                    Dim d404704_2 As Decimal = dr("tb1_J404704")
                    Dim d404705_2 As Decimal = dr("tb1_J404705")
                    Dim d404706_2 As Decimal = dr("tb1_J404706")
                    Dim d404707_2 As Decimal = dr("tb1_J404707")

                    Dim d404801_2 As Decimal = dr("tb1_J404801")
                    Dim d404802_2 As Decimal = dr("tb1_J404802")
                    Dim d404803_2 As Decimal = dr("tb1_J404803")
                    Dim d404804_2 As Decimal = dr("tb1_J404804")
                    Dim d404805_2 As Decimal = dr("tb1_J404805")
                    Dim d404806_2 As Decimal = dr("tb1_J404806")
                    Dim d404807_2 As Decimal = dr("tb1_J404807")

                    Dim d404501_2 As Decimal = dr("tb1_J404501")
                    Dim d404502_2 As Decimal = dr("tb1_J404502")
                    Dim d404503_2 As Decimal = dr("tb1_J404503")
                    Dim d404504_2 As Decimal = dr("tb1_J404504")
                    Dim d404505_2 As Decimal = dr("tb1_J404505")
                    Dim d404506_2 As Decimal = dr("tb1_J404506")
                    Dim d404507_2 As Decimal = dr("tb1_J404507")

                    ' Example: with J404101–J404107 of 5, 5, 5, 5, 0, 0, 0, J4201 = 20.
                    Dim d4201_2 As Decimal = _
                    d404101_2 + d404102_2 + d404103_2 + d404104_2 + d404105_2 + d404106_2 + d404107_2
                    Dim d4202_2 As Decimal = _
                    d404201_2 + d404202_2 + d404203_2 + d404204_2 + d404205_2 + d404206_2 + d404207_2
                    Dim d4207_2 As Decimal = _
                    d404701_2 + d404702_2 + d404703_2 + d404704_2 + d404705_2 + d404706_2 + d404707_2
                    Dim d4208_2 As Decimal = _
                    d404801_2 + d404802_2 + d404803_2 + d404804_2 + d404805_2 + d404806_2 + d404807_2
                    Dim d4205_2 As Decimal = d404501_2 + d404502_2 + d404503_2 + d404504_2 + d404505_2 + d404506_2 + d404507_2
                    ' J4211 = J4021 + J4031 + J4201, and J4215 below uses J4205 the same way,
                    ' mirroring J3211 and J3215.
                    Dim d4211_2 As Decimal = d1421_2 + d1431_2 + d4201_2

                    ' Read and written back as is, like J3212–J3218, but added into the group-5
                    ' totals.
                    Dim d4212_2 As Decimal = dr("tb1_J4212")
                    Dim d4217_2 As Decimal = dr("tb1_J4217")
                    Dim d4218_2 As Decimal = dr("tb1_J4218")
                    Dim d4215_2 As Decimal = d1421_2 + d1431_2 + d4205_2

                    '5編
                    Dim d5211_2 As Decimal = Refer2("JISY07031", "J1211+J2211", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + d3211_2 + d4211_2
                    ' Each group-5 total is the JISY07031 sum of the matching group-1 and group-2
                    ' columns, passed to Refer2 as one expression, plus the group-3 and group-4
                    ' values computed above, so it must come after them. For example, 1000 from
                    ' J1212+J2212 with J3212 = 200 and J4212 = 300 gives J5212 = 1500.
                    Dim d5212_2 As Decimal = Refer2("JISY07031", "J1212+J2212", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + d3212_2 + d4212_2
                    Dim d5217_2 As Decimal = Refer2("JISY07031", "J1217+J2217", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + d3217_2 + d4217_2
                    ' J5219 pairs J1218+J2218 with J3218 and J4218, so its name does not match its
                    ' source columns' suffix.
                    Dim d5219_2 As Decimal = Refer2("JISY07031", "J1218+J2218", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + d3218_2 + d4218_2
                    Dim d5215_2 As Decimal = Refer2("JISY07031", "J1215+J2215", "NENDO = '" & dr("tb1_NENDO") & "'" & _
        " And TCD = " & dr("tb1_TCD") & _
        " And HCD = " & dr("tb1_HCD") & _
        " And DIV = 00", "") + d3215_2 + d4215_2

                    ' Decimal division by zero throws DivideByZeroException, so each ratio is set
                    ' to 0 when its divisor is 0 instead of dividing.
                    Dim d5213_2, d5218_2, d5220_2 As Decimal
                    If ryu = 0 Then
                        d5213_2 = 0
                    Else
                        ' Example: J5212 = 1500 and ryu = 1200 give a quotient of 1.25, which is
                        ' then passed to cm.Round with 3 and 1.
                        d5213_2 = cm.Round(d5212_2 / ryu, 3, 1)
                    End If
                    If d1515_22 = 0 Then
                        d5218_2 = 0
                    Else
                        ' J5218 divides J5217 by the J0015 value, and J5220 below divides J5219 by
                        ' the J0024 value, each with the same zero guard.
                        d5218_2 = cm.Round(d5217_2 / d1515_22, 3, 1)
                    End If
                    If d1524_22 = 0 Then
                        d5220_2 = 0
                    Else
                        d5220_2 = cm.Round(d5219_2 / d1524_22, 3, 1)
                    End If
                    'JISY07032-更新
                    Dim upsql As String = "UPDATE JISY07032 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to the values just read for this
                    ' row, so the key columns keep their current contents. NENDO and CHKKEY are
                    ' written in quotes; TCD, HCD and DIV are written bare.
                    upsql += " NENDO =  '" & dr("tb1_NENDO") & "'"
                    upsql += ",TCD =  " & dr("tb1_TCD")
                    upsql += ",HCD =  " & dr("tb1_HCD")
                    upsql += ",DIV =  " & dr("tb1_DIV")
                    upsql += ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"
                    '        ------------------------------------------------------------------------------
                    upsql += ",J3021 =  " & d1121_2.ToString
                    upsql += ",J3031 =  " & d1131_2.ToString
                    ' Only the 42, 47 and 48 detail groups appear in the SET list, each with
                    ' exactly the value it was read with.
                    upsql += ",J304201 =  " & d304201_2.ToString
                    upsql += ",J304202 =  " & d304202_2.ToString
                    upsql += ",J304203 =  " & d304203_2.ToString
                    upsql += ",J304204 =  " & d304204_2.ToString
                    upsql += ",J304205 =  " & d304205_2.ToString
                    upsql += ",J304206 =  " & d304206_2.ToString
                    upsql += ",J304207 =  " & d304207_2.ToString
                    upsql += ",J304701 =  " & d304701_2.ToString
                    upsql += ",J304702 =  " & d304702_2.ToString
                    upsql += ",J304703 =  " & d304703_2.ToString
                    upsql += ",J304704 =  " & d304704_2.ToString
                    upsql += ",J304705 =  " & d304705_2.ToString
                    upsql += ",J304706 =  " & d304706_2.ToString
                    upsql += ",J304707 =  " & d304707_2.ToString
                    upsql += ",J304801 =  " & d304801_2.ToString
                    upsql += ",J304802 =  " & d304802_2.ToString
                    upsql += ",J304803 =  " & d304803_2.ToString
                    upsql += ",J304804 =  " & d304804_2.ToString
                    upsql += ",J304805 =  " & d304805_2.ToString
                    upsql += ",J304806 =  " & d304806_2.ToString
                    upsql += ",J304807 =  " & d304807_2.ToString
                    ' Totals are formatted with Decimal.ToString, which follows the current
                    ' culture, so this SQL text expects a culture whose decimal separator is a
                    ' period.
                    upsql += ",J3201 =  " & d3201_2.ToString
                    upsql += ",J3202 =  " & d3202_2.ToString
                    upsql += ",J3207 =  " & d3207_2.ToString
                    upsql += ",J3208 =  " & d3208_2.ToString
                    upsql += ",J3205 =  " & d3205_2.ToString
                    upsql += ",J3211 =  " & d3211_2.ToString
                    upsql += ",J3212 =  " & d3212_2.ToString
                    upsql += ",J3217 =  " & d3217_2.ToString
                    upsql += ",J3218 =  " & d3218_2.ToString
                    upsql += ",J3215 =  " & d3215_2.ToString
                    '            32今回,do,20160112,ここから
                    upsql += ",J4021 =  " & d1421_2.ToString
                    upsql += ",J4031 =  " & d1431_2.ToString
                    ' Group 4 is written in the same order and under the same rules as group 3.
                    upsql += ",J404201 =  " & d404201_2.ToString
                    upsql += ",J404202 =  " & d404202_2.ToString
                    upsql += ",J404203 =  " & d404203_2.ToString
                    upsql += ",J404204 =  " & d404204_2.ToString
                    upsql += ",J404205 =  " & d404205_2.ToString
                    upsql += ",J404206 =  " & d404206_2.ToString
                    upsql += ",J404207 =  " & d404207_2.ToString
                    upsql += ",J404701 =  " & d404701_2.ToString
                    upsql += ",J404702 =  " & d404702_2.ToString
                    upsql += ",J404703 =  " & d404703_2.ToString
                    upsql += ",J404704 =  " & d404704_2.ToString
                    upsql += ",J404705 =  " & d404705_2.ToString
                    upsql += ",J404706 =  " & d404706_2.ToString
                    upsql += ",J404707 =  " & d404707_2.ToString
                    upsql += ",J404801 =  " & d404801_2.ToString
                    upsql += ",J404802 =  " & d404802_2.ToString
                    upsql += ",J404803 =  " & d404803_2.ToString
                    upsql += ",J404804 =  " & d404804_2.ToString
                    upsql += ",J404805 =  " & d404805_2.ToString
                    upsql += ",J404806 =  " & d404806_2.ToString
                    upsql += ",J404807 =  " & d404807_2.ToString
                    upsql += ",J4201 =  " & d4201_2.ToString
                    upsql += ",J4202 =  " & d4202_2.ToString
                    upsql += ",J4207 =  " & d4207_2.ToString
                    upsql += ",J4208 =  " & d4208_2.ToString
                    upsql += ",J4205 =  " & d4205_2.ToString
                    upsql += ",J4211 =  " & d4211_2.ToString
                    upsql += ",J4212 =  " & d4212_2.ToString
                    upsql += ",J4217 =  " & d4217_2.ToString
                    upsql += ",J4218 =  " & d4218_2.ToString
                    upsql += ",J4215 =  " & d4215_2.ToString
                    '' ----------------------------------------------------------------------------------------------------------------------------------
                    upsql += ",J5211 =  " & d5211_2.ToString
                    upsql += ",J5212 =  " & d5212_2.ToString
                    upsql += ",J5217 =  " & d5217_2.ToString
                    upsql += ",J5219 =  " & d5219_2.ToString
                    upsql += ",J5215 =  " & d5215_2.ToString
                    ' A ratio whose divisor was 0 is stored as 0, so a stored 0 does not tell a
                    ' zero numerator from a zero divisor.
                    upsql += ",J5213 =  " & d5213_2.ToString
                    upsql += ",J5218 =  " & d5218_2.ToString
                    upsql += ",J5220 =  " & d5220_2.ToString
                    '' -------------------------------------------------------------------------------------------------------------------------------------
                    upsql += ",J1191 =  " & (Refer2("JISY07012", "J1191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "") + Refer2("JISY07022", "J1191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "")).ToString
                    ' Like J1191 before it, J2191 through J5191 are each computed inline as
                    ' JISY07012 plus JISY07022 for the same key. These sums are not kept in
                    ' variables, and nothing else in the loop uses them.
                    upsql += ",J2191 =  " & (Refer2("JISY07012", "J2191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "") + Refer2("JISY07022", "J2191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "")).ToString
                    upsql += ",J3191 =  " & (Refer2("JISY07012", "J3191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "") + Refer2("JISY07022", "J3191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "")).ToString
                    upsql += ",J4191 =  " & (Refer2("JISY07012", "J4191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "") + Refer2("JISY07022", "J4191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "")).ToString
                    upsql += ",J5191 =  " & (Refer2("JISY07012", "J5191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "") + Refer2("JISY07022", "J5191", "NENDO = '" & dr("tb1_NENDO") & "'" & _
          " And TCD = " & dr("tb1_TCD") & _
          " And HCD = " & dr("tb1_HCD") & _
          " And DIV = 00", "")).ToString
                    ' PKSEQ from the same reader row ties the UPDATE to exactly the row just read;
                    ' the semicolon ends the statement.
                    upsql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' One statement per row. Nothing in this method undoes rows already updated if
                    ' a later row or lookup fails.
                    db.ExecuteSql(upsql)

                End While
            End If
            ' Reached after the last row, or straight away when no row matched.
            ret = True
            Return ret

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see which update routine failed.
            Throw New Exception("J06031更52 " & ex.Message, ex)

        Finally
            ' Runs on both the return path and the rethrow path, so the reader is released even
            ' when an UPDATE or a Refer2 lookup fails partway through the loop.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return ret
    End Function
#End Region

End Class
