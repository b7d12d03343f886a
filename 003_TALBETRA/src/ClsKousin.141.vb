' Rebuilds statistics rows for the year, prefecture code and insurer held in the global values
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. J06006更31 empties the JISY07WK work table, reads
' qualifying JISY08F31B rows and inserts one computed JISY07WK row per source row. J06006更32 reads
' JISY07002B rows under the same selection and resets each one, by PKSEQ, to empty text and zero
' amounts. Both methods share the gikbn1 switch: 0 limits the query to the single insurer in
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every insurer of the prefecture whose 保険者マスタ SEL flag is 1. Option
' Strict Off is what lets the Object values from the reader be added and subtracted directly in
' J06006更31.
Option Strict Off
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

    'JISY08F31B
    Public Function J06006更31(ByVal gikbn1 As Integer) As Boolean

        ' Declared outside the Try so the Finally block can dispose whichever reader was opened,
        ' or skip disposal when the query failed before assignment.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Set to True only after every row has been written; since any error is rethrown, the
        ' method in practice either returns True or throws.
        Dim retflag As Boolean = False

        ' Emptied before the query so the work table ends up holding only the rows inserted below;
        ' this runs outside the Try, so a failure here propagates without the J06006更31 prefix.
        db.ExecuteSql("Delete From JISY07WK")

        Dim sql As String = "select "
        sql += " tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J0001 as tb1_J0001"
        sql += ",tb1.J0002 as tb1_J0002"
        sql += ",tb1.J0003 as tb1_J0003"
        sql += ",tb1.J0004 as tb1_J0004"
        sql += ",tb1.J0010 as tb1_J0010"
        sql += ",tb1.J0011 as tb1_J0011"
        sql += ",tb1.J0014 as tb1_J0014"
        sql += ",tb1.J0017 as tb1_J0017"
        sql += " from JISY08F31B as tb1"
        ' gikbn1 is pasted into the SQL as a literal, so each branch reduces to a constant test:
        ' with 0 only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches, with 1 any HCD whose 保険者マスタ row has SEL = 1, and
        ' with any other value no row matches. Rows also need a non-empty J0010, HCD from 1 to 299
        ' and DIV from 1 to 18. The last test keeps a row whose own J0011 is zero if its companion
        ' row at DIV+18 (DIV 5 pairs with DIV 23) has a non-zero J0011; a missing companion yields
        ' null, which does not satisfy that test.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and   " & gikbn1.ToString() & " = 0) or " &
               "( (select SEL from 保険者マスタ where " &
               " TCD = tb1.TCD " &
               " and  HCD = tb1.HCD) " &
               " = 1 " &
               " and   " & gikbn1.ToString() & "= 1)) " &
               " and  tb1.J0010<>''  and  tb1.HCD between 001 and 299  and  tb1.DIV between 01 and 18 " &
               " and  (tb1.J0011<>0 " &
               " or  ( (select J0011 from JISY08F31B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18) <>0)) "

        Try

            ' The reader stays open for the whole loop, and each INSERT is run while its source
            ' row is current.
            dr = db.ExecuteSql2(sql)
            Dim Kousin_sql As String
            ' With no matching rows nothing is inserted, the work table stays empty and the method
            ' still returns True.
            If dr.HasRows = True Then
                While dr.Read = True
                    Kousin_sql = "insert into JISY07WK("
                    Kousin_sql += "  NENDO"
                    Kousin_sql += " ,TUKI"
                    Kousin_sql += " ,TCD"
                    Kousin_sql += " ,HCD"
                    Kousin_sql += " ,DIV"
                    Kousin_sql += " ,CHKKEY"
                    Kousin_sql += " ,J0001"
                    Kousin_sql += " ,J0002"
                    Kousin_sql += " ,J0003"
                    Kousin_sql += " ,J0004"
                    Kousin_sql += " ,J0040"
                    Kousin_sql += " ,J0041"
                    Kousin_sql += " ,J0042"
                    Kousin_sql += " ,J0044"
                    Kousin_sql += " ,J0045"
                    Kousin_sql += ")"

                    ' Values must follow the order of the column list above. J0040 receives the
                    ' source J0010 text; J0041 is this row's J0011 minus J0014 plus the
                    ' J0011-J0014 value that Refer2 returns for the DIV+18 companion row, so 10 −
                    ' 3 on this row with 6 − 2 on the companion gives 11. J0044 copies J0017,
                    ' while J0042 and J0045 are always written as 0.
                    Kousin_sql += " values("

                    Kousin_sql += " '" + SqlTextConv(dr.Item("tb1_NENDO")) + "'"
                    ' A null TUKI is written as the SQL keyword null rather than a quoted string;
                    ' the other text columns are always quoted and passed through SqlTextConv.
                    Kousin_sql += "," + IIf(IsDBNull(dr.Item("tb1_TUKI")), "null", "'" & SqlTextConv(dr.Item("tb1_TUKI")) & "'")
                    ' TCD, HCD and DIV are numeric and go in unquoted, as their ToString text.
                    Kousin_sql += "," & dr.Item("tb1_TCD").ToString()
                    Kousin_sql += "," & dr.Item("tb1_HCD").ToString()
                    Kousin_sql += "," & dr.Item("tb1_DIV").ToString()
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_CHKKEY")) + "'"
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_J0001")) + "'"
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_J0002")) + "'"
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_J0003")) + "'"
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_J0004")) + "'"

                    'J0040	療養の給付件数【患者負担ナシ】
                    Kousin_sql += ",'" + SqlTextConv(dr.Item("tb1_J0010")) + "'"

                    '療養の給付件数
                    Kousin_sql += "," & ((dr.Item("tb1_J0011") - dr.Item("tb1_J0014")) +
                        (Refer2("JISY08F31B", "J0011-J0014", "NENDO = '" & SqlTextConv(dr.Item("tb1_NENDO")) & "' And TCD = " & dr.Item("tb1_TCD") & " And HCD = " & dr.Item("tb1_HCD") & " And DIV = " & (dr.Item("tb1_DIV") + 18), ""))).ToString()
                    Kousin_sql += ",0"

                    'J0044	療養の給付費【患者負担ナシ】
                    Kousin_sql += "," & dr.Item("tb1_J0017").ToString()
                    Kousin_sql += ",0"
                    Kousin_sql += ");"

                    db.ExecuteSql(Kousin_sql)

                End While
            End If

            retflag = True
        Catch ex As Exception
            ' Wraps the failure with the method name while keeping the original exception as
            ' InnerException.
            Throw New Exception("J06006更31 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return retflag

    End Function

    ''' <summary>
    ''' Clears the statistics columns of JISY07002B for the same year, prefecture and insurer
    ''' selection as J06006更31, where gikbn1 0 means the one insurer, 1 means insurers flagged SEL =
    ''' 1, and any other value matches nothing. Rows are read first and then updated one at a time
    ''' by PKSEQ, so each matched row gets its own UPDATE statement. Returns True once all rows are
    ''' processed; errors are rethrown with the method name prefixed, and the reader is disposed in
    ''' every case.
    ''' </summary>
    Public Function J06006更32(ByVal gikbn1 As Integer) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim retflag As Boolean = False


        Dim sql As String = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J300101 as tb1_J300101"
        sql += ",tb1.J300102 as tb1_J300102"
        sql += ",tb1.J300103 as tb1_J300103"
        sql += ",tb1.J300104 as tb1_J300104"
        sql += ",tb1.J300105 as tb1_J300105"
        sql += ",tb1.J300106 as tb1_J300106"
        sql += ",tb1.J300107 as tb1_J300107"
        sql += ",tb1.J300108 as tb1_J300108"
        sql += ",tb1.J300109 as tb1_J300109"
        sql += ",tb1.J300201 as tb1_J300201"
        sql += ",tb1.J300202 as tb1_J300202"
        sql += ",tb1.J300203 as tb1_J300203"
        sql += ",tb1.J300204 as tb1_J300204"
        sql += ",tb1.J300205 as tb1_J300205"
        sql += ",tb1.J300206 as tb1_J300206"
        sql += ",tb1.J300207 as tb1_J300207"
        sql += ",tb1.J300208 as tb1_J300208"
        sql += ",tb1.J300209 as tb1_J300209"
        sql += ",tb1.J300301 as tb1_J300301"
        sql += ",tb1.J300302 as tb1_J300302"
        sql += ",tb1.J300303 as tb1_J300303"
        sql += ",tb1.J300304 as tb1_J300304"
        sql += ",tb1.J300305 as tb1_J300305"
        sql += ",tb1.J300306 as tb1_J300306"
        sql += ",tb1.J300307 as tb1_J300307"
        sql += ",tb1.J300308 as tb1_J300308"
        sql += ",tb1.J300309 as tb1_J300309"
        sql += ",tb1.J300401 as tb1_J300401"
        sql += ",tb1.J300402 as tb1_J300402"
        sql += ",tb1.J300403 as tb1_J300403"
        sql += ",tb1.J300404 as tb1_J300404"
        sql += ",tb1.J300405 as tb1_J300405"
        sql += ",tb1.J300406 as tb1_J300406"
        sql += ",tb1.J300407 as tb1_J300407"
        sql += ",tb1.J300408 as tb1_J300408"
        sql += ",tb1.J300409 as tb1_J300409"
        sql += ",tb1.J304001 as tb1_J304001"
        sql += ",tb1.J304002 as tb1_J304002"
        sql += ",tb1.J304003 as tb1_J304003"
        sql += ",tb1.J304004 as tb1_J304004"
        sql += ",tb1.J304005 as tb1_J304005"
        sql += ",tb1.J304006 as tb1_J304006"
        sql += ",tb1.J304007 as tb1_J304007"
        sql += ",tb1.J304008 as tb1_J304008"
        sql += ",tb1.J304009 as tb1_J304009"
        sql += ",tb1.J304101 as tb1_J304101"
        sql += ",tb1.J304102 as tb1_J304102"
        sql += ",tb1.J304103 as tb1_J304103"
        sql += ",tb1.J304104 as tb1_J304104"
        sql += ",tb1.J304105 as tb1_J304105"
        sql += ",tb1.J304106 as tb1_J304106"
        sql += ",tb1.J304107 as tb1_J304107"
        sql += ",tb1.J304108 as tb1_J304108"
        sql += ",tb1.J304109 as tb1_J304109"
        sql += ",tb1.J304401 as tb1_J304401"
        sql += ",tb1.J304402 as tb1_J304402"
        sql += ",tb1.J304403 as tb1_J304403"
        sql += ",tb1.J304404 as tb1_J304404"
        sql += ",tb1.J304405 as tb1_J304405"
        sql += ",tb1.J304406 as tb1_J304406"
        sql += ",tb1.J304407 as tb1_J304407"
        sql += ",tb1.J304408 as tb1_J304408"
        sql += ",tb1.J304409 as tb1_J304409"
        sql += ",tb1.J304501 as tb1_J304501"
        sql += ",tb1.J304502 as tb1_J304502"
        sql += ",tb1.J304503 as tb1_J304503"
        sql += ",tb1.J304504 as tb1_J304504"
        sql += ",tb1.J304505 as tb1_J304505"
        sql += ",tb1.J304506 as tb1_J304506"
        sql += ",tb1.J304507 as tb1_J304507"
        sql += ",tb1.J304508 as tb1_J304508"
        sql += ",tb1.J304509 as tb1_J304509"
        sql += " from JISY07002B as tb1"
        ' Unlike J06006更31, no J0010, HCD range, DIV range or J0011 conditions apply here: every
        ' row of the year, prefecture and selected insurers is reset.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
               " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " &
               " and   " & gikbn1.ToString() & " = 0) or " &
               "( (select SEL from 保険者マスタ where " &
               " TCD = tb1.TCD " &
               " and  HCD = tb1.HCD) " &
               " = 1 " &
               " and   " & gikbn1.ToString() & "= 1)) "

        Try

            ' The reader stays open while the UPDATE for each row it returns is run.
            dr = db.ExecuteSql2(sql)
            Dim Kousin_sql As String
            If dr.HasRows = True Then
                While dr.Read = True
                    ' The J3001xx to J3004xx and J3040xx columns are cleared to empty text, while
                    ' J3041xx, J3044xx and J3045xx are set to the number 0, where the & 0 simply
                    ' appends the digit to the SQL text.
                    Kousin_sql = "UPDATE JISY07002B SET "
                    Kousin_sql += " J300101 = ''"
                    Kousin_sql += ",J300102 = ''"
                    Kousin_sql += ",J300103 = ''"
                    Kousin_sql += ",J300104 = ''"
                    Kousin_sql += ",J300105 = ''"
                    Kousin_sql += ",J300106 = ''"
                    Kousin_sql += ",J300107 = ''"
                    Kousin_sql += ",J300108 = ''"
                    Kousin_sql += ",J300109 = ''"
                    Kousin_sql += ",J300201 = ''"
                    Kousin_sql += ",J300202 = ''"
                    Kousin_sql += ",J300203 = ''"
                    Kousin_sql += ",J300204 = ''"
                    Kousin_sql += ",J300205 = ''"
                    Kousin_sql += ",J300206 = ''"
                    Kousin_sql += ",J300207 = ''"
                    Kousin_sql += ",J300208 = ''"
                    Kousin_sql += ",J300209 = ''"
                    Kousin_sql += ",J300301 = ''"
                    Kousin_sql += ",J300302 = ''"
                    Kousin_sql += ",J300303 = ''"
                    Kousin_sql += ",J300304 = ''"
                    Kousin_sql += ",J300305 = ''"
                    Kousin_sql += ",J300306 = ''"
                    Kousin_sql += ",J300307 = ''"
                    Kousin_sql += ",J300308 = ''"
                    Kousin_sql += ",J300309 = ''"
                    Kousin_sql += ",J300401 = ''"
                    Kousin_sql += ",J300402 = ''"
                    Kousin_sql += ",J300403 = ''"
                    Kousin_sql += ",J300404 = ''"
                    Kousin_sql += ",J300405 = ''"
                    Kousin_sql += ",J300406 = ''"
                    Kousin_sql += ",J300407 = ''"
                    Kousin_sql += ",J300408 = ''"
                    Kousin_sql += ",J300409 = ''"
                    Kousin_sql += ",J304001 = ''"
                    Kousin_sql += ",J304002 = ''"
                    Kousin_sql += ",J304003 = ''"
                    Kousin_sql += ",J304004 = ''"
                    Kousin_sql += ",J304005 = ''"
                    Kousin_sql += ",J304006 = ''"
                    Kousin_sql += ",J304007 = ''"
                    Kousin_sql += ",J304008 = ''"
                    Kousin_sql += ",J304009 = ''"
                    Kousin_sql += ",J304101 =  " & 0
                    Kousin_sql += ",J304102 =  " & 0
                    Kousin_sql += ",J304103 =  " & 0
                    Kousin_sql += ",J304104 =  " & 0
                    Kousin_sql += ",J304105 =  " & 0
                    Kousin_sql += ",J304106 =  " & 0
                    Kousin_sql += ",J304107 =  " & 0
                    Kousin_sql += ",J304108 =  " & 0
                    Kousin_sql += ",J304109 =  " & 0
                    Kousin_sql += ",J304401 =  " & 0
                    Kousin_sql += ",J304402 =  " & 0
                    Kousin_sql += ",J304403 =  " & 0
                    Kousin_sql += ",J304404 =  " & 0
                    Kousin_sql += ",J304405 =  " & 0
                    Kousin_sql += ",J304406 =  " & 0
                    Kousin_sql += ",J304407 =  " & 0
                    Kousin_sql += ",J304408 =  " & 0
                    Kousin_sql += ",J304409 =  " & 0
                    Kousin_sql += ",J304501 =  " & 0
                    Kousin_sql += ",J304502 =  " & 0
                    Kousin_sql += ",J304503 =  " & 0
                    Kousin_sql += ",J304504 =  " & 0
                    Kousin_sql += ",J304505 =  " & 0
                    Kousin_sql += ",J304506 =  " & 0
                    Kousin_sql += ",J304507 =  " & 0
                    Kousin_sql += ",J304508 =  " & 0
                    Kousin_sql += ",J304509 =  " & 0

                    ' PKSEQ is taken from the row just read and inserted unquoted, so the
                    ' statement touches only rows with that key value.
                    Kousin_sql += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"

                    db.ExecuteSql(Kousin_sql)

                End While
            End If

            ' Reached only when every UPDATE succeeded; an empty result leaves the table unchanged
            ' and still returns True.
            retflag = True
        Catch ex As Exception
            Throw New Exception("J06006更32 " + ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop completed or an exception is being rethrown.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

        Return retflag

    End Function


End Class
