' Builds work rows in JISY07WK for the high-cost part of the monthly self-pay breakdown, issuing
' one insert for each qualifying JISY08F21F row. Both functions read rows for year gﾈﾝﾄﾞ and
' prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and gikbn1 sets the insurer scope: 0 keeps only gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, while 1
' keeps insurers whose 保険者マスタ row has SEL = 1. Each row's J0011-J0014 is added to the same
' difference from its DIV+30 companion row, multiplied by J0017, passed through cm.Round and
' written under DIV+30. J06031Z更21 covers DIV 1-3 and 16-18 and also adds prior-year amounts from
' JISY09F21B. J06031Z更212 covers DIV 4-15 and 19-30 and sets that prior-year part to zero.
Partial Public Class ClsKousin

    '更新用パラメータ


    '*******************************************************************************
    '　機能：更新前処理　例月本人一部負担金集計内訳（高額）
    '　引数：
    '　戻値：True:正常終了、False:異常終了
    '　備考：
    '*******************************************************************************
    Function J06031Z更21(gikbn1 As Integer) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        ' False is only the starting value, because any exception is rethrown below. Callers
        ' therefore get either True or an exception.
        J06031Z更21 = False

        Dim strSQL As String

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += " from JISY08F21F as tb1"
        ' gikbn1 is written into the SQL as a literal, so only one side of the OR can hold. Rows
        ' also need a non-empty J0010, an HCD from 300 to 887, and a nonzero J0011 in at least one
        ' of four places: this row, its DIV+30 row, or the JISY09F21B rows whose DIVY7 is DIV or
        ' DIV+30. Each of these scalar subqueries must match at most one row, or the database
        ' reports an error.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.J0010<>''" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  (tb1.DIV between 01 and 03  or  tb1.DIV between 16 and 18)" _
                & "  and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F21F where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)" _
                & "  or   (select J0011 from JISY09F21B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIVY7 = tb1.DIV) <>0" _
                & "  or   (select J0011 from JISY09F21B where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIVY7 = tb1.DIV+30) <>0) "

        Try
            'レコードセットの取得
            RS = db.ExecuteSql2(strSQL)

            'レコードの取得
            If RS.HasRows Then
                ' 今回 is this row's J0011-J0014 plus the same difference that Refer2 reads from the
                ' DIV+30 row. In VB, + binds tighter than &, so DIV is raised by 30 before it is
                ' joined into the condition. For DIV 02 the lookup uses DIV = 32, and 10000-2000
                ' plus 500 gives 8500. 過年度 adds the JISY09F21B differences for DIVY7 = DIV and
                ' DIVY7 = DIV+30.
                While RS.Read
                    '今回
                    Dim i給付額 As Decimal = CDec(RS("tb1_J0011") - RS("tb1_J0014") _
                        + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & RS("tb1_NENDO") & "' And TCD = " & RS("tb1_TCD") & " And HCD = " & RS("tb1_HCD") & " And DIV = " & RS("tb1_DIV") + 30, "") _
                        + 0)
                    '過年度
                    Dim kidk As Decimal = Refer2("JISY09F21B", "J0011-J0014", "NENDO = " & "'" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIVY7" & " = " & RS("tb1_DIV"), "") _
                                        + Refer2("JISY09F21B", "J0011-J0014", "NENDO = " & "'" & RS("tb1_NENDO") & "'" & " And " & "TCD" & " = " & RS("tb1_TCD") & " And " & "HCD" & " = " & RS("tb1_HCD") & " And " & "DIVY7" & " = " & RS("tb1_DIV") + 30, "") _
                                        + 0
                    '40%
                    Dim d給付額40 As Decimal = CDec(RS("tb1_J0017") + 0)
                    ' The current-year and prior-year amounts are multiplied by J0017 separately
                    ' and each goes through cm.Round before they are added. For example, with
                    ' J0017 = 0.4, 8500 and 1000 give 3400 and 400 as the inputs to cm.Round.
                    Dim s1 As Decimal = cm.Round(i給付額 * d給付額40, 0, 1)
                    Dim s2 As Decimal = cm.Round(kidk * d給付額40, 0, 1)

                    ' The new row is keyed under DIV+30. CHKKEY is the first 15 characters of the
                    ' source key followed by that new DIV, so DIV 02 ends in 32. A CHKKEY shorter
                    ' than 15 characters makes Substring throw, and that error reaches the Catch.
                    ' Text values have apostrophes doubled, and a null TUKI becomes SQL null.
                    strSQL = "insert into JISY07WK("
                    strSQL += "  NENDO"
                    strSQL += " ,TUKI"
                    strSQL += " ,TCD"
                    strSQL += " ,HCD"
                    strSQL += " ,DIV"
                    strSQL += " ,CHKKEY"
                    strSQL += " ,J0001"
                    strSQL += " ,J0002"
                    strSQL += " ,J0003"
                    strSQL += " ,J0004"
                    strSQL += " ,J0040"
                    strSQL += " ,J0041"
                    strSQL += " ,J0042"
                    strSQL += " ,J0044"
                    strSQL += " ,J0045"
                    strSQL += ")"
                    ' Whatever the comments beside them say, the columns get these values: J0041
                    ' gets 今回+過年度, J0042 gets 0, J0044 gets J0017, and J0045 gets the sum of the
                    ' two values from cm.Round.
                    strSQL += " values("
                    '年度
                    strSQL += " '" & RS("tb1_NENDO") & "'"
                    '月
                    strSQL += "," & IIf(IsDBNull(RS("tb1_TUKI")), "null", "'" & RS("tb1_TUKI") & "'")
                    '都道府県番号
                    strSQL += "," & RS("tb1_TCD").ToString
                    '保険者番号
                    strSQL += "," & RS("tb1_HCD").ToString
                    '種別
                    strSQL += "," & "'" & RS("tb1_DIV") + 30 & "'"
                    'CHKKEY
                    strSQL += "," & "'" & RS("tb1_CHKKEY").ToString.Substring(0, 15) & RS("tb1_DIV") + 30 & "'"
                    '施設，在宅，歯科の識別
                    strSQL += "," & "'" & Replace(RS("tb1_J0001") & "", "'", "''") & "'"
                    'ブロック
                    strSQL += "," & "'" & Replace(RS("tb1_J0002") & "", "'", "''") & "'"
                    '点数表
                    strSQL += "," & "'" & Replace(RS("tb1_J0003") & "", "'", "''") & "'"
                    '適用年月
                    strSQL += "," & "'" & Replace(RS("tb1_J0004") & "", "'", "''") & "'"
                    '支給件数
                    strSQL += "," & "'" & Replace(RS("tb1_J0010") & "", "'", "''") & "'"
                    '日数回数
                    strSQL += "," & "'" & i給付額 + kidk & "'"
                    '決定点数
                    strSQL += "," & "0"
                    '割合
                    strSQL += "," & "'" & RS("tb1_J0017") + 0 & "'"
                    '給付額
                    strSQL += "," & "'" & s1 + s2 & "'"
                    strSQL += ");"

                    ' Each insert runs while the reader is still open. Rows already inserted stay
                    ' in place if a later row fails, because this method undoes nothing.
                    db.ExecuteSql(strSQL)

                End While
            End If

            ' True is set only after every selected row has been inserted. An empty result set
            ' also reaches here, with nothing written.
            J06031Z更21 = True

        Catch ex As Exception

            ' The method name is put at the front of the message, and the original exception is
            ' kept as the inner exception.
            Throw New Exception("J06031Z更21 " & ex.Message, ex)

        Finally
            ' RS is still Nothing if ExecuteSql2 threw, so the check keeps cleanup from failing.
            ' Otherwise the reader is disposed whether the loop finished or not.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

    End Function

    '*******************************************************************************
    '　機能：更新前処理　例月本人一部負担金集計内訳（高額）
    '　引数：
    '　戻値：True:正常終了、False:異常終了
    '　備考：
    '*******************************************************************************
    Function J06031Z更212(gikbn1 As Integer) As Boolean
        Dim RS As System.Data.Odbc.OdbcDataReader = Nothing
        ' Same flow as J06031Z更21, but it selects the other DIV groups and has no prior-year part.
        J06031Z更212 = False

        Dim strSQL As String

        strSQL = "select "
        strSQL += " tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J0001 as tb1_J0001"
        strSQL += ",tb1.J0002 as tb1_J0002"
        strSQL += ",tb1.J0003 as tb1_J0003"
        strSQL += ",tb1.J0004 as tb1_J0004"
        strSQL += ",tb1.J0010 as tb1_J0010"
        strSQL += ",tb1.J0011 as tb1_J0011"
        strSQL += ",tb1.J0014 as tb1_J0014"
        strSQL += ",tb1.J0017 as tb1_J0017"
        strSQL += " from JISY08F21F as tb1"
        ' This DIV range is 4-15 and 19-30. The nonzero-J0011 test here looks only at this row and
        ' its DIV+30 row in JISY08F21F, and never checks JISY09F21B.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.J0010<>''" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  (tb1.DIV between 04 and 15  or  tb1.DIV between 19 and 30)" _
                & " and  (tb1.J0011<>0  or  ( (select J0011 from JISY08F21F where  NENDO = tb1.NENDO  and  TCD = tb1.TCD  and  HCD = tb1.HCD  and  DIV = tb1.DIV+30) <>0)) "

        Try
            'レコードセットの取得
            RS = db.ExecuteSql2(strSQL)

            'レコードの取得
            If RS.HasRows Then
                ' 今回 is worked out the same way as in J06031Z更21, by adding the DIV+30 row's
                ' J0011-J0014 through Refer2. 過年度 and s2 stay 0, so J0041 holds only 今回 and J0045
                ' holds only s1. For example, 8500 with J0017 = 0.4 gives 3400 as the input to
                ' cm.Round.
                While RS.Read
                    '今回
                    Dim i給付額 As Decimal = CDec(RS("tb1_J0011") - RS("tb1_J0014") _
                        + Refer2("JISY08F21F", "J0011-J0014", "NENDO = '" & RS("tb1_NENDO") & "' And TCD = " & RS("tb1_TCD") & " And HCD = " & RS("tb1_HCD") & " And DIV = " & RS("tb1_DIV") + 30, "") _
                        + 0)
                    '過年度
                    Dim kidk As Decimal = 0
                    '40%
                    Dim d給付額40 As Decimal = CDec(RS("tb1_J0017") + 0)
                    Dim s1 As Decimal = cm.Round(i給付額 * d給付額40, 0, 1)
                    Dim s2 As Decimal = 0

                    ' The insert keeps the same column mapping and DIV+30 keying as J06031Z更21.
                    ' CHKKEY again needs at least 15 characters.
                    strSQL = "insert into JISY07WK("
                    strSQL += "  NENDO"
                    strSQL += " ,TUKI"
                    strSQL += " ,TCD"
                    strSQL += " ,HCD"
                    strSQL += " ,DIV"
                    strSQL += " ,CHKKEY"
                    strSQL += " ,J0001"
                    strSQL += " ,J0002"
                    strSQL += " ,J0003"
                    strSQL += " ,J0004"
                    strSQL += " ,J0040"
                    strSQL += " ,J0041"
                    strSQL += " ,J0042"
                    strSQL += " ,J0044"
                    strSQL += " ,J0045"
                    strSQL += ")"
                    strSQL += " values("
                    '年度
                    strSQL += " '" & RS("tb1_NENDO") & "'"
                    '月
                    strSQL += "," & IIf(IsDBNull(RS("tb1_TUKI")), "null", "'" & RS("tb1_TUKI") & "'")
                    '都道府県番号
                    strSQL += "," & RS("tb1_TCD").ToString
                    '保険者番号
                    strSQL += "," & RS("tb1_HCD").ToString
                    '種別
                    strSQL += "," & "'" & RS("tb1_DIV") + 30 & "'"
                    'CHKKEY
                    strSQL += "," & "'" & RS("tb1_CHKKEY").ToString.Substring(0, 15) & RS("tb1_DIV") + 30 & "'"
                    '施設，在宅，歯科の識別
                    strSQL += "," & "'" & Replace(RS("tb1_J0001") & "", "'", "''") & "'"
                    'ブロック
                    strSQL += "," & "'" & Replace(RS("tb1_J0002") & "", "'", "''") & "'"
                    '点数表
                    strSQL += "," & "'" & Replace(RS("tb1_J0003") & "", "'", "''") & "'"
                    '適用年月
                    strSQL += "," & "'" & Replace(RS("tb1_J0004") & "", "'", "''") & "'"
                    '支給件数
                    strSQL += "," & "'" & Replace(RS("tb1_J0010") & "", "'", "''") & "'"
                    '日数回数
                    strSQL += "," & "'" & i給付額 + kidk & "'"
                    '決定点数
                    strSQL += "," & "0"
                    '割合
                    strSQL += "," & "'" & RS("tb1_J0017") + 0 & "'"
                    '給付額
                    strSQL += "," & "'" & s1 + s2 & "'"
                    strSQL += ");"

                    ' Each row is inserted as soon as it is read. Earlier inserts are not undone
                    ' if a later one fails.
                    db.ExecuteSql(strSQL)

                End While
            End If

            J06031Z更212 = True

        Catch ex As Exception

            ' Like J06031Z更21, the error is wrapped with this method's name and the original is
            ' kept as the inner exception.
            Throw New Exception("J06031Z更212 " & ex.Message, ex)

        Finally
            ' The reader is disposed on both success and failure. The check for Nothing covers a
            ' failed ExecuteSql2 call.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try

    End Function

End Class
