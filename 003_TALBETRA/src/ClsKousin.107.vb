' Two routines rewrite rows of JISY07002 for the year in gﾈﾝﾄﾞ, the code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV
' 1, with the rows chosen by gikbn1. J06002更32 blanks the text columns J3001xx to J3004xx and
' J3040xx and zeroes J3041xx, J3044xx and J3045xx for every suffix from 01 to 09. J06002更33 then
' fills one suffix per matching JISY07WK row. Both read candidate rows through db.ExecuteSql2 and
' send one UPDATE per row, keyed by PKSEQ, through db.ExecuteSql while the reader is still open.
' If 更32 runs before 更33, any suffix without a work row is left blank or zero instead of keeping
' older values.
Option Strict Off
Imports System.Data.Odbc
Imports System.Math

Partial Public Class ClsKousin

#Region "J06002更32"
    ''' <summary>
    ''' gikbn1 picks the rows. With 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is used. With 1, every HCD
    ''' whose 保険者マスタ row has SEL = 1 is used. With any other value, both branches of the OR are
    ''' false, so nothing is updated and True is still returned. The return value is True on
    ''' success; on any failure the exception is rethrown instead of returning False.
    ''' </summary>
    Public Function J06002更32(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim SQL_u As String

        ' False is only the starting value. No normal path returns it, because the Catch block
        ' always throws.
        J06002更32 = False

        ' The query lists many tb1 columns, but the loop reads only tb1_PKSEQ.
        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J300101 as tb1_J300101"
        SQL &= ",tb1.J300102 as tb1_J300102"
        SQL &= ",tb1.J300103 as tb1_J300103"
        SQL &= ",tb1.J300104 as tb1_J300104"
        SQL &= ",tb1.J300105 as tb1_J300105"
        SQL &= ",tb1.J300106 as tb1_J300106"
        SQL &= ",tb1.J300107 as tb1_J300107"
        SQL &= ",tb1.J300108 as tb1_J300108"
        SQL &= ",tb1.J300109 as tb1_J300109"
        SQL &= ",tb1.J300201 as tb1_J300201"
        SQL &= ",tb1.J300202 as tb1_J300202"
        SQL &= ",tb1.J300203 as tb1_J300203"
        SQL &= ",tb1.J300204 as tb1_J300204"
        SQL &= ",tb1.J300205 as tb1_J300205"
        SQL &= ",tb1.J300206 as tb1_J300206"
        SQL &= ",tb1.J300207 as tb1_J300207"
        SQL &= ",tb1.J300208 as tb1_J300208"
        SQL &= ",tb1.J300209 as tb1_J300209"
        SQL &= ",tb1.J300301 as tb1_J300301"
        SQL &= ",tb1.J300302 as tb1_J300302"
        SQL &= ",tb1.J300303 as tb1_J300303"
        SQL &= ",tb1.J300304 as tb1_J300304"
        SQL &= ",tb1.J300305 as tb1_J300305"
        SQL &= ",tb1.J300306 as tb1_J300306"
        SQL &= ",tb1.J300307 as tb1_J300307"
        SQL &= ",tb1.J300308 as tb1_J300308"
        SQL &= ",tb1.J300309 as tb1_J300309"
        SQL &= ",tb1.J300401 as tb1_J300401"
        SQL &= ",tb1.J300402 as tb1_J300402"
        SQL &= ",tb1.J300403 as tb1_J300403"
        SQL &= ",tb1.J300404 as tb1_J300404"
        SQL &= ",tb1.J300405 as tb1_J300405"
        SQL &= ",tb1.J300406 as tb1_J300406"
        SQL &= ",tb1.J300407 as tb1_J300407"
        SQL &= ",tb1.J300408 as tb1_J300408"
        SQL &= ",tb1.J300409 as tb1_J300409"
        SQL &= ",tb1.J304001 as tb1_J304001"
        SQL &= ",tb1.J304002 as tb1_J304002"
        SQL &= ",tb1.J304003 as tb1_J304003"
        SQL &= ",tb1.J304004 as tb1_J304004"
        SQL &= ",tb1.J304005 as tb1_J304005"
        SQL &= ",tb1.J304006 as tb1_J304006"
        SQL &= ",tb1.J304007 as tb1_J304007"
        SQL &= ",tb1.J304008 as tb1_J304008"
        SQL &= ",tb1.J304009 as tb1_J304009"
        SQL &= ",tb1.J304101 as tb1_J304101"
        SQL &= ",tb1.J304102 as tb1_J304102"
        SQL &= ",tb1.J304103 as tb1_J304103"
        SQL &= ",tb1.J304104 as tb1_J304104"
        SQL &= ",tb1.J304105 as tb1_J304105"
        SQL &= ",tb1.J304106 as tb1_J304106"
        SQL &= ",tb1.J304107 as tb1_J304107"
        SQL &= ",tb1.J304108 as tb1_J304108"
        SQL &= ",tb1.J304109 as tb1_J304109"
        SQL &= ",tb1.J304201 as tb1_J304201"
        SQL &= ",tb1.J304202 as tb1_J304202"
        SQL &= ",tb1.J304203 as tb1_J304203"
        SQL &= ",tb1.J304204 as tb1_J304204"
        SQL &= ",tb1.J304205 as tb1_J304205"
        SQL &= ",tb1.J304206 as tb1_J304206"
        SQL &= ",tb1.J304207 as tb1_J304207"
        SQL &= ",tb1.J304208 as tb1_J304208"
        SQL &= ",tb1.J304209 as tb1_J304209"
        SQL &= ",tb1.J304401 as tb1_J304401"
        SQL &= ",tb1.J304402 as tb1_J304402"
        SQL &= ",tb1.J304403 as tb1_J304403"
        SQL &= ",tb1.J304404 as tb1_J304404"
        SQL &= ",tb1.J304405 as tb1_J304405"
        SQL &= ",tb1.J304406 as tb1_J304406"
        SQL &= ",tb1.J304407 as tb1_J304407"
        SQL &= ",tb1.J304408 as tb1_J304408"
        SQL &= ",tb1.J304409 as tb1_J304409"
        SQL &= ",tb1.J304501 as tb1_J304501"
        SQL &= ",tb1.J304502 as tb1_J304502"
        SQL &= ",tb1.J304503 as tb1_J304503"
        SQL &= ",tb1.J304504 as tb1_J304504"
        SQL &= ",tb1.J304505 as tb1_J304505"
        SQL &= ",tb1.J304506 as tb1_J304506"
        SQL &= ",tb1.J304507 as tb1_J304507"
        SQL &= ",tb1.J304508 as tb1_J304508"
        SQL &= ",tb1.J304509 as tb1_J304509"
        SQL &= ",tb1.J304701 as tb1_J304701"
        SQL &= ",tb1.J304702 as tb1_J304702"
        SQL &= ",tb1.J304703 as tb1_J304703"
        SQL &= ",tb1.J304704 as tb1_J304704"
        SQL &= ",tb1.J304705 as tb1_J304705"
        SQL &= ",tb1.J304706 as tb1_J304706"
        SQL &= ",tb1.J304707 as tb1_J304707"
        SQL &= ",tb1.J304708 as tb1_J304708"
        SQL &= ",tb1.J304709 as tb1_J304709"
        SQL &= ",tb1.J304801 as tb1_J304801"
        SQL &= ",tb1.J304802 as tb1_J304802"
        SQL &= ",tb1.J304803 as tb1_J304803"
        SQL &= ",tb1.J304804 as tb1_J304804"
        SQL &= ",tb1.J304805 as tb1_J304805"
        SQL &= ",tb1.J304806 as tb1_J304806"
        SQL &= ",tb1.J304807 as tb1_J304807"
        SQL &= ",tb1.J304808 as tb1_J304808"
        SQL &= ",tb1.J304809 as tb1_J304809"

        SQL &= " from JISY07002 as tb1"
        ' NENDO is compared as a quoted string, while TCD and HCD below are inserted unquoted, as
        ' numbers, through ToString.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' The subquery reads SEL for the row's own TCD/HCD. If 保険者マスタ has no such row, the
        ' subquery yields NULL, "= 1" is not true, and the row is left out in the gikbn1 = 1 case.
        SQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"

        ' The literal 01 is numeric, so this matches DIV = 1.
        SQL &= "  and  tb1.DIV = 01 "

        Try
            'SQL文実行
            dr = db.ExecuteSql2(SQL)
            ' An empty result skips the loop, and the method still reports True.
            If dr.HasRows = True Then
                ' Each row read gets its own UPDATE, so the number of statements sent equals the
                ' number of rows the select returned.
                While dr.Read() = True
                    'UPDATE文
                    SQL_u = "UPDATE JISY07002 SET "

                    ' These text columns, with suffixes 01 to 09 in groups J3001, J3002, J3003,
                    ' J3004 and J3040, are set to the empty string. The J3042, J3047 and J3048
                    ' groups that the select reads are not touched by this UPDATE.
                    SQL_u &= " J300101 = ''"
                    SQL_u &= ",J300102 = ''"
                    SQL_u &= ",J300103 = ''"
                    SQL_u &= ",J300104 = ''"
                    SQL_u &= ",J300105 = ''"
                    SQL_u &= ",J300106 = ''"
                    SQL_u &= ",J300107 = ''"
                    SQL_u &= ",J300108 = ''"
                    SQL_u &= ",J300109 = ''"

                    SQL_u &= ",J300201 = ''"
                    SQL_u &= ",J300202 = ''"
                    SQL_u &= ",J300203 = ''"
                    SQL_u &= ",J300204 = ''"
                    SQL_u &= ",J300205 = ''"
                    SQL_u &= ",J300206 = ''"
                    SQL_u &= ",J300207 = ''"
                    SQL_u &= ",J300208 = ''"
                    SQL_u &= ",J300209 = ''"

                    SQL_u &= ",J300301 = ''"
                    SQL_u &= ",J300302 = ''"
                    SQL_u &= ",J300303 = ''"
                    SQL_u &= ",J300304 = ''"
                    SQL_u &= ",J300305 = ''"
                    SQL_u &= ",J300306 = ''"
                    SQL_u &= ",J300307 = ''"
                    SQL_u &= ",J300308 = ''"
                    SQL_u &= ",J300309 = ''"

                    SQL_u &= ",J300401 = ''"
                    SQL_u &= ",J300402 = ''"
                    SQL_u &= ",J300403 = ''"
                    SQL_u &= ",J300404 = ''"
                    SQL_u &= ",J300405 = ''"
                    SQL_u &= ",J300406 = ''"
                    SQL_u &= ",J300407 = ''"
                    SQL_u &= ",J300408 = ''"
                    SQL_u &= ",J300409 = ''"

                    SQL_u &= ",J304001 = ''"
                    SQL_u &= ",J304002 = ''"
                    SQL_u &= ",J304003 = ''"
                    SQL_u &= ",J304004 = ''"
                    SQL_u &= ",J304005 = ''"
                    SQL_u &= ",J304006 = ''"
                    SQL_u &= ",J304007 = ''"
                    SQL_u &= ",J304008 = ''"
                    SQL_u &= ",J304009 = ''"

                    ' Concatenating the Integer 0 produces the text "0", so these numeric groups
                    ' (J3041, J3044, J3045) are written as zero.
                    SQL_u &= ",J304101 =  " & 0
                    SQL_u &= ",J304102 =  " & 0
                    SQL_u &= ",J304103 =  " & 0
                    SQL_u &= ",J304104 =  " & 0
                    SQL_u &= ",J304105 =  " & 0
                    SQL_u &= ",J304106 =  " & 0
                    SQL_u &= ",J304107 =  " & 0
                    SQL_u &= ",J304108 =  " & 0
                    SQL_u &= ",J304109 =  " & 0

                    SQL_u &= ",J304401 =  " & 0
                    SQL_u &= ",J304402 =  " & 0
                    SQL_u &= ",J304403 =  " & 0
                    SQL_u &= ",J304404 =  " & 0
                    SQL_u &= ",J304405 =  " & 0
                    SQL_u &= ",J304406 =  " & 0
                    SQL_u &= ",J304407 =  " & 0
                    SQL_u &= ",J304408 =  " & 0
                    SQL_u &= ",J304409 =  " & 0

                    SQL_u &= ",J304501 =  " & 0
                    SQL_u &= ",J304502 =  " & 0
                    SQL_u &= ",J304503 =  " & 0
                    SQL_u &= ",J304504 =  " & 0
                    SQL_u &= ",J304505 =  " & 0
                    SQL_u &= ",J304506 =  " & 0
                    SQL_u &= ",J304507 =  " & 0
                    SQL_u &= ",J304508 =  " & 0
                    SQL_u &= ",J304509 =  " & 0

                    ' PKSEQ is inserted unquoted, straight from the reader value, so each UPDATE
                    ' touches only the row it was built for.
                    SQL_u &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    'SQL文実行
                    db.ExecuteSql(SQL_u)

                End While
            End If
            ' This is reached only after every UPDATE has run. The statements are sent one at a
            ' time, so if a later one fails, the earlier ones in the loop have already been
            ' executed.
            J06002更32 = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException.
            Throw New Exception("J06002更32 " & ex.Message, ex)
        Finally
            ' dr is still Nothing if ExecuteSql2 threw, hence the check. Otherwise the reader is
            ' disposed on every path.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function

#End Region

#Region "J06002更33"
    ''' <summary>
    ''' Each JISY07002 row with DIV 1 is paired with every JISY07WK row of the same NENDO, TCD and
    ''' HCD whose DIV is at most 9. The work row's DIV picks the two-digit column suffix to fill.
    ''' For example, work DIV 3 writes J300103, J300203, J300303, J300403, J304003, J304103, J304403
    ''' and J304503. gikbn1 selects rows exactly as in J06002更32.
    ''' </summary>
    Public Function J06002更33(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim SQL As String
        Dim SQL_u As String
        ' Holds the work row's DIV. Option Strict Off lets the reader's object value be converted
        ' to Integer implicitly.
        Dim DIV As Integer

        J06002更33 = False

        SQL = "select "
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        SQL &= ",tb1.J300101 as tb1_J300101"
        SQL &= ",tb1.J300102 as tb1_J300102"
        SQL &= ",tb1.J300103 as tb1_J300103"
        SQL &= ",tb1.J300104 as tb1_J300104"
        SQL &= ",tb1.J300105 as tb1_J300105"
        SQL &= ",tb1.J300106 as tb1_J300106"
        SQL &= ",tb1.J300107 as tb1_J300107"
        SQL &= ",tb1.J300108 as tb1_J300108"
        SQL &= ",tb1.J300109 as tb1_J300109"
        SQL &= ",tb1.J300201 as tb1_J300201"
        SQL &= ",tb1.J300202 as tb1_J300202"
        SQL &= ",tb1.J300203 as tb1_J300203"
        SQL &= ",tb1.J300204 as tb1_J300204"
        SQL &= ",tb1.J300205 as tb1_J300205"
        SQL &= ",tb1.J300206 as tb1_J300206"
        SQL &= ",tb1.J300207 as tb1_J300207"
        SQL &= ",tb1.J300208 as tb1_J300208"
        SQL &= ",tb1.J300209 as tb1_J300209"
        SQL &= ",tb1.J300301 as tb1_J300301"
        SQL &= ",tb1.J300302 as tb1_J300302"
        SQL &= ",tb1.J300303 as tb1_J300303"
        SQL &= ",tb1.J300304 as tb1_J300304"
        SQL &= ",tb1.J300305 as tb1_J300305"
        SQL &= ",tb1.J300306 as tb1_J300306"
        SQL &= ",tb1.J300307 as tb1_J300307"
        SQL &= ",tb1.J300308 as tb1_J300308"
        SQL &= ",tb1.J300309 as tb1_J300309"
        SQL &= ",tb1.J300401 as tb1_J300401"
        SQL &= ",tb1.J300402 as tb1_J300402"
        SQL &= ",tb1.J300403 as tb1_J300403"
        SQL &= ",tb1.J300404 as tb1_J300404"
        SQL &= ",tb1.J300405 as tb1_J300405"
        SQL &= ",tb1.J300406 as tb1_J300406"
        SQL &= ",tb1.J300407 as tb1_J300407"
        SQL &= ",tb1.J300408 as tb1_J300408"
        SQL &= ",tb1.J300409 as tb1_J300409"
        SQL &= ",tb1.J304001 as tb1_J304001"
        SQL &= ",tb1.J304002 as tb1_J304002"
        SQL &= ",tb1.J304003 as tb1_J304003"
        SQL &= ",tb1.J304004 as tb1_J304004"
        SQL &= ",tb1.J304005 as tb1_J304005"
        SQL &= ",tb1.J304006 as tb1_J304006"
        SQL &= ",tb1.J304007 as tb1_J304007"
        SQL &= ",tb1.J304008 as tb1_J304008"
        SQL &= ",tb1.J304009 as tb1_J304009"
        SQL &= ",tb1.J304101 as tb1_J304101"
        SQL &= ",tb1.J304102 as tb1_J304102"
        SQL &= ",tb1.J304103 as tb1_J304103"
        SQL &= ",tb1.J304104 as tb1_J304104"
        SQL &= ",tb1.J304105 as tb1_J304105"
        SQL &= ",tb1.J304106 as tb1_J304106"
        SQL &= ",tb1.J304107 as tb1_J304107"
        SQL &= ",tb1.J304108 as tb1_J304108"
        SQL &= ",tb1.J304109 as tb1_J304109"
        SQL &= ",tb1.J304201 as tb1_J304201"
        SQL &= ",tb1.J304202 as tb1_J304202"
        SQL &= ",tb1.J304203 as tb1_J304203"
        SQL &= ",tb1.J304204 as tb1_J304204"
        SQL &= ",tb1.J304205 as tb1_J304205"
        SQL &= ",tb1.J304206 as tb1_J304206"
        SQL &= ",tb1.J304207 as tb1_J304207"
        SQL &= ",tb1.J304208 as tb1_J304208"
        SQL &= ",tb1.J304209 as tb1_J304209"
        SQL &= ",tb1.J304401 as tb1_J304401"
        SQL &= ",tb1.J304402 as tb1_J304402"
        SQL &= ",tb1.J304403 as tb1_J304403"
        SQL &= ",tb1.J304404 as tb1_J304404"
        SQL &= ",tb1.J304405 as tb1_J304405"
        SQL &= ",tb1.J304406 as tb1_J304406"
        SQL &= ",tb1.J304407 as tb1_J304407"
        SQL &= ",tb1.J304408 as tb1_J304408"
        SQL &= ",tb1.J304409 as tb1_J304409"
        SQL &= ",tb1.J304501 as tb1_J304501"
        SQL &= ",tb1.J304502 as tb1_J304502"
        SQL &= ",tb1.J304503 as tb1_J304503"
        SQL &= ",tb1.J304504 as tb1_J304504"
        SQL &= ",tb1.J304505 as tb1_J304505"
        SQL &= ",tb1.J304506 as tb1_J304506"
        SQL &= ",tb1.J304507 as tb1_J304507"
        SQL &= ",tb1.J304508 as tb1_J304508"
        SQL &= ",tb1.J304509 as tb1_J304509"
        SQL &= ",tb1.J304701 as tb1_J304701"
        SQL &= ",tb1.J304702 as tb1_J304702"
        SQL &= ",tb1.J304703 as tb1_J304703"
        SQL &= ",tb1.J304704 as tb1_J304704"
        SQL &= ",tb1.J304705 as tb1_J304705"
        SQL &= ",tb1.J304706 as tb1_J304706"
        SQL &= ",tb1.J304707 as tb1_J304707"
        SQL &= ",tb1.J304708 as tb1_J304708"
        SQL &= ",tb1.J304709 as tb1_J304709"
        SQL &= ",tb1.J304801 as tb1_J304801"
        SQL &= ",tb1.J304802 as tb1_J304802"
        SQL &= ",tb1.J304803 as tb1_J304803"
        SQL &= ",tb1.J304804 as tb1_J304804"
        SQL &= ",tb1.J304805 as tb1_J304805"
        SQL &= ",tb1.J304806 as tb1_J304806"
        SQL &= ",tb1.J304807 as tb1_J304807"
        SQL &= ",tb1.J304808 as tb1_J304808"
        SQL &= ",tb1.J304809 as tb1_J304809"


        ' These are the work-table values copied into the chosen suffix. J0041 and J0044 also feed
        ' the computed J3045 value.
        SQL &= ",tb2.DIV as tb2_DIV"
        SQL &= ",tb2.J0001 as tb2_J0001"
        SQL &= ",tb2.J0002 as tb2_J0002"
        SQL &= ",tb2.J0003 as tb2_J0003"
        SQL &= ",tb2.J0004 as tb2_J0004"
        SQL &= ",tb2.J0040 as tb2_J0040"
        SQL &= ",tb2.J0041 as tb2_J0041"
        SQL &= ",tb2.J0044 as tb2_J0044"

        SQL &= " from JISY07002 as tb1"
        ' This is an inner join, so JISY07002 rows without any matching work row are not updated
        ' here.
        SQL &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        SQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"

        ' These repeat the join keys. For an inner join, they leave the result set unchanged.
        SQL &= " and  tb1.NENDO = tb2.NENDO"
        SQL &= "  and  tb1.TCD = tb2.TCD"
        SQL &= "  and  tb1.HCD = tb2.HCD"
        SQL &= "  and  tb1.DIV = 01 "
        ' This caps the work DIV at 9, matching the highest suffix, 09, that the columns cover.
        SQL &= " and  tb2.DIV <= 9"

        Try
            'SQL文実行
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows = True Then
                While dr.Read() = True
                    ' If several work rows give the same PKSEQ and DIV, each sends its own UPDATE,
                    ' and the one read last leaves its values in the row.
                    DIV = dr("tb2_DIV")

                    'UPDATE文
                    SQL_u = "UPDATE JISY07002 SET "
                    ' ToString("d2") pads the suffix, so 3 becomes "03" and the column is J300103.
                    ' Text values are wrapped in quotes with any single quote doubled, so O'Neil
                    ' is written as 'O''Neil'. A DBNull value turns into an empty string through
                    ' ToString.
                    SQL_u &= " J3001" & DIV.ToString("d2") & "='" + dr("tb2_J0001").ToString().Replace("'", "''") + "'"
                    SQL_u &= ",J3002" & DIV.ToString("d2") & "='" + dr("tb2_J0002").ToString().Replace("'", "''") + "'"
                    SQL_u &= ",J3003" & DIV.ToString("d2") & "='" + dr("tb2_J0003").ToString().Replace("'", "''") + "'"
                    SQL_u &= ",J3004" & DIV.ToString("d2") & "='" + dr("tb2_J0004").ToString().Replace("'", "''") + "'"
                    SQL_u &= ",J3040" & DIV.ToString("d2") & "='" + dr("tb2_J0040").ToString().Replace("'", "''") + "'"
                    ' J0041 and J0044 are inserted unquoted, using the reader value's default
                    ' string form.
                    SQL_u &= ",J3041" & DIV.ToString("d2") & "=" & dr("tb2_J0041")
                    SQL_u &= ",J3044" & DIV.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J3045xx gets the product of J0041 and J0044, passed through cm.Round with
                    ' arguments 0 and 1. The format ###########0 prints it with no group
                    ' separators and at least one digit. For example, 3 × 1500 gives 4500, written
                    ' as "4500".
                    SQL_u &= ",J3045" & DIV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dr("tb2_J0041") * dr("tb2_J0044")), 0, 1))
                    SQL_u &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    'SQL文実行
                    db.ExecuteSql(SQL_u)
                End While
            End If
            ' As in J06002更32, False is never returned. The result is True or an exception.
            J06002更33 = True
        Catch ex As Exception
            ' The message carries this method's name, and the caught exception is kept as
            ' InnerException.
            Throw New Exception("J06002更33 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure. It stays Nothing only if the
            ' select itself threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If

        End Try

    End Function
#End Region

End Class
