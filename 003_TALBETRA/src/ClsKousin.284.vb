' Resets the monthly and error columns of selected JISY07021 rows to blanks and zeros for one year
' and one TCD. J06021Z更CL1 first reads the rows that match five conditions: the year, the TCD, an
' HCD rule chosen by its argument, an HCD range of 300 to 887, and DIV 2. It then sends one UPDATE
' per row, keyed on PKSEQ, through the same db object. The reader stays open while those updates
' run, and each update is executed before the next row is read. Any failure is rethrown with the
' function name prefixed, and the reader is disposed on every path.
Imports System.Data.Odbc
Imports TALBETRA.Ccm
Imports TALBETRA.Ccm.ClsOrg
Imports TALBETRA.Ccm.ClsTxt

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been processed, including when nothing matched; it
    ''' never returns False, because failures surface as exceptions. gikbn1 picks the HCD rule. A
    ''' value of 0 keeps only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. A value of 1 takes every HCD whose 保険者マスタ
    ''' row for the same TCD has SEL = 1. Any other value makes both branches false, so no row is
    ''' touched.
    ''' </summary>
    Public Function J06021Z更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside Try so that Finally can dispose it; it stays Nothing if the query
        ' itself throws.
        Dim rcdset As OdbcDataReader = Nothing

        Dim sql As String
        ' Each column gets an alias with a tb1_ prefix, and the loop below reads values by those
        ' alias names, so renaming an alias here needs the same change in the loop.
        sql = "select "

        ' PKSEQ identifies the row in the UPDATE's where clause, while NENDO, TCD, HCD, DIV and
        ' CHKKEY are written back unchanged in the SET list.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"
        sql &= ",tb1.NENDO as tb1_NENDO"
        sql &= ",tb1.TUKI as tb1_TUKI"
        sql &= ",tb1.TCD as tb1_TCD"
        sql &= ",tb1.HCD as tb1_HCD"
        sql &= ",tb1.DIV as tb1_DIV"
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"

        ' Each J column name is a four-digit group plus a suffix from 01 to 09; the loop resets
        ' these same groups for every matched row.
        sql &= ",tb1.J100101 as tb1_J100101"
        sql &= ",tb1.J100102 as tb1_J100102"
        sql &= ",tb1.J100103 as tb1_J100103"
        sql &= ",tb1.J100104 as tb1_J100104"
        sql &= ",tb1.J100105 as tb1_J100105"
        sql &= ",tb1.J100106 as tb1_J100106"
        sql &= ",tb1.J100107 as tb1_J100107"
        sql &= ",tb1.J100108 as tb1_J100108"
        sql &= ",tb1.J100109 as tb1_J100109"

        sql &= ",tb1.J100201 as tb1_J100201"
        sql &= ",tb1.J100202 as tb1_J100202"
        sql &= ",tb1.J100203 as tb1_J100203"
        sql &= ",tb1.J100204 as tb1_J100204"
        sql &= ",tb1.J100205 as tb1_J100205"
        sql &= ",tb1.J100206 as tb1_J100206"
        sql &= ",tb1.J100207 as tb1_J100207"
        sql &= ",tb1.J100208 as tb1_J100208"
        sql &= ",tb1.J100209 as tb1_J100209"

        sql &= ",tb1.J100301 as tb1_J100301"
        sql &= ",tb1.J100302 as tb1_J100302"
        sql &= ",tb1.J100303 as tb1_J100303"
        sql &= ",tb1.J100304 as tb1_J100304"
        sql &= ",tb1.J100305 as tb1_J100305"
        sql &= ",tb1.J100306 as tb1_J100306"
        sql &= ",tb1.J100307 as tb1_J100307"
        sql &= ",tb1.J100308 as tb1_J100308"
        sql &= ",tb1.J100309 as tb1_J100309"

        sql &= ",tb1.J100401 as tb1_J100401"
        sql &= ",tb1.J100402 as tb1_J100402"
        sql &= ",tb1.J100403 as tb1_J100403"
        sql &= ",tb1.J100404 as tb1_J100404"
        sql &= ",tb1.J100405 as tb1_J100405"
        sql &= ",tb1.J100406 as tb1_J100406"
        sql &= ",tb1.J100407 as tb1_J100407"
        sql &= ",tb1.J100408 as tb1_J100408"
        sql &= ",tb1.J100409 as tb1_J100409"

        sql &= ",tb1.J104001 as tb1_J104001"
        sql &= ",tb1.J104002 as tb1_J104002"
        sql &= ",tb1.J104003 as tb1_J104003"
        sql &= ",tb1.J104004 as tb1_J104004"
        sql &= ",tb1.J104005 as tb1_J104005"
        sql &= ",tb1.J104006 as tb1_J104006"
        sql &= ",tb1.J104007 as tb1_J104007"
        sql &= ",tb1.J104008 as tb1_J104008"
        sql &= ",tb1.J104009 as tb1_J104009"

        sql &= ",tb1.J104101 as tb1_J104101"
        sql &= ",tb1.J104102 as tb1_J104102"
        sql &= ",tb1.J104103 as tb1_J104103"
        sql &= ",tb1.J104104 as tb1_J104104"
        sql &= ",tb1.J104105 as tb1_J104105"
        sql &= ",tb1.J104106 as tb1_J104106"
        sql &= ",tb1.J104107 as tb1_J104107"
        sql &= ",tb1.J104108 as tb1_J104108"
        sql &= ",tb1.J104109 as tb1_J104109"

        sql &= ",tb1.J104401 as tb1_J104401"
        sql &= ",tb1.J104402 as tb1_J104402"
        sql &= ",tb1.J104403 as tb1_J104403"
        sql &= ",tb1.J104404 as tb1_J104404"
        sql &= ",tb1.J104405 as tb1_J104405"
        sql &= ",tb1.J104406 as tb1_J104406"
        sql &= ",tb1.J104407 as tb1_J104407"
        sql &= ",tb1.J104408 as tb1_J104408"
        sql &= ",tb1.J104409 as tb1_J104409"

        sql &= ",tb1.J104501 as tb1_J104501"
        sql &= ",tb1.J104502 as tb1_J104502"
        sql &= ",tb1.J104503 as tb1_J104503"
        sql &= ",tb1.J104504 as tb1_J104504"
        sql &= ",tb1.J104505 as tb1_J104505"
        sql &= ",tb1.J104506 as tb1_J104506"
        sql &= ",tb1.J104507 as tb1_J104507"
        sql &= ",tb1.J104508 as tb1_J104508"
        sql &= ",tb1.J104509 as tb1_J104509"

        ' The J2 groups mirror the J1 groups column for column and are reset the same way below.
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

        sql &= " from JISY07021 as tb1"

        ' gikbn1 is pasted in as a literal, so the database evaluates the test on it. For gikbn1 =
        ' 0 the text reads "0 = 0" and "0= 1", which leaves only the first branch. The year is
        ' quoted as text, while the TCD and HCD values go in as bare numbers. BETWEEN includes
        ' both 300 and 887, and DIV = 02 compares against the number 2. When the 保険者マスタ subquery
        ' finds no row its result is null, so the comparison with 1 fails and that row is left
        ' out.
        sql &=
                 "  where" &
                " tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " &
                " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " &
                " and " &
                " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " &
                " and   " & gikbn1.ToString & " = 0)" &
                " or " &
                "( " &
                "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " &
                " and   " & gikbn1.ToString & "= 1" &
                ")" &
                ")" &
               "  and  tb1.HCD between 300 and 887 " &
                "  and  tb1.DIV = 02 "

        Try
            ' ExecuteSql2 returns a reader over the selected rows, and the updates below are
            ' issued while it is still being read.
            rcdset = db.ExecuteSql2(sql)

            Dim Insertsql As String
            ' With no rows the loop is skipped, and the function still returns True.
            If rcdset.HasRows Then

                ' Each row gets its own statement, which is executed before the next Read; an
                ' exception stops the loop and goes to the Catch block.
                While rcdset.Read
                    ' Reassigned at the start of each pass, so no statement text carries over from
                    ' the previous row.
                    Insertsql = "UPDATE JISY07021 SET "
                    ' NENDO, TCD, HCD and DIV are written back with the values just read; NENDO is
                    ' quoted as text and the other three go in unquoted, matching how the select
                    ' filtered them.
                    Insertsql += " NENDO =  '" & rcdset("tb1_NENDO") & "'"
                    Insertsql += ",TCD =  " & rcdset("tb1_TCD")
                    Insertsql += ",HCD =  " & rcdset("tb1_HCD")
                    Insertsql += ",DIV =  " & rcdset("tb1_DIV")
                    ' CHKKEY is the only value whose single quotes are doubled, so a key such as
                    ' O'K becomes 'O''K' in the SQL and the statement stays well formed.
                    Insertsql += ",CHKKEY =  '" & rcdset("tb1_CHKKEY").ToString().Replace("'", "''") & "'"


                    '◇1月
                    Insertsql += ",J100101 =  ''"
                    ' Every column in the four month groups is set to an empty string; the two
                    ' quotes here form the SQL literal '' and are not an escaped quote.
                    Insertsql += ",J100102 =  ''"
                    Insertsql += ",J100103 =  ''"
                    Insertsql += ",J100104 =  ''"
                    Insertsql += ",J100105 =  ''"
                    Insertsql += ",J100106 =  ''"
                    Insertsql += ",J100107 =  ''"
                    Insertsql += ",J100108 =  ''"
                    Insertsql += ",J100109 =  ''"
                    '2月
                    Insertsql += ",J100201 =  ''"
                    Insertsql += ",J100202 =  ''"
                    Insertsql += ",J100203 =  ''"
                    Insertsql += ",J100204 =  ''"
                    Insertsql += ",J100205 =  ''"
                    Insertsql += ",J100206 =  ''"
                    Insertsql += ",J100207 =  ''"
                    Insertsql += ",J100208 =  ''"
                    Insertsql += ",J100209 =  ''"
                    '3月
                    Insertsql += ",J100301 =  ''"
                    Insertsql += ",J100302 =  ''"
                    Insertsql += ",J100303 =  ''"
                    Insertsql += ",J100304 =  ''"
                    Insertsql += ",J100305 =  ''"
                    Insertsql += ",J100306 =  ''"
                    Insertsql += ",J100307 =  ''"
                    Insertsql += ",J100308 =  ''"
                    Insertsql += ",J100309 =  ''"
                    '4月

                    Insertsql += ",J100401 =  ''"
                    Insertsql += ",J100402 =  ''"
                    Insertsql += ",J100403 =  ''"
                    Insertsql += ",J100404 =  ''"
                    Insertsql += ",J100405 =  ''"
                    Insertsql += ",J100406 =  ''"
                    Insertsql += ",J100407 =  ''"
                    Insertsql += ",J100408 =  ''"
                    Insertsql += ",J100409 =  ''"
                    'エラー
                    Insertsql += ",J104001 =  ''"
                    ' The J1040 group is also blanked to an empty string, unlike the next three
                    ' groups, which are set to 0.
                    Insertsql += ",J104002 =  ''"
                    Insertsql += ",J104003 =  ''"
                    Insertsql += ",J104004 =  ''"
                    Insertsql += ",J104005 =  ''"
                    Insertsql += ",J104006 =  ''"
                    Insertsql += ",J104007 =  ''"
                    Insertsql += ",J104008 =  ''"
                    Insertsql += ",J104009 =  ''"

                    ' J1041, J1044 and J1045 are set to 0; concatenating the Integer 0 gives the
                    ' text 0, so these values go in unquoted.
                    Insertsql += ",J104101 =  " & 0
                    Insertsql += ",J104102 =  " & 0
                    Insertsql += ",J104103 =  " & 0
                    Insertsql += ",J104104 =  " & 0
                    Insertsql += ",J104105 =  " & 0
                    Insertsql += ",J104106 =  " & 0
                    Insertsql += ",J104107 =  " & 0
                    Insertsql += ",J104108 =  " & 0
                    Insertsql += ",J104109 =  " & 0

                    Insertsql += ",J104401 =  " & 0
                    Insertsql += ",J104402 =  " & 0
                    Insertsql += ",J104403 =  " & 0
                    Insertsql += ",J104404 =  " & 0
                    Insertsql += ",J104405 =  " & 0
                    Insertsql += ",J104406 =  " & 0
                    Insertsql += ",J104407 =  " & 0
                    Insertsql += ",J104408 =  " & 0
                    Insertsql += ",J104409 =  " & 0

                    Insertsql += ",J104501 =  " & 0
                    Insertsql += ",J104502 =  " & 0
                    Insertsql += ",J104503 =  " & 0
                    Insertsql += ",J104504 =  " & 0
                    Insertsql += ",J104505 =  " & 0
                    Insertsql += ",J104506 =  " & 0
                    Insertsql += ",J104507 =  " & 0
                    Insertsql += ",J104508 =  " & 0
                    Insertsql += ",J104509 =  " & 0

                    '2
                    Insertsql += ",J200101 =  ''"
                    ' The J2 columns are reset exactly like the J1 ones: groups 01 to 04 and 40
                    ' are blanked, and groups 41, 44 and 45 are zeroed.
                    Insertsql += ",J200102 =  ''"
                    Insertsql += ",J200103 =  ''"
                    Insertsql += ",J200104 =  ''"
                    Insertsql += ",J200105 =  ''"
                    Insertsql += ",J200106 =  ''"
                    Insertsql += ",J200107 =  ''"
                    Insertsql += ",J200108 =  ''"
                    Insertsql += ",J200109 =  ''"
                    '2月
                    Insertsql += ",J200201 =  ''"
                    Insertsql += ",J200202 =  ''"
                    Insertsql += ",J200203 =  ''"
                    Insertsql += ",J200204 =  ''"
                    Insertsql += ",J200205 =  ''"
                    Insertsql += ",J200206 =  ''"
                    Insertsql += ",J200207 =  ''"
                    Insertsql += ",J200208 =  ''"
                    Insertsql += ",J200209 =  ''"
                    '3月
                    Insertsql += ",J200301 =  ''"
                    Insertsql += ",J200302 =  ''"
                    Insertsql += ",J200303 =  ''"
                    Insertsql += ",J200304 =  ''"
                    Insertsql += ",J200305 =  ''"
                    Insertsql += ",J200306 =  ''"
                    Insertsql += ",J200307 =  ''"
                    Insertsql += ",J200308 =  ''"
                    Insertsql += ",J200309 =  ''"
                    '4月

                    Insertsql += ",J200401 =  ''"
                    Insertsql += ",J200402 =  ''"
                    Insertsql += ",J200403 =  ''"
                    Insertsql += ",J200404 =  ''"
                    Insertsql += ",J200405 =  ''"
                    Insertsql += ",J200406 =  ''"
                    Insertsql += ",J200407 =  ''"
                    Insertsql += ",J200408 =  ''"
                    Insertsql += ",J200409 =  ''"
                    'エラー
                    Insertsql += ",J204001 =  ''"
                    Insertsql += ",J204002 =  ''"
                    Insertsql += ",J204003 =  ''"
                    Insertsql += ",J204004 =  ''"
                    Insertsql += ",J204005 =  ''"
                    Insertsql += ",J204006 =  ''"
                    Insertsql += ",J204007 =  ''"
                    Insertsql += ",J204008 =  ''"
                    Insertsql += ",J204009 =  ''"

                    ' These are the numeric counterparts of J1041, J1044 and J1045, set to 0 in
                    ' the same unquoted form.
                    Insertsql += ",J204101 =  " & 0
                    Insertsql += ",J204102 =  " & 0
                    Insertsql += ",J204103 =  " & 0
                    Insertsql += ",J204104 =  " & 0
                    Insertsql += ",J204105 =  " & 0
                    Insertsql += ",J204106 =  " & 0
                    Insertsql += ",J204107 =  " & 0
                    Insertsql += ",J204108 =  " & 0
                    Insertsql += ",J204109 =  " & 0

                    Insertsql += ",J204401 =  " & 0
                    Insertsql += ",J204402 =  " & 0
                    Insertsql += ",J204403 =  " & 0
                    Insertsql += ",J204404 =  " & 0
                    Insertsql += ",J204405 =  " & 0
                    Insertsql += ",J204406 =  " & 0
                    Insertsql += ",J204407 =  " & 0
                    Insertsql += ",J204408 =  " & 0
                    Insertsql += ",J204409 =  " & 0

                    Insertsql += ",J204501 =  " & 0
                    Insertsql += ",J204502 =  " & 0
                    Insertsql += ",J204503 =  " & 0
                    Insertsql += ",J204504 =  " & 0
                    Insertsql += ",J204505 =  " & 0
                    Insertsql += ",J204506 =  " & 0
                    Insertsql += ",J204507 =  " & 0
                    Insertsql += ",J204508 =  " & 0
                    Insertsql += ",J204509 =  " & 0
                    ' The where clause targets the record whose PKSEQ was read from the current
                    ' row, and the trailing semicolon ends the statement.
                    Insertsql += " where PKSEQ = " & rcdset("tb1_PKSEQ") & ";"

                    ' Runs synchronously through the same db object while the reader over the
                    ' select is still open.
                    db.ExecuteSql(Insertsql)

                End While
            End If
            ' Assigning to the function name sets the return value; this is reached only after
            ' every row has been processed without an exception.
            J06021Z更CL1 = True
        Catch ex As Exception
            ' The caught exception is kept as InnerException, and its message is prefixed with the
            ' function name so the caller can tell which routine failed.
            Throw New Exception("J06021Z更CL1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; the Nothing check covers the case where
            ' ExecuteSql2 threw before rcdset was assigned.
            If rcdset IsNot Nothing Then rcdset.Dispose()
        End Try

    End Function
End Class
