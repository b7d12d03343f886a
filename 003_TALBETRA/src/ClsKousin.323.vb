' Rebuilds the JISY07WK work table from JISY08F111 rows for the year and prefecture set on screen.
' Each qualifying row is joined with its DIV+18 partner row and with the matching JISY08F211 rows
' through Refer2. The combined J0011−J0014 amount and its J0017-weighted figure are written as one
' work row. The table is cleared first, so the work table holds only this run's results.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    Public Function J06032更31(ByVal gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sSql As String
        ' The delete runs before the Try, so the work table is emptied even when the query or an
        ' insert later fails.
        db.ExecuteSql("Delete From JISY07WK")
        sSql = "select "
        sSql = sSql & " tb1.NENDO as tb1_NENDO"
        sSql = sSql & ",tb1.TUKI as tb1_TUKI"
        sSql = sSql & ",tb1.TCD as tb1_TCD"
        sSql = sSql & ",tb1.HCD as tb1_HCD"
        sSql = sSql & ",tb1.DIV as tb1_DIV"
        sSql = sSql & ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql & ",tb1.J0001 as tb1_J0001"
        sSql = sSql & ",tb1.J0002 as tb1_J0002"
        sSql = sSql & ",tb1.J0003 as tb1_J0003"
        sSql = sSql & ",tb1.J0004 as tb1_J0004"
        sSql = sSql & ",tb1.J0010 as tb1_J0010"
        sSql = sSql & ",tb1.J0011 as tb1_J0011"
        sSql = sSql & ",tb1.J0014 as tb1_J0014"
        sSql = sSql & ",tb1.J0017 as tb1_J0017"
        sSql = sSql & " from JISY08F111 as tb1"

        '★画面の条件をWhere句に設定
        sSql = sSql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        sSql = sSql & " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal. 0 keeps only the single insurer
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; 1 keeps every insurer whose SEL in 保険者マスタ is 1; any other value matches no
        ' row.
        sSql = sSql & " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where "
        sSql = sSql & " TCD = tb1.TCD "
        sSql = sSql & " and  HCD = tb1.HCD) "
        sSql = sSql & " = " & 1 & "  and   "
        sSql = sSql & gikbn1.ToString & "= 1)) "
        sSql = sSql & " and  tb1.J0010<>'' "
        sSql = sSql & " and  tb1.HCD between 300 and 887 "
        sSql = sSql & " and  tb1.DIV between 01 and 18 "
        ' A row qualifies if J0011 is nonzero in any of four places: itself, its DIV+18 row, or
        ' the F211 rows at DIV and DIV+18. The scalar subqueries must return at most one row per
        ' key.
        sSql = sSql & " and  (tb1.J0011<>0 "
        sSql = sSql & " or  ( (select J0011 from JISY08F111 where "
        sSql = sSql & " NENDO = tb1.NENDO "
        sSql = sSql & " and  TCD = tb1.TCD "
        sSql = sSql & " and  HCD = tb1.HCD "
        sSql = sSql & " and  DIV = tb1.DIV+18) <>0) "
        sSql = sSql & " or " & " " & " (select J0011 from JISY08F211 where "
        sSql = sSql & " NENDO = tb1.NENDO "
        sSql = sSql & " and  TCD = tb1.TCD "
        sSql = sSql & " and  HCD = tb1.HCD "
        sSql = sSql & " and  DIV = tb1.DIV) <>0 "
        sSql = sSql & " or " & " " & " (select J0011 from JISY08F211 where "
        sSql = sSql & " NENDO = tb1.NENDO "
        sSql = sSql & " and  TCD = tb1.TCD "
        sSql = sSql & " and  HCD = tb1.HCD "
        sSql = sSql & " and  DIV = tb1.DIV+18) <>0) "
        Dim rtn As Decimal
        Try
            dr = db.ExecuteSql2(sSql)
            If dr.HasRows Then
                Do While dr.Read
                    ' + binds tighter than &, so dr("tb1_DIV") + 18 is added numerically before
                    ' being appended; DIV 5 looks up DIV = 23. The result is this row's
                    ' J0011−J0014 plus the same difference from its DIV+18 partner.
                    rtn = dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY08F111", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "") + 0
                    Dim k3ken1Kei As Decimal = rtn
                    ' The F211 part sums J0011−J0014 from the F211 rows at the same DIV and at
                    ' DIV+18.
                    rtn = Refer2("JISY08F211", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV"), "") + Refer2("JISY08F211", "J0011-J0014", "NENDO = '" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = " & dr("tb1_DIV") + 18, "") + 0
                    Dim k3ken2Kei As Decimal = rtn
                    Dim k3ken1Kei_k3ken2Kei As Decimal = k3ken1Kei + k3ken2Kei
                    Dim j0017 As Decimal = dr("tb1_J0017") + 0
                    ' Each subtotal is rounded separately before summing. For example, with
                    ' k3ken1Kei 90, k3ken2Kei 20 and J0017 0.3, the results are 27 + 6 = 33.
                    Dim k3ken1Kei_Kei_j0017 As Decimal = cm.Round(k3ken1Kei * j0017, 0, ClsCommon.ENM_端数処理.四捨五入)
                    Dim k3ken2Kei_Kei_j0017 As Decimal = cm.Round(k3ken2Kei * j0017, 0, ClsCommon.ENM_端数処理.四捨五入)
                    Dim k3ken1Kei_k3ken2Kei_Kei_j0017 As Decimal = k3ken1Kei_Kei_j0017 + k3ken2Kei_Kei_j0017
                    sSql = "insert into JISY07WK("
                    sSql = sSql & "  NENDO"
                    sSql = sSql & " ,TUKI"
                    sSql = sSql & " ,TCD"
                    sSql = sSql & " ,HCD"
                    sSql = sSql & " ,DIV"
                    sSql = sSql & " ,CHKKEY"
                    sSql = sSql & " ,J0001"
                    sSql = sSql & " ,J0002"
                    sSql = sSql & " ,J0003"
                    sSql = sSql & " ,J0004"
                    sSql = sSql & " ,J0040"
                    sSql = sSql & " ,J0041"
                    sSql = sSql & " ,J0042"
                    sSql = sSql & " ,J0044"
                    sSql = sSql & " ,J0045"
                    sSql = sSql & ")"
                    sSql = sSql & " values("
                    sSql = sSql & " '" & dr("tb1_NENDO") & "'"
                    ' TUKI is the only column mapped to SQL null; the other columns are quoted as
                    ' they come.
                    sSql = sSql & "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & SqlText(dr("tb1_TUKI")) & "'")
                    sSql = sSql & "," & dr("tb1_TCD").ToString
                    sSql = sSql & "," & dr("tb1_HCD").ToString
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_DIV")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_CHKKEY")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_J0001")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_J0002")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_J0003")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_J0004")) & "'"
                    sSql = sSql & "," & "'" & SqlText(dr("tb1_J0010")) & "'"
                    ' J0041 receives the unrounded total, J0042 always 0, J0044 a copy of J0017,
                    ' and J0045 the sum of the rounded weighted parts.
                    sSql = sSql & "," & "'" & k3ken1Kei_k3ken2Kei & "'"
                    sSql = sSql & "," & "0"
                    sSql = sSql & "," & "'" & dr("tb1_J0017") + 0 & "'"
                    sSql = sSql & "," & "'" & k3ken1Kei_k3ken2Kei_Kei_j0017 & "'"
                    sSql = sSql & ");"
                    db.ExecuteSql(sSql)
                Loop
            End If
            ' flg becomes True only after every row is inserted. Any error is rethrown with the
            ' method name prefixed, so the function either returns True or throws.
            flg = True
        Catch ex As Exception
            Throw New Exception("J06032更31 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure paths.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
        Return flg
    End Function

End Class
