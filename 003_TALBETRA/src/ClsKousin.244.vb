' Clears and then refills a set of seven numbered column slots in JISY07012 for the current year
' (gﾈﾝﾄﾞ) and prefecture (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ), limited to DIV 00 rows. Both methods pick rows with the
' same filter, which covers either one insurer or every insurer flagged in 保険者マスタ. They read the
' matching rows through an OdbcDataReader from db.ExecuteSql2 and issue one UPDATE per row read
' through db.ExecuteSql. J06011更32 blanks the text columns and zeroes the numeric columns of every
' slot 01 to 07. J06011更33 copies values from JISY07WK into the slot named by each work row's DIV,
' so any slot without a work row keeps whatever it held before, which is the cleared value if
' J06011更32 ran first.
Imports System.Data.SqlClient
Imports System.Web.UI.WebControls

Imports System.Data.Odbc


Partial Public Class ClsKousin

    ''' <summary>
    ''' Resets slots 01 to 07 of every matching DIV 00 row: J3001xx to J3004xx and J3040xx become
    ''' empty strings, and J3041xx, J3044xx and J3045xx become 0. gikbn1 picks the row filter, with
    ''' 0 meaning only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 1 meaning every insurer whose 保険者マスタ SEL is
    ''' 1.
    ''' </summary>
    Public Function J06011更32(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim flg As Boolean = False
        Dim strSQL As String

        ' Each column gets a tb1_ alias, and the loop below looks values up by those alias names,
        ' so an alias and its lookup must change together.
        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J300101 as tb1_J300101"
        strSQL += ",tb1.J300102 as tb1_J300102"
        strSQL += ",tb1.J300103 as tb1_J300103"
        strSQL += ",tb1.J300104 as tb1_J300104"
        strSQL += ",tb1.J300105 as tb1_J300105"
        strSQL += ",tb1.J300106 as tb1_J300106"
        strSQL += ",tb1.J300107 as tb1_J300107"
        strSQL += ",tb1.J300201 as tb1_J300201"
        strSQL += ",tb1.J300202 as tb1_J300202"
        strSQL += ",tb1.J300203 as tb1_J300203"
        strSQL += ",tb1.J300204 as tb1_J300204"
        strSQL += ",tb1.J300205 as tb1_J300205"
        strSQL += ",tb1.J300206 as tb1_J300206"
        strSQL += ",tb1.J300207 as tb1_J300207"
        strSQL += ",tb1.J300301 as tb1_J300301"
        strSQL += ",tb1.J300302 as tb1_J300302"
        strSQL += ",tb1.J300303 as tb1_J300303"
        strSQL += ",tb1.J300304 as tb1_J300304"
        strSQL += ",tb1.J300305 as tb1_J300305"
        strSQL += ",tb1.J300306 as tb1_J300306"
        strSQL += ",tb1.J300307 as tb1_J300307"
        strSQL += ",tb1.J300401 as tb1_J300401"
        strSQL += ",tb1.J300402 as tb1_J300402"
        strSQL += ",tb1.J300403 as tb1_J300403"
        strSQL += ",tb1.J300404 as tb1_J300404"
        strSQL += ",tb1.J300405 as tb1_J300405"
        strSQL += ",tb1.J300406 as tb1_J300406"
        strSQL += ",tb1.J300407 as tb1_J300407"
        strSQL += ",tb1.J304001 as tb1_J304001"
        strSQL += ",tb1.J304002 as tb1_J304002"
        strSQL += ",tb1.J304003 as tb1_J304003"
        strSQL += ",tb1.J304004 as tb1_J304004"
        strSQL += ",tb1.J304005 as tb1_J304005"
        strSQL += ",tb1.J304006 as tb1_J304006"
        strSQL += ",tb1.J304007 as tb1_J304007"
        strSQL += ",tb1.J304101 as tb1_J304101"
        strSQL += ",tb1.J304102 as tb1_J304102"
        strSQL += ",tb1.J304103 as tb1_J304103"
        strSQL += ",tb1.J304104 as tb1_J304104"
        strSQL += ",tb1.J304105 as tb1_J304105"
        strSQL += ",tb1.J304106 as tb1_J304106"
        strSQL += ",tb1.J304107 as tb1_J304107"
        strSQL += ",tb1.J304401 as tb1_J304401"
        strSQL += ",tb1.J304402 as tb1_J304402"
        strSQL += ",tb1.J304403 as tb1_J304403"
        strSQL += ",tb1.J304404 as tb1_J304404"
        strSQL += ",tb1.J304405 as tb1_J304405"
        strSQL += ",tb1.J304406 as tb1_J304406"
        strSQL += ",tb1.J304407 as tb1_J304407"
        strSQL += ",tb1.J304501 as tb1_J304501"
        strSQL += ",tb1.J304502 as tb1_J304502"
        strSQL += ",tb1.J304503 as tb1_J304503"
        strSQL += ",tb1.J304504 as tb1_J304504"
        strSQL += ",tb1.J304505 as tb1_J304505"
        strSQL += ",tb1.J304506 as tb1_J304506"
        strSQL += ",tb1.J304507 as tb1_J304507"

        strSQL += " from JISY07012 as tb1"

        ' gikbn1 is pasted into the SQL as a literal, so each branch reduces to a constant test.
        ' With gikbn1 = 1 the filter becomes "(HCD = n and 1 = 0) or (SEL = 1 and 1 = 1)", which
        ' keeps every insurer in the prefecture whose SEL is 1. With gikbn1 = 0 only HCD =
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is kept. Any other value makes both branches false, so no row is touched.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD)  = 1 " _
        & " and   " & gikbn1.ToString & "= 1))" _
        & " and  tb1.DIV = 00 "

        Try

            dr = db.ExecuteSql2(strSQL)

            ' When no rows match, nothing is updated and the method still returns True.
            If dr.HasRows = True Then

                Do While dr.Read

                    ' The key columns are written back with the values just read, so only the slot
                    ' columns actually change. Single quotes are doubled so that a quote inside a
                    ' value cannot end the SQL string literal early.
                    strSQL = "UPDATE JISY07012 SET "
                    strSQL += " NENDO =  '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    strSQL += ",TCD =  " & dr("tb1_TCD") & ""
                    strSQL += ",HCD =  " & dr("tb1_HCD") & ""
                    strSQL += ",DIV =  " & dr("tb1_DIV") & ""
                    strSQL += ",CHKKEY =  '" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' Text slots: item 3001 to 3004 and 3040, each with suffixes 01 to 07, all set
                    ' to an empty string.
                    strSQL += ",J300101 =  ''"
                    strSQL += ",J300102 =  ''"
                    strSQL += ",J300103 =  ''"
                    strSQL += ",J300104 =  ''"
                    strSQL += ",J300105 =  ''"
                    strSQL += ",J300106 =  ''"
                    strSQL += ",J300107 =  ''"
                    strSQL += ",J300201 =  ''"
                    strSQL += ",J300202 =  ''"
                    strSQL += ",J300203 =  ''"
                    strSQL += ",J300204 =  ''"
                    strSQL += ",J300205 =  ''"
                    strSQL += ",J300206 =  ''"
                    strSQL += ",J300207 =  ''"
                    strSQL += ",J300301 =  ''"
                    strSQL += ",J300302 =  ''"
                    strSQL += ",J300303 =  ''"
                    strSQL += ",J300304 =  ''"
                    strSQL += ",J300305 =  ''"
                    strSQL += ",J300306 =  ''"
                    strSQL += ",J300307 =  ''"
                    strSQL += ",J300401 =  ''"
                    strSQL += ",J300402 =  ''"
                    strSQL += ",J300403 =  ''"
                    strSQL += ",J300404 =  ''"
                    strSQL += ",J300405 =  ''"
                    strSQL += ",J300406 =  ''"
                    strSQL += ",J300407 =  ''"
                    strSQL += ",J304001 =  ''"
                    strSQL += ",J304002 =  ''"
                    strSQL += ",J304003 =  ''"
                    strSQL += ",J304004 =  ''"
                    strSQL += ",J304005 =  ''"
                    strSQL += ",J304006 =  ''"
                    strSQL += ",J304007 =  ''"
                    ' Numeric slots 3041, 3044 and 3045 are set to 0 rather than an empty string,
                    ' which matches how J06011更33 writes them as unquoted numbers.
                    strSQL += ",J304101 =  " & 0 & ""
                    strSQL += ",J304102 =  " & 0 & ""
                    strSQL += ",J304103 =  " & 0 & ""
                    strSQL += ",J304104 =  " & 0 & ""
                    strSQL += ",J304105 =  " & 0 & ""
                    strSQL += ",J304106 =  " & 0 & ""
                    strSQL += ",J304107 =  " & 0 & ""
                    strSQL += ",J304401 =  " & 0 & ""
                    strSQL += ",J304402 =  " & 0 & ""
                    strSQL += ",J304403 =  " & 0 & ""
                    strSQL += ",J304404 =  " & 0 & ""
                    strSQL += ",J304405 =  " & 0 & ""
                    strSQL += ",J304406 =  " & 0 & ""
                    strSQL += ",J304407 =  " & 0 & ""
                    strSQL += ",J304501 =  " & 0 & ""
                    strSQL += ",J304502 =  " & 0 & ""
                    strSQL += ",J304503 =  " & 0 & ""
                    strSQL += ",J304504 =  " & 0 & ""
                    strSQL += ",J304505 =  " & 0 & ""
                    strSQL += ",J304506 =  " & 0 & ""
                    strSQL += ",J304507 =  " & 0 & ""

                    ' PKSEQ picks out exactly the row that was read, so each reader row causes
                    ' exactly one UPDATE.
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                Loop

            End If

            ' flg is only ever returned as True; any failure leaves through the Catch as an
            ' exception instead of a False result.
            flg = True

            Return flg

        Catch ex As Exception
            ' Prefixing the method name tells callers which step failed, and the original
            ' exception is kept as InnerException.
            Throw New Exception("J06011更32 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the exception path.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Fills slots from JISY07WK using the same row filter as J06011更32. Each joined work row with
    ''' DIV 7 or less writes its J0001 to J0004 and J0040 text, its J0041 value, a rounded J0044
    ''' rate and their rounded product into the slot whose two-digit suffix equals that DIV.
    ''' </summary>
    Public Function J06011更33(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing

        Dim flg As Boolean = False
        Dim strSQL As String
        Dim i As Integer

        strSQL = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J300101 as tb1_J300101"
        strSQL += ",tb1.J300102 as tb1_J300102"
        strSQL += ",tb1.J300103 as tb1_J300103"
        strSQL += ",tb1.J300104 as tb1_J300104"
        strSQL += ",tb1.J300105 as tb1_J300105"
        strSQL += ",tb1.J300106 as tb1_J300106"
        strSQL += ",tb1.J300107 as tb1_J300107"
        strSQL += ",tb1.J300201 as tb1_J300201"
        strSQL += ",tb1.J300202 as tb1_J300202"
        strSQL += ",tb1.J300203 as tb1_J300203"
        strSQL += ",tb1.J300204 as tb1_J300204"
        strSQL += ",tb1.J300205 as tb1_J300205"
        strSQL += ",tb1.J300206 as tb1_J300206"
        strSQL += ",tb1.J300207 as tb1_J300207"
        strSQL += ",tb1.J300301 as tb1_J300301"
        strSQL += ",tb1.J300302 as tb1_J300302"
        strSQL += ",tb1.J300303 as tb1_J300303"
        strSQL += ",tb1.J300304 as tb1_J300304"
        strSQL += ",tb1.J300305 as tb1_J300305"
        strSQL += ",tb1.J300306 as tb1_J300306"
        strSQL += ",tb1.J300307 as tb1_J300307"
        strSQL += ",tb1.J300401 as tb1_J300401"
        strSQL += ",tb1.J300402 as tb1_J300402"
        strSQL += ",tb1.J300403 as tb1_J300403"
        strSQL += ",tb1.J300404 as tb1_J300404"
        strSQL += ",tb1.J300405 as tb1_J300405"
        strSQL += ",tb1.J300406 as tb1_J300406"
        strSQL += ",tb1.J300407 as tb1_J300407"
        strSQL += ",tb1.J304001 as tb1_J304001"
        strSQL += ",tb1.J304002 as tb1_J304002"
        strSQL += ",tb1.J304003 as tb1_J304003"
        strSQL += ",tb1.J304004 as tb1_J304004"
        strSQL += ",tb1.J304005 as tb1_J304005"
        strSQL += ",tb1.J304006 as tb1_J304006"
        strSQL += ",tb1.J304007 as tb1_J304007"
        strSQL += ",tb1.J304101 as tb1_J304101"
        strSQL += ",tb1.J304102 as tb1_J304102"
        strSQL += ",tb1.J304103 as tb1_J304103"
        strSQL += ",tb1.J304104 as tb1_J304104"
        strSQL += ",tb1.J304105 as tb1_J304105"
        strSQL += ",tb1.J304106 as tb1_J304106"
        strSQL += ",tb1.J304107 as tb1_J304107"
        strSQL += ",tb1.J304401 as tb1_J304401"
        strSQL += ",tb1.J304402 as tb1_J304402"
        strSQL += ",tb1.J304403 as tb1_J304403"
        strSQL += ",tb1.J304404 as tb1_J304404"
        strSQL += ",tb1.J304405 as tb1_J304405"
        strSQL += ",tb1.J304406 as tb1_J304406"
        strSQL += ",tb1.J304407 as tb1_J304407"
        strSQL += ",tb1.J304501 as tb1_J304501"
        strSQL += ",tb1.J304502 as tb1_J304502"
        strSQL += ",tb1.J304503 as tb1_J304503"
        strSQL += ",tb1.J304504 as tb1_J304504"
        strSQL += ",tb1.J304505 as tb1_J304505"
        strSQL += ",tb1.J304506 as tb1_J304506"
        strSQL += ",tb1.J304507 as tb1_J304507"

        strSQL += ",tb2.DIV as tb2_DIV"
        strSQL += ",tb2.J0001 as tb2_J0001"
        strSQL += ",tb2.J0002 as tb2_J0002"
        strSQL += ",tb2.J0003 as tb2_J0003"
        strSQL += ",tb2.J0004 as tb2_J0004"
        strSQL += ",tb2.J0040 as tb2_J0040"
        strSQL += ",tb2.J0041 as tb2_J0041"
        strSQL += ",tb2.J0044 as tb2_J0044"

        strSQL += " from JISY07012 as tb1"
        ' The join pairs each DIV 00 row with every work row for the same NENDO, TCD and HCD. A
        ' single JISY07012 row can therefore appear several times, once per work row.
        strSQL += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        ' The gikbn1 filter behaves exactly as in J06011更32. The extra tb2.DIV <= 7 test keeps the
        ' slot suffix at or below 07, the highest slot the table has columns for.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
        & " TCD = tb1.TCD " _
        & " and  HCD = tb1.HCD)  = 1 " _
        & " and   " & gikbn1.ToString & "= 1))" _
        & " and  tb1.NENDO = tb2.NENDO " _
        & " and  tb1.TCD = tb2.TCD " _
        & " and  tb1.HCD = tb2.HCD " _
        & " and  tb1.DIV = 00 and tb2.DIV <= 7"


        Try

            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows = True Then

                Do While dr.Read

                    ' The rate goes through cm.Round before use, so the stored J3044 value and the
                    ' factor used for J3045 are the same number.
                    Dim J0041単価 As Decimal = CDec(dr("tb2_J0041"))
                    Dim J0044率 As Decimal = CDec(cm.Round(CDec(dr("tb2_J0044")), 4, 0))

                    strSQL = "UPDATE JISY07012 SET "
                    strSQL += " NENDO =  '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    strSQL += ",TCD =  " & dr("tb1_TCD") & ""
                    strSQL += ",HCD =  " & dr("tb1_HCD") & ""
                    strSQL += ",DIV =  " & dr("tb1_DIV") & ""
                    strSQL += ",CHKKEY =  '" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' tb2.DIV chooses the target slot; for example, DIV 3 formats as "03", so the
                    ' first assignment targets column J300103.
                    i = CInt(dr("tb2_DIV"))
                    strSQL += ",J3001" & i.ToString("d2") & "='" & Replace(dr("tb2_J0001") & "", "'", "''") & "'"
                    strSQL += ",J3002" & i.ToString("d2") & "='" & Replace(dr("tb2_J0002") & "", "'", "''") & "'"
                    strSQL += ",J3003" & i.ToString("d2") & "='" & Replace(dr("tb2_J0003") & "", "'", "''") & "'"
                    strSQL += ",J3004" & i.ToString("d2") & "='" & Replace(dr("tb2_J0004") & "", "'", "''") & "'"
                    strSQL += ",J3040" & i.ToString("d2") & "='" & Replace(dr("tb2_J0040") & "", "'", "''") & "'"
                    ' The decimal values are concatenated as unquoted text, so they land in the
                    ' SQL as numeric literals.
                    strSQL += ",J3041" & i.ToString("d2") & "=" & J0041単価 & ""
                    strSQL += ",J3044" & i.ToString("d2") & "=" & J0044率 & ""
                    ' The amount is the unit value times the rate, passed through cm.Round with 0
                    ' and 1. For example, 1200 times 0.3 gives 360 before rounding.
                    strSQL += ",J3045" & i.ToString("d2") & "=" & cm.Round(J0041単価 * J0044率, 0, 1) & ""

                    ' A row with work rows for DIV 1, 2 and 5 gets three separate UPDATEs, each
                    ' filling one slot. If two work rows share a DIV, whichever is read last wins,
                    ' because the query has no ORDER BY.
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                Loop


            End If

            ' As in J06011更32, True is the only value ever returned; errors surface as exceptions.
            flg = True

            Return flg

        Catch ex As Exception
            ' The wrapped message begins with this method's name, and the original error is kept
            ' as InnerException.
            Throw New Exception("J06011更33 " + ex.Message, ex)
        Finally
            ' The reader is released here whether the loop finished normally or threw.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function
End Class
