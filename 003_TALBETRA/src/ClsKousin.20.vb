' Rebuilds the work table JISY07WK from rows of JISY08F221 for one NENDO and TCD. The table is
' emptied first. One reader then streams the matching source rows, and each row becomes a single
' INSERT run through db while the reader is still open. Per-row totals come from Refer2 lookups
' against JISY08KF721 and JISY08F221, which pair each row's DIV with the row at DIV+30. The
' function either returns True or throws.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '保険者入力値(JISY08F221)からリスト用ワーク(JISY07WK)へ更新
    Public Function J060112更21(gikbn1 As Integer) As Boolean
        Dim odrT As Odbc.OdbcDataReader = Nothing
        Dim r As Boolean = False
        Dim sql As String

        ' This runs before the Try, so the table is cleared even if the select later fails, and an
        ' error here is not prefixed with the method name.
        db.ExecuteSql("Delete From JISY07WK")

        sql = "select "
        sql &= " tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J0001 as tb1_J0001"
        sql &= ",tb1.J0002 as tb1_J0002"
        sql &= ",tb1.J0003 as tb1_J0003"
        sql &= ",tb1.J0004 as tb1_J0004"
        sql &= ",tb1.J0010 as tb1_J0010"
        sql &= ",tb1.J0017 as tb1_J0017"
        sql &= ",tb1.J0011 as tb1_J0011"
        sql &= ",tb1.J0014 as tb1_J0014"
        sql &= " from JISY08F221 as tb1"
        ' gﾈﾝﾄﾞ is quoted as text, while gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and the HCD values are written unquoted as
        ' numbers.
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'"
        sql &= " " & " and " & " "
        sql &= "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        sql &= " " & " and " & " "
        ' gikbn1 is written into the SQL as a literal, so at most one branch can hold. With 0,
        ' only the single HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken; with 1, every HCD whose 保険者マスタ row has SEL =
        ' 1 is taken. Any other value makes both branches false, so nothing is inserted.
        sql &= "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " " & " " & gikbn1.ToString & " = 0)"
        sql &= " or "
        sql &= "( " & "(select " & "SEL" & " from " & "保険者マスタ" & " where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & " "
        sql &= " " & gikbn1.ToString & "= 1))"
        sql &= " " & " and " & " "
        sql &= "tb1.J0010<>''"
        sql &= " " & " and " & " "
        ' Only DIV 1 to 30 are read; a DIV above 30 is reached only as the partner at DIV+30, e.g.
        ' DIV 5 pairs with DIV 35.
        sql &= "tb1.HCD between 300 and 887"
        sql &= " " & " and " & " "
        sql &= "tb1.DIV between 01 and 30"
        sql &= " " & " and " & " "
        ' A row is kept when its own J0011 is nonzero or its DIV+30 partner's J0011 is nonzero, so
        ' a row with J0011 = 0 still appears if its partner has a value.
        sql &= "(tb1.J0011<>0 "
        sql &= " or " & " "
        sql &= "( " & "(select " & "J0011" & " from " & "JISY08F221" & " where " & " NENDO = tb1.NENDO " & " and " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD " & " and " & " DIV = tb1.DIV+30)" & " <>0)) "

        Try
            ' The reader stays open while the inserts and Refer2 lookups inside the loop run on
            ' db.
            odrT = db.ExecuteSql2(sql)
            If odrT.HasRows Then
                While odrT.Read
                    sql = "insert into JISY07WK("
                    sql &= "  NENDO"
                    sql &= " ,TUKI"
                    sql &= " ,TCD"
                    sql &= " ,HCD"
                    sql &= " ,DIV"
                    sql &= " ,CHKKEY"
                    sql &= " ,J0001"
                    sql &= " ,J0002"
                    sql &= " ,J0003"
                    sql &= " ,J0004"
                    sql &= " ,J0040"
                    sql &= " ,J0041"
                    sql &= " ,J0042"
                    sql &= " ,J0044"
                    sql &= " ,J0045"
                    sql &= " ,J0341"
                    sql &= " ,J0345"
                    sql &= " ,J0641"
                    sql &= " ,J0645"
                    sql &= " ,J0041SORT"
                    sql &= ")"
                    sql &= " values("
                    sql &= " '" & SqlText(odrT("tb1_NENDO")) & "'"
                    ' A null TUKI is inserted as SQL null, while the other text values are always
                    ' quoted.
                    sql &= "," & IIf(IsDBNull(odrT("tb1_TUKI")), "null", "'" & SqlText(odrT("tb1_TUKI")) & "'")
                    sql &= "," & odrT("tb1_TCD").ToString
                    sql &= "," & odrT("tb1_HCD").ToString
                    sql &= ",'" & SqlText(odrT("tb1_DIV")) & "'"
                    sql &= ",'" & SqlText(odrT("tb1_CHKKEY")) & "'"
                    sql &= ",'" & SqlText(odrT("tb1_J0001")) & "'"
                    sql &= ",'" & SqlText(odrT("tb1_J0002")) & "'"
                    sql &= ",'" & SqlText(odrT("tb1_J0003")) & "'"
                    sql &= ",'" & SqlText(odrT("tb1_J0004")) & "'"
                    ' Source J0010 is stored in J0040. J0041, J0341 and J0641 each add the
                    ' J0011-J0014 lookup from JISY08KF721 for DIV and DIV+30, using KBN 7214, 7215
                    ' and 7216 in turn. J0042, J0045, J0345 and J0645 are set to 0, and J0017 goes
                    ' into J0044.
                    sql &= ",'" & SqlText(odrT("tb1_J0010")) & "'"
                    ' J0041
                    sql &= "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") & " And KBN = '7214'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") + 30 & " And KBN = '7214'", "") + 0
                    ' J0042
                    sql &= ",0"
                    ' J0044
                    sql &= ",'" & odrT("tb1_J0017") + 0 & "'"
                    ' J0045
                    sql &= ",0"
                    ' J0341
                    sql &= "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") & " And KBN = '7215'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") + 30 & " And KBN = '7215'", "") + 0
                    ' J0345
                    sql &= ",0"
                    ' J0641
                    sql &= "," & Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") & " And KBN = '7216'", "") + Refer2("JISY08KF721", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") + 30 & " And KBN = '7216'", "") + 0
                    ' J0645
                    sql &= ",0"
                    ' J0041SORT
                    sql &= "," & (odrT("tb1_J0011") - odrT("tb1_J0014") + Refer2("JISY08F221", "J0011-J0014", "NENDO = '" & SqlText(odrT("tb1_NENDO")) & "' And TCD = " & odrT("tb1_TCD") & " And HCD = " & odrT("tb1_HCD") & " And DIV = " & odrT("tb1_DIV") + 30, "") + 0)
                    ' J0041SORT is this row's J0011 minus J0014 plus the Refer2 lookup of the same
                    ' difference for its DIV+30 partner in JISY08F221; for example, 100-20 with a
                    ' partner lookup of 40 gives 120.
                    sql &= ");"
                    db.ExecuteSql(sql)
                End While
            End If
            r = True
        Catch ex As Exception
            ' Any failure, including one from an insert partway through, is rethrown with the
            ' method name prefixed and the original kept as the inner exception; rows already
            ' inserted stay in JISY07WK.
            Throw New Exception("J060112更21 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure.
            If odrT IsNot Nothing Then odrT.Dispose()
        End Try

        Return r
    End Function

End Class
