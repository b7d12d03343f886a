' Recomputes the specific-treatment and meal subtotals and their combined totals on JISY07021 rows
' with DIV 00, for the current NENDO and TCD and for one insurer or for all insurers flagged SEL =
' 1. The SELECT gathers the target rows. Each row then takes treatment sums from JISY091 and
' JISY0912 through Refer2, adds up its own nine meal columns per group, and is written back by its
' PKSEQ. The second-group totals also fold in the matching DIV 02 row's meal sums. The reader is
' disposed in Finally, and any failure is rethrown with the method name prefixed.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "J06021更51"
    '2025/11/05 ADD START
    Public Function J06021更51(ByVal gikbn1 As Integer) As Boolean
        '給付費適正化システム対応　医療給付の特定診療費分

        Dim dr As OdbcDataReader = Nothing
        ' Every exception is rethrown in the Catch, so a caller gets either True or an exception,
        ' never a False return.
        Dim ret As Boolean = False

        ' Each selected column is aliased with a tb1_ prefix, and the loop reads values only by
        ' these aliases, so renaming an alias means changing the matching dr(...) lookup as well.
        Dim strsql As String = "select "
        strsql &= " tb1.PKSEQ as tb1_PKSEQ"
        strsql &= ",tb1.NENDO as tb1_NENDO"
        strsql &= ",tb1.TUKI as tb1_TUKI"
        strsql &= ",tb1.TCD as tb1_TCD"
        strsql &= ",tb1.HCD as tb1_HCD"
        strsql &= ",tb1.DIV as tb1_DIV"
        strsql &= ",tb1.CHKKEY as tb1_CHKKEY"

        strsql &= ",tb1.J1021 as tb1_J1021"
        strsql &= ",tb1.J1031 as tb1_J1031"
        strsql &= ",tb1.J100101 as tb1_J100101"
        strsql &= ",tb1.J100102 as tb1_J100102"
        strsql &= ",tb1.J100103 as tb1_J100103"
        strsql &= ",tb1.J100104 as tb1_J100104"
        strsql &= ",tb1.J100105 as tb1_J100105"
        strsql &= ",tb1.J100106 as tb1_J100106"
        strsql &= ",tb1.J100107 as tb1_J100107"
        strsql &= ",tb1.J100108 as tb1_J100108"
        strsql &= ",tb1.J100109 as tb1_J100109"
        strsql &= ",tb1.J100201 as tb1_J100201"
        strsql &= ",tb1.J100202 as tb1_J100202"
        strsql &= ",tb1.J100203 as tb1_J100203"
        strsql &= ",tb1.J100204 as tb1_J100204"
        strsql &= ",tb1.J100205 as tb1_J100205"
        strsql &= ",tb1.J100206 as tb1_J100206"
        strsql &= ",tb1.J100207 as tb1_J100207"
        strsql &= ",tb1.J100208 as tb1_J100208"
        strsql &= ",tb1.J100209 as tb1_J100209"
        strsql &= ",tb1.J100301 as tb1_J100301"
        strsql &= ",tb1.J100302 as tb1_J100302"
        strsql &= ",tb1.J100303 as tb1_J100303"
        strsql &= ",tb1.J100304 as tb1_J100304"
        strsql &= ",tb1.J100305 as tb1_J100305"
        strsql &= ",tb1.J100306 as tb1_J100306"
        strsql &= ",tb1.J100307 as tb1_J100307"
        strsql &= ",tb1.J100308 as tb1_J100308"
        strsql &= ",tb1.J100309 as tb1_J100309"
        strsql &= ",tb1.J100401 as tb1_J100401"
        strsql &= ",tb1.J100402 as tb1_J100402"
        strsql &= ",tb1.J100403 as tb1_J100403"
        strsql &= ",tb1.J100404 as tb1_J100404"
        strsql &= ",tb1.J100405 as tb1_J100405"
        strsql &= ",tb1.J100406 as tb1_J100406"
        strsql &= ",tb1.J100407 as tb1_J100407"
        strsql &= ",tb1.J100408 as tb1_J100408"
        strsql &= ",tb1.J100409 as tb1_J100409"
        strsql &= ",tb1.J104001 as tb1_J104001" '2025/10/06
        strsql &= ",tb1.J104002 as tb1_J104002"
        strsql &= ",tb1.J104003 as tb1_J104003"
        strsql &= ",tb1.J104004 as tb1_J104004"
        strsql &= ",tb1.J104005 as tb1_J104005"
        strsql &= ",tb1.J104006 as tb1_J104006"
        strsql &= ",tb1.J104007 as tb1_J104007"
        strsql &= ",tb1.J104008 as tb1_J104008"
        strsql &= ",tb1.J104009 as tb1_J104009"
        strsql &= ",tb1.J104101 as tb1_J104101"
        strsql &= ",tb1.J104102 as tb1_J104102"
        strsql &= ",tb1.J104103 as tb1_J104103"
        strsql &= ",tb1.J104104 as tb1_J104104"
        strsql &= ",tb1.J104105 as tb1_J104105"
        strsql &= ",tb1.J104106 as tb1_J104106"
        strsql &= ",tb1.J104107 as tb1_J104107"
        strsql &= ",tb1.J104108 as tb1_J104108"
        strsql &= ",tb1.J104109 as tb1_J104109"
        strsql &= ",tb1.J104401 as tb1_J104401" '2025/10/06
        strsql &= ",tb1.J104402 as tb1_J104402"
        strsql &= ",tb1.J104403 as tb1_J104403"
        strsql &= ",tb1.J104404 as tb1_J104404"
        strsql &= ",tb1.J104405 as tb1_J104405"
        strsql &= ",tb1.J104406 as tb1_J104406"
        strsql &= ",tb1.J104407 as tb1_J104407"
        strsql &= ",tb1.J104408 as tb1_J104408"
        strsql &= ",tb1.J104409 as tb1_J104409"
        strsql &= ",tb1.J104501 as tb1_J104501"
        strsql &= ",tb1.J104502 as tb1_J104502"
        strsql &= ",tb1.J104503 as tb1_J104503"
        strsql &= ",tb1.J104504 as tb1_J104504"
        strsql &= ",tb1.J104505 as tb1_J104505"
        strsql &= ",tb1.J104506 as tb1_J104506"
        strsql &= ",tb1.J104507 as tb1_J104507"
        strsql &= ",tb1.J104508 as tb1_J104508"
        strsql &= ",tb1.J104509 as tb1_J104509"
        strsql &= ",tb1.J1201 as tb1_J1201"
        strsql &= ",tb1.J1205 as tb1_J1205"
        strsql &= ",tb1.J1211 as tb1_J1211"
        strsql &= ",tb1.J1215 as tb1_J1215"
        strsql &= ",tb1.J2021 as tb1_J2021"
        strsql &= ",tb1.J2031 as tb1_J2031"
        strsql &= ",tb1.J200101 as tb1_J200101"
        strsql &= ",tb1.J200102 as tb1_J200102"
        strsql &= ",tb1.J200103 as tb1_J200103"
        strsql &= ",tb1.J200104 as tb1_J200104"
        strsql &= ",tb1.J200105 as tb1_J200105"
        strsql &= ",tb1.J200106 as tb1_J200106"
        strsql &= ",tb1.J200107 as tb1_J200107"
        strsql &= ",tb1.J200108 as tb1_J200108"
        strsql &= ",tb1.J200109 as tb1_J200109"
        strsql &= ",tb1.J200201 as tb1_J200201"
        strsql &= ",tb1.J200202 as tb1_J200202"
        strsql &= ",tb1.J200203 as tb1_J200203"
        strsql &= ",tb1.J200204 as tb1_J200204"
        strsql &= ",tb1.J200205 as tb1_J200205"
        strsql &= ",tb1.J200206 as tb1_J200206"
        strsql &= ",tb1.J200207 as tb1_J200207"
        strsql &= ",tb1.J200208 as tb1_J200208"
        strsql &= ",tb1.J200209 as tb1_J200209"
        strsql &= ",tb1.J200301 as tb1_J200301"
        strsql &= ",tb1.J200302 as tb1_J200302"
        strsql &= ",tb1.J200303 as tb1_J200303"
        strsql &= ",tb1.J200304 as tb1_J200304"
        strsql &= ",tb1.J200305 as tb1_J200305"
        strsql &= ",tb1.J200306 as tb1_J200306"
        strsql &= ",tb1.J200307 as tb1_J200307"
        strsql &= ",tb1.J200308 as tb1_J200308"
        strsql &= ",tb1.J200309 as tb1_J200309"
        strsql &= ",tb1.J200401 as tb1_J200401"
        strsql &= ",tb1.J200402 as tb1_J200402"
        strsql &= ",tb1.J200403 as tb1_J200403"
        strsql &= ",tb1.J200404 as tb1_J200404"
        strsql &= ",tb1.J200405 as tb1_J200405"
        strsql &= ",tb1.J200406 as tb1_J200406"
        strsql &= ",tb1.J200407 as tb1_J200407"
        strsql &= ",tb1.J200408 as tb1_J200408"
        strsql &= ",tb1.J200409 as tb1_J200409"
        strsql &= ",tb1.J204001 as tb1_J204001" '2025/10/06
        strsql &= ",tb1.J204002 as tb1_J204002"
        strsql &= ",tb1.J204003 as tb1_J204003"
        strsql &= ",tb1.J204004 as tb1_J204004"
        strsql &= ",tb1.J204005 as tb1_J204005"
        strsql &= ",tb1.J204006 as tb1_J204006"
        strsql &= ",tb1.J204007 as tb1_J204007"
        strsql &= ",tb1.J204008 as tb1_J204008"
        strsql &= ",tb1.J204009 as tb1_J204009"
        strsql &= ",tb1.J204101 as tb1_J204101"
        strsql &= ",tb1.J204102 as tb1_J204102"
        strsql &= ",tb1.J204103 as tb1_J204103"
        strsql &= ",tb1.J204104 as tb1_J204104"
        strsql &= ",tb1.J204105 as tb1_J204105"
        strsql &= ",tb1.J204106 as tb1_J204106"
        strsql &= ",tb1.J204107 as tb1_J204107"
        strsql &= ",tb1.J204108 as tb1_J204108"
        strsql &= ",tb1.J204109 as tb1_J204109"
        strsql &= ",tb1.J204401 as tb1_J204401" '2025/10/06
        strsql &= ",tb1.J204402 as tb1_J204402"
        strsql &= ",tb1.J204403 as tb1_J204403"
        strsql &= ",tb1.J204404 as tb1_J204404"
        strsql &= ",tb1.J204405 as tb1_J204405"
        strsql &= ",tb1.J204406 as tb1_J204406"
        strsql &= ",tb1.J204407 as tb1_J204407"
        strsql &= ",tb1.J204408 as tb1_J204408"
        strsql &= ",tb1.J204409 as tb1_J204409"
        strsql &= ",tb1.J204501 as tb1_J204501"
        strsql &= ",tb1.J204502 as tb1_J204502"
        strsql &= ",tb1.J204503 as tb1_J204503"
        strsql &= ",tb1.J204504 as tb1_J204504"
        strsql &= ",tb1.J204505 as tb1_J204505"
        strsql &= ",tb1.J204506 as tb1_J204506"
        strsql &= ",tb1.J204507 as tb1_J204507"
        strsql &= ",tb1.J204508 as tb1_J204508"
        strsql &= ",tb1.J204509 as tb1_J204509"
        strsql &= ",tb1.J2201 as tb1_J2201"
        strsql &= ",tb1.J2205 as tb1_J2205"
        strsql &= ",tb1.J2211 as tb1_J2211"
        strsql &= ",tb1.J2215 as tb1_J2215"
        strsql &= " from JISY07021 as tb1"

        ' NENDO is compared as a quoted string literal while TCD and HCD are compared as bare
        ' numbers, and all three come from shared members (gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ)
        ' that must be set before the call.
        strsql &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strsql &= " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is spliced into the SQL as a constant, so it picks a branch. With 0, "0 = 0"
        ' holds and only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, only rows whose insurer has SEL = 1
        ' in 保険者マスタ match. Any other value matches no row. The scalar subquery must find at most
        ' one 保険者マスタ row per TCD/HCD.
        strsql &= " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" & "  = 1 " & " and   " & gikbn1.ToString & "= 1))"
        strsql &= " "
        ' BETWEEN is inclusive, so HCD 300 and 887 are both processed, in either gikbn1 mode.
        strsql &= " and  tb1.HCD between 300 and 887 " '給付費適正化システム対応 2025/10/06 
        ' Only DIV 00 rows are rewritten here. DIV 02 rows are read later through Refer2 to add
        ' their J2201/J2205 into this row's J2211/J2215.
        strsql &= " and  tb1.DIV = " & "00 "

        Try
            'SQL文実行
            dr = db.ExecuteSql2(strsql)

            ' With no matching rows nothing is updated, and the function still returns True.
            If dr.HasRows = True Then

                While dr.Read

                    ' Assigning the object value to a Date converts NENDO implicitly, so a value
                    ' that cannot convert raises an error that the Catch rethrows. The Refer2
                    ' calls that follow each get a table, a column expression and a condition
                    ' built from this row's NENDO, TCD and HCD, and their results are used as
                    ' Decimal amounts.
                    Dim d11 As Date = dr("tb1_NENDO")

                    '２号：特定診療費　　適正化更新
                    Dim S_J1021 As Decimal = Refer2("JISY091", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    '３号：特定診療費　　適正化更新
                    Dim S_J1031 As Decimal = Refer2("JISY091", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    '２号：食事　　適正化更新
                    Dim j104101 As Decimal = dr("tb1_J104101")
                    Dim j104102 As Decimal = dr("tb1_J104102")
                    Dim j104103 As Decimal = dr("tb1_J104103")
                    Dim j104104 As Decimal = dr("tb1_J104104")
                    Dim j104105 As Decimal = dr("tb1_J104105")
                    Dim j104106 As Decimal = dr("tb1_J104106")
                    Dim j104107 As Decimal = dr("tb1_J104107")
                    Dim j104108 As Decimal = dr("tb1_J104108")
                    Dim j104109 As Decimal = dr("tb1_J104109")

                    ' Like the J10410x values above, these are read by implicit conversion to
                    ' Decimal, so a DBNull in any of them raises an error and stops the whole run.
                    Dim j104501 As Decimal = dr("tb1_J104501")
                    Dim j104502 As Decimal = dr("tb1_J104502")
                    Dim j104503 As Decimal = dr("tb1_J104503")
                    Dim j104504 As Decimal = dr("tb1_J104504")
                    Dim j104505 As Decimal = dr("tb1_J104505")
                    Dim j104506 As Decimal = dr("tb1_J104506")
                    Dim j104507 As Decimal = dr("tb1_J104507")
                    Dim j104508 As Decimal = dr("tb1_J104508")
                    Dim j104509 As Decimal = dr("tb1_J104509")

                    ' The first-group meal subtotals are plain sums of nine columns each. For
                    ' example, J104101 through J104109 all at 100 give S_J1201 = 900.
                    Dim S_J1201 As Decimal = j104101 + j104102 + j104103 + j104104 + j104105 + j104106 + j104107 + j104108 + j104109
                    Dim S_J1205 As Decimal = j104501 + j104502 + j104503 + j104504 + j104505 + j104506 + j104507 + j104508 + j104509

                    '２号：特定診療費　　適正化更新
                    Dim S_J2021 As Decimal = Refer2("JISY0912", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")
                    '３号：特定診療費　　適正化更新
                    Dim S_J2031 As Decimal = Refer2("JISY0912", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = " & "'" & dr("tb1_NENDO") & "'" & " And " & "TCD" & " = " & dr("tb1_TCD") & " And " & "HCD" & " = " & dr("tb1_HCD"), "")

                    '２号：食事　　適正化更新
                    Dim j204101 As Decimal = dr("tb1_J204101")
                    Dim j204102 As Decimal = dr("tb1_J204102")
                    Dim j204103 As Decimal = dr("tb1_J204103")
                    Dim j204104 As Decimal = dr("tb1_J204104")
                    Dim j204105 As Decimal = dr("tb1_J204105")
                    Dim j204106 As Decimal = dr("tb1_J204106")
                    Dim j204107 As Decimal = dr("tb1_J204107")
                    Dim j204108 As Decimal = dr("tb1_J204108")
                    Dim j204109 As Decimal = dr("tb1_J204109")

                    ' This second group mirrors the first, except that its treatment sums
                    ' (S_J2021, S_J2031) come from JISY0912 instead of JISY091.
                    Dim j204501 As Decimal = dr("tb1_J204501")
                    Dim j204502 As Decimal = dr("tb1_J204502")
                    Dim j204503 As Decimal = dr("tb1_J204503")
                    Dim j204504 As Decimal = dr("tb1_J204504")
                    Dim j204505 As Decimal = dr("tb1_J204505")
                    Dim j204506 As Decimal = dr("tb1_J204506")
                    Dim j204507 As Decimal = dr("tb1_J204507")
                    Dim j204508 As Decimal = dr("tb1_J204508")
                    Dim j204509 As Decimal = dr("tb1_J204509")

                    ' S_J2201 and S_J2205 sum J20410x and J20450x just as S_J1201 and S_J1205 do
                    ' for the first group.
                    Dim S_J2201 As Decimal = j204101 + j204102 + j204103 + j204104 + j204105 + j204106 + j204107 + j204108 + j204109
                    Dim S_J2205 As Decimal = j204501 + j204502 + j204503 + j204504 + j204505 + j204506 + j204507 + j204508 + j204509

                    'UPDATE
                    Dim strsql2 As String = "UPDATE JISY07021 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the row's identifying columns keep their values and only the J amounts
                    ' actually change.
                    strsql2 += " NENDO =  " & "'" & dr("tb1_NENDO") & "'"
                    strsql2 += ",TCD =  " & dr("tb1_TCD")
                    strsql2 += ",HCD =  " & dr("tb1_HCD")
                    strsql2 += ",DIV =  " & dr("tb1_DIV")
                    ' CHKKEY is the only text value here whose apostrophes are doubled, so an
                    ' apostrophe inside it cannot close the SQL literal early.
                    strsql2 += ",CHKKEY =  " & "'" & dr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    strsql2 += ",J1021 =  " & S_J1021
                    strsql2 += ",J1031 =  " & S_J1031
                    strsql2 += ",J1201 =  " & S_J1201
                    strsql2 += ",J1205 =  " & S_J1205
                    ' Each combined total is both treatment sums plus one meal subtotal. For
                    ' example, S_J1021 = 1000, S_J1031 = 500 and S_J1201 = 900 give J1211 = 2400.
                    ' J1215 swaps in S_J1205.
                    strsql2 += ",J1211 =  " & (S_J1021 + S_J1031 + S_J1201)
                    strsql2 += ",J1215 =  " & (S_J1021 + S_J1031 + S_J1205)
                    strsql2 += ",J2021 =  " & S_J2021
                    strsql2 += ",J2031 =  " & S_J2031
                    strsql2 += ",J2201 =  " & S_J2201
                    strsql2 += ",J2205 =  " & S_J2205
                    ' Unlike J1211, this total also adds J2201 from the DIV 02 row with the same
                    ' NENDO, TCD and HCD, read at the moment of this call. For example, 1000 + 500
                    ' + 900 plus a DIV 02 J2201 of 300 gives J2211 = 2700. If the DIV 02 row
                    ' changes after this runs, this value is stale until the next run.
                    strsql2 += ",J2211 =  " & (S_J2021 + S_J2031 + S_J2201 + Refer2("JISY07021", "J2201", "NENDO = " & "'" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 02", ""))
                    ' Same as J2211 but with the J2205 meal subtotals from this row and from the
                    ' DIV 02 row.
                    strsql2 += ",J2215 =  " & (S_J2021 + S_J2031 + S_J2205 + Refer2("JISY07021", "J2205", "NENDO = " & "'" & dr("tb1_NENDO") & "' And TCD = " & dr("tb1_TCD") & " And HCD = " & dr("tb1_HCD") & " And DIV = 02", ""))
                    ' PKSEQ pins the update to the exact row that was read, so rows sharing
                    ' NENDO/TCD/HCD/DIV are not touched.
                    strsql2 += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' The update runs once per row before the next Read. If a later row fails, the
                    ' updates already sent for earlier rows are not undone inside this method.
                    db.ExecuteSql(strsql2)

                End While
            End If

            ' Reached only after every selected row has been updated, or when there were none.
            ret = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException for the caller.
            Throw New Exception("J06021更51 " & ex.Message, ex)

        Finally
            ' Disposing in Finally closes the reader whether the loop finishes or an exception is
            ' being rethrown. The Nothing check covers a failure before ExecuteSql2 returned a
            ' reader.
            If dr IsNot Nothing Then dr.Dispose() '2023/04/03 ADD
        End Try

        ' Returns True on success; a failure has already left the method by the rethrow in the
        ' Catch.
        Return ret

    End Function
    '2025/11/05 ADD END
#End Region

End Class
