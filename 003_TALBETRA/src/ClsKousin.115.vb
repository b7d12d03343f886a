' Moves per-insurer figures from JISY08F41C into JISY07002 in two steps, using JISY07WK as a work
' table. J06003更41 empties JISY07WK and refills it with one row per selected JISY08F41C row,
' adding in the amounts of the partner row whose DIV is 18 higher. J06003更33 joins those work rows
' to the DIV 02 rows of JISY07002 and writes each work row's values into the JISY07002 columns
' whose last two digits equal the work row's DIV. Both select rows with the same filter, built
' from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1, so 更33 sees only what 更41 last left in
' JISY07WK.
Option Explicit On
Option Strict Off

Imports System.Data.Odbc
Imports System.Math


Partial Public Class ClsKousin

    ''' <summary>
    ''' Doubles each single quote in a string so it can sit inside a quoted SQL literal, e.g. it's
    ''' becomes it''s; any non-string value, DBNull included, comes back unchanged.
    ''' </summary>
    Private Function EscapeSql(ByVal value As Object) As Object
        If TypeOf value Is String Then
            Return CStr(value).Replace("'", "''")
        End If
        Return value
    End Function


    ''' <summary>
    ''' Spreads each matching JISY07WK row over one column group of its JISY07002 row, chosen by the
    ''' work row's DIV.
    ''' </summary>
    Public Function J06003更33(ByVal gikbn1 As Integer) As Boolean


        Dim dr As OdbcDataReader = Nothing
        J06003更33 = False
        Dim sSql As String

        sSql = "select "
        sSql += " tb1.PKSEQ as tb1_PKSEQ"
        sSql += ",tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J300101 as tb1_J300101"
        sSql += ",tb1.J300102 as tb1_J300102"
        sSql += ",tb1.J300103 as tb1_J300103"
        sSql += ",tb1.J300104 as tb1_J300104"
        sSql += ",tb1.J300105 as tb1_J300105"
        sSql += ",tb1.J300106 as tb1_J300106"
        sSql += ",tb1.J300107 as tb1_J300107"
        sSql += ",tb1.J300108 as tb1_J300108"
        sSql += ",tb1.J300109 as tb1_J300109"
        sSql += ",tb1.J300201 as tb1_J300201"
        sSql += ",tb1.J300202 as tb1_J300202"
        sSql += ",tb1.J300203 as tb1_J300203"
        sSql += ",tb1.J300204 as tb1_J300204"
        sSql += ",tb1.J300205 as tb1_J300205"
        sSql += ",tb1.J300206 as tb1_J300206"
        sSql += ",tb1.J300207 as tb1_J300207"
        sSql += ",tb1.J300208 as tb1_J300208"
        sSql += ",tb1.J300209 as tb1_J300209"
        sSql += ",tb1.J300301 as tb1_J300301"
        sSql += ",tb1.J300302 as tb1_J300302"
        sSql += ",tb1.J300303 as tb1_J300303"
        sSql += ",tb1.J300304 as tb1_J300304"
        sSql += ",tb1.J300305 as tb1_J300305"
        sSql += ",tb1.J300306 as tb1_J300306"
        sSql += ",tb1.J300307 as tb1_J300307"
        sSql += ",tb1.J300308 as tb1_J300308"
        sSql += ",tb1.J300309 as tb1_J300309"
        sSql += ",tb1.J300401 as tb1_J300401"
        sSql += ",tb1.J300402 as tb1_J300402"
        sSql += ",tb1.J300403 as tb1_J300403"
        sSql += ",tb1.J300404 as tb1_J300404"
        sSql += ",tb1.J300405 as tb1_J300405"
        sSql += ",tb1.J300406 as tb1_J300406"
        sSql += ",tb1.J300407 as tb1_J300407"
        sSql += ",tb1.J300408 as tb1_J300408"
        sSql += ",tb1.J300409 as tb1_J300409"
        sSql += ",tb1.J304001 as tb1_J304001"
        sSql += ",tb1.J304002 as tb1_J304002"
        sSql += ",tb1.J304003 as tb1_J304003"
        sSql += ",tb1.J304004 as tb1_J304004"
        sSql += ",tb1.J304005 as tb1_J304005"
        sSql += ",tb1.J304006 as tb1_J304006"
        sSql += ",tb1.J304007 as tb1_J304007"
        sSql += ",tb1.J304008 as tb1_J304008"
        sSql += ",tb1.J304009 as tb1_J304009"
        sSql += ",tb1.J304101 as tb1_J304101"
        sSql += ",tb1.J304102 as tb1_J304102"
        sSql += ",tb1.J304103 as tb1_J304103"
        sSql += ",tb1.J304104 as tb1_J304104"
        sSql += ",tb1.J304105 as tb1_J304105"
        sSql += ",tb1.J304106 as tb1_J304106"
        sSql += ",tb1.J304107 as tb1_J304107"
        sSql += ",tb1.J304108 as tb1_J304108"
        sSql += ",tb1.J304109 as tb1_J304109"
        sSql += ",tb1.J304401 as tb1_J304401"
        sSql += ",tb1.J304402 as tb1_J304402"
        sSql += ",tb1.J304403 as tb1_J304403"
        sSql += ",tb1.J304404 as tb1_J304404"
        sSql += ",tb1.J304405 as tb1_J304405"
        sSql += ",tb1.J304406 as tb1_J304406"
        sSql += ",tb1.J304407 as tb1_J304407"
        sSql += ",tb1.J304408 as tb1_J304408"
        sSql += ",tb1.J304409 as tb1_J304409"
        sSql += ",tb1.J304501 as tb1_J304501"
        sSql += ",tb1.J304502 as tb1_J304502"
        sSql += ",tb1.J304503 as tb1_J304503"
        sSql += ",tb1.J304504 as tb1_J304504"
        sSql += ",tb1.J304505 as tb1_J304505"
        sSql += ",tb1.J304506 as tb1_J304506"
        sSql += ",tb1.J304507 as tb1_J304507"
        sSql += ",tb1.J304508 as tb1_J304508"
        sSql += ",tb1.J304509 as tb1_J304509"
        sSql += ",tb2.DIV as tb2_DIV"
        sSql += ",tb2.J0001 as tb2_J0001"
        sSql += ",tb2.J0002 as tb2_J0002"
        sSql += ",tb2.J0003 as tb2_J0003"
        sSql += ",tb2.J0004 as tb2_J0004"
        sSql += ",tb2.J0040 as tb2_J0040"
        sSql += ",tb2.J0041 as tb2_J0041"
        sSql += ",tb2.J0044 as tb2_J0044"
        sSql += " from JISY07002 as tb1"
        sSql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is pasted in as a literal, so it switches branches: 0 keeps only the insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, 1 keeps every insurer whose SEL in 保険者マスタ is 1, and any other value
        ' matches no rows.
        sSql += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
               & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
               & " and   " & gikbn1.ToString & "= 1))" _
               & " and  tb1.NENDO = tb2.NENDO " _
               & " and  tb1.TCD = tb2.TCD " _
               & " and  tb1.HCD = tb2.HCD " _
               & " and  tb1.DIV = 02 " _
               & " and  tb2.DIV <= 9"

        Try
            ' The per-row UPDATEs below go through db while this reader is still open.
            dr = db.ExecuteSql2(sSql)

            If dr.HasRows Then
                While (dr.Read)

                    Dim iDIV As Integer
                    ' DIV becomes a two-digit suffix, e.g. 3 gives "03", so J0001 lands in
                    ' J300103; the select restricts tb2.DIV to 9 or less, matching the 01 to 09
                    ' column sets.
                    iDIV = CInt(dr("tb2_DIV"))

                    sSql = "UPDATE JISY07002 SET "
                    sSql += " J3001" + iDIV.ToString("d2") & "='" + EscapeSql(dr("tb2_J0001")) + "'"
                    sSql += ",J3002" + iDIV.ToString("d2") & "='" + EscapeSql(dr("tb2_J0002")) + "'"
                    sSql += ",J3003" + iDIV.ToString("d2") & "='" + EscapeSql(dr("tb2_J0003")) + "'"
                    sSql += ",J3004" + iDIV.ToString("d2") & "='" + EscapeSql(dr("tb2_J0004")) + "'"
                    sSql += ",J3040" + iDIV.ToString("d2") & "='" + EscapeSql(dr("tb2_J0040")) + "'"
                    ' J0041 and J0044 are written unquoted, as numbers.
                    sSql += ",J3041" + iDIV.ToString("d2") & "=" & dr("tb2_J0041")
                    sSql += ",J3044" + iDIV.ToString("d2") & "=" & dr("tb2_J0044")
                    ' J3045 holds J0041 times J0044, passed through cm.Round with arguments 0 and
                    ' 1, then formatted with at least one digit and no separators; e.g. 12 and 150
                    ' give 1800.
                    sSql += ",J3045" + iDIV.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(CDec(dr("tb2_J0041") * dr("tb2_J0044")), 0, 1))

                    ' PKSEQ picks out exactly the JISY07002 row this joined row came from.
                    sSql += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(sSql)

                End While
            End If

            ' The function either reaches here and returns True or throws; False is never
            ' returned.
            J06003更33 = True

        Catch ex As Exception
            ' Prefixes the method name so the caller can tell which step failed, keeping the
            ' original exception as the inner one.
            Throw New Exception("J06003更33 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is released even when an UPDATE
            ' throws.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F41C; J06003更33 reads the rows written here.
    ''' </summary>
    Public Function J06003更41(ByVal gikbn1 As Integer) As Boolean

        Dim dr As OdbcDataReader = Nothing
        J06003更41 = False
        Dim sSql As String

        ' Empties the whole work table, not only the rows matching this run's filter; it sits
        ' outside Try, so a failure here is not prefixed with the method name.
        db.ExecuteSql("Delete From JISY07WK")

        sSql = "select "
        sSql += " tb1.NENDO as tb1_NENDO"
        sSql += ",tb1.TUKI as tb1_TUKI"
        sSql += ",tb1.TCD as tb1_TCD"
        sSql += ",tb1.HCD as tb1_HCD"
        sSql += ",tb1.DIV as tb1_DIV"
        sSql += ",tb1.CHKKEY as tb1_CHKKEY"
        sSql += ",tb1.J0001 as tb1_J0001"
        sSql += ",tb1.J0002 as tb1_J0002"
        sSql += ",tb1.J0003 as tb1_J0003"
        sSql += ",tb1.J0004 as tb1_J0004"
        sSql += ",tb1.J0010 as tb1_J0010"
        sSql += ",tb1.J0011 as tb1_J0011"
        sSql += ",tb1.J0014 as tb1_J0014"
        sSql += ",tb1.J0017 as tb1_J0017"
        sSql += " from JISY08F41C as tb1"
        ' Keeps HCD 1 to 299 and DIV 1 to 18 with a non-empty J0010, and requires that J0011 is
        ' nonzero on this row or on its partner at DIV+18; e.g. DIV 5 is kept if DIV 23 has a
        ' nonzero J0011. When no partner row exists, the subquery yields null, the comparison is
        ' not true, and only the row's own J0011 counts.
        sSql += " " & " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
               & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
               & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
               & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
               & " and   " & gikbn1.ToString & "= 1)) " _
               & " and  tb1.J0010<>'' " _
               & " and  tb1.HCD between 001 and 299 " _
               & " and  tb1.DIV between 01 and 18 " _
               & " and  (tb1.J0011<>0 " _
               & " or  ( (select J0011 from JISY08F41C where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "
        Try
            dr = db.ExecuteSql2(sSql)

            If dr.HasRows Then
                While (dr.Read)


                    '#######一つレコードを切り出して取得する
                    sSql = "insert into JISY07WK("
                    sSql += "  NENDO"
                    sSql += " ,TUKI"
                    sSql += " ,TCD"
                    sSql += " ,HCD"
                    sSql += " ,DIV"
                    sSql += " ,CHKKEY"
                    sSql += " ,J0001"
                    sSql += " ,J0002"
                    sSql += " ,J0003"
                    sSql += " ,J0004"
                    sSql += " ,J0040"
                    sSql += " ,J0041"
                    sSql += " ,J0042"
                    sSql += " ,J0044"
                    sSql += " ,J0045"
                    sSql += ")"
                    sSql += " values("
                    sSql += " '" + EscapeSql(dr("tb1_NENDO")) + "'"
                    ' A DBNull TUKI is written as SQL null instead of a quoted value.
                    sSql += "," + IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & EscapeSql(dr("tb1_TUKI")) & "'")
                    ' TCD, HCD and DIV are inserted unquoted, as numbers.
                    sSql += "," & dr("tb1_TCD").ToString
                    sSql += "," & dr("tb1_HCD").ToString
                    sSql += "," & dr("tb1_DIV").ToString
                    sSql += ",'" + EscapeSql(dr("tb1_CHKKEY")) + "'"
                    sSql += ",'" + EscapeSql(dr("tb1_J0001")) + "'"
                    sSql += ",'" + EscapeSql(dr("tb1_J0002")) + "'"
                    sSql += ",'" + EscapeSql(dr("tb1_J0003")) + "'"
                    sSql += ",'" + EscapeSql(dr("tb1_J0004")) + "'"
                    ' J0010 of the source row fills the J0040 column of the work row.
                    sSql += ",'" + EscapeSql(dr("tb1_J0010")) + "'"
                    ' J0041 is this row's J0011 minus J0014, plus Refer2's result for the same
                    ' expression on the DIV+18 partner row; e.g. 100 − 30 with a partner at 50 −
                    ' 30 gives 90.
                    sSql += "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F41C", "J0011-J0014" _
                    , "NENDO = '" & EscapeSql(dr("tb1_NENDO")) & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " _
                    & dr("tb1_DIV") + 18, "")).ToString

                    ' J0042 and J0045 start at 0, and J0044 takes J0017; 更33 later multiplies
                    ' J0041 by J0044 to fill J3045.
                    sSql += "," & 0
                    sSql += "," & dr("tb1_J0017").ToString
                    sSql += "," & 0
                    sSql += ");"
                    db.ExecuteSql(sSql)


                End While

            End If


            ' Reached only after every selected row has been inserted; any failure goes to the
            ' Catch and is rethrown.
            J06003更41 = True

        Catch ex As Exception
            Throw New Exception("J06003更41 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

    End Function

End Class
