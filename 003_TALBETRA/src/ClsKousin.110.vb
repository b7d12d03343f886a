' Resets and renumbers rows of two tables through the shared db object. Each function builds its
' SQL by string concatenation, reads rows with db.ExecuteSql2 and sends one UPDATE per row with
' db.ExecuteSql. J06002更CL2 selects JISY07002 rows for the current gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ,
' narrowed either to one insurer or to every insurer flagged in 保険者マスタ depending on its argument.
' It then blanks or zeroes a fixed set of columns in each of those rows by PKSEQ. J06002更ST walks
' every JISY07WK row sorted by HCD and writes into DIV a running number that restarts at 1 for
' each HCD. Both functions either return True or throw an exception prefixed with their own name,
' and they share no state besides db.
Option Explicit On


Imports System.Data.Odbc
Imports System.Data.SqlClient

Partial Public Class ClsKousin

    '変数宣言

#Region "J06002更CL2()　"
    ''' <summary>
    '''  J06002更CL2()
    ''' </summary>
    Public Function J06002更CL2(ByVal gikbn1 As Integer) As Boolean

        ' Reader for the select, declared outside Try so Finally can dispose it even when
        ' ExecuteSql2 or a later update fails. It stays Nothing if ExecuteSql2 itself throws.
        Dim rs As OdbcDataReader = Nothing
        ' Stays False until every row has been updated. Because Catch always rethrows, a caller
        ' only ever sees True or an exception, never False.
        Dim ret As Boolean = False

        ' The update loop takes only tb1_PKSEQ from each row, so the other selected columns do not
        ' affect what is written back.
        Dim sql As String = "select "
        ' PKSEQ is the per-row key that each UPDATE in the loop is addressed by.
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J300101 as tb1_J300101"
        sql = sql & ",tb1.J300102 as tb1_J300102"
        sql = sql & ",tb1.J300103 as tb1_J300103"
        sql = sql & ",tb1.J300104 as tb1_J300104"
        sql = sql & ",tb1.J300105 as tb1_J300105"
        sql = sql & ",tb1.J300106 as tb1_J300106"
        sql = sql & ",tb1.J300107 as tb1_J300107"
        sql = sql & ",tb1.J300108 as tb1_J300108"
        sql = sql & ",tb1.J300109 as tb1_J300109"
        sql = sql & ",tb1.J300201 as tb1_J300201"
        sql = sql & ",tb1.J300202 as tb1_J300202"
        sql = sql & ",tb1.J300203 as tb1_J300203"
        sql = sql & ",tb1.J300204 as tb1_J300204"
        sql = sql & ",tb1.J300205 as tb1_J300205"
        sql = sql & ",tb1.J300206 as tb1_J300206"
        sql = sql & ",tb1.J300207 as tb1_J300207"
        sql = sql & ",tb1.J300208 as tb1_J300208"
        sql = sql & ",tb1.J300209 as tb1_J300209"
        sql = sql & ",tb1.J300301 as tb1_J300301"
        sql = sql & ",tb1.J300302 as tb1_J300302"
        sql = sql & ",tb1.J300303 as tb1_J300303"
        sql = sql & ",tb1.J300304 as tb1_J300304"
        sql = sql & ",tb1.J300305 as tb1_J300305"
        sql = sql & ",tb1.J300306 as tb1_J300306"
        sql = sql & ",tb1.J300307 as tb1_J300307"
        sql = sql & ",tb1.J300308 as tb1_J300308"
        sql = sql & ",tb1.J300309 as tb1_J300309"
        sql = sql & ",tb1.J300401 as tb1_J300401"
        sql = sql & ",tb1.J300402 as tb1_J300402"
        sql = sql & ",tb1.J300403 as tb1_J300403"
        sql = sql & ",tb1.J300404 as tb1_J300404"
        sql = sql & ",tb1.J300405 as tb1_J300405"
        sql = sql & ",tb1.J300406 as tb1_J300406"
        sql = sql & ",tb1.J300407 as tb1_J300407"
        sql = sql & ",tb1.J300408 as tb1_J300408"
        sql = sql & ",tb1.J300409 as tb1_J300409"
        sql = sql & ",tb1.J304001 as tb1_J304001"
        sql = sql & ",tb1.J304002 as tb1_J304002"
        sql = sql & ",tb1.J304003 as tb1_J304003"
        sql = sql & ",tb1.J304004 as tb1_J304004"
        sql = sql & ",tb1.J304005 as tb1_J304005"
        sql = sql & ",tb1.J304006 as tb1_J304006"
        sql = sql & ",tb1.J304007 as tb1_J304007"
        sql = sql & ",tb1.J304008 as tb1_J304008"
        sql = sql & ",tb1.J304009 as tb1_J304009"
        sql = sql & ",tb1.J304101 as tb1_J304101"
        sql = sql & ",tb1.J304102 as tb1_J304102"
        sql = sql & ",tb1.J304103 as tb1_J304103"
        sql = sql & ",tb1.J304104 as tb1_J304104"
        sql = sql & ",tb1.J304105 as tb1_J304105"
        sql = sql & ",tb1.J304106 as tb1_J304106"
        sql = sql & ",tb1.J304107 as tb1_J304107"
        sql = sql & ",tb1.J304108 as tb1_J304108"
        sql = sql & ",tb1.J304109 as tb1_J304109"
        sql = sql & ",tb1.J304201 as tb1_J304201"
        sql = sql & ",tb1.J304202 as tb1_J304202"
        sql = sql & ",tb1.J304203 as tb1_J304203"
        sql = sql & ",tb1.J304204 as tb1_J304204"
        sql = sql & ",tb1.J304205 as tb1_J304205"
        sql = sql & ",tb1.J304206 as tb1_J304206"
        sql = sql & ",tb1.J304207 as tb1_J304207"
        sql = sql & ",tb1.J304208 as tb1_J304208"
        sql = sql & ",tb1.J304209 as tb1_J304209"
        sql = sql & ",tb1.J304701 as tb1_J304701"
        sql = sql & ",tb1.J304702 as tb1_J304702"
        sql = sql & ",tb1.J304703 as tb1_J304703"
        sql = sql & ",tb1.J304704 as tb1_J304704"
        sql = sql & ",tb1.J304705 as tb1_J304705"
        sql = sql & ",tb1.J304706 as tb1_J304706"
        sql = sql & ",tb1.J304707 as tb1_J304707"
        sql = sql & ",tb1.J304708 as tb1_J304708"
        sql = sql & ",tb1.J304709 as tb1_J304709"
        sql = sql & ",tb1.J304801 as tb1_J304801"
        sql = sql & ",tb1.J304802 as tb1_J304802"
        sql = sql & ",tb1.J304803 as tb1_J304803"
        sql = sql & ",tb1.J304804 as tb1_J304804"
        sql = sql & ",tb1.J304805 as tb1_J304805"
        sql = sql & ",tb1.J304806 as tb1_J304806"
        sql = sql & ",tb1.J304807 as tb1_J304807"
        sql = sql & ",tb1.J304808 as tb1_J304808"
        sql = sql & ",tb1.J304809 as tb1_J304809"
        sql = sql & ",tb1.J304401 as tb1_J304401"
        sql = sql & ",tb1.J304402 as tb1_J304402"
        sql = sql & ",tb1.J304403 as tb1_J304403"
        sql = sql & ",tb1.J304404 as tb1_J304404"
        sql = sql & ",tb1.J304405 as tb1_J304405"
        sql = sql & ",tb1.J304406 as tb1_J304406"
        sql = sql & ",tb1.J304407 as tb1_J304407"
        sql = sql & ",tb1.J304408 as tb1_J304408"
        sql = sql & ",tb1.J304409 as tb1_J304409"
        sql = sql & ",tb1.J304501 as tb1_J304501"
        sql = sql & ",tb1.J304502 as tb1_J304502"
        sql = sql & ",tb1.J304503 as tb1_J304503"
        sql = sql & ",tb1.J304504 as tb1_J304504"
        sql = sql & ",tb1.J304505 as tb1_J304505"
        sql = sql & ",tb1.J304506 as tb1_J304506"
        sql = sql & ",tb1.J304507 as tb1_J304507"
        sql = sql & ",tb1.J304508 as tb1_J304508"
        sql = sql & ",tb1.J304509 as tb1_J304509"
        sql = sql & ",tb1.J400101 as tb1_J400101"
        sql = sql & ",tb1.J400102 as tb1_J400102"
        sql = sql & ",tb1.J400103 as tb1_J400103"
        sql = sql & ",tb1.J400104 as tb1_J400104"
        sql = sql & ",tb1.J400105 as tb1_J400105"
        sql = sql & ",tb1.J400106 as tb1_J400106"
        sql = sql & ",tb1.J400107 as tb1_J400107"
        sql = sql & ",tb1.J400108 as tb1_J400108"
        sql = sql & ",tb1.J400109 as tb1_J400109"
        sql = sql & ",tb1.J400201 as tb1_J400201"
        sql = sql & ",tb1.J400202 as tb1_J400202"
        sql = sql & ",tb1.J400203 as tb1_J400203"
        sql = sql & ",tb1.J400204 as tb1_J400204"
        sql = sql & ",tb1.J400205 as tb1_J400205"
        sql = sql & ",tb1.J400206 as tb1_J400206"
        sql = sql & ",tb1.J400207 as tb1_J400207"
        sql = sql & ",tb1.J400208 as tb1_J400208"
        sql = sql & ",tb1.J400209 as tb1_J400209"
        sql = sql & ",tb1.J400301 as tb1_J400301"
        sql = sql & ",tb1.J400302 as tb1_J400302"
        sql = sql & ",tb1.J400303 as tb1_J400303"
        sql = sql & ",tb1.J400304 as tb1_J400304"
        sql = sql & ",tb1.J400305 as tb1_J400305"
        sql = sql & ",tb1.J400306 as tb1_J400306"
        sql = sql & ",tb1.J400307 as tb1_J400307"
        sql = sql & ",tb1.J400308 as tb1_J400308"
        sql = sql & ",tb1.J400309 as tb1_J400309"
        sql = sql & ",tb1.J400401 as tb1_J400401"
        sql = sql & ",tb1.J400402 as tb1_J400402"
        sql = sql & ",tb1.J400403 as tb1_J400403"
        sql = sql & ",tb1.J400404 as tb1_J400404"
        sql = sql & ",tb1.J400405 as tb1_J400405"
        sql = sql & ",tb1.J400406 as tb1_J400406"
        sql = sql & ",tb1.J400407 as tb1_J400407"
        sql = sql & ",tb1.J400408 as tb1_J400408"
        sql = sql & ",tb1.J400409 as tb1_J400409"
        sql = sql & ",tb1.J404001 as tb1_J404001"
        sql = sql & ",tb1.J404002 as tb1_J404002"
        sql = sql & ",tb1.J404003 as tb1_J404003"
        sql = sql & ",tb1.J404004 as tb1_J404004"
        sql = sql & ",tb1.J404005 as tb1_J404005"
        sql = sql & ",tb1.J404006 as tb1_J404006"
        sql = sql & ",tb1.J404007 as tb1_J404007"
        sql = sql & ",tb1.J404008 as tb1_J404008"
        sql = sql & ",tb1.J404009 as tb1_J404009"
        sql = sql & ",tb1.J404101 as tb1_J404101"
        sql = sql & ",tb1.J404102 as tb1_J404102"
        sql = sql & ",tb1.J404103 as tb1_J404103"
        sql = sql & ",tb1.J404104 as tb1_J404104"
        sql = sql & ",tb1.J404105 as tb1_J404105"
        sql = sql & ",tb1.J404106 as tb1_J404106"
        sql = sql & ",tb1.J404107 as tb1_J404107"
        sql = sql & ",tb1.J404108 as tb1_J404108"
        sql = sql & ",tb1.J404109 as tb1_J404109"
        sql = sql & ",tb1.J404201 as tb1_J404201"
        sql = sql & ",tb1.J404202 as tb1_J404202"
        sql = sql & ",tb1.J404203 as tb1_J404203"
        sql = sql & ",tb1.J404204 as tb1_J404204"
        sql = sql & ",tb1.J404205 as tb1_J404205"
        sql = sql & ",tb1.J404206 as tb1_J404206"
        sql = sql & ",tb1.J404207 as tb1_J404207"
        sql = sql & ",tb1.J404208 as tb1_J404208"
        sql = sql & ",tb1.J404209 as tb1_J404209"
        sql = sql & ",tb1.J404701 as tb1_J404701"
        sql = sql & ",tb1.J404702 as tb1_J404702"
        sql = sql & ",tb1.J404703 as tb1_J404703"
        sql = sql & ",tb1.J404704 as tb1_J404704"
        sql = sql & ",tb1.J404705 as tb1_J404705"
        sql = sql & ",tb1.J404706 as tb1_J404706"
        sql = sql & ",tb1.J404707 as tb1_J404707"
        sql = sql & ",tb1.J404708 as tb1_J404708"
        sql = sql & ",tb1.J404709 as tb1_J404709"
        sql = sql & ",tb1.J404801 as tb1_J404801"
        sql = sql & ",tb1.J404802 as tb1_J404802"
        sql = sql & ",tb1.J404803 as tb1_J404803"
        sql = sql & ",tb1.J404804 as tb1_J404804"
        sql = sql & ",tb1.J404805 as tb1_J404805"
        sql = sql & ",tb1.J404806 as tb1_J404806"
        sql = sql & ",tb1.J404807 as tb1_J404807"
        sql = sql & ",tb1.J404808 as tb1_J404808"
        sql = sql & ",tb1.J404809 as tb1_J404809"
        sql = sql & ",tb1.J404401 as tb1_J404401"
        sql = sql & ",tb1.J404402 as tb1_J404402"
        sql = sql & ",tb1.J404403 as tb1_J404403"
        sql = sql & ",tb1.J404404 as tb1_J404404"
        sql = sql & ",tb1.J404405 as tb1_J404405"
        sql = sql & ",tb1.J404406 as tb1_J404406"
        sql = sql & ",tb1.J404407 as tb1_J404407"
        sql = sql & ",tb1.J404408 as tb1_J404408"
        sql = sql & ",tb1.J404409 as tb1_J404409"
        sql = sql & ",tb1.J404501 as tb1_J404501"
        sql = sql & ",tb1.J404502 as tb1_J404502"
        sql = sql & ",tb1.J404503 as tb1_J404503"
        sql = sql & ",tb1.J404504 as tb1_J404504"
        sql = sql & ",tb1.J404505 as tb1_J404505"
        sql = sql & ",tb1.J404506 as tb1_J404506"
        sql = sql & ",tb1.J404507 as tb1_J404507"
        sql = sql & ",tb1.J404508 as tb1_J404508"
        sql = sql & ",tb1.J404509 as tb1_J404509"
        ' Rows are read from the same table the loop later updates, JISY07002.
        sql = sql & " from JISY07002 as tb1"
        ' gikbn1 is pasted into both branches as a literal, so the database picks the branch. With
        ' 0 the first reads "0 = 0" and keeps only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, while "0= 1" is false. With
        ' 1 it is reversed: any HCD whose 保険者マスタ row for the same TCD has SEL = 1 qualifies. Any
        ' other value selects nothing and the function still returns True. HCD must lie in 1..299,
        ' since 001 compares as 1, so 150 passes and 300 does not. DIV must equal 1.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() _
            & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))  and  tb1.HCD between 001 and 299  and  tb1.DIV = 01 "

        ' Any failure in the select, the read loop or an update goes to the single Catch below.
        Try

            ' db.ExecuteSql2 hands back an OdbcDataReader that this method keeps in rs and
            ' disposes in Finally.
            rs = db.ExecuteSql2(sql)

            ' With no matching rows the loop is skipped and the function still reports success.
            If rs.HasRows Then

                Dim strUpdate As String
                ' One UPDATE is built and sent per selected row while the reader is still open, so
                ' n matching rows mean n separate ExecuteSql calls.
                While rs.Read()

                    ' The statement is rebuilt from scratch each iteration. Only the PKSEQ in the
                    ' WHERE clause differs between rows.
                    strUpdate = "UPDATE " & "JISY07002" & " SET "
                    ' Columns of the groups J3001 to J3004 and J3040 are set to an empty string.
                    strUpdate = strUpdate & " " & "J300101" & " = ''"
                    strUpdate = strUpdate & "," & "J300102" & " = ''"
                    strUpdate = strUpdate & "," & "J300103" & " = ''"
                    strUpdate = strUpdate & "," & "J300104" & " = ''"
                    strUpdate = strUpdate & "," & "J300105" & " = ''"
                    strUpdate = strUpdate & "," & "J300106" & " = ''"
                    strUpdate = strUpdate & "," & "J300107" & " = ''"
                    strUpdate = strUpdate & "," & "J300108" & " = ''"
                    strUpdate = strUpdate & "," & "J300109" & " = ''"
                    strUpdate = strUpdate & "," & "J300201" & " = ''"
                    strUpdate = strUpdate & "," & "J300202" & " = ''"
                    strUpdate = strUpdate & "," & "J300203" & " = ''"
                    strUpdate = strUpdate & "," & "J300204" & " = ''"
                    strUpdate = strUpdate & "," & "J300205" & " = ''"
                    strUpdate = strUpdate & "," & "J300206" & " = ''"
                    strUpdate = strUpdate & "," & "J300207" & " = ''"
                    strUpdate = strUpdate & "," & "J300208" & " = ''"
                    strUpdate = strUpdate & "," & "J300209" & " = ''"
                    strUpdate = strUpdate & "," & "J300301" & " = ''"
                    strUpdate = strUpdate & "," & "J300302" & " = ''"
                    strUpdate = strUpdate & "," & "J300303" & " = ''"
                    strUpdate = strUpdate & "," & "J300304" & " = ''"
                    strUpdate = strUpdate & "," & "J300305" & " = ''"
                    strUpdate = strUpdate & "," & "J300306" & " = ''"
                    strUpdate = strUpdate & "," & "J300307" & " = ''"
                    strUpdate = strUpdate & "," & "J300308" & " = ''"
                    strUpdate = strUpdate & "," & "J300309" & " = ''"
                    strUpdate = strUpdate & "," & "J300401" & " = ''"
                    strUpdate = strUpdate & "," & "J300402" & " = ''"
                    strUpdate = strUpdate & "," & "J300403" & " = ''"
                    strUpdate = strUpdate & "," & "J300404" & " = ''"
                    strUpdate = strUpdate & "," & "J300405" & " = ''"
                    strUpdate = strUpdate & "," & "J300406" & " = ''"
                    strUpdate = strUpdate & "," & "J300407" & " = ''"
                    strUpdate = strUpdate & "," & "J300408" & " = ''"
                    strUpdate = strUpdate & "," & "J300409" & " = ''"
                    strUpdate = strUpdate & "," & "J304001" & " = ''"
                    strUpdate = strUpdate & "," & "J304002" & " = ''"
                    strUpdate = strUpdate & "," & "J304003" & " = ''"
                    strUpdate = strUpdate & "," & "J304004" & " = ''"
                    strUpdate = strUpdate & "," & "J304005" & " = ''"
                    strUpdate = strUpdate & "," & "J304006" & " = ''"
                    strUpdate = strUpdate & "," & "J304007" & " = ''"
                    strUpdate = strUpdate & "," & "J304008" & " = ''"
                    strUpdate = strUpdate & "," & "J304009" & " = ''"
                    ' The groups J3041, J3044 and J3045 are set to the number 0 instead of a
                    ' string. The selected groups J3042, J3047 and J3048 are not in this SET list
                    ' and keep their values.
                    strUpdate = strUpdate & "," & "J304101" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304102" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304103" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304104" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304105" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304106" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304107" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304108" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304109" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304401" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304402" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304403" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304404" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304405" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304406" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304407" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304408" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304409" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304501" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304502" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304503" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304504" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304505" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304506" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304507" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304508" & " =  " & 0
                    strUpdate = strUpdate & "," & "J304509" & " =  " & 0

                    ' The J4 block mirrors the J3 block. J4001 to J4004 and J4040 become empty
                    ' strings, J4041, J4044 and J4045 become 0, and J4042, J4047 and J4048 are
                    ' left as they are.
                    strUpdate = strUpdate & "," & "J400101" & " = ''"
                    strUpdate = strUpdate & "," & "J400102" & " = ''"
                    strUpdate = strUpdate & "," & "J400103" & " = ''"
                    strUpdate = strUpdate & "," & "J400104" & " = ''"
                    strUpdate = strUpdate & "," & "J400105" & " = ''"
                    strUpdate = strUpdate & "," & "J400106" & " = ''"
                    strUpdate = strUpdate & "," & "J400107" & " = ''"
                    strUpdate = strUpdate & "," & "J400108" & " = ''"
                    strUpdate = strUpdate & "," & "J400109" & " = ''"
                    strUpdate = strUpdate & "," & "J400201" & " = ''"
                    strUpdate = strUpdate & "," & "J400202" & " = ''"
                    strUpdate = strUpdate & "," & "J400203" & " = ''"
                    strUpdate = strUpdate & "," & "J400204" & " = ''"
                    strUpdate = strUpdate & "," & "J400205" & " = ''"
                    strUpdate = strUpdate & "," & "J400206" & " = ''"
                    strUpdate = strUpdate & "," & "J400207" & " = ''"
                    strUpdate = strUpdate & "," & "J400208" & " = ''"
                    strUpdate = strUpdate & "," & "J400209" & " = ''"
                    strUpdate = strUpdate & "," & "J400301" & " = ''"
                    strUpdate = strUpdate & "," & "J400302" & " = ''"
                    strUpdate = strUpdate & "," & "J400303" & " = ''"
                    strUpdate = strUpdate & "," & "J400304" & " = ''"
                    strUpdate = strUpdate & "," & "J400305" & " = ''"
                    strUpdate = strUpdate & "," & "J400306" & " = ''"
                    strUpdate = strUpdate & "," & "J400307" & " = ''"
                    strUpdate = strUpdate & "," & "J400308" & " = ''"
                    strUpdate = strUpdate & "," & "J400309" & " = ''"
                    strUpdate = strUpdate & "," & "J400401" & " = ''"
                    strUpdate = strUpdate & "," & "J400402" & " = ''"
                    strUpdate = strUpdate & "," & "J400403" & " = ''"
                    strUpdate = strUpdate & "," & "J400404" & " = ''"
                    strUpdate = strUpdate & "," & "J400405" & " = ''"
                    strUpdate = strUpdate & "," & "J400406" & " = ''"
                    strUpdate = strUpdate & "," & "J400407" & " = ''"
                    strUpdate = strUpdate & "," & "J400408" & " = ''"
                    strUpdate = strUpdate & "," & "J400409" & " = ''"
                    strUpdate = strUpdate & "," & "J404001" & " = ''"
                    strUpdate = strUpdate & "," & "J404002" & " = ''"
                    strUpdate = strUpdate & "," & "J404003" & " = ''"
                    strUpdate = strUpdate & "," & "J404004" & " = ''"
                    strUpdate = strUpdate & "," & "J404005" & " = ''"
                    strUpdate = strUpdate & "," & "J404006" & " = ''"
                    strUpdate = strUpdate & "," & "J404007" & " = ''"
                    strUpdate = strUpdate & "," & "J404008" & " = ''"
                    strUpdate = strUpdate & "," & "J404009" & " = ''"
                    strUpdate = strUpdate & "," & "J404101" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404102" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404103" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404104" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404105" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404106" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404107" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404108" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404109" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404401" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404402" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404403" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404404" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404405" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404406" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404407" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404408" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404409" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404501" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404502" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404503" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404504" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404505" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404506" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404507" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404508" & " =  " & 0
                    strUpdate = strUpdate & "," & "J404509" & " =  " & 0
                    ' PKSEQ is concatenated unquoted, so the statement treats the key as a number.
                    ' It changes every row carrying that key, which is the row just read when
                    ' PKSEQ is unique.
                    strUpdate += " where " & "PKSEQ" & " = " & rs.Item("tb1_PKSEQ") & ";"

                    ' If this call fails, rows handled in earlier iterations stay updated, since
                    ' nothing in this method groups the statements into a transaction. The
                    ' exception then reaches Catch.
                    db.ExecuteSql(strUpdate)

                End While

            End If

            ' Reached only after every selected row has been processed without an exception.
            ret = True

        Catch ex As Exception
            ' Wraps any failure with the method name as a prefix and keeps the original as the
            ' inner exception, so the Return below is never reached on error.
            Throw New Exception("J06002更CL2 " & ex.Message, ex)
        Finally
            ' rs is Nothing when ExecuteSql2 itself threw, hence the check before Dispose.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        Return ret

    End Function

#End Region

#Region "J06002更ST()　"
    ''' <summary>
    ''' Numbers the rows of JISY07WK within each HCD. It reads all rows in HCD order and writes into
    ''' DIV a counter that restarts at 1 whenever HCD changes, so the sort order of the select
    ''' decides which row gets which number. For example, rows read as HCD 5, 5, 5, 7 receive DIV 1,
    ''' 2, 3, 1. It returns True after the last row, True with no work on an empty table, or throws
    ''' on any error.
    ''' </summary>
    Public Function J06002更ST() As Boolean

        ' Reader owned by this method and disposed in Finally, even when the select itself fails.
        Dim rs As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        ' There is no WHERE clause, so every row of JISY07WK is renumbered on each call.
        Dim sql As String = "select "
        sql = sql & " tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J0001 as tb1_J0001"
        sql = sql & ",tb1.J0002 as tb1_J0002"
        sql = sql & ",tb1.J0003 as tb1_J0003"
        sql = sql & ",tb1.J0004 as tb1_J0004"
        sql = sql & ",tb1.J0040 as tb1_J0040"
        sql = sql & ",tb1.J0041 as tb1_J0041"
        sql = sql & ",tb1.J0042 as tb1_J0042"
        sql = sql & ",tb1.J0044 as tb1_J0044"
        sql = sql & ",tb1.J0045 as tb1_J0045"
        sql = sql & " from JISY07WK as tb1"
        ' Within one HCD, rows with a higher J0041 come first and ties go by ascending J0001. The
        ' DIV sequence follows exactly this order, so changing the ORDER BY renumbers the rows.
        sql = sql & " order by tb1.HCD ASC ,tb1.J0041 DESC ,tb1.J0001 ASC;"

        ' Position of the current row inside its HCD group. It is set to 1 on a new group and
        ' incremented otherwise.
        Dim iDiv As Integer = 0
        ' HCD of the previous row. Starting at 0 means the first row normally opens a new group.
        ' If the first HCD were 0, the Else branch would run instead, but iDiv is still 0 there
        ' and becomes 1 all the same.
        Dim iHCD As Integer = 0

        Try

            rs = db.ExecuteSql2(sql)

            ' An empty work table skips the loop and still returns True.
            If rs.HasRows Then

                Dim strUpdate As String
                While rs.Read()

                    ' The Integer is compared with the Object from rs.Item, which is converted at
                    ' run time. Because rows arrive sorted by HCD, any change from the previous
                    ' value marks the start of a new group.
                    If iHCD <> rs.Item("tb1_HCD") Then
                        iHCD = CInt(rs.Item("tb1_HCD"))
                        ' First row of a new HCD group.
                        iDiv = 1
                    Else
                        ' Another row of the same HCD. For example, the fourth row of group 5
                        ' moves iDiv from 3 to 4.
                        iDiv = iDiv + 1
                    End If

                    strUpdate = "UPDATE " & "JISY07WK" & " SET "
                    ' DIV is written as a bare number, so the third row of a group produces "DIV =
                    ' 3".
                    strUpdate = strUpdate & " " & "DIV" & " =  " & iDiv.ToString()
                    ' Rows are addressed by CHKKEY, quoted as text. If several rows shared one
                    ' CHKKEY, each update would change all of them, and they would end with the
                    ' DIV of the last such row read.
                    strUpdate += " where " & "CHKKEY" & " ='" & rs.Item("tb1_CHKKEY") & "';"

                    ' One ExecuteSql call per row. An error part way through leaves the earlier
                    ' rows already renumbered, as this method opens no transaction.
                    db.ExecuteSql(strUpdate)

                End While


            End If

            ' Reached only when every row was written.
            ret = True

        Catch ex As Exception
            ' Same wrapping as in J06002更CL2: the message is prefixed with the method name and the
            ' original exception is kept as the inner one.
            Throw New Exception("J06002更ST " & ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop finished or threw.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try

        ' Only ever returns True here, since failures leave through the Throw above.
        Return ret

    End Function

#End Region

End Class
