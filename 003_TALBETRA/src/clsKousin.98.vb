' Clears and then refills per-slot columns of the JISY07002 table for the year in gﾈﾝﾄﾞ and the
' code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, touching only rows whose DIV is 0. J06001更32 empties the text columns
' J3001xx to J3004xx and J3040xx and zeroes J3041xx, J3044xx and J3045xx for slots 01 to 09.
' J06001更33 writes one slot per matching JISY07WK row and picks the slot from that row's DIV. Both
' use the same insurer filter driven by gikbn1, and because 更32 overwrites the columns 更33 fills,
' running 更32 after 更33 erases what 更33 wrote. Each method reads the matching rows through an
' OdbcDataReader, sends one UPDATE per row keyed on PKSEQ, and either returns True or throws an
' exception whose message starts with the method name.
Imports System.Data.Odbc
Partial Public Class ClsKousin
    ''' <summary>
    ''' Resets slots 01 to 09 of the matching JISY07002 rows to empty text or zero. gikbn1 chooses
    ''' the insurer scope: 0 means only the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every HCD flagged SEL =
    ''' 1 in 保険者マスタ.
    ''' </summary>
    Public Function J06001更32(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        ' Set to True only after every row has been updated. Any failure is rethrown by the Catch,
        ' so the caller either gets True or an exception and never sees False.
        Dim ret As Boolean = False '実行結果

        Dim strSQL As String = ""
        Dim strSQLUpd As String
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
        strSQL = strSQL & ",tb1.J300108 as tb1_J300108"
        strSQL = strSQL & ",tb1.J300109 as tb1_J300109"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300208 as tb1_J300208"
        strSQL = strSQL & ",tb1.J300209 as tb1_J300209"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300308 as tb1_J300308"
        strSQL = strSQL & ",tb1.J300309 as tb1_J300309"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J300408 as tb1_J300408"
        strSQL = strSQL & ",tb1.J300409 as tb1_J300409"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304008 as tb1_J304008"
        strSQL = strSQL & ",tb1.J304009 as tb1_J304009"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304108 as tb1_J304108"
        strSQL = strSQL & ",tb1.J304109 as tb1_J304109"
        strSQL = strSQL & ",tb1.J304201 as tb1_J304201"
        strSQL = strSQL & ",tb1.J304202 as tb1_J304202"
        strSQL = strSQL & ",tb1.J304203 as tb1_J304203"
        strSQL = strSQL & ",tb1.J304204 as tb1_J304204"
        strSQL = strSQL & ",tb1.J304205 as tb1_J304205"
        strSQL = strSQL & ",tb1.J304206 as tb1_J304206"
        strSQL = strSQL & ",tb1.J304207 as tb1_J304207"
        strSQL = strSQL & ",tb1.J304208 as tb1_J304208"
        strSQL = strSQL & ",tb1.J304209 as tb1_J304209"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304408 as tb1_J304408"
        strSQL = strSQL & ",tb1.J304409 as tb1_J304409"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J304508 as tb1_J304508"
        strSQL = strSQL & ",tb1.J304509 as tb1_J304509"
        strSQL = strSQL & ",tb1.J304701 as tb1_J304701"
        strSQL = strSQL & ",tb1.J304702 as tb1_J304702"
        strSQL = strSQL & ",tb1.J304703 as tb1_J304703"
        strSQL = strSQL & ",tb1.J304704 as tb1_J304704"
        strSQL = strSQL & ",tb1.J304705 as tb1_J304705"
        strSQL = strSQL & ",tb1.J304706 as tb1_J304706"
        strSQL = strSQL & ",tb1.J304707 as tb1_J304707"
        strSQL = strSQL & ",tb1.J304708 as tb1_J304708"
        strSQL = strSQL & ",tb1.J304709 as tb1_J304709"
        strSQL = strSQL & ",tb1.J304801 as tb1_J304801"
        strSQL = strSQL & ",tb1.J304802 as tb1_J304802"
        strSQL = strSQL & ",tb1.J304803 as tb1_J304803"
        strSQL = strSQL & ",tb1.J304804 as tb1_J304804"
        strSQL = strSQL & ",tb1.J304805 as tb1_J304805"
        strSQL = strSQL & ",tb1.J304806 as tb1_J304806"
        strSQL = strSQL & ",tb1.J304807 as tb1_J304807"
        strSQL = strSQL & ",tb1.J304808 as tb1_J304808"
        strSQL = strSQL & ",tb1.J304809 as tb1_J304809"
        strSQL = strSQL & " from JISY07002 as tb1"
        ' gikbn1 is written into the SQL as a literal, so each branch of the OR becomes a constant
        ' test. With gikbn1 = 1 the text reads "(HCD = n and 1 = 0) or ((select SEL ...) = 1 and
        ' 1= 1)", so the first branch is always false and only insurers whose master SEL is 1
        ' qualify. With gikbn1 = 0 only the single HCD matches. Any other value makes both
        ' branches false, no rows are selected, and the method still returns True. NENDO is quoted
        ' as text, while TCD and HCD are compared unquoted.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString() & "= 1))" & "  and " & " tb1.DIV = 00 "
        Try

            '主コマンド用クエリー実行
            dr = db.ExecuteSql2(strSQL)

            ' When the query finds nothing the loop is skipped, nothing is changed, and the result
            ' is still True.
            If dr.HasRows Then
                Do While dr.Read()
                    '主コマンド編集

                    strSQLUpd = "UPDATE JISY07002 SET "
                    ' Blanks the text columns J3001, J3002, J3003, J3004 and J3040 for the
                    ' two-digit slots 01 to 09. These are the same columns J06001更33 fills with
                    ' quoted values.
                    strSQLUpd = strSQLUpd & " J300101 = ''"
                    strSQLUpd = strSQLUpd & ",J300102 = ''"
                    strSQLUpd = strSQLUpd & ",J300103 = ''"
                    strSQLUpd = strSQLUpd & ",J300104 = ''"
                    strSQLUpd = strSQLUpd & ",J300105 = ''"
                    strSQLUpd = strSQLUpd & ",J300106 = ''"
                    strSQLUpd = strSQLUpd & ",J300107 = ''"
                    strSQLUpd = strSQLUpd & ",J300108 = ''"
                    strSQLUpd = strSQLUpd & ",J300109 = ''"
                    strSQLUpd = strSQLUpd & ",J300201 = ''"
                    strSQLUpd = strSQLUpd & ",J300202 = ''"
                    strSQLUpd = strSQLUpd & ",J300203 = ''"
                    strSQLUpd = strSQLUpd & ",J300204 = ''"
                    strSQLUpd = strSQLUpd & ",J300205 = ''"
                    strSQLUpd = strSQLUpd & ",J300206 = ''"
                    strSQLUpd = strSQLUpd & ",J300207 = ''"
                    strSQLUpd = strSQLUpd & ",J300208 = ''"
                    strSQLUpd = strSQLUpd & ",J300209 = ''"
                    strSQLUpd = strSQLUpd & ",J300301 = ''"
                    strSQLUpd = strSQLUpd & ",J300302 = ''"
                    strSQLUpd = strSQLUpd & ",J300303 = ''"
                    strSQLUpd = strSQLUpd & ",J300304 = ''"
                    strSQLUpd = strSQLUpd & ",J300305 = ''"
                    strSQLUpd = strSQLUpd & ",J300306 = ''"
                    strSQLUpd = strSQLUpd & ",J300307 = ''"
                    strSQLUpd = strSQLUpd & ",J300308 = ''"
                    strSQLUpd = strSQLUpd & ",J300309 = ''"
                    strSQLUpd = strSQLUpd & ",J300401 = ''"
                    strSQLUpd = strSQLUpd & ",J300402 = ''"
                    strSQLUpd = strSQLUpd & ",J300403 = ''"
                    strSQLUpd = strSQLUpd & ",J300404 = ''"
                    strSQLUpd = strSQLUpd & ",J300405 = ''"
                    strSQLUpd = strSQLUpd & ",J300406 = ''"
                    strSQLUpd = strSQLUpd & ",J300407 = ''"
                    strSQLUpd = strSQLUpd & ",J300408 = ''"
                    strSQLUpd = strSQLUpd & ",J300409 = ''"
                    strSQLUpd = strSQLUpd & ",J304001 = ''"
                    strSQLUpd = strSQLUpd & ",J304002 = ''"
                    strSQLUpd = strSQLUpd & ",J304003 = ''"
                    strSQLUpd = strSQLUpd & ",J304004 = ''"
                    strSQLUpd = strSQLUpd & ",J304005 = ''"
                    strSQLUpd = strSQLUpd & ",J304006 = ''"
                    strSQLUpd = strSQLUpd & ",J304007 = ''"
                    strSQLUpd = strSQLUpd & ",J304008 = ''"
                    strSQLUpd = strSQLUpd & ",J304009 = ''"
                    ' The numeric columns J3041, J3044 and J3045 are set to 0 for slots 01 to 09.
                    ' The concatenation produces text such as "J304101 =  0". J3042, J3047 and
                    ' J3048 are selected above but are not part of this SET list.
                    strSQLUpd = strSQLUpd & ",J304101 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304102 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304103 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304104 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304105 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304106 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304107 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304108 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304109 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304401 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304402 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304403 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304404 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304405 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304406 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304407 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304408 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304409 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304501 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304502 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304503 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304504 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304505 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304506 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304507 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304508 =  " & 0
                    strSQLUpd = strSQLUpd & ",J304509 =  " & 0
                    ' Each UPDATE is limited by PKSEQ to the single row just read, so every
                    ' selected row gets its own statement.
                    strSQLUpd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    '主コマンド実行
                    db.ExecuteSql(strSQLUpd)
                Loop
            End If

            ret = True

        Catch ex As Exception
            ' The original exception is kept as the inner exception, and the method name is added
            ' in front of its message so the failing step can be identified.
            Throw New Exception("J06001更32 " & ex.Message, ex)
        Finally
            ' Runs on both success and failure, so the reader is disposed even when an UPDATE
            ' throws in the middle of the loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return ret
    End Function
    ''' <summary>
    ''' Copies values from the JISY07WK work table into the JISY07002 slot columns. The slot number
    ''' comes from each work row's DIV, and gikbn1 applies the same insurer scope as J06001更32.
    ''' </summary>
    Public Function J06001更33(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim ret As Boolean = False '実行結果

        Dim strSQL As String = ""
        Dim strSQLUpd As String
        ' Holds the work row's DIV. It becomes the two-digit suffix that chooses which slot
        ' columns the UPDATE writes.
        Dim div As Integer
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
        strSQL = strSQL & ",tb1.J300108 as tb1_J300108"
        strSQL = strSQL & ",tb1.J300109 as tb1_J300109"
        strSQL = strSQL & ",tb1.J300201 as tb1_J300201"
        strSQL = strSQL & ",tb1.J300202 as tb1_J300202"
        strSQL = strSQL & ",tb1.J300203 as tb1_J300203"
        strSQL = strSQL & ",tb1.J300204 as tb1_J300204"
        strSQL = strSQL & ",tb1.J300205 as tb1_J300205"
        strSQL = strSQL & ",tb1.J300206 as tb1_J300206"
        strSQL = strSQL & ",tb1.J300207 as tb1_J300207"
        strSQL = strSQL & ",tb1.J300208 as tb1_J300208"
        strSQL = strSQL & ",tb1.J300209 as tb1_J300209"
        strSQL = strSQL & ",tb1.J300301 as tb1_J300301"
        strSQL = strSQL & ",tb1.J300302 as tb1_J300302"
        strSQL = strSQL & ",tb1.J300303 as tb1_J300303"
        strSQL = strSQL & ",tb1.J300304 as tb1_J300304"
        strSQL = strSQL & ",tb1.J300305 as tb1_J300305"
        strSQL = strSQL & ",tb1.J300306 as tb1_J300306"
        strSQL = strSQL & ",tb1.J300307 as tb1_J300307"
        strSQL = strSQL & ",tb1.J300308 as tb1_J300308"
        strSQL = strSQL & ",tb1.J300309 as tb1_J300309"
        strSQL = strSQL & ",tb1.J300401 as tb1_J300401"
        strSQL = strSQL & ",tb1.J300402 as tb1_J300402"
        strSQL = strSQL & ",tb1.J300403 as tb1_J300403"
        strSQL = strSQL & ",tb1.J300404 as tb1_J300404"
        strSQL = strSQL & ",tb1.J300405 as tb1_J300405"
        strSQL = strSQL & ",tb1.J300406 as tb1_J300406"
        strSQL = strSQL & ",tb1.J300407 as tb1_J300407"
        strSQL = strSQL & ",tb1.J300408 as tb1_J300408"
        strSQL = strSQL & ",tb1.J300409 as tb1_J300409"
        strSQL = strSQL & ",tb1.J304001 as tb1_J304001"
        strSQL = strSQL & ",tb1.J304002 as tb1_J304002"
        strSQL = strSQL & ",tb1.J304003 as tb1_J304003"
        strSQL = strSQL & ",tb1.J304004 as tb1_J304004"
        strSQL = strSQL & ",tb1.J304005 as tb1_J304005"
        strSQL = strSQL & ",tb1.J304006 as tb1_J304006"
        strSQL = strSQL & ",tb1.J304007 as tb1_J304007"
        strSQL = strSQL & ",tb1.J304008 as tb1_J304008"
        strSQL = strSQL & ",tb1.J304009 as tb1_J304009"
        strSQL = strSQL & ",tb1.J304101 as tb1_J304101"
        strSQL = strSQL & ",tb1.J304102 as tb1_J304102"
        strSQL = strSQL & ",tb1.J304103 as tb1_J304103"
        strSQL = strSQL & ",tb1.J304104 as tb1_J304104"
        strSQL = strSQL & ",tb1.J304105 as tb1_J304105"
        strSQL = strSQL & ",tb1.J304106 as tb1_J304106"
        strSQL = strSQL & ",tb1.J304107 as tb1_J304107"
        strSQL = strSQL & ",tb1.J304108 as tb1_J304108"
        strSQL = strSQL & ",tb1.J304109 as tb1_J304109"
        strSQL = strSQL & ",tb1.J304201 as tb1_J304201"
        strSQL = strSQL & ",tb1.J304202 as tb1_J304202"
        strSQL = strSQL & ",tb1.J304203 as tb1_J304203"
        strSQL = strSQL & ",tb1.J304204 as tb1_J304204"
        strSQL = strSQL & ",tb1.J304205 as tb1_J304205"
        strSQL = strSQL & ",tb1.J304206 as tb1_J304206"
        strSQL = strSQL & ",tb1.J304207 as tb1_J304207"
        strSQL = strSQL & ",tb1.J304208 as tb1_J304208"
        strSQL = strSQL & ",tb1.J304209 as tb1_J304209"
        strSQL = strSQL & ",tb1.J304401 as tb1_J304401"
        strSQL = strSQL & ",tb1.J304402 as tb1_J304402"
        strSQL = strSQL & ",tb1.J304403 as tb1_J304403"
        strSQL = strSQL & ",tb1.J304404 as tb1_J304404"
        strSQL = strSQL & ",tb1.J304405 as tb1_J304405"
        strSQL = strSQL & ",tb1.J304406 as tb1_J304406"
        strSQL = strSQL & ",tb1.J304407 as tb1_J304407"
        strSQL = strSQL & ",tb1.J304408 as tb1_J304408"
        strSQL = strSQL & ",tb1.J304409 as tb1_J304409"
        strSQL = strSQL & ",tb1.J304501 as tb1_J304501"
        strSQL = strSQL & ",tb1.J304502 as tb1_J304502"
        strSQL = strSQL & ",tb1.J304503 as tb1_J304503"
        strSQL = strSQL & ",tb1.J304504 as tb1_J304504"
        strSQL = strSQL & ",tb1.J304505 as tb1_J304505"
        strSQL = strSQL & ",tb1.J304506 as tb1_J304506"
        strSQL = strSQL & ",tb1.J304507 as tb1_J304507"
        strSQL = strSQL & ",tb1.J304508 as tb1_J304508"
        strSQL = strSQL & ",tb1.J304509 as tb1_J304509"
        strSQL = strSQL & ",tb1.J304701 as tb1_J304701"
        strSQL = strSQL & ",tb1.J304702 as tb1_J304702"
        strSQL = strSQL & ",tb1.J304703 as tb1_J304703"
        strSQL = strSQL & ",tb1.J304704 as tb1_J304704"
        strSQL = strSQL & ",tb1.J304705 as tb1_J304705"
        strSQL = strSQL & ",tb1.J304706 as tb1_J304706"
        strSQL = strSQL & ",tb1.J304707 as tb1_J304707"
        strSQL = strSQL & ",tb1.J304708 as tb1_J304708"
        strSQL = strSQL & ",tb1.J304709 as tb1_J304709"
        strSQL = strSQL & ",tb1.J304801 as tb1_J304801"
        strSQL = strSQL & ",tb1.J304802 as tb1_J304802"
        strSQL = strSQL & ",tb1.J304803 as tb1_J304803"
        strSQL = strSQL & ",tb1.J304804 as tb1_J304804"
        strSQL = strSQL & ",tb1.J304805 as tb1_J304805"
        strSQL = strSQL & ",tb1.J304806 as tb1_J304806"
        strSQL = strSQL & ",tb1.J304807 as tb1_J304807"
        strSQL = strSQL & ",tb1.J304808 as tb1_J304808"
        strSQL = strSQL & ",tb1.J304809 as tb1_J304809"
        ' Work-table values read below: DIV picks the slot, J0001 to J0004 and J0040 are copied as
        ' text, and J0041 and J0044 are copied as numbers and also multiplied together.
        strSQL = strSQL & ",tb2.DIV as tb2_DIV"
        strSQL = strSQL & ",tb2.J0001 as tb2_J0001"
        strSQL = strSQL & ",tb2.J0002 as tb2_J0002"
        strSQL = strSQL & ",tb2.J0003 as tb2_J0003"
        strSQL = strSQL & ",tb2.J0004 as tb2_J0004"
        strSQL = strSQL & ",tb2.J0040 as tb2_J0040"
        strSQL = strSQL & ",tb2.J0041 as tb2_J0041"
        strSQL = strSQL & ",tb2.J0044 as tb2_J0044"
        strSQL = strSQL & " from JISY07002 as tb1"
        ' Work rows are joined to JISY07002 on NENDO, TCD and HCD. A record with no matching work
        ' row is left untouched, while a record with several work rows comes back once for each of
        ' them.
        strSQL = strSQL & " inner join JISY07WK as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"
        ' The insurer filter is the same as in J06001更32. The added tb2.DIV <= 9 keeps the
        ' two-digit suffix at 09 or lower so it stays within the slot columns that J06001更32
        ' resets.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and " & "  " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString() & "= 1))" & " and " & " tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and " & " tb1.DIV = 00 " & " and " & " tb2.DIV <= 9"
        Try

            '主コマンド用クエリー実行
            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows Then
                ' One JISY07002 record can appear on several rows here, one per work row. Work
                ' rows with DIV 1 and DIV 2 produce two UPDATEs on the same PKSEQ, one filling the
                ' 01 columns and one the 02 columns. If two work rows share a DIV, the one read
                ' later overwrites the earlier one.
                Do While dr.Read()
                    '主コマンド編集
                    div = dr("tb2_DIV")
                    strSQLUpd = "UPDATE JISY07002 SET "
                    ' Text values are passed through QuoteTextConv and then wrapped in single
                    ' quotes inside the SQL literal.
                    strSQLUpd = strSQLUpd & " J3001" & div.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0001")) + "'"
                    strSQLUpd = strSQLUpd & ",J3002" & div.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0002")) + "'"
                    strSQLUpd = strSQLUpd & ",J3003" & div.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0003")) + "'"
                    strSQLUpd = strSQLUpd & ",J3004" & div.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0004")) + "'"
                    strSQLUpd = strSQLUpd & ",J3040" & div.ToString("d2") & "='" + QuoteTextConv(dr("tb2_J0040")) + "'"
                    ' The numeric work values are concatenated without quotes, so the target
                    ' columns receive them as number literals.
                    strSQLUpd = strSQLUpd & ",J3041" & div.ToString("d2") & "=" & dr("tb2_J0041")
                    strSQLUpd = strSQLUpd & ",J3044" & div.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J3045xx gets the product of J0041 and J0044, passed through cm.Round with
                    ' arguments 0 and 1. The format "{0:###########0}" has no decimal part and
                    ' always shows at least one digit. For J0041 = 12 and J0044 = 3 the product is
                    ' 36, and the text "36" is written. A zero product is written as "0".
                    strSQLUpd = strSQLUpd & ",J3045" & div.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr("tb2_J0041") * dr("tb2_J0044"), 0, 1))
                    ' Keyed on the JISY07002 PKSEQ, so only the slot columns named in this
                    ' statement change on that record and its other slots keep their values.
                    strSQLUpd += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    '主コマンド実行
                    db.ExecuteSql(strSQLUpd)
                Loop
            End If

            ' Reached only when every UPDATE has succeeded. A failure at any point skips this line
            ' and goes to the Catch.
            ret = True

        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception, in the same way as J06001更32.
            Throw New Exception("J06001更33 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both the normal path and the exception path.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return ret
    End Function

End Class
