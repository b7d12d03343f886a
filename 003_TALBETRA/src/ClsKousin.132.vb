' Copies per-division figures from JISY08F41A into JISY07002A by way of the JISY07WK work table.
' J06005更41 empties the work table and refills it with one row per qualifying source division,
' folding in the division 18 higher. J06005更33 then joins the work table back to JISY07002A on
' NENDO, TCD and HCD and writes each work row into the column set numbered by its DIV, so it only
' sees what 更41 last left there. Both scope rows by gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the
' gikbn1 mode, and build every statement as SQL text run through db.
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Writes work-table values into JISY07002A rows that share the same NENDO, TCD and HCD. Only
    ''' work rows with DIV of 9 or less are joined, so any DIV 10 to 18 rows left by J06005更41 are
    ''' not written here.
    ''' </summary>
    Public Function J06005更33(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        J06005更33 = False

        Dim SQL As String = "select "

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

        SQL &= ",tb2.DIV as tb2_DIV"
        SQL &= ",tb2.J0001 as tb2_J0001"
        SQL &= ",tb2.J0002 as tb2_J0002"
        SQL &= ",tb2.J0003 as tb2_J0003"
        SQL &= ",tb2.J0004 as tb2_J0004"
        SQL &= ",tb2.J0040 as tb2_J0040"
        SQL &= ",tb2.J0041 as tb2_J0041"
        SQL &= ",tb2.J0044 as tb2_J0044"

        SQL &= " from JISY07002A as tb1"
        SQL &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is placed in the SQL as a literal so the database picks the branch. With gikbn1 =
        ' 0 the text reads "(HCD = n and 0 = 0) or (SEL ... = 1 and 0= 1)", limiting rows to the
        ' single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. With 1, every insurer whose 保険者マスタ SEL is 1 is taken
        ' instead. Any other value makes both branches false and selects nothing.
        SQL &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0" & ") or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1" & ")" & ")" & " and " & " tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 9"

        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows Then
                While dr.Read()
                    Dim div As Integer
                    ' DIV picks the target column suffix through "d2". For example, DIV 3 gives
                    ' "03", so J0001 lands in J300103 and J0041 lands in J304103.
                    div = dr.Item("tb2_DIV")
                    SQL = "UPDATE JISY07002A SET "
                    SQL += " J3001" & div.ToString("d2") & "=" & SqlTextQuotedStr(dr.Item("tb2_J0001"))
                    SQL += ",J3002" & div.ToString("d2") & "=" & SqlTextQuotedStr(dr.Item("tb2_J0002"))
                    SQL += ",J3003" & div.ToString("d2") & "=" & SqlTextQuotedStr(dr.Item("tb2_J0003"))
                    SQL += ",J3004" & div.ToString("d2") & "=" & SqlTextQuotedStr(dr.Item("tb2_J0004"))
                    SQL += ",J3040" & div.ToString("d2") & "=" & SqlTextQuotedStr(dr.Item("tb2_J0040"))
                    ' J0041 and J0044 go in unquoted because they are numeric. A null value here
                    ' would leave an empty term and break the UPDATE.
                    SQL += ",J3041" & div.ToString("d2") & "=" & dr.Item("tb2_J0041")
                    SQL += ",J3044" & div.ToString("d2") & "=" & dr.Item("tb2_J0044")
                    ' J3045nn is J0041 times J0044, passed through cm.Round with arguments 0 and
                    ' 1, then formatted with no decimals. For example, 120 × 3 = 360 writes 360.
                    SQL += ",J3045" & div.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(dr.Item("tb2_J0041") * dr.Item("tb2_J0044"), 0, 1))
                    ' The join is not on DIV, so one JISY07002A row receives one UPDATE per
                    ' matching work-table division. Each UPDATE touches only its own column set.
                    SQL += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(SQL)
                End While
            End If

            J06005更33 = True

        Catch ex As Exception
            ' Failures are rethrown with the method name prepended, so callers see an exception
            ' rather than a False result.
            Throw New Exception("J06005更33 " & ex.Message, ex)
        Finally
            ' Disposed in Finally so the reader is released whether the loop finishes or throws.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from JISY08F41A for the current scope, one row per source division from 1
    ''' to 18. Each row carries the division's own net amount plus that of the division 18 higher.
    ''' </summary>
    Public Function J06005更41(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        J06005更41 = False

        ' The work table is cleared first so rows from an earlier run or scope cannot reach
        ' J06005更33. This happens before the Try, so a failure here is not wrapped with the method
        ' name.
        db.ExecuteSql("Delete From JISY07WK")

        Dim SQL As String = "select "

        SQL &= " tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        SQL &= ",tb1.TCD as tb1_TCD"
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"

        SQL &= ",tb1.J0001 as tb1_J0001"
        SQL &= ",tb1.J0002 as tb1_J0002"
        SQL &= ",tb1.J0003 as tb1_J0003"
        SQL &= ",tb1.J0004 as tb1_J0004"
        SQL &= ",tb1.J0010 as tb1_J0010"
        SQL &= ",tb1.J0011 as tb1_J0011"
        SQL &= ",tb1.J0014 as tb1_J0014"
        SQL &= ",tb1.J0017 as tb1_J0017"

        SQL &= " from JISY08F41A as tb1"
        ' Besides the shared gikbn1 scope, a row needs a non-empty J0010, HCD from 1 to 299 and
        ' DIV from 1 to 18. It also needs a nonzero J0011 on itself or on its DIV+18 row. That
        ' lets a division with J0011 = 0 still qualify when its paired row holds an amount.
        SQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0" & ") or " & "( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1" & ")" & ")" & " " & " and  tb1.J0010<>'' " & " and  tb1.HCD between 001 and 299 " & " and  tb1.DIV between 01 and 18 " & " and  " & "(tb1.J0011<>0 " & " or  " & "( " & "(select J0011 from JISY08F41A where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+18" & ") <>0)) "
        Try
            dr = db.ExecuteSql2(SQL)
            If dr.HasRows Then
                While dr.Read()
                    SQL = "insert into JISY07WK("
                    SQL += "  NENDO"
                    SQL += " ,TUKI"
                    SQL += " ,TCD"
                    SQL += " ,HCD"
                    SQL += " ,DIV"
                    SQL += " ,CHKKEY"
                    SQL += " ,J0001"
                    SQL += " ,J0002"
                    SQL += " ,J0003"
                    SQL += " ,J0004"
                    SQL += " ,J0040"
                    SQL += " ,J0041"
                    SQL += " ,J0042"
                    SQL += " ,J0044"
                    SQL += " ,J0045"
                    SQL += ")"
                    SQL += " values("
                    SQL += " " & SqlTextQuotedStr(dr.Item("tb1_NENDO"))
                    ' TUKI is the only column written as null when empty. The other SqlTextQuotedStr values
                    ' fail on null, since DBNull does not convert to String.
                    SQL += "," + IIf(IsDBNull(dr.Item("tb1_TUKI")) = True, "null", SqlTextQuotedStr(dr.Item("tb1_TUKI").ToString))
                    SQL += "," & dr.Item("tb1_TCD").ToString
                    SQL += "," & dr.Item("tb1_HCD").ToString
                    SQL += "," & dr.Item("tb1_DIV").ToString
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_CHKKEY"))
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_J0001"))
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_J0002"))
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_J0003"))
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_J0004"))
                    SQL += "," & SqlTextQuotedStr(dr.Item("tb1_J0010"))
                    ' J0041 is this row's J0011 minus J0014, plus what Refer2 returns for
                    ' J0011-J0014 on the row whose DIV is 18 higher. Because & binds looser than
                    ' +, the condition becomes "DIV = 21" for DIV 3. For example, 1000 − 200 plus
                    ' a paired 300 gives 1100.
                    SQL += "," & (dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F41A", "J0011-J0014", "NENDO = " & SqlTextQuotedStr(dr("tb1_NENDO").ToString) & " And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "")).ToString
                    ' J0042 is always stored as 0.
                    SQL += ",0"
                    ' J0017 is copied into J0044, which J06005更33 multiplies with J0041.
                    SQL += "," & dr.Item("tb1_J0017").ToString
                    ' J0045 starts at 0. J06005更33 computes the product itself rather than reading
                    ' this column.
                    SQL += ",0"
                    SQL += ");"
                    db.ExecuteSql(SQL)
                End While
            End If

            J06005更41 = True

        Catch ex As Exception
            Throw New Exception("J06005更41 " & ex.Message, ex)
        Finally
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Wraps text in single quotes and doubles any embedded quote. For example, O'Neil becomes
    ''' 'O''Neil'. Replace is called directly on value, so a Nothing argument throws.
    ''' </summary>
    Private Shared Function SqlTextQuotedStr(value As String) As String
        Return "'" & value.Replace("'", "''") & "'"
    End Function

End Class
