' Two ClsKousin routines work on the JISY07012 rows with DIV 6 for the current NENDO, TCD and
' insurer selection. J060112更32 resets the seven slot groups (suffixes 01 to 07) of each matching
' row to '' or 0. J060112更33 copies figures from joined JISY07WK rows into the slot named by each
' work row's DIV, and derives three products with the coefficient. Both build the WHERE clause
' from the shared fields gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus the gikbn1 argument, read
' matches through an OdbcDataReader and send one UPDATE per row keyed by PKSEQ. Because J060112更33
' writes only slots that have a work row, running J060112更32 first leaves every other slot at ''
' or 0 rather than at older values.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Resets every slot of the selected DIV 6 rows, one UPDATE per row, reusing that row's own key
    ''' values.
    ''' </summary>
    Public Function J060112更32(ByVal gikbn1 As Integer) As Boolean
        '基本情報読込
        Dim dr As OdbcDataReader = Nothing
        ' The result starts as False, but every path either reaches the True assignment or throws,
        ' so a caller sees True or an exception, never False.
        J060112更32 = False
        Dim strSQL As String

        ' Each column gets a tb1_ alias, and the dr.Item calls below look values up by these
        ' aliases, so renaming an alias means changing the matching dr.Item call too.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J334101 as tb1_J334101"
        strSQL = strSQL & ",tb1.J334102 as tb1_J334102"
        strSQL = strSQL & ",tb1.J334103 as tb1_J334103"
        strSQL = strSQL & ",tb1.J334104 as tb1_J334104"
        strSQL = strSQL & ",tb1.J334105 as tb1_J334105"
        strSQL = strSQL & ",tb1.J334106 as tb1_J334106"
        strSQL = strSQL & ",tb1.J334107 as tb1_J334107"
        strSQL = strSQL & ",tb1.J334501 as tb1_J334501"
        strSQL = strSQL & ",tb1.J334502 as tb1_J334502"
        strSQL = strSQL & ",tb1.J334503 as tb1_J334503"
        strSQL = strSQL & ",tb1.J334504 as tb1_J334504"
        strSQL = strSQL & ",tb1.J334505 as tb1_J334505"
        strSQL = strSQL & ",tb1.J334506 as tb1_J334506"
        strSQL = strSQL & ",tb1.J334507 as tb1_J334507"
        strSQL = strSQL & ",tb1.J364101 as tb1_J364101"
        strSQL = strSQL & ",tb1.J364102 as tb1_J364102"
        strSQL = strSQL & ",tb1.J364103 as tb1_J364103"
        strSQL = strSQL & ",tb1.J364104 as tb1_J364104"
        strSQL = strSQL & ",tb1.J364105 as tb1_J364105"
        strSQL = strSQL & ",tb1.J364106 as tb1_J364106"
        strSQL = strSQL & ",tb1.J364107 as tb1_J364107"
        strSQL = strSQL & ",tb1.J364501 as tb1_J364501"
        strSQL = strSQL & ",tb1.J364502 as tb1_J364502"
        strSQL = strSQL & ",tb1.J364503 as tb1_J364503"
        strSQL = strSQL & ",tb1.J364504 as tb1_J364504"
        strSQL = strSQL & ",tb1.J364505 as tb1_J364505"
        strSQL = strSQL & ",tb1.J364506 as tb1_J364506"
        strSQL = strSQL & ",tb1.J364507 as tb1_J364507"
        ' No ORDER BY is given, so the UPDATEs run in whatever order the database returns the
        ' rows.
        strSQL = strSQL & " from JISY07012 as tb1"
        ' gikbn1 is pasted in as a literal, so the database sees both branches as constants. With
        ' gikbn1 = 0 the text reads "0 = 0" and "0= 1", keeping only insurer gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With
        ' gikbn1 = 1 it reads "1 = 0" and "1= 1", keeping every insurer of that TCD whose 保険者マスタ
        ' SEL is 1. Any other value makes both branches false, so nothing is selected and the
        ' method still returns True. DIV = 06 compares against the number 6.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0" & ")" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1" & " and " & "  " & gikbn1.ToString & "= 1" & "))" & " and " & " tb1.DIV = 06 "
        Try
            dr = db.ExecuteSql2(strSQL)
            Dim strSQL2 As String
            If dr.HasRows Then
                ' An empty result skips the loop; otherwise each row read is turned into its own
                ' UPDATE while the reader stays open.
                Do Until (Not dr.Read)
                    strSQL2 = "UPDATE JISY07012 SET "
                    ' Text values are written as quoted literals: & "" turns a DBNull into an
                    ' empty string, and single quotes are doubled, so O'X becomes 'O''X'. NENDO,
                    ' TCD, HCD, DIV and CHKKEY are written back with the values just read, so the
                    ' row keeps its identity.
                    strSQL2 += " NENDO =  '" & CStr(dr.Item("tb1_NENDO") & "").Replace("'", "''") & "'"
                    strSQL2 += ",TCD =  " & dr.Item("tb1_TCD") & ""
                    strSQL2 += ",HCD =  " & dr.Item("tb1_HCD") & ""
                    strSQL2 += ",DIV =  " & dr.Item("tb1_DIV") & ""
                    strSQL2 += ",CHKKEY =  '" & CStr(dr.Item("tb1_CHKKEY") & "").Replace("'", "''") & "'"
                    ' The text groups J3001, J3002, J3003, J3004 and J3040, each with suffixes 01
                    ' to 07, are reset to an empty string.
                    strSQL2 += ",J300101 =  ''"
                    strSQL2 += ",J300102 =  ''"
                    strSQL2 += ",J300103 =  ''"
                    strSQL2 += ",J300104 =  ''"
                    strSQL2 += ",J300105 =  ''"
                    strSQL2 += ",J300106 =  ''"
                    strSQL2 += ",J300107 =  ''"
                    strSQL2 += ",J300201 =  ''"
                    strSQL2 += ",J300202 =  ''"
                    strSQL2 += ",J300203 =  ''"
                    strSQL2 += ",J300204 =  ''"
                    strSQL2 += ",J300205 =  ''"
                    strSQL2 += ",J300206 =  ''"
                    strSQL2 += ",J300207 =  ''"
                    strSQL2 += ",J300301 =  ''"
                    strSQL2 += ",J300302 =  ''"
                    strSQL2 += ",J300303 =  ''"
                    strSQL2 += ",J300304 =  ''"
                    strSQL2 += ",J300305 =  ''"
                    strSQL2 += ",J300306 =  ''"
                    strSQL2 += ",J300307 =  ''"
                    strSQL2 += ",J300401 =  ''"
                    strSQL2 += ",J300402 =  ''"
                    strSQL2 += ",J300403 =  ''"
                    strSQL2 += ",J300404 =  ''"
                    strSQL2 += ",J300405 =  ''"
                    strSQL2 += ",J300406 =  ''"
                    strSQL2 += ",J300407 =  ''"
                    strSQL2 += ",J304001 =  ''"
                    strSQL2 += ",J304002 =  ''"
                    strSQL2 += ",J304003 =  ''"
                    strSQL2 += ",J304004 =  ''"
                    strSQL2 += ",J304005 =  ''"
                    strSQL2 += ",J304006 =  ''"
                    strSQL2 += ",J304007 =  ''"
                    ' The numeric groups J3041, J3044, J3045, J3341, J3345, J3641 and J3645, again
                    ' suffixes 01 to 07, are reset to 0; these are the groups J060112更33 fills
                    ' with base figures, the coefficient and derived products.
                    strSQL2 += ",J304101 =  " & 0
                    strSQL2 += ",J304102 =  " & 0
                    strSQL2 += ",J304103 =  " & 0
                    strSQL2 += ",J304104 =  " & 0
                    strSQL2 += ",J304105 =  " & 0
                    strSQL2 += ",J304106 =  " & 0
                    strSQL2 += ",J304107 =  " & 0
                    strSQL2 += ",J304401 =  " & 0
                    strSQL2 += ",J304402 =  " & 0
                    strSQL2 += ",J304403 =  " & 0
                    strSQL2 += ",J304404 =  " & 0
                    strSQL2 += ",J304405 =  " & 0
                    strSQL2 += ",J304406 =  " & 0
                    strSQL2 += ",J304407 =  " & 0
                    strSQL2 += ",J304501 =  " & 0
                    strSQL2 += ",J304502 =  " & 0
                    strSQL2 += ",J304503 =  " & 0
                    strSQL2 += ",J304504 =  " & 0
                    strSQL2 += ",J304505 =  " & 0
                    strSQL2 += ",J304506 =  " & 0
                    strSQL2 += ",J304507 =  " & 0
                    strSQL2 += ",J334101 =  " & 0
                    strSQL2 += ",J334102 =  " & 0
                    strSQL2 += ",J334103 =  " & 0
                    strSQL2 += ",J334104 =  " & 0
                    strSQL2 += ",J334105 =  " & 0
                    strSQL2 += ",J334106 =  " & 0
                    strSQL2 += ",J334107 =  " & 0
                    strSQL2 += ",J334501 =  " & 0
                    strSQL2 += ",J334502 =  " & 0
                    strSQL2 += ",J334503 =  " & 0
                    strSQL2 += ",J334504 =  " & 0
                    strSQL2 += ",J334505 =  " & 0
                    strSQL2 += ",J334506 =  " & 0
                    strSQL2 += ",J334507 =  " & 0
                    strSQL2 += ",J364101 =  " & 0
                    strSQL2 += ",J364102 =  " & 0
                    strSQL2 += ",J364103 =  " & 0
                    strSQL2 += ",J364104 =  " & 0
                    strSQL2 += ",J364105 =  " & 0
                    strSQL2 += ",J364106 =  " & 0
                    strSQL2 += ",J364107 =  " & 0
                    strSQL2 += ",J364501 =  " & 0
                    strSQL2 += ",J364502 =  " & 0
                    strSQL2 += ",J364503 =  " & 0
                    strSQL2 += ",J364504 =  " & 0
                    strSQL2 += ",J364505 =  " & 0
                    strSQL2 += ",J364506 =  " & 0
                    strSQL2 += ",J364507 =  " & 0
                    ' PKSEQ picks the single row to change and is appended unquoted, so it is
                    ' compared as a number.
                    strSQL2 += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' Reached after the last row or when nothing matched; the Finally block still runs and
            ' disposes the reader before the function returns.
            J060112更32 = True
            Exit Function
        Catch ex As Exception
            ' The original exception is kept as InnerException and the message is prefixed with
            ' the method name; a failing UPDATE stops the loop, so rows not yet reached are left
            ' untouched.
            Throw New Exception("J060112更32 " & ex.Message, ex)
        Finally
            ' dr stays Nothing when the query call itself throws, hence the check before Dispose.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' Fills slots of the same DIV 6 rows from JISY07WK: each work row with DIV at most 7 supplies
    ''' one slot, chosen by its DIV, for the JISY07012 row that shares its NENDO, TCD and HCD. It
    ''' returns True or throws, like J060112更32.
    ''' </summary>
    Public Function J060112更33(ByVal gikbn1 As Integer) As Boolean
        '基本情報読込
        Dim dr As OdbcDataReader = Nothing
        J060112更33 = False
        Dim strSQL As String

        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL = strSQL & ",tb1.J300101 as tb1_J300101"
        strSQL = strSQL & ",tb1.J300102 as tb1_J300102"
        strSQL = strSQL & ",tb1.J300103 as tb1_J300103"
        strSQL = strSQL & ",tb1.J300104 as tb1_J300104"
        strSQL = strSQL & ",tb1.J300105 as tb1_J300105"
        strSQL = strSQL & ",tb1.J300106 as tb1_J300106"
        strSQL = strSQL & ",tb1.J300107 as tb1_J300107"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J334101 as tb1_J334101"
        strSQL = strSQL & ",tb1.J334102 as tb1_J334102"
        strSQL = strSQL & ",tb1.J334103 as tb1_J334103"
        strSQL = strSQL & ",tb1.J334104 as tb1_J334104"
        strSQL = strSQL & ",tb1.J334105 as tb1_J334105"
        strSQL = strSQL & ",tb1.J334106 as tb1_J334106"
        strSQL = strSQL & ",tb1.J334107 as tb1_J334107"
        strSQL = strSQL & ",tb1.J334501 as tb1_J334501"
        strSQL = strSQL & ",tb1.J334502 as tb1_J334502"
        strSQL = strSQL & ",tb1.J334503 as tb1_J334503"
        strSQL = strSQL & ",tb1.J334504 as tb1_J334504"
        strSQL = strSQL & ",tb1.J334505 as tb1_J334505"
        strSQL = strSQL & ",tb1.J334506 as tb1_J334506"
        strSQL = strSQL & ",tb1.J334507 as tb1_J334507"
        strSQL = strSQL & ",tb1.J364101 as tb1_J364101"
        strSQL = strSQL & ",tb1.J364102 as tb1_J364102"
        strSQL = strSQL & ",tb1.J364103 as tb1_J364103"
        strSQL = strSQL & ",tb1.J364104 as tb1_J364104"
        strSQL = strSQL & ",tb1.J364105 as tb1_J364105"
        strSQL = strSQL & ",tb1.J364106 as tb1_J364106"
        strSQL = strSQL & ",tb1.J364107 as tb1_J364107"
        strSQL = strSQL & ",tb1.J364501 as tb1_J364501"
        strSQL = strSQL & ",tb1.J364502 as tb1_J364502"
        strSQL = strSQL & ",tb1.J364503 as tb1_J364503"
        strSQL = strSQL & ",tb1.J364504 as tb1_J364504"
        strSQL = strSQL & ",tb1.J364505 as tb1_J364505"
        strSQL = strSQL & ",tb1.J364506 as tb1_J364506"
        strSQL = strSQL & ",tb1.J364507 as tb1_J364507"

        ' The tb2 columns supply the slot number (DIV), the text values J0001 to J0004 and J0040,
        ' the bases J0041, J0341 and J0641, and the coefficient source J0044.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & ",tb2.J0341 as tb2_J0341"
        strSQL = strSQL & ",tb2.J0641 as tb2_J0641"

        strSQL = strSQL & " from JISY07012 as tb1"
        ' The inner join drops DIV 6 rows that have no work row, so those rows are not touched
        ' here. A row with several work rows is updated once per work row, each time in its own
        ' slot; if a DIV repeats, the slot ends up holding whichever work row is read last.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' This uses the same insurer filter as J060112更32 and restates the join equalities.
        ' tb2.DIV <= 7 keeps the two-digit suffix built from it at most 07, the highest suffix
        ' among the columns listed above.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0" & ")" & " or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1" & " and " & "  " & gikbn1.ToString & "= 1" & "))" & " and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb1.DIV = 06 and tb2.DIV <= 7"
        Try
            dr = db.ExecuteSql2(strSQL)
            Dim strSQL2 As String
            If dr.HasRows Then
                Do Until (Not dr.Read)
                    ' The four Decimals are filled from the reader by implicit conversion, so a
                    ' NULL in J0041, J0044, J0341 or J0641 raises an exception that the Catch
                    ' wraps. 係数 is the value cm.Round returns for J0044 with arguments 4 and 0.
                    Dim 被保険者数 As Decimal
                    Dim 係数 As Decimal
                    Dim 診療時参加但額 As Decimal
                    Dim 病床利用率 As Decimal
                    被保険者数 = dr.Item("tb2_J0041")
                    係数 = cm.Round(dr.Item("tb2_J0044"), 4, 0)
                    診療時参加但額 = dr.Item("tb2_J0341")
                    病床利用率 = dr.Item("tb2_J0641")

                    ' The UPDATE is rebuilt from scratch for every joined row, starting with the
                    ' same key rewrite and quoting rules as J060112更32.
                    strSQL2 = "UPDATE JISY07012 SET "
                    strSQL2 += " NENDO =  '" & CStr(dr.Item("tb1_NENDO") & "").Replace("'", "''") & "'"
                    strSQL2 += ",TCD =  " & dr.Item("tb1_TCD") & ""
                    strSQL2 += ",HCD =  " & dr.Item("tb1_HCD") & ""
                    strSQL2 += ",DIV =  " & dr.Item("tb1_DIV") & ""
                    strSQL2 += ",CHKKEY =  '" & CStr(dr.Item("tb1_CHKKEY") & "").Replace("'", "''") & "'"
                    ' idx comes from tb2.DIV and is formatted with "d2", so DIV 3 gives the suffix
                    ' "03" and the first target column becomes J300103; without the padding it
                    ' would read J30013, which is not among the listed columns.
                    Dim idx As Integer = dr.Item("tb2_DIV")
                    ' The five text values get the same DBNull-to-empty and quote-doubling
                    ' treatment as the key columns.
                    strSQL2 += ",J3001" & idx.ToString("d2") & "='" & CStr(dr.Item("tb2_J0001") & "").Replace("'", "''") & "'"
                    strSQL2 += ",J3002" & idx.ToString("d2") & "='" & CStr(dr.Item("tb2_J0002") & "").Replace("'", "''") & "'"
                    strSQL2 += ",J3003" & idx.ToString("d2") & "='" & CStr(dr.Item("tb2_J0003") & "").Replace("'", "''") & "'"
                    strSQL2 += ",J3004" & idx.ToString("d2") & "='" & CStr(dr.Item("tb2_J0004") & "").Replace("'", "''") & "'"
                    strSQL2 += ",J3040" & idx.ToString("d2") & "='" & CStr(dr.Item("tb2_J0040") & "").Replace("'", "''") & "'"
                    ' 被保険者数, 診療時参加但額 and 病床利用率 are stored as read in J3041, J3341 and J3641. Each
                    ' is also multiplied by 係数, passed to cm.Round with arguments 0 and 1, and
                    ' written to J3045, J3345 and J3645; 係数 itself goes to J3044. For example,
                    ' with 被保険者数 = 120 and 係数 = 1.2345, J3041 receives 120 and cm.Round receives
                    ' 148.14 for J3045.
                    strSQL2 += ",J3041" & idx.ToString("d2") & "=" & 被保険者数
                    strSQL2 += ",J3044" & idx.ToString("d2") & "=" & 係数
                    strSQL2 += ",J3045" & idx.ToString("d2") & "=" & cm.Round(被保険者数 * 係数, 0, 1)
                    strSQL2 += ",J3341" & idx.ToString("d2") & "=" & 診療時参加但額
                    strSQL2 += ",J3345" & idx.ToString("d2") & "=" & cm.Round(診療時参加但額 * 係数, 0, 1)
                    strSQL2 += ",J3641" & idx.ToString("d2") & "=" & 病床利用率
                    strSQL2 += ",J3645" & idx.ToString("d2") & "=" & cm.Round(病床利用率 * 係数, 0, 1)

                    ' Each UPDATE touches only the slot for idx plus the rewritten key columns;
                    ' the other six slots keep what they held, such as the '' and 0 left by
                    ' J060112更32.
                    strSQL2 += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strSQL2)
                Loop
            End If
            ' As in J060112更32, this is reached when the reader is exhausted or empty, and the
            ' reader is disposed in Finally before returning.
            J060112更33 = True
            Exit Function
        Catch ex As Exception
            ' The message is prefixed with this method's name so callers can tell which routine
            ' failed; rows not yet reached stay unchanged.
            Throw New Exception("J060112更33 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
    End Function
End Class
