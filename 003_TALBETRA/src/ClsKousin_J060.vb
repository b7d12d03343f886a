' Derives insurer-level figures in JISY07021 from JISY09F31 for the year gﾈﾝﾄﾞ and prefecture
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, using JISY07WK as a work table, with every statement sent through db. J06021更31
' empties JISY07WK and refills it from JISY09F31 rows. J06021Z更24 counts those work rows for each
' year, prefecture and insurer and sets SEL on the matching JISY07021 rows. J06021Z更25 deletes the
' rows marked SEL = 1, and J06021Z更51 writes two nine-column totals into J2201 and J2205. 更24
' therefore needs 更31 to have filled JISY07WK first, and 更25 acts only on the SEL values that 更24
' has set.
Partial Public Class ClsKousin

    ''' <summary>
    ''' 都道府県別経由保険者別事業場集計（.適）（J06021予）
    ''' </summary>
    ''' <param name="gikbn1">現行:1,旧:0</param>
    ''' <returns>正常終了:true,エラー:false</returns>
    Public Function J06021Z更51(gikbn1 As Integer) As Boolean

        ' The reader stays Nothing until ExecuteSql2 returns, so the Finally block disposes only a
        ' reader that was actually opened.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' The loop below reads PKSEQ, NENDO, TCD, HCD, DIV, CHKKEY and the J20410x and J20450x
        ' columns of each selected row.
        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J200101 as tb1_J200101"
        strSQL &= ",tb1.J200102 as tb1_J200102"
        strSQL &= ",tb1.J200103 as tb1_J200103"
        strSQL &= ",tb1.J200104 as tb1_J200104"
        strSQL &= ",tb1.J200105 as tb1_J200105"
        strSQL &= ",tb1.J200106 as tb1_J200106"
        strSQL &= ",tb1.J200107 as tb1_J200107"
        strSQL &= ",tb1.J200108 as tb1_J200108"
        strSQL &= ",tb1.J200109 as tb1_J200109"
        strSQL &= ",tb1.J200201 as tb1_J200201"
        strSQL &= ",tb1.J200202 as tb1_J200202"
        strSQL &= ",tb1.J200203 as tb1_J200203"
        strSQL &= ",tb1.J200204 as tb1_J200204"
        strSQL &= ",tb1.J200205 as tb1_J200205"
        strSQL &= ",tb1.J200206 as tb1_J200206"
        strSQL &= ",tb1.J200207 as tb1_J200207"
        strSQL &= ",tb1.J200208 as tb1_J200208"
        strSQL &= ",tb1.J200209 as tb1_J200209"
        strSQL &= ",tb1.J200301 as tb1_J200301"
        strSQL &= ",tb1.J200302 as tb1_J200302"
        strSQL &= ",tb1.J200303 as tb1_J200303"
        strSQL &= ",tb1.J200304 as tb1_J200304"
        strSQL &= ",tb1.J200305 as tb1_J200305"
        strSQL &= ",tb1.J200306 as tb1_J200306"
        strSQL &= ",tb1.J200307 as tb1_J200307"
        strSQL &= ",tb1.J200308 as tb1_J200308"
        strSQL &= ",tb1.J200309 as tb1_J200309"
        strSQL &= ",tb1.J200401 as tb1_J200401"
        strSQL &= ",tb1.J200402 as tb1_J200402"
        strSQL &= ",tb1.J200403 as tb1_J200403"
        strSQL &= ",tb1.J200404 as tb1_J200404"
        strSQL &= ",tb1.J200405 as tb1_J200405"
        strSQL &= ",tb1.J200406 as tb1_J200406"
        strSQL &= ",tb1.J200407 as tb1_J200407"
        strSQL &= ",tb1.J200408 as tb1_J200408"
        strSQL &= ",tb1.J200409 as tb1_J200409"
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204008 as tb1_J204008"
        strSQL &= ",tb1.J204009 as tb1_J204009"
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204108 as tb1_J204108"
        strSQL &= ",tb1.J204109 as tb1_J204109"
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204408 as tb1_J204408"
        strSQL &= ",tb1.J204409 as tb1_J204409"
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J204508 as tb1_J204508"
        strSQL &= ",tb1.J204509 as tb1_J204509"
        strSQL &= ",tb1.J2201 as tb1_J2201"
        strSQL &= ",tb1.J2205 as tb1_J2205"
        strSQL &= " from JISY07021 as tb1"
        ' gikbn1 is spliced in as a literal, so at most one OR branch can hold. With 0 the filter
        ' is HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ; with 1 it is every insurer whose 保険者マスタ SEL is 1, and a missing
        ' master row gives NULL and is excluded. Any other value matches nothing and the function
        ' still returns True. Example: gikbn1 = 1 keeps HCD 305 when its master SEL is 1, but
        ' always drops HCD 900 because of the 300–887 range.
        strSQL &= "  where tb1.NENDO = " _
                & " '" & gﾈﾝﾄﾞ & "' " _
                & " and " & " tb1.TCD = " _
                & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " (" _
                & "(tb1.HCD = " _
                & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " & "  " & gikbn1.ToString & " = " & "0" & ") " _
                & "or ( " _
                & "(select SEL from 保険者マスタ" _
                & " where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & "" _
                & " and " & "  " & gikbn1.ToString & "= " & "1" & ")" _
                & ") " _
                & " and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV = 02 " _
                & ""
        ' Any failure is rethrown with the function name prefixed, so callers see either True or
        ' an exception.
        Try

            dr = db.ExecuteSql2(strSQL)

            ' An empty result skips the loop and still returns True.
            If dr.HasRows = True Then

                While dr.Read = True

                    ''データの更新
                    Dim Nendo As Date = dr("tb1_NENDO")
                    ' Each cell is converted to Decimal, so a NULL in any of these eighteen
                    ' columns raises InvalidCastException, which the Catch wraps.
                    Dim A1 As Decimal = dr("tb1_J204101")
                    Dim A2 As Decimal = dr("tb1_J204102")
                    Dim A3 As Decimal = dr("tb1_J204103")
                    Dim A4 As Decimal = dr("tb1_J204104")
                    Dim A5 As Decimal = dr("tb1_J204105")
                    Dim A6 As Decimal = dr("tb1_J204106")
                    Dim A7 As Decimal = dr("tb1_J204107")
                    Dim A8 As Decimal = dr("tb1_J204108")
                    Dim A9 As Decimal = dr("tb1_J204109")

                    Dim B1 As Decimal = dr("tb1_J204501")
                    Dim B2 As Decimal = dr("tb1_J204502")
                    Dim B3 As Decimal = dr("tb1_J204503")
                    Dim B4 As Decimal = dr("tb1_J204504")
                    Dim B5 As Decimal = dr("tb1_J204505")
                    Dim B6 As Decimal = dr("tb1_J204506")
                    Dim B7 As Decimal = dr("tb1_J204507")
                    Dim B8 As Decimal = dr("tb1_J204508")
                    Dim B9 As Decimal = dr("tb1_J204509")

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from the same row, so in effect only J2201 and J2205 change. CHKKEY has its
                    ' quotes doubled so it stays one literal.
                    strSQL = "UPDATE JISY07021 SET "

                    strSQL &= " NENDO =  " _
                           & "'" & dr("tb1_NENDO") & "'"
                    strSQL &= ",TCD =  " & dr("tb1_TCD")
                    strSQL &= ",HCD =  " & dr("tb1_HCD")
                    strSQL &= ",DIV =  " & dr("tb1_DIV")
                    strSQL &= ",CHKKEY =  " _
                           & "'" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"

                    ' Example: if A1 to A9 are 1 through 9, J2201 becomes 45. The addition happens
                    ' before the string concatenation.
                    strSQL &= ",J2201 =  " & A1 + A2 + A3 + A4 + A5 + A6 + A7 + A8 + A9
                    strSQL &= ",J2205 =  " & B1 + B2 + B3 + B4 + B5 + B6 + B7 + B8 + B9

                    ' PKSEQ limits each UPDATE to the single row that the reader is positioned on.
                    strSQL &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each row is updated by its own statement while the reader is still open.
                    db.ExecuteSql(strSQL)

                End While

            End If
            ''-正常終了-


            rtn = True

        Catch ex As Exception
            Throw New Exception("J06021Z更51 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is always released.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' 都道府県別経由保険者別事業場集計（.適）（J06021予）
    ''' </summary>    
    ''' <returns>正常終了:true,エラー:false</returns>
    Public Function J06021Z更24(gikbn1 As Integer) As Boolean

        ' The same reader pattern as J06021Z更51, disposed in Finally.
        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        Dim strSQL As String = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.SEL as tb1_SEL"
        strSQL &= " from JISY07021 as tb1"
        ' The filter is identical to J06021Z更51's, so both functions act on the same set of rows
        ' for a given gikbn1.
        strSQL &= "  where tb1.NENDO = " _
                & " '" & gﾈﾝﾄﾞ & "' " _
                & " and " & " tb1.TCD = " _
                & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " (" _
                & "(tb1.HCD = " _
                & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " & "  " & gikbn1.ToString & " = " & "0" & ") " _
                & "or ( " _
                & "(select SEL from 保険者マスタ" _
                & " where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & "" _
                & " and " & "  " & gikbn1.ToString & "= " & "1" & ")" _
                & ") " _
                & " and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV = 02 " _
                & ""
        Try

            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows = True Then

                While dr.Read = True

                    ''データの更新
                    Dim CNT As Decimal = Refer2("JISY07WK", "count(NENDO) as cnt", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    ' CNT counts JISY07WK rows with this row's NENDO, TCD and HCD, so it reflects
                    ' whatever J06021更31 last inserted.
                    strSQL = "UPDATE JISY07021 SET "
                    ' SEL becomes 1 when there are fewer than 10 work rows and 0 otherwise.
                    ' Example: CNT 9 gives 1 and CNT 10 gives 0. This threshold decides which rows
                    ' J06021Z更25 later deletes.
                    strSQL &= " SEL =  " & If(CNT < 10, 1, 0)
                    strSQL &= " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    db.ExecuteSql(strSQL)

                End While

            End If
            ''-正常終了-


            rtn = True

        Catch ex As Exception
            Throw New Exception("J06021Z更24 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' 都道府県別経由保険者別事業場集計（.適）（J06021予）
    ''' </summary>    
    ''' <returns>正常終了:true,エラー:false</returns>
    Public Function J06021Z更25(gikbn1 As Integer) As Boolean

        Dim rtn As Boolean = False

        ' The delete is limited only by year, prefecture and SEL = 1. It ignores gikbn1, HCD and
        ' DIV, so marked rows of every insurer in the prefecture are removed.
        Dim strSQL As String = "  Delete From JISY07021 as tb1 "
        strSQL &= "  where tb1.NENDO =" & "'" & gﾈﾝﾄﾞ & "' and tb1.TCD = " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ & " and tb1.SEL = 1"

        Try

            ' No reader is opened here; the Try only adds the function name to any error.
            db.ExecuteSql(strSQL)
            rtn = True

        Catch ex As Exception
            Throw New Exception("J06021Z更25 " + ex.Message, ex)
        End Try

        Return rtn

    End Function

    ''' <summary>
    ''' Rebuilds JISY07WK from the JISY09F31 rows that have either their own J0011 or the J0011 of
    ''' the row with DIV + 18 set.
    ''' </summary>
    Public Function J06021更31(ByVal gikbn1 As Integer) As Boolean

        Dim dr As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False

        ' This runs before the Try, so a failure here is not prefixed with the function name. It
        ' also empties the whole work table, not just the current year and prefecture.
        db.ExecuteSql("Delete From JISY07WK")
        Dim strSQL As String = "select "
        strSQL &= " tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL &= ",tb1.J0001 as tb1_J0001"
        strSQL &= ",tb1.J0002 as tb1_J0002"
        strSQL &= ",tb1.J0003 as tb1_J0003"
        strSQL &= ",tb1.J0004 as tb1_J0004"
        strSQL &= ",tb1.J0010 as tb1_J0010"
        strSQL &= ",tb1.J0011 as tb1_J0011"
        strSQL &= ",tb1.J0014 as tb1_J0014"
        strSQL &= ",tb1.J0017 as tb1_J0017"
        strSQL &= " from JISY09F31 as tb1"
        ' The insurer selection is the same as in the other functions. Rows also need a non-empty
        ' J0010 (NULL fails the <> test too) and DIV from 1 to 18. Finally, either their own J0011
        ' or that of the same keys at DIV + 18 must be nonzero. Example: a DIV 5 row with J0011 =
        ' 0 is kept if the DIV 23 row has J0011 = 3; if no DIV 23 row exists, the subquery yields
        ' NULL and only the row's own J0011 decides.
        strSQL &= "  where tb1.NENDO = " _
                & " '" & gﾈﾝﾄﾞ & "' " _
                & " and " & " tb1.TCD = " _
                & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " _
                & " (" _
                & "(tb1.HCD = " _
                & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and " & "  " & gikbn1.ToString & " = " & "0" & ") " _
                & "or ( " _
                & "(select SEL from 保険者マスタ" _
                & " where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD) " _
                & " = 1 " _
                & "" _
                & " and " & "  " & gikbn1.ToString & "= " & "1" & ")" _
                & ") " _
                & " and  tb1.J0010<>''" _
                & "  and  tb1.HCD between 300 and 887" _
                & "  and  tb1.DIV between 01 and 18" _
                & "  and " _
                & " (" _
                & "tb1.J0011<>0" _
                & "  or  " _
                & "( " _
                & "(select J0011 from JISY09F31" _
                & " where  NENDO = tb1.NENDO " _
                & " and  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD " _
                & " and  DIV = tb1.DIV+18) " _
                & "<>0" _
                & ")" _
                & ") " _
                & ""
        ' Each qualifying row becomes one INSERT, issued while the reader is still open.
        Try

            dr = db.ExecuteSql2(strSQL)

            If dr.HasRows = True Then

                While dr.Read = True

                    ''データの挿入
                    strSQL = "insert into JISY07WK("

                    ' Values below are matched to these columns by position. J0040 receives J0010,
                    ' J0041 the computed net figure, J0042 zero, J0044 J0017 and J0045 zero.
                    strSQL &= "  NENDO"
                    strSQL &= " ,TUKI"
                    strSQL &= " ,TCD"
                    strSQL &= " ,HCD"
                    strSQL &= " ,DIV"
                    strSQL &= " ,CHKKEY"
                    strSQL &= " ,J0001"
                    strSQL &= " ,J0002"
                    strSQL &= " ,J0003"
                    strSQL &= " ,J0004"
                    strSQL &= " ,J0040"
                    strSQL &= " ,J0041"
                    strSQL &= " ,J0042"
                    strSQL &= " ,J0044"
                    strSQL &= " ,J0045"

                    strSQL &= ")"
                    strSQL &= " values("

                    '' ''↓項目ごとで値を取得するか。↓''''''''
                    strSQL &= " " & "'" & dr("tb1_NENDO") & "'"
                    ' A NULL month is inserted as SQL null instead of a quoted string.
                    strSQL &= "," & IIf(IsDBNull(dr("tb1_TUKI")), "null", "'" & dr("tb1_TUKI") & "'")
                    strSQL &= "," & dr("tb1_TCD").ToString
                    strSQL &= "," & dr("tb1_HCD").ToString
                    ' DIV is inserted as a quoted literal, unlike TCD and HCD.
                    strSQL &= "," & "'" & dr("tb1_DIV") & "'"
                    ' Text columns have single quotes doubled so each value stays one SQL literal.
                    strSQL &= "," & "'" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"
                    strSQL &= "," & "'" & Replace(dr("tb1_J0001") & "", "'", "''") & "'"
                    strSQL &= "," & "'" & Replace(dr("tb1_J0002") & "", "'", "''") & "'"
                    strSQL &= "," & "'" & Replace(dr("tb1_J0003") & "", "'", "''") & "'"
                    strSQL &= "," & "'" & Replace(dr("tb1_J0004") & "", "'", "''") & "'"
                    strSQL &= "," & "'" & Replace(dr("tb1_J0010") & "", "'", "''") & "'"
                    ' This becomes J0041: (J0011 − J0014) of this row plus the same difference
                    ' from the DIV + 18 row, fetched through Refer2. Arithmetic binds tighter than
                    ' &, so the sum is computed before concatenation. Example: 10 − 4 here and 7 −
                    ' 2 at DIV + 18 give 11.
                    strSQL &= "," & dr("tb1_J0011") - dr("tb1_J0014") + Refer2("JISY09F31", "J0011-J0014", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD") & " And " & "DIV" & " = " & dr("tb1_DIV") + 18, "") + 0
                    strSQL &= "," & "0"
                    ' J0017 lands in the J0044 column as a quoted value.
                    strSQL &= "," & "'" & (dr("tb1_J0017") + 0) & "'"
                    strSQL &= "," & "0"

                    strSQL &= ");"

                    db.ExecuteSql(strSQL)

                    ''-正常終了-

                End While
            End If

            rtn = True

        Catch ex As Exception
            ' The function name is prefixed and the original exception is kept as the inner one.
            Throw New Exception("J06021更31 " + ex.Message, ex)
        Finally
            ' Runs on success and on failure, so the reader is always released.
            If dr IsNot Nothing Then dr.Dispose()
        End Try

        Return rtn

    End Function

End Class
