' Recalculates summary columns in JISY07001B for one fiscal year (NENDO) and prefecture code
' (TCD). J06006更51 selects the matching rows and handles them one at a time. For each row, it
' takes two month-end counts from JISY083 and two from JISY0832 through Refer2. It also totals the
' J1041xx/J1045xx and J2041xx/J2045xx amount columns. It then writes the results back to the same
' row, keyed by PKSEQ. The shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before
' the call, because they decide which rows are touched.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 事業所別拠出金・徴収額計算書（協会）作成
    ''' </summary>
    Public Function J06006更51(gikbn1 As Integer) As Boolean

        ' dr1 starts as Nothing so the Finally block can tell whether ExecuteSql2 ever handed back
        ' a reader before it tries to dispose one.
        Dim dr1 As OdbcDataReader = Nothing
        ' ret stays False until every row has been processed. Any failure is rethrown instead of
        ' returned, so a normal return always carries True.
        Dim ret As Boolean = False
        Dim strSQL As String = ""

        ' Every selected column is aliased with a tb1_ prefix, and the loop reads values only
        ' through those aliases. Renaming an alias here means changing the matching dr1("tb1_...")
        ' lookup as well.
        strSQL = "select "

        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' J1021 and J1031, together with J1201–J1215 further down, are the first-block columns
        ' that the per-row UPDATE overwrites. Their new values come from Refer2 and from the
        ' amount columns, not from what is selected here.
        strSQL &= ",tb1.J1021 as tb1_J1021"
        strSQL &= ",tb1.J1031 as tb1_J1031"
        ' The J1001xx group, fifteen columns, is read into String locals in the loop.
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100110 as tb1_J100110"
        strSQL &= ",tb1.J100111 as tb1_J100111"
        strSQL &= ",tb1.J100112 as tb1_J100112"
        strSQL &= ",tb1.J100113 as tb1_J100113"
        strSQL &= ",tb1.J100114 as tb1_J100114"
        strSQL &= ",tb1.J100115 as tb1_J100115"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100210 as tb1_J100210"
        strSQL &= ",tb1.J100211 as tb1_J100211"
        strSQL &= ",tb1.J100212 as tb1_J100212"
        strSQL &= ",tb1.J100213 as tb1_J100213"
        strSQL &= ",tb1.J100214 as tb1_J100214"
        strSQL &= ",tb1.J100215 as tb1_J100215"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100310 as tb1_J100310"
        strSQL &= ",tb1.J100311 as tb1_J100311"
        strSQL &= ",tb1.J100312 as tb1_J100312"
        strSQL &= ",tb1.J100313 as tb1_J100313"
        strSQL &= ",tb1.J100314 as tb1_J100314"
        strSQL &= ",tb1.J100315 as tb1_J100315"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        strSQL &= ",tb1.J100410 as tb1_J100410"
        strSQL &= ",tb1.J100411 as tb1_J100411"
        strSQL &= ",tb1.J100412 as tb1_J100412"
        strSQL &= ",tb1.J100413 as tb1_J100413"
        strSQL &= ",tb1.J100414 as tb1_J100414"
        strSQL &= ",tb1.J100415 as tb1_J100415"
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104010 as tb1_J104010"
        strSQL &= ",tb1.J104011 as tb1_J104011"
        strSQL &= ",tb1.J104012 as tb1_J104012"
        strSQL &= ",tb1.J104013 as tb1_J104013"
        strSQL &= ",tb1.J104014 as tb1_J104014"
        strSQL &= ",tb1.J104015 as tb1_J104015"
        ' The J1041xx group, fifteen columns, is summed into J1201 and forms part of J1211.
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104110 as tb1_J104110"
        strSQL &= ",tb1.J104111 as tb1_J104111"
        strSQL &= ",tb1.J104112 as tb1_J104112"
        strSQL &= ",tb1.J104113 as tb1_J104113"
        strSQL &= ",tb1.J104114 as tb1_J104114"
        strSQL &= ",tb1.J104115 as tb1_J104115"
        ' The J1044xx group is read into Decimal locals. Each one must therefore be non-NULL, or
        ' the conversion fails.
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104410 as tb1_J104410"
        strSQL &= ",tb1.J104411 as tb1_J104411"
        strSQL &= ",tb1.J104412 as tb1_J104412"
        strSQL &= ",tb1.J104413 as tb1_J104413"
        strSQL &= ",tb1.J104414 as tb1_J104414"
        strSQL &= ",tb1.J104415 as tb1_J104415"
        ' The J1045xx group, fifteen columns, is summed into J1205 and forms part of J1215.
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J104510 as tb1_J104510"
        strSQL &= ",tb1.J104511 as tb1_J104511"
        strSQL &= ",tb1.J104512 as tb1_J104512"
        strSQL &= ",tb1.J104513 as tb1_J104513"
        strSQL &= ",tb1.J104514 as tb1_J104514"
        strSQL &= ",tb1.J104515 as tb1_J104515"
        ' These are the stored totals of the first block, replaced by the UPDATE for each row.
        strSQL &= ",tb1.J1201 as tb1_J1201"
        strSQL &= ",tb1.J1205 as tb1_J1205"
        strSQL &= ",tb1.J1211 as tb1_J1211"
        strSQL &= ",tb1.J1215 as tb1_J1215"
        ' The second block mirrors the first under a J2 prefix. Each of its groups has nine
        ' numbered columns (01–09) instead of fifteen, so its sums run over nine terms.
        strSQL &= ",tb1.J2021 as tb1_J2021"
        strSQL &= ",tb1.J2031 as tb1_J2031"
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
        ' These are the stored totals of the second block, replaced by the UPDATE for each row.
        strSQL &= ",tb1.J2201 as tb1_J2201"
        strSQL &= ",tb1.J2205 as tb1_J2205"
        strSQL &= ",tb1.J2211 as tb1_J2211"
        strSQL &= ",tb1.J2215 as tb1_J2215"
        ' Only one table is read, and the UPDATE later writes back to this same table.
        strSQL &= " from JISY07001B as tb1"

        ' NENDO is compared as a quoted string, while TCD and HCD are compared unquoted. gikbn1 is
        ' placed into the SQL as a literal, so its value picks the branch inside the query. With
        ' 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1, every HCD whose 保険者マスタ row for
        ' the same TCD and HCD has SEL = 1 matches. With any other value both branches are false,
        ' nothing is selected, and the method still returns True. The literal 001 is the number 1,
        ' so HCD must lie between 1 and 299 inclusive in either mode.
        strSQL &= "  where " & "tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
             & "  and  " & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
             & "  and  ((" & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or" _
             & " ( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " _
             & " and   " & gikbn1.ToString & "= 1)) " _
             & " and  tb1.HCD between 001 and 299 "

        Try
            ' The query runs through the shared db object, which returns an OdbcDataReader that is
            ' read forward only.
            dr1 = db.ExecuteSql2(strSQL)

            Dim strSQL2 As String
            ' When no row matches, the loop is skipped and no UPDATE is issued.
            If dr1.HasRows = True Then
                ' Each row's UPDATE is built and executed before the next Read. If an exception
                ' occurs partway, the rows already handled have had their UPDATEs issued and the
                ' remaining rows have not.
                Do While dr1.Read
                    ' NENDO is converted to Date here. A value that cannot be converted throws,
                    ' which stops the whole run through the Catch below.
                    Dim y As Date = dr1("tb1_NENDO")
                    '当月末時点（本人）
                    Dim J1021 As Decimal = Refer2("JISY083", "J0011-J0015+J0071-J0075+J0171-J0175",
                                      "NENDO = " & "'" & dr1("tb1_NENDO") & "'" & " And " &
                                      "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                      "HCD" & " = " & dr1("tb1_HCD"), "")

                    '当月末時点（家族）
                    Dim J1031 As Decimal = Refer2("JISY083", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                                      "NENDO = " & "'" & dr1("tb1_NENDO") & "'" & " And " &
                                      "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                      "HCD" & " = " & dr1("tb1_HCD"), "")

                    Dim J100101 As String = dr1("tb1_J100101")
                    Dim J100102 As String = dr1("tb1_J100102")
                    Dim J100103 As String = dr1("tb1_J100103")
                    Dim J100104 As String = dr1("tb1_J100104")
                    Dim J100105 As String = dr1("tb1_J100105")
                    Dim J100106 As String = dr1("tb1_J100106")
                    Dim J100107 As String = dr1("tb1_J100107")
                    Dim J100108 As String = dr1("tb1_J100108")
                    Dim J100109 As String = dr1("tb1_J100109")
                    Dim J100110 As String = dr1("tb1_J100110")
                    Dim J100111 As String = dr1("tb1_J100111")
                    Dim J100112 As String = dr1("tb1_J100112")
                    Dim J100113 As String = dr1("tb1_J100113")
                    Dim J100114 As String = dr1("tb1_J100114")
                    Dim J100115 As String = dr1("tb1_J100115")

                    ' Assigning a reader value to Decimal throws on a NULL (DBNull) column. A NULL
                    ' in any of these amount fields therefore aborts the run with the wrapped
                    ' exception.
                    Dim J104101 As Decimal = dr1("tb1_J104101")
                    Dim J104102 As Decimal = dr1("tb1_J104102")
                    Dim J104103 As Decimal = dr1("tb1_J104103")
                    Dim J104104 As Decimal = dr1("tb1_J104104")
                    Dim J104105 As Decimal = dr1("tb1_J104105")
                    Dim J104106 As Decimal = dr1("tb1_J104106")
                    Dim J104107 As Decimal = dr1("tb1_J104107")
                    Dim J104108 As Decimal = dr1("tb1_J104108")
                    Dim J104109 As Decimal = dr1("tb1_J104109")
                    Dim J104110 As Decimal = dr1("tb1_J104110")
                    Dim J104111 As Decimal = dr1("tb1_J104111")
                    Dim J104112 As Decimal = dr1("tb1_J104112")
                    Dim J104113 As Decimal = dr1("tb1_J104113")
                    Dim J104114 As Decimal = dr1("tb1_J104114")
                    Dim J104115 As Decimal = dr1("tb1_J104115")

                    ' Like the other Decimal reads, each of these requires a non-NULL value in the
                    ' row.
                    Dim J104401 As Decimal = dr1("tb1_J104401")
                    Dim J104402 As Decimal = dr1("tb1_J104402")
                    Dim J104403 As Decimal = dr1("tb1_J104403")
                    Dim J104404 As Decimal = dr1("tb1_J104404")
                    Dim J104405 As Decimal = dr1("tb1_J104405")
                    Dim J104406 As Decimal = dr1("tb1_J104406")
                    Dim J104407 As Decimal = dr1("tb1_J104407")
                    Dim J104408 As Decimal = dr1("tb1_J104408")
                    Dim J104409 As Decimal = dr1("tb1_J104409")
                    Dim J104410 As Decimal = dr1("tb1_J104410")
                    Dim J104411 As Decimal = dr1("tb1_J104411")
                    Dim J104412 As Decimal = dr1("tb1_J104412")
                    Dim J104413 As Decimal = dr1("tb1_J104413")
                    Dim J104414 As Decimal = dr1("tb1_J104414")
                    Dim J104415 As Decimal = dr1("tb1_J104415")

                    ' The J1045xx values feed J4501 and the J1205 total in the same way that the
                    ' J1041xx values feed J4101 and J1201.
                    Dim J104501 As Decimal = dr1("tb1_J104501")
                    Dim J104502 As Decimal = dr1("tb1_J104502")
                    Dim J104503 As Decimal = dr1("tb1_J104503")
                    Dim J104504 As Decimal = dr1("tb1_J104504")
                    Dim J104505 As Decimal = dr1("tb1_J104505")
                    Dim J104506 As Decimal = dr1("tb1_J104506")
                    Dim J104507 As Decimal = dr1("tb1_J104507")
                    Dim J104508 As Decimal = dr1("tb1_J104508")
                    Dim J104509 As Decimal = dr1("tb1_J104509")
                    Dim J104510 As Decimal = dr1("tb1_J104510")
                    Dim J104511 As Decimal = dr1("tb1_J104511")
                    Dim J104512 As Decimal = dr1("tb1_J104512")
                    Dim J104513 As Decimal = dr1("tb1_J104513")
                    Dim J104514 As Decimal = dr1("tb1_J104514")
                    Dim J104515 As Decimal = dr1("tb1_J104515")

                    ' For example, fifteen J1041xx values of 2 each give J4101 = 30.
                    Dim J4101 As Decimal = J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109 + J104110 + J104111 + J104112 + J104113 + J104114 + J104115
                    ' J4501 is the fifteen-term total of the J1045xx group. It is used only for
                    ' J1215.
                    Dim J4501 As Decimal = J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 + J104510 + J104511 + J104512 + J104513 + J104514 + J104515

                    '当月末時点（本人）
                    Dim J2021 As Decimal = Refer2("JISY0832", "J0011-J0015+J0071-J0075+J0171-J0175",
                                      "NENDO = " & "'" & dr1("tb1_NENDO") & "'" & " And " &
                                      "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                      "HCD" & " = " & dr1("tb1_HCD"), "")

                    '当月末時点（家族）
                    Dim J2031 As Decimal = Refer2("JISY0832", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165",
                                      "NENDO = " & "'" & dr1("tb1_NENDO") & "'" & " And " &
                                      "TCD" & " = " & dr1("tb1_TCD") & " And " &
                                      "HCD" & " = " & dr1("tb1_HCD"), "")

                    ' The second block reads its string columns the same way, but only positions
                    ' 01–09 exist.
                    Dim J200101 As String = dr1("tb1_J200101")
                    Dim J200102 As String = dr1("tb1_J200102")
                    Dim J200103 As String = dr1("tb1_J200103")
                    Dim J200104 As String = dr1("tb1_J200104")
                    Dim J200105 As String = dr1("tb1_J200105")
                    Dim J200106 As String = dr1("tb1_J200106")
                    Dim J200107 As String = dr1("tb1_J200107")
                    Dim J200108 As String = dr1("tb1_J200108")
                    Dim J200109 As String = dr1("tb1_J200109")

                    ' The J2041xx values feed J4201 and the J2201 total.
                    Dim J204101 As Decimal = dr1("tb1_J204101")
                    Dim J204102 As Decimal = dr1("tb1_J204102")
                    Dim J204103 As Decimal = dr1("tb1_J204103")
                    Dim J204104 As Decimal = dr1("tb1_J204104")
                    Dim J204105 As Decimal = dr1("tb1_J204105")
                    Dim J204106 As Decimal = dr1("tb1_J204106")
                    Dim J204107 As Decimal = dr1("tb1_J204107")
                    Dim J204108 As Decimal = dr1("tb1_J204108")
                    Dim J204109 As Decimal = dr1("tb1_J204109")

                    ' These are read into Decimal locals, so each one still needs a non-NULL
                    ' value.
                    Dim J204401 As Decimal = dr1("tb1_J204401")
                    Dim J204402 As Decimal = dr1("tb1_J204402")
                    Dim J204403 As Decimal = dr1("tb1_J204403")
                    Dim J204404 As Decimal = dr1("tb1_J204404")
                    Dim J204405 As Decimal = dr1("tb1_J204405")
                    Dim J204406 As Decimal = dr1("tb1_J204406")
                    Dim J204407 As Decimal = dr1("tb1_J204407")
                    Dim J204408 As Decimal = dr1("tb1_J204408")
                    Dim J204409 As Decimal = dr1("tb1_J204409")

                    ' The J2045xx values feed J4601 and the J2205 total.
                    Dim J204501 As Decimal = dr1("tb1_J204501")
                    Dim J204502 As Decimal = dr1("tb1_J204502")
                    Dim J204503 As Decimal = dr1("tb1_J204503")
                    Dim J204504 As Decimal = dr1("tb1_J204504")
                    Dim J204505 As Decimal = dr1("tb1_J204505")
                    Dim J204506 As Decimal = dr1("tb1_J204506")
                    Dim J204507 As Decimal = dr1("tb1_J204507")
                    Dim J204508 As Decimal = dr1("tb1_J204508")
                    Dim J204509 As Decimal = dr1("tb1_J204509")

                    ' J4201 is the nine-term total of J2041xx, used for J2211.
                    Dim J4201 As Decimal = J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109
                    ' J4601 is the nine-term total of J2045xx, used for J2215.
                    Dim J4601 As Decimal = J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509

                    '更新
                    strSQL2 = "UPDATE JISY07001B" & " SET "
                    ' Each value is written into the SQL as the text form of the Decimal, with no
                    ' quotes or parameters. The Refer2 result becomes the new J1021 unchanged.
                    strSQL2 &= " " & "J1021" & " =  " & J1021
                    strSQL2 &= "," & "J1031" & " =  " & J1031
                    ' This inline sum is the same fifteen-term expression as J4101, so J1201 and
                    ' the J4101 part of J1211 stay in agreement. If one is changed, the other must
                    ' be changed to match.
                    strSQL2 &= "," & "J1201" & " =  " & (J104101 + J104102 + J104103 + J104104 + J104105 + J104106 + J104107 + J104108 + J104109 + J104110 + J104111 + J104112 + J104113 + J104114 + J104115)
                    ' This repeats J4501 inline, so J1205 equals the J4501 part of J1215.
                    strSQL2 &= "," & "J1205" & " =  " & (J104501 + J104502 + J104503 + J104504 + J104505 + J104506 + J104507 + J104508 + J104509 + J104510 + J104511 + J104512 + J104513 + J104514 + J104515)
                    ' For example, J1021 = 10, J1031 = 5 and J4101 = 30 give J1211 = 45.
                    strSQL2 &= "," & "J1211" & " =  " & (J1021 + J1031 + J4101)
                    ' J1215 adds the same two Refer2 counts to the J1045xx total. Using the
                    ' example above with J4501 = 12, J1215 = 27.
                    strSQL2 &= "," & "J1215" & " =  " & (J1021 + J1031 + J4501)

                    ' The second-block counts come from JISY0832 using the same column expressions
                    ' and filter as the first block.
                    strSQL2 &= "," & "J2021" & " =  " & J2021
                    strSQL2 &= "," & "J2031" & " =  " & J2031

                    ' This nine-term sum equals J4201 and becomes J2201.
                    strSQL2 &= "," & "J2201" & " =  " & (J204101 + J204102 + J204103 + J204104 + J204105 + J204106 + J204107 + J204108 + J204109)
                    ' This nine-term sum equals J4601 and becomes J2205.
                    strSQL2 &= "," & "J2205" & " =  " & (J204501 + J204502 + J204503 + J204504 + J204505 + J204506 + J204507 + J204508 + J204509)
                    ' For example, J2021 = 4, J2031 = 1 and J4201 = 9 give J2211 = 14.
                    strSQL2 &= "," & "J2211" & " =  " & (J2021 + J2031 + J4201)
                    ' J2215 is built the same way as J2211, but uses J4601 in place of J4201.
                    strSQL2 &= "," & "J2215" & " =  " & (J2021 + J2031 + J4601)

                    ' PKSEQ of the row just read identifies the single row to update, so each
                    ' UPDATE changes only the row it was computed from.
                    strSQL2 += (" where PKSEQ = " & dr1("tb1_PKSEQ") & ";")
                    ' The UPDATE runs through db.ExecuteSql while dr1 is still open and positioned
                    ' on the current row.
                    db.ExecuteSql(strSQL2)

                Loop
            End If

            ' This is reached only after every selected row has been read and its UPDATE executed.
            ret = True
            ' Exit Try leaves the block through Finally, so the reader is disposed before the
            ' method returns.
            Exit Try

        Catch ex As Exception
            ' The original message is prefixed with the method name, and the original exception is
            ' kept as the inner exception, so callers see failures as exceptions rather than as a
            ' False result.
            Throw New Exception("J06006更51 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, whenever ExecuteSql2 has
            ' returned one.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If
        End Try

        ' When control reaches this line, ret has been set to True, because every failure path
        ' throws instead.
        Return ret

    End Function


End Class
