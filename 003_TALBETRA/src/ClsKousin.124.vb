' Recomputes derived summary columns of JISY07001 for the current fiscal year and prefecture,
' limited to DIV 03 rows whose HCD is between 1 and 299. For each row read, two amounts are summed
' from JISY0923 through Refer2 and two groups of nine columns are added from the row itself. The
' six results are written back to that same row by PKSEQ. Each UPDATE is issued through the same
' db object while the reader from db.ExecuteSql2 is still open. The function either returns True
' once every row is processed or throws.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "総括更新"
    ''' <summary>
    ''' 総括再設定
    ''' </summary>
    Public Function J06004更51(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it whether the query
        ' succeeds or fails.
        Dim odr As OdbcDataReader = Nothing
        ' Becomes True only after the loop ends; since every exception is rethrown, the function
        ' never actually returns False.
        Dim flg As Boolean = False
        Dim cmd As String

        '------------------------------------------------------------------------
        'ＳＱＬ文作成（総括情報取得）
        '------------------------------------------------------------------------
        Dim sql As String = "select "
        ' Every column is aliased with a tb1_ prefix, and the odr("tb1_...") lookups below use
        ' those aliases, so renaming an alias here breaks the matching read.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"
        sql &= ",tb1.J2021 as tb1_J2021"
        sql &= ",tb1.J2031 as tb1_J2031"
        sql &= ",tb1.J200101 as tb1_J200101"
        sql &= ",tb1.J200102 as tb1_J200102"
        sql &= ",tb1.J200103 as tb1_J200103"
        sql &= ",tb1.J200104 as tb1_J200104"
        sql &= ",tb1.J200105 as tb1_J200105"
        sql &= ",tb1.J200106 as tb1_J200106"
        sql &= ",tb1.J200107 as tb1_J200107"
        sql &= ",tb1.J200108 as tb1_J200108"
        sql &= ",tb1.J200109 as tb1_J200109"
        sql &= ",tb1.J200201 as tb1_J200201"
        sql &= ",tb1.J200202 as tb1_J200202"
        sql &= ",tb1.J200203 as tb1_J200203"
        sql &= ",tb1.J200204 as tb1_J200204"
        sql &= ",tb1.J200205 as tb1_J200205"
        sql &= ",tb1.J200206 as tb1_J200206"
        sql &= ",tb1.J200207 as tb1_J200207"
        sql &= ",tb1.J200208 as tb1_J200208"
        sql &= ",tb1.J200209 as tb1_J200209"
        sql &= ",tb1.J200301 as tb1_J200301"
        sql &= ",tb1.J200302 as tb1_J200302"
        sql &= ",tb1.J200303 as tb1_J200303"
        sql &= ",tb1.J200304 as tb1_J200304"
        sql &= ",tb1.J200305 as tb1_J200305"
        sql &= ",tb1.J200306 as tb1_J200306"
        sql &= ",tb1.J200307 as tb1_J200307"
        sql &= ",tb1.J200308 as tb1_J200308"
        sql &= ",tb1.J200309 as tb1_J200309"
        sql &= ",tb1.J200401 as tb1_J200401"
        sql &= ",tb1.J200402 as tb1_J200402"
        sql &= ",tb1.J200403 as tb1_J200403"
        sql &= ",tb1.J200404 as tb1_J200404"
        sql &= ",tb1.J200405 as tb1_J200405"
        sql &= ",tb1.J200406 as tb1_J200406"
        sql &= ",tb1.J200407 as tb1_J200407"
        sql &= ",tb1.J200408 as tb1_J200408"
        sql &= ",tb1.J200409 as tb1_J200409"
        sql &= ",tb1.J204001 as tb1_J204001"
        sql &= ",tb1.J204002 as tb1_J204002"
        sql &= ",tb1.J204003 as tb1_J204003"
        sql &= ",tb1.J204004 as tb1_J204004"
        sql &= ",tb1.J204005 as tb1_J204005"
        sql &= ",tb1.J204006 as tb1_J204006"
        sql &= ",tb1.J204007 as tb1_J204007"
        sql &= ",tb1.J204008 as tb1_J204008"
        sql &= ",tb1.J204009 as tb1_J204009"
        sql &= ",tb1.J204101 as tb1_J204101"
        sql &= ",tb1.J204102 as tb1_J204102"
        sql &= ",tb1.J204103 as tb1_J204103"
        sql &= ",tb1.J204104 as tb1_J204104"
        sql &= ",tb1.J204105 as tb1_J204105"
        sql &= ",tb1.J204106 as tb1_J204106"
        sql &= ",tb1.J204107 as tb1_J204107"
        sql &= ",tb1.J204108 as tb1_J204108"
        sql &= ",tb1.J204109 as tb1_J204109"
        sql &= ",tb1.J204401 as tb1_J204401"
        sql &= ",tb1.J204402 as tb1_J204402"
        sql &= ",tb1.J204403 as tb1_J204403"
        sql &= ",tb1.J204404 as tb1_J204404"
        sql &= ",tb1.J204405 as tb1_J204405"
        sql &= ",tb1.J204406 as tb1_J204406"
        sql &= ",tb1.J204407 as tb1_J204407"
        sql &= ",tb1.J204408 as tb1_J204408"
        sql &= ",tb1.J204409 as tb1_J204409"
        sql &= ",tb1.J204501 as tb1_J204501"
        sql &= ",tb1.J204502 as tb1_J204502"
        sql &= ",tb1.J204503 as tb1_J204503"
        sql &= ",tb1.J204504 as tb1_J204504"
        sql &= ",tb1.J204505 as tb1_J204505"
        sql &= ",tb1.J204506 as tb1_J204506"
        sql &= ",tb1.J204507 as tb1_J204507"
        sql &= ",tb1.J204508 as tb1_J204508"
        sql &= ",tb1.J204509 as tb1_J204509"
        sql &= ",tb1.J2201 as tb1_J2201"
        sql &= ",tb1.J2205 as tb1_J2205"
        sql &= ",tb1.J2211 as tb1_J2211"
        sql &= ",tb1.J2215 as tb1_J2215"
        sql &= " from JISY07001 as tb1"
        '2019/01/08 月を条件に含めないことにした
        sql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and "
        sql &= " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " & " and "
        ' gikbn1 chooses between two branches. With 0, only the row whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' matches. With 1, the first branch becomes "1 = 0" and fails, so every HCD whose 保険者マスタ
        ' SEL is 1 matches instead. Any other value matches no rows.
        sql &= " " & "(" & "(" & "tb1.HCD" & " = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and "
        sql &= " " & " " & gikbn1.ToString() & " = 0" & ")"
        sql &= " or"
        sql &= " ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        sql &= " and  " & " " & gikbn1.ToString & "= 1)" & ")"
        sql &= " " & " and "
        ' The bounds are numeric literals, so 001 is simply 1 and both ends are inclusive; HCD 299
        ' is kept and 300 is not.
        sql &= " " & "tb1.HCD" & " " & "between 001" & " and " & "299" & " " & " and "
        sql &= " " & "tb1.DIV" & " = " & "03 "

        Try
            odr = db.ExecuteSql2(sql)
            ' When nothing matches, no UPDATE runs, but flg is still set to True below.
            If (odr.HasRows) Then
                Do Until (odr.Read() = False)
                    Dim work_ﾈﾝﾄﾞ As Date = odr("tb1_NENDO")

                    'A.事業主体から一般会計繰入金（通常分）＋一般会計繰入金（職員給与費等分（事業主体で算出））
                    Dim wK2021 As Decimal
                    ' The column arithmetic is passed to Refer2 as text, together with a filter
                    ' built from this row's NENDO, TCD and HCD, so the amount comes from the
                    ' JISY0923 record for the same year and entity. Each term subtracts its paired
                    ' column, for example J0011 minus J0015.
                    wK2021 = Refer2("JISY0923", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & odr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD"), "")

                    'B.事業主体から一般会計繰入金（保険料（税）軽減分）
                    Dim wK2031 As Decimal
                    wK2031 = Refer2("JISY0923", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & odr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & odr("tb1_TCD") & " And " & "HCD" & " = " & odr("tb1_HCD"), "")

                    '医療給付費等に要する費用(審査分)
                    Dim wtb1_J200101, wtb1_J200102, wtb1_J200103, wtb1_J200104, wtb1_J200105, wtb1_J200106, wtb1_J200107, wtb1_J200108, wtb1_J200109 As String
                    wtb1_J200101 = odr("tb1_J200101")
                    wtb1_J200102 = odr("tb1_J200102")
                    wtb1_J200103 = odr("tb1_J200103")
                    wtb1_J200104 = odr("tb1_J200104")
                    wtb1_J200105 = odr("tb1_J200105")
                    wtb1_J200106 = odr("tb1_J200106")
                    wtb1_J200107 = odr("tb1_J200107")
                    wtb1_J200108 = odr("tb1_J200108")
                    wtb1_J200109 = odr("tb1_J200109")

                    '退職者医療給付費等に要する費用
                    Dim wJ204101, wJ204102, wJ204103, wJ204104, wJ204105, wJ204106, wJ204107, wJ204108, wJ204109 As Decimal
                    ' Option Strict Off lets the Object returned by the reader convert implicitly
                    ' to Decimal. A NULL in any of these columns would fail that conversion and
                    ' surface as the wrapped exception below.
                    wJ204101 = odr("tb1_J204101")
                    wJ204102 = odr("tb1_J204102")
                    wJ204103 = odr("tb1_J204103")
                    wJ204104 = odr("tb1_J204104")
                    wJ204105 = odr("tb1_J204105")
                    wJ204106 = odr("tb1_J204106")
                    wJ204107 = odr("tb1_J204107")
                    wJ204108 = odr("tb1_J204108")
                    wJ204109 = odr("tb1_J204109")

                    '精算_拠出金
                    Dim wJ204401, wJ204402, wJ204403, wJ204404, wJ204405, wJ204406, wJ204407, wJ204408, wJ204409 As Decimal
                    wJ204401 = odr("tb1_J204401")
                    wJ204402 = odr("tb1_J204402")
                    wJ204403 = odr("tb1_J204403")
                    wJ204404 = odr("tb1_J204404")
                    wJ204405 = odr("tb1_J204405")
                    wJ204406 = odr("tb1_J204406")
                    wJ204407 = odr("tb1_J204407")
                    wJ204408 = odr("tb1_J204408")
                    wJ204409 = odr("tb1_J204409")

                    '精算_退職者医療交付金
                    Dim wJ204501, wJ204502, wJ204503, wJ204504, wJ204505, wJ204506, wJ204507, wJ204508, wJ204509 As Decimal
                    wJ204501 = odr("tb1_J204501")
                    wJ204502 = odr("tb1_J204502")
                    wJ204503 = odr("tb1_J204503")
                    wJ204504 = odr("tb1_J204504")
                    wJ204505 = odr("tb1_J204505")
                    wJ204506 = odr("tb1_J204506")
                    wJ204507 = odr("tb1_J204507")
                    wJ204508 = odr("tb1_J204508")
                    wJ204509 = odr("tb1_J204509")

                    Dim wJ204101_J204102_J204103_J204104_J204105_J204106_J204107_J204108_J204109 As Decimal
                    ' The total is kept in a variable so it can be reused in the J2211 value.
                    wJ204101_J204102_J204103_J204104_J204105_J204106_J204107_J204108_J204109 = wJ204101 + wJ204102 + wJ204103 + wJ204104 + wJ204105 + wJ204106 + wJ204107 + wJ204108 + wJ204109

                    Dim wJ204501_J204502_J204503_J204504_J204505_J204506_J204507_J204508_J204509 As Decimal
                    ' The same nine-column total for the J2045xx group, reused in the J2215 value.
                    wJ204501_J204502_J204503_J204504_J204505_J204506_J204507_J204508_J204509 = wJ204501 + wJ204502 + wJ204503 + wJ204504 + wJ204505 + wJ204506 + wJ204507 + wJ204508 + wJ204509

                    '総括更新
                    cmd = "UPDATE JISY07001 SET "
                    cmd &= " J2021 = " & " " & wK2021
                    cmd &= ",J2031 = " & " " & wK2031
                    ' This repeats the nine-term addition already stored at the top of the row's
                    ' processing, so J2201 always equals the value that feeds J2211. For example,
                    ' if J204101 to J204109 are each 10, then J2201 is 90.
                    cmd &= ",J2201 = " & " " & (wJ204101 + wJ204102 + wJ204103 + wJ204104 + wJ204105 + wJ204106 + wJ204107 + wJ204108 + wJ204109)
                    ' The same pattern for the J2045xx group, so J2205 matches the total that
                    ' feeds J2215.
                    cmd &= ",J2205 = " & " " & (wJ204501 + wJ204502 + wJ204503 + wJ204504 + wJ204505 + wJ204506 + wJ204507 + wJ204508 + wJ204509)
                    ' J2211 is A + B plus the J2041xx total. With A = 100, B = 20 and a total of
                    ' 90, J2211 is 210.
                    cmd &= ",J2211 = " & " " & (wK2021 + wK2031 + wJ204101_J204102_J204103_J204104_J204105_J204106_J204107_J204108_J204109)
                    ' J2215 uses the same A + B but adds the J2045xx total instead, so the two
                    ' columns differ only in that last term.
                    cmd &= ",J2215 = " & " " & (wK2021 + wK2031 + wJ204501_J204502_J204503_J204504_J204505_J204506_J204507_J204508_J204509)
                    ' PKSEQ targets exactly the row just read, so each pass of the loop updates
                    ' one record.
                    cmd += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"

                    ' One statement runs per row, immediately after it is built and before the
                    ' next Read.
                    db.ExecuteSql(cmd)
                Loop
            End If

            flg = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can see both where it failed and why.
            Throw New Exception("J06004更51 " & ex.Message, ex)
        Finally
            ' The reader is closed on the success path and the failure path alike.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try

        ' Reached only when no exception was raised, so the value returned here is always True.
        Return flg

    End Function
#End Region

End Class
