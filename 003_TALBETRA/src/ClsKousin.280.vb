' Resets stored figures in table JISY07021 for one set of insurer rows, leaving each row's key
' columns as they were. J06021更CL1 first runs one SELECT that picks rows by the year in gﾈﾝﾄﾞ, the
' code in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and either the single code in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ or the rows flagged in 保険者マスタ,
' depending on its argument. It then walks the reader and sends one UPDATE per row, keyed by
' PKSEQ, through the shared db object. The reader stays open while those updates run, so db must
' allow a command to execute during an open read. The class-level g fields must be set before the
' call, because the query is built from them.
Option Explicit On

Imports System.Web.UI.WebControls.Expressions
Imports System.Web.UI.WebControls
Imports System.Web.UI

Partial Public Class ClsKousin

#Region "国保更新"

    ''' <summary>
    ''' gikbn1 chooses the row set. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｼｬ are taken. With
    ''' 1, every HCD whose 保険者マスタ row has SEL = 1 is taken. With any other value, for example 2,
    ''' both branches of the OR are false, so no row matches. The method then returns True without
    ''' changing anything.
    ''' </summary>
    Public Function J06021更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader before disposing it.
        Dim odr As Odbc.OdbcDataReader = Nothing
        ' This default is only replaced by True after the loop completes. Any failure is rethrown
        ' below, so callers get True or an exception, never a plain False.
        J06021更CL1 = False

        ' Every column gets a tb1_ alias, and the loop reads values back by those aliases through
        ' odr("tb1_..."). Renaming an alias here therefore means changing the matching lookup
        ' below, or the reader will fail at run time.
        Dim strSQL As String = "select "
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        strSQL += ",tb1.J100101 as tb1_J100101"
        strSQL += ",tb1.J100102 as tb1_J100102"
        strSQL += ",tb1.J100103 as tb1_J100103"
        strSQL += ",tb1.J100104 as tb1_J100104"
        strSQL += ",tb1.J100105 as tb1_J100105"
        strSQL += ",tb1.J100106 as tb1_J100106"
        strSQL += ",tb1.J100107 as tb1_J100107"
        strSQL += ",tb1.J100108 as tb1_J100108"
        strSQL += ",tb1.J100109 as tb1_J100109"
        strSQL += ",tb1.J100201 as tb1_J100201"
        strSQL += ",tb1.J100202 as tb1_J100202"
        strSQL += ",tb1.J100203 as tb1_J100203"
        strSQL += ",tb1.J100204 as tb1_J100204"
        strSQL += ",tb1.J100205 as tb1_J100205"
        strSQL += ",tb1.J100206 as tb1_J100206"
        strSQL += ",tb1.J100207 as tb1_J100207"
        strSQL += ",tb1.J100208 as tb1_J100208"
        strSQL += ",tb1.J100209 as tb1_J100209"
        strSQL += ",tb1.J100301 as tb1_J100301"
        strSQL += ",tb1.J100302 as tb1_J100302"
        strSQL += ",tb1.J100303 as tb1_J100303"
        strSQL += ",tb1.J100304 as tb1_J100304"
        strSQL += ",tb1.J100305 as tb1_J100305"
        strSQL += ",tb1.J100306 as tb1_J100306"
        strSQL += ",tb1.J100307 as tb1_J100307"
        strSQL += ",tb1.J100308 as tb1_J100308"
        strSQL += ",tb1.J100309 as tb1_J100309"
        strSQL += ",tb1.J100401 as tb1_J100401"
        strSQL += ",tb1.J100402 as tb1_J100402"
        strSQL += ",tb1.J100403 as tb1_J100403"
        strSQL += ",tb1.J100404 as tb1_J100404"
        strSQL += ",tb1.J100405 as tb1_J100405"
        strSQL += ",tb1.J100406 as tb1_J100406"
        strSQL += ",tb1.J100407 as tb1_J100407"
        strSQL += ",tb1.J100408 as tb1_J100408"
        strSQL += ",tb1.J100409 as tb1_J100409"
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"
        strSQL += ",tb1.J104401 as tb1_J104401"
        strSQL += ",tb1.J104402 as tb1_J104402"
        strSQL += ",tb1.J104403 as tb1_J104403"
        strSQL += ",tb1.J104404 as tb1_J104404"
        strSQL += ",tb1.J104405 as tb1_J104405"
        strSQL += ",tb1.J104406 as tb1_J104406"
        strSQL += ",tb1.J104407 as tb1_J104407"
        strSQL += ",tb1.J104408 as tb1_J104408"
        strSQL += ",tb1.J104409 as tb1_J104409"
        strSQL += ",tb1.J104501 as tb1_J104501"
        strSQL += ",tb1.J104502 as tb1_J104502"
        strSQL += ",tb1.J104503 as tb1_J104503"
        strSQL += ",tb1.J104504 as tb1_J104504"
        strSQL += ",tb1.J104505 as tb1_J104505"
        strSQL += ",tb1.J104506 as tb1_J104506"
        strSQL += ",tb1.J104507 as tb1_J104507"
        strSQL += ",tb1.J104508 as tb1_J104508"
        strSQL += ",tb1.J104509 as tb1_J104509"
        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"
        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"
        strSQL += ",tb1.J200208 as tb1_J200208"
        strSQL += ",tb1.J200209 as tb1_J200209"
        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"
        strSQL += ",tb1.J200308 as tb1_J200308"
        strSQL += ",tb1.J200309 as tb1_J200309"
        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"
        strSQL += ",tb1.J200408 as tb1_J200408"
        strSQL += ",tb1.J200409 as tb1_J200409"
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"
        ' The alias tb1 is needed because the correlated subquery further down refers to tb1.TCD
        ' and tb1.HCD of the outer row.
        strSQL += " from JISY07021 as tb1"

        ' NENDO is compared as a quoted string literal, while TCD and HCD on the next lines are
        ' compared as bare numbers.
        strSQL += "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL += " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The first branch has two conditions. The row's HCD must match the single code, and the
        ' SQL constant test gikbn1 = 0 must hold. For gikbn1 = 1 this becomes 1 = 0, which
        ' switches the branch off for every row.
        strSQL += " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL += " and  " & " " & gikbn1.ToString & " = 0"
        strSQL += ")"
        strSQL += " or ("
        ' The second branch looks up SEL in 保険者マスタ for the same TCD and HCD as the outer row and
        ' requires it to be 1. When no master row exists, the subquery yields NULL, NULL = 1 is
        ' not true, and the row is skipped. The appended gikbn1 = 1 test switches this branch off
        ' when gikbn1 is 0.
        strSQL += " (select SEL from 保険者マスタ where  TCD = tb1.TCD "
        strSQL += " and  HCD = tb1.HCD) "
        strSQL += " = 1 "
        strSQL += " and  " & " " & gikbn1.ToString
        strSQL += "= 1"
        strSQL += "))"
        ' The range test sits outside both OR branches, so it limits every mode. BETWEEN is
        ' inclusive: HCD 300 and 887 qualify, while 299 and 888 do not, even if 888 is the exact
        ' code in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        strSQL += "  and  tb1.HCD between 300 and 887"
        ' 00 is a numeric literal, so this matches DIV = 0.
        strSQL += "  and  tb1.DIV = 00 "

        Try
            ' ExecuteSql2 returns the open data reader. The updates below go through ExecuteSql on
            ' the same db instance.
            odr = db.ExecuteSql2(strSQL)

            ' An empty result skips the loop entirely and still reaches the True assignment, so
            ' "nothing to reset" counts as success.
            If odr.HasRows Then
                Dim strupdate As String

                ' Each row is updated as soon as it is read, while the reader is still open. Rows
                ' updated before a failing row are not undone by this method.
                While odr.Read

                    ' The statement is rebuilt from scratch for each row, so no text carries over
                    ' from the previous iteration.
                    strupdate = "UPDATE JISY07021 SET "

                    ' The key columns are written back with the values just read, so the UPDATE
                    ' leaves them unchanged. Doubling single quotes keeps the SQL literal intact;
                    ' for example, a CHKKEY of A'B is written as 'A''B'. TCD, HCD and DIV are
                    ' appended without quotes because they are used as numbers.
                    strupdate += " NENDO = " & " '" & odr("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    strupdate += ",TCD = " & " " & odr("tb1_TCD")
                    strupdate += ",HCD = " & " " & odr("tb1_HCD")
                    strupdate += ",DIV = " & " " & odr("tb1_DIV")
                    strupdate += ",CHKKEY = " & " '" & odr("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' J100101 to J100409 (four groups of nine) and J104001 to J104009 are blanked
                    ' with an empty-string literal. That makes 45 text-style columns in the J1
                    ' half.
                    strupdate += ",J100101 = " & " " & "''"
                    strupdate += ",J100102 = " & " " & "''"
                    strupdate += ",J100103 = " & " " & "''"
                    strupdate += ",J100104 = " & " " & "''"
                    strupdate += ",J100105 = " & " " & "''"
                    strupdate += ",J100106 = " & " " & "''"
                    strupdate += ",J100107 = " & " " & "''"
                    strupdate += ",J100108 = " & " " & "''"
                    strupdate += ",J100109 = " & " " & "''"
                    strupdate += ",J100201 = " & " " & "''"
                    strupdate += ",J100202 = " & " " & "''"
                    strupdate += ",J100203 = " & " " & "''"
                    strupdate += ",J100204 = " & " " & "''"
                    strupdate += ",J100205 = " & " " & "''"
                    strupdate += ",J100206 = " & " " & "''"
                    strupdate += ",J100207 = " & " " & "''"
                    strupdate += ",J100208 = " & " " & "''"
                    strupdate += ",J100209 = " & " " & "''"
                    strupdate += ",J100301 = " & " " & "''"
                    strupdate += ",J100302 = " & " " & "''"
                    strupdate += ",J100303 = " & " " & "''"
                    strupdate += ",J100304 = " & " " & "''"
                    strupdate += ",J100305 = " & " " & "''"
                    strupdate += ",J100306 = " & " " & "''"
                    strupdate += ",J100307 = " & " " & "''"
                    strupdate += ",J100308 = " & " " & "''"
                    strupdate += ",J100309 = " & " " & "''"
                    strupdate += ",J100401 = " & " " & "''"
                    strupdate += ",J100402 = " & " " & "''"
                    strupdate += ",J100403 = " & " " & "''"
                    strupdate += ",J100404 = " & " " & "''"
                    strupdate += ",J100405 = " & " " & "''"
                    strupdate += ",J100406 = " & " " & "''"
                    strupdate += ",J100407 = " & " " & "''"
                    strupdate += ",J100408 = " & " " & "''"
                    strupdate += ",J100409 = " & " " & "''"
                    strupdate += ",J104001 = " & " " & "''"
                    strupdate += ",J104002 = " & " " & "''"
                    strupdate += ",J104003 = " & " " & "''"
                    strupdate += ",J104004 = " & " " & "''"
                    strupdate += ",J104005 = " & " " & "''"
                    strupdate += ",J104006 = " & " " & "''"
                    strupdate += ",J104007 = " & " " & "''"
                    strupdate += ",J104008 = " & " " & "''"
                    strupdate += ",J104009 = " & " " & "''"
                    ' J104101 to J104109, J104401 to J104409 and J104501 to J104509 are set to
                    ' numeric 0, 27 columns in all. Unlike the blocks above, these are written as
                    ' numbers rather than quoted strings.
                    strupdate += ",J104101 = " & " " & 0
                    strupdate += ",J104102 = " & " " & 0
                    strupdate += ",J104103 = " & " " & 0
                    strupdate += ",J104104 = " & " " & 0
                    strupdate += ",J104105 = " & " " & 0
                    strupdate += ",J104106 = " & " " & 0
                    strupdate += ",J104107 = " & " " & 0
                    strupdate += ",J104108 = " & " " & 0
                    strupdate += ",J104109 = " & " " & 0
                    strupdate += ",J104401 = " & " " & 0
                    strupdate += ",J104402 = " & " " & 0
                    strupdate += ",J104403 = " & " " & 0
                    strupdate += ",J104404 = " & " " & 0
                    strupdate += ",J104405 = " & " " & 0
                    strupdate += ",J104406 = " & " " & 0
                    strupdate += ",J104407 = " & " " & 0
                    strupdate += ",J104408 = " & " " & 0
                    strupdate += ",J104409 = " & " " & 0
                    strupdate += ",J104501 = " & " " & 0
                    strupdate += ",J104502 = " & " " & 0
                    strupdate += ",J104503 = " & " " & 0
                    strupdate += ",J104504 = " & " " & 0
                    strupdate += ",J104505 = " & " " & 0
                    strupdate += ",J104506 = " & " " & 0
                    strupdate += ",J104507 = " & " " & 0
                    strupdate += ",J104508 = " & " " & 0
                    strupdate += ",J104509 = " & " " & 0
                    ' The J2 half mirrors the J1 half exactly. J200101 to J200409 and J204001 to
                    ' J204009 are blanked with '', 45 columns.
                    strupdate += ",J200101 = " & " " & "''"
                    strupdate += ",J200102 = " & " " & "''"
                    strupdate += ",J200103 = " & " " & "''"
                    strupdate += ",J200104 = " & " " & "''"
                    strupdate += ",J200105 = " & " " & "''"
                    strupdate += ",J200106 = " & " " & "''"
                    strupdate += ",J200107 = " & " " & "''"
                    strupdate += ",J200108 = " & " " & "''"
                    strupdate += ",J200109 = " & " " & "''"
                    strupdate += ",J200201 = " & " " & "''"
                    strupdate += ",J200202 = " & " " & "''"
                    strupdate += ",J200203 = " & " " & "''"
                    strupdate += ",J200204 = " & " " & "''"
                    strupdate += ",J200205 = " & " " & "''"
                    strupdate += ",J200206 = " & " " & "''"
                    strupdate += ",J200207 = " & " " & "''"
                    strupdate += ",J200208 = " & " " & "''"
                    strupdate += ",J200209 = " & " " & "''"
                    strupdate += ",J200301 = " & " " & "''"
                    strupdate += ",J200302 = " & " " & "''"
                    strupdate += ",J200303 = " & " " & "''"
                    strupdate += ",J200304 = " & " " & "''"
                    strupdate += ",J200305 = " & " " & "''"
                    strupdate += ",J200306 = " & " " & "''"
                    strupdate += ",J200307 = " & " " & "''"
                    strupdate += ",J200308 = " & " " & "''"
                    strupdate += ",J200309 = " & " " & "''"
                    strupdate += ",J200401 = " & " " & "''"
                    strupdate += ",J200402 = " & " " & "''"
                    strupdate += ",J200403 = " & " " & "''"
                    strupdate += ",J200404 = " & " " & "''"
                    strupdate += ",J200405 = " & " " & "''"
                    strupdate += ",J200406 = " & " " & "''"
                    strupdate += ",J200407 = " & " " & "''"
                    strupdate += ",J200408 = " & " " & "''"
                    strupdate += ",J200409 = " & " " & "''"
                    strupdate += ",J204001 = " & " " & "''"
                    strupdate += ",J204002 = " & " " & "''"
                    strupdate += ",J204003 = " & " " & "''"
                    strupdate += ",J204004 = " & " " & "''"
                    strupdate += ",J204005 = " & " " & "''"
                    strupdate += ",J204006 = " & " " & "''"
                    strupdate += ",J204007 = " & " " & "''"
                    strupdate += ",J204008 = " & " " & "''"
                    strupdate += ",J204009 = " & " " & "''"
                    ' J204101 to J204509 in the 41, 44 and 45 groups are zeroed, matching the J1
                    ' numeric block. Each row therefore has 144 J columns reset: 90 to '' and 54
                    ' to 0.
                    strupdate += ",J204101 = " & " " & 0
                    strupdate += ",J204102 = " & " " & 0
                    strupdate += ",J204103 = " & " " & 0
                    strupdate += ",J204104 = " & " " & 0
                    strupdate += ",J204105 = " & " " & 0
                    strupdate += ",J204106 = " & " " & 0
                    strupdate += ",J204107 = " & " " & 0
                    strupdate += ",J204108 = " & " " & 0
                    strupdate += ",J204109 = " & " " & 0
                    strupdate += ",J204401 = " & " " & 0
                    strupdate += ",J204402 = " & " " & 0
                    strupdate += ",J204403 = " & " " & 0
                    strupdate += ",J204404 = " & " " & 0
                    strupdate += ",J204405 = " & " " & 0
                    strupdate += ",J204406 = " & " " & 0
                    strupdate += ",J204407 = " & " " & 0
                    strupdate += ",J204408 = " & " " & 0
                    strupdate += ",J204409 = " & " " & 0
                    strupdate += ",J204501 = " & " " & 0
                    strupdate += ",J204502 = " & " " & 0
                    strupdate += ",J204503 = " & " " & 0
                    strupdate += ",J204504 = " & " " & 0
                    strupdate += ",J204505 = " & " " & 0
                    strupdate += ",J204506 = " & " " & 0
                    strupdate += ",J204507 = " & " " & 0
                    strupdate += ",J204508 = " & " " & 0
                    strupdate += ",J204509 = " & " " & 0

                    ' PKSEQ alone identifies the row, so each UPDATE touches only the row just
                    ' read, even though the key columns were also repeated in SET.
                    strupdate += " where PKSEQ = " & odr("tb1_PKSEQ") & ";"

                    ' The statement runs immediately. A failure here leaves the loop and goes to
                    ' the Catch below.
                    db.ExecuteSql(strupdate)

                End While

            End If

            ' Reached only when the SELECT and every per-row UPDATE have finished without an
            ' exception.
            J06021更CL1 = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so a caller's log shows which reset step failed and why.
            Throw New Exception("J06021更CL1 " + ex.Message, ex)
        Finally
            ' This runs on both success and failure, so the reader is released even when an UPDATE
            ' throws partway through the loop.
            If odr IsNot Nothing Then
                odr.Dispose()
            End If
        End Try
    End Function

#End Region
End Class
