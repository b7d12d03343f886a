' Resets part of each selected row of table JISY07031, matched on NENDO, TCD and either one HCD or
' every HCD flagged in 保険者マスタ, depending on the integer passed to J06031Z更CL1. The function builds
' a select by string concatenation from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
' so these must be set before the call. It then walks the matching rows with an ODBC data reader.
' For each row it builds and runs one UPDATE keyed on PKSEQ that writes empty text or zero into
' some column groups and copies the values just read back into others. Any failure is rethrown
' with the function name in front, and the reader is released in the Finally block.
Partial Public Class ClsKousin


    ''' <summary> 音声訓練等実績(J06031Z更CL1) </summary>
    ''' <param name="gikbn1"></param>
    Public Function J06031Z更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Resets the claim month and service type text fields of each selected JISY07031 row to
        ' empty strings. It zeroes the J1041, J1044, J1045, J2041, J2044 and J2045 groups. The
        ' J1042, J1047, J1048, J2042, J2047 and J2048 groups are kept.
        Dim odrRCL As Odbc.OdbcDataReader = Nothing
        ' Starts as False and becomes True only after the select and every per-row update have run
        ' without an exception.
        Dim retValue As Boolean = False
        ' The select list and the update below are tied by the tb1_ aliases. The update fetches
        ' PKSEQ, the key columns and the kept groups by alias name, so a renamed or dropped alias
        ' here fails on the lookup inside the loop rather than when the select runs.
        Dim strSQL As String = "select "
        ' "select " ends with a space and the first column has no leading comma. Every later
        ' column starts with a comma, so columns can be added or removed anywhere after this line
        ' without breaking the list.
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J1001 to J1004 groups are read here, but the update overwrites them with constants
        ' and does not use the values read.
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
        ' The J1040 text group is selected in the same nine-column pattern. Like the J1001 to
        ' J1004 groups, it is replaced with empty strings, whatever it held.
        strSQL += ",tb1.J104001 as tb1_J104001"
        strSQL += ",tb1.J104002 as tb1_J104002"
        strSQL += ",tb1.J104003 as tb1_J104003"
        strSQL += ",tb1.J104004 as tb1_J104004"
        strSQL += ",tb1.J104005 as tb1_J104005"
        strSQL += ",tb1.J104006 as tb1_J104006"
        strSQL += ",tb1.J104007 as tb1_J104007"
        strSQL += ",tb1.J104008 as tb1_J104008"
        strSQL += ",tb1.J104009 as tb1_J104009"
        ' J1041 is read here and later set to the constant 0, so its stored value does not affect
        ' the result.
        strSQL += ",tb1.J104101 as tb1_J104101"
        strSQL += ",tb1.J104102 as tb1_J104102"
        strSQL += ",tb1.J104103 as tb1_J104103"
        strSQL += ",tb1.J104104 as tb1_J104104"
        strSQL += ",tb1.J104105 as tb1_J104105"
        strSQL += ",tb1.J104106 as tb1_J104106"
        strSQL += ",tb1.J104107 as tb1_J104107"
        strSQL += ",tb1.J104108 as tb1_J104108"
        strSQL += ",tb1.J104109 as tb1_J104109"
        ' J1042 is one of the three J1 numeric groups whose read values are written back
        ' unchanged, together with J1047 and J1048.
        strSQL += ",tb1.J104201 as tb1_J104201"
        strSQL += ",tb1.J104202 as tb1_J104202"
        strSQL += ",tb1.J104203 as tb1_J104203"
        strSQL += ",tb1.J104204 as tb1_J104204"
        strSQL += ",tb1.J104205 as tb1_J104205"
        strSQL += ",tb1.J104206 as tb1_J104206"
        strSQL += ",tb1.J104207 as tb1_J104207"
        strSQL += ",tb1.J104208 as tb1_J104208"
        strSQL += ",tb1.J104209 as tb1_J104209"
        ' J1047 is selected so that its values can be copied back into the update text as they
        ' stand.
        strSQL += ",tb1.J104701 as tb1_J104701"
        strSQL += ",tb1.J104702 as tb1_J104702"
        strSQL += ",tb1.J104703 as tb1_J104703"
        strSQL += ",tb1.J104704 as tb1_J104704"
        strSQL += ",tb1.J104705 as tb1_J104705"
        strSQL += ",tb1.J104706 as tb1_J104706"
        strSQL += ",tb1.J104707 as tb1_J104707"
        strSQL += ",tb1.J104708 as tb1_J104708"
        strSQL += ",tb1.J104709 as tb1_J104709"
        ' J1048 is the last of the kept J1 groups read back by alias.
        strSQL += ",tb1.J104801 as tb1_J104801"
        strSQL += ",tb1.J104802 as tb1_J104802"
        strSQL += ",tb1.J104803 as tb1_J104803"
        strSQL += ",tb1.J104804 as tb1_J104804"
        strSQL += ",tb1.J104805 as tb1_J104805"
        strSQL += ",tb1.J104806 as tb1_J104806"
        strSQL += ",tb1.J104807 as tb1_J104807"
        strSQL += ",tb1.J104808 as tb1_J104808"
        strSQL += ",tb1.J104809 as tb1_J104809"
        ' J1044 is listed after J1048 here and before J1045 in the update. Column order in the
        ' select does not matter, because every value is fetched by alias and not by position.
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
        ' The J2 section repeats the J1 column layout. The select follows the same order, J2001 to
        ' J2004, then J2040, J2041, J2042, J2047, J2048, J2044 and J2045.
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
        strSQL += ",tb1.J204201 as tb1_J204201"
        strSQL += ",tb1.J204202 as tb1_J204202"
        strSQL += ",tb1.J204203 as tb1_J204203"
        strSQL += ",tb1.J204204 as tb1_J204204"
        strSQL += ",tb1.J204205 as tb1_J204205"
        strSQL += ",tb1.J204206 as tb1_J204206"
        strSQL += ",tb1.J204207 as tb1_J204207"
        strSQL += ",tb1.J204208 as tb1_J204208"
        strSQL += ",tb1.J204209 as tb1_J204209"
        ' J2047 and J2048, together with J2042, are the J2 groups copied back unchanged.
        strSQL += ",tb1.J204701 as tb1_J204701"
        strSQL += ",tb1.J204702 as tb1_J204702"
        strSQL += ",tb1.J204703 as tb1_J204703"
        strSQL += ",tb1.J204704 as tb1_J204704"
        strSQL += ",tb1.J204705 as tb1_J204705"
        strSQL += ",tb1.J204706 as tb1_J204706"
        strSQL += ",tb1.J204707 as tb1_J204707"
        strSQL += ",tb1.J204708 as tb1_J204708"
        strSQL += ",tb1.J204709 as tb1_J204709"
        strSQL += ",tb1.J204801 as tb1_J204801"
        strSQL += ",tb1.J204802 as tb1_J204802"
        strSQL += ",tb1.J204803 as tb1_J204803"
        strSQL += ",tb1.J204804 as tb1_J204804"
        strSQL += ",tb1.J204805 as tb1_J204805"
        strSQL += ",tb1.J204806 as tb1_J204806"
        strSQL += ",tb1.J204807 as tb1_J204807"
        strSQL += ",tb1.J204808 as tb1_J204808"
        strSQL += ",tb1.J204809 as tb1_J204809"
        ' J2044 and J2045 are read but then zeroed, the same as their J1 counterparts.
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
        ' The alias tb1 is also what the correlated subquery in the where clause uses through
        ' tb1.TCD and tb1.HCD. Renaming it here means changing those references too. Example: with
        ' gikbn1 = 1 and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13, the text includes " and  tb1.TCD =  13 " and the
        ' literal comparison "1= 1", so the flag branch decides.
        strSQL += " from JISY07031 as tb1"
        ' Only one scope branch can hold, because each is guarded by the literal gikbn1 value.
        ' With 0, only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every insurer whose 保険者マスタ row
        ' has SEL = 1 matches. Any other value matches no row, and the method still returns True.
        ' An insurer with no master row makes the subquery NULL, so it is left out. Standard SQL
        ' requires the subquery to return at most one row per TCD and HCD. The HCD range 300 to
        ' 887 is inclusive and applies in both modes, so with 0 an insurer number outside it
        ' selects nothing. DIV = 02 is an unquoted numeric literal, the same as 2, while NENDO is
        ' quoted and compared as text.
        strSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
        & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
        & " and   " & gikbn1.ToString & " = 0) " _
        & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
        & " and  tb1.HCD between 300 and 887 " _
        & " and  tb1.DIV = 02 "
        ' One Try covers both the select and every update inside the loop. A failure in either
        ' lands in the same Catch.
        Try
            ' The select runs once. Its reader stays open and drives the whole loop, so each
            ' update is issued while results from this query are still being read.
            odrRCL = db.ExecuteSql2(strSQL)
            ' When no row matches, the loop is skipped and the method still returns True with
            ' nothing changed.
            If odrRCL.HasRows = True Then
                ' strSQLU is reassigned at the top of each pass, not appended to, so no text from
                ' the previous row's statement carries over.
                Dim strSQLU As String
                ' Read moves to the next matching row and returns False after the last one, which
                ' ends the loop.
                While odrRCL.Read = True

                    ' NENDO, TCD, HCD, DIV and CHKKEY are set to their own values as read, so the
                    ' row keeps its keys. NENDO and CHKKEY are quoted as text, and TCD, HCD and
                    ' DIV are written as numbers.
                    strSQLU = "UPDATE JISY07031 SET "
                    ' Key values are concatenated into the statement as the reader converts them
                    ' to text. NENDO goes in single quotes, so it is compared and stored as text.
                    strSQLU += " NENDO =  '" & odrRCL("tb1_NENDO") & "'"
                    ' TCD, HCD and DIV have no quotes, so the text they produce must be valid as a
                    ' numeric literal in SQL.
                    strSQLU += ",TCD =  " & odrRCL("tb1_TCD")
                    strSQLU += ",HCD =  " & odrRCL("tb1_HCD")
                    strSQLU += ",DIV =  " & odrRCL("tb1_DIV")
                    ' CHKKEY is quoted like NENDO, so it is written back as text.
                    strSQLU += ",CHKKEY =  '" & odrRCL("tb1_CHKKEY") & "'"

                    '請求年月
                    strSQLU += ",J100101 =  ''"
                    ' Every field spans nine columns with suffixes 01 to 09, and all nine are
                    ' always set alike. Blanking writes an empty string, not NULL.
                    strSQLU += ",J100102 =  ''"
                    ' The remaining columns of the J1001 group are blanked in the same way as
                    ' J100101 and J100102.
                    strSQLU += ",J100103 =  ''"
                    strSQLU += ",J100104 =  ''"
                    strSQLU += ",J100105 =  ''"
                    strSQLU += ",J100106 =  ''"
                    strSQLU += ",J100107 =  ''"
                    strSQLU += ",J100108 =  ''"
                    strSQLU += ",J100109 =  ''"

                    ' The J1002 group is blanked to empty text in all nine columns, whatever was
                    ' read.
                    strSQLU += ",J100201 =  ''"
                    strSQLU += ",J100202 =  ''"
                    strSQLU += ",J100203 =  ''"
                    strSQLU += ",J100204 =  ''"
                    strSQLU += ",J100205 =  ''"
                    strSQLU += ",J100206 =  ''"
                    strSQLU += ",J100207 =  ''"
                    strSQLU += ",J100208 =  ''"
                    strSQLU += ",J100209 =  ''"

                    ' The J1003 group is blanked the same way.
                    strSQLU += ",J100301 =  ''"
                    strSQLU += ",J100302 =  ''"
                    strSQLU += ",J100303 =  ''"
                    strSQLU += ",J100304 =  ''"
                    strSQLU += ",J100305 =  ''"
                    strSQLU += ",J100306 =  ''"
                    strSQLU += ",J100307 =  ''"
                    strSQLU += ",J100308 =  ''"
                    strSQLU += ",J100309 =  ''"

                    ' The J1004 group is the last of the four J100 text groups, which all become
                    ' empty strings.
                    strSQLU += ",J100401 =  ''"
                    strSQLU += ",J100402 =  ''"
                    strSQLU += ",J100403 =  ''"
                    strSQLU += ",J100404 =  ''"
                    strSQLU += ",J100405 =  ''"
                    strSQLU += ",J100406 =  ''"
                    strSQLU += ",J100407 =  ''"
                    strSQLU += ",J100408 =  ''"
                    strSQLU += ",J100409 =  ''"

                    'K4:サービスの種類
                    strSQLU += ",J104001 =  ''"
                    ' The J1040 group continues to be blanked up to column 09, matching the nine
                    ' columns read in the select.
                    strSQLU += ",J104002 =  ''"
                    strSQLU += ",J104003 =  ''"
                    strSQLU += ",J104004 =  ''"
                    strSQLU += ",J104005 =  ''"
                    strSQLU += ",J104006 =  ''"
                    strSQLU += ",J104007 =  ''"
                    strSQLU += ",J104008 =  ''"
                    strSQLU += ",J104009 =  ''"

                    '日数/回数
                    strSQLU += ",J104101 =  " & 0
                    ' Concatenating the integer 0 produces the text 0 with no quotes, so these
                    ' columns receive a numeric zero, unlike the quoted empty strings in the text
                    ' groups above.
                    strSQLU += ",J104102 =  " & 0
                    strSQLU += ",J104103 =  " & 0
                    strSQLU += ",J104104 =  " & 0
                    strSQLU += ",J104105 =  " & 0
                    strSQLU += ",J104106 =  " & 0
                    strSQLU += ",J104107 =  " & 0
                    strSQLU += ",J104108 =  " & 0
                    strSQLU += ",J104109 =  " & 0

                    ' These groups are written back with the values just read, unquoted, so they
                    ' must be numeric. A NULL here concatenates as empty text, leaving nothing
                    ' after the equals sign, and ExecuteSql then raises for that row.
                    strSQLU += ",J104201 =  " & odrRCL.Item("tb1_J104201")
                    ' Each kept value is written back on its own column. For example, a row read
                    ' with J104101 = 3 and J104201 = 5 ends with J104101 = 0 and J104201 = 5.
                    strSQLU += ",J104202 =  " & odrRCL.Item("tb1_J104202")
                    strSQLU += ",J104203 =  " & odrRCL.Item("tb1_J104203")
                    strSQLU += ",J104204 =  " & odrRCL.Item("tb1_J104204")
                    strSQLU += ",J104205 =  " & odrRCL.Item("tb1_J104205")
                    strSQLU += ",J104206 =  " & odrRCL.Item("tb1_J104206")
                    strSQLU += ",J104207 =  " & odrRCL.Item("tb1_J104207")
                    strSQLU += ",J104208 =  " & odrRCL.Item("tb1_J104208")
                    strSQLU += ",J104209 =  " & odrRCL.Item("tb1_J104209")

                    ' J1047 is copied back column by column from the matching tb1_ alias, so a
                    ' kept column and its source alias must keep the same suffix.
                    strSQLU += ",J104701 =  " & odrRCL.Item("tb1_J104701")
                    strSQLU += ",J104702 =  " & odrRCL.Item("tb1_J104702")
                    strSQLU += ",J104703 =  " & odrRCL.Item("tb1_J104703")
                    strSQLU += ",J104704 =  " & odrRCL.Item("tb1_J104704")
                    strSQLU += ",J104705 =  " & odrRCL.Item("tb1_J104705")
                    strSQLU += ",J104706 =  " & odrRCL.Item("tb1_J104706")
                    strSQLU += ",J104707 =  " & odrRCL.Item("tb1_J104707")
                    strSQLU += ",J104708 =  " & odrRCL.Item("tb1_J104708")
                    strSQLU += ",J104709 =  " & odrRCL.Item("tb1_J104709")

                    ' J1048 is the last kept J1 group. After it, every J1 column in the update
                    ' gets a constant.
                    strSQLU += ",J104801 =  " & odrRCL.Item("tb1_J104801")
                    strSQLU += ",J104802 =  " & odrRCL.Item("tb1_J104802")
                    strSQLU += ",J104803 =  " & odrRCL.Item("tb1_J104803")
                    strSQLU += ",J104804 =  " & odrRCL.Item("tb1_J104804")
                    strSQLU += ",J104805 =  " & odrRCL.Item("tb1_J104805")
                    strSQLU += ",J104806 =  " & odrRCL.Item("tb1_J104806")
                    strSQLU += ",J104807 =  " & odrRCL.Item("tb1_J104807")
                    strSQLU += ",J104808 =  " & odrRCL.Item("tb1_J104808")
                    strSQLU += ",J104809 =  " & odrRCL.Item("tb1_J104809")

                    ' J1044 and J1045 are zeroed along with J1041, so of the numeric J104 groups
                    ' only J1042, J1047 and J1048 keep their values.
                    strSQLU += ",J104401 =  " & 0
                    ' The J1044 group gets zero in all nine columns, regardless of the value read.
                    strSQLU += ",J104402 =  " & 0
                    strSQLU += ",J104403 =  " & 0
                    strSQLU += ",J104404 =  " & 0
                    strSQLU += ",J104405 =  " & 0
                    strSQLU += ",J104406 =  " & 0
                    strSQLU += ",J104407 =  " & 0
                    strSQLU += ",J104408 =  " & 0
                    strSQLU += ",J104409 =  " & 0

                    ' The J1045 group is zeroed the same way, which ends the J1 part of the
                    ' statement.
                    strSQLU += ",J104501 =  " & 0
                    strSQLU += ",J104502 =  " & 0
                    strSQLU += ",J104503 =  " & 0
                    strSQLU += ",J104504 =  " & 0
                    strSQLU += ",J104505 =  " & 0
                    strSQLU += ",J104506 =  " & 0
                    strSQLU += ",J104507 =  " & 0
                    strSQLU += ",J104508 =  " & 0
                    strSQLU += ",J104509 =  " & 0

                    ' The J2 columns follow the J1 block above column for column: J2001 to J2004
                    ' and J2040 are blanked, J2041, J2044 and J2045 are zeroed, and J2042, J2047
                    ' and J2048 are kept.
                    strSQLU += ",J200101 =  ''"
                    ' The J200101 to J200409 text columns are blanked to empty strings in the same
                    ' nine-column pattern as J100101 to J100409.
                    strSQLU += ",J200102 =  ''"
                    strSQLU += ",J200103 =  ''"
                    strSQLU += ",J200104 =  ''"
                    strSQLU += ",J200105 =  ''"
                    strSQLU += ",J200106 =  ''"
                    strSQLU += ",J200107 =  ''"
                    strSQLU += ",J200108 =  ''"
                    strSQLU += ",J200109 =  ''"

                    ' The J2002 group is blanked.
                    strSQLU += ",J200201 =  ''"
                    strSQLU += ",J200202 =  ''"
                    strSQLU += ",J200203 =  ''"
                    strSQLU += ",J200204 =  ''"
                    strSQLU += ",J200205 =  ''"
                    strSQLU += ",J200206 =  ''"
                    strSQLU += ",J200207 =  ''"
                    strSQLU += ",J200208 =  ''"
                    strSQLU += ",J200209 =  ''"

                    ' The J2003 group is blanked.
                    strSQLU += ",J200301 =  ''"
                    strSQLU += ",J200302 =  ''"
                    strSQLU += ",J200303 =  ''"
                    strSQLU += ",J200304 =  ''"
                    strSQLU += ",J200305 =  ''"
                    strSQLU += ",J200306 =  ''"
                    strSQLU += ",J200307 =  ''"
                    strSQLU += ",J200308 =  ''"
                    strSQLU += ",J200309 =  ''"

                    ' The J2004 group is blanked, the last of the four J200 text groups.
                    strSQLU += ",J200401 =  ''"
                    strSQLU += ",J200402 =  ''"
                    strSQLU += ",J200403 =  ''"
                    strSQLU += ",J200404 =  ''"
                    strSQLU += ",J200405 =  ''"
                    strSQLU += ",J200406 =  ''"
                    strSQLU += ",J200407 =  ''"
                    strSQLU += ",J200408 =  ''"
                    strSQLU += ",J200409 =  ''"

                    'K4:サービスの種類
                    strSQLU += ",J204001 =  ''"
                    ' The J2040 group is blanked like J1040.
                    strSQLU += ",J204002 =  ''"
                    strSQLU += ",J204003 =  ''"
                    strSQLU += ",J204004 =  ''"
                    strSQLU += ",J204005 =  ''"
                    strSQLU += ",J204006 =  ''"
                    strSQLU += ",J204007 =  ''"
                    strSQLU += ",J204008 =  ''"
                    strSQLU += ",J204009 =  ''"

                    '日数/回数
                    strSQLU += ",J204101 =  " & 0
                    ' The J2041 group is zeroed with the unquoted 0, the same as J1041.
                    strSQLU += ",J204102 =  " & 0
                    strSQLU += ",J204103 =  " & 0
                    strSQLU += ",J204104 =  " & 0
                    strSQLU += ",J204105 =  " & 0
                    strSQLU += ",J204106 =  " & 0
                    strSQLU += ",J204107 =  " & 0
                    strSQLU += ",J204108 =  " & 0
                    strSQLU += ",J204109 =  " & 0

                    ' J2042 is copied back from its read value, the same as J1042.
                    strSQLU += ",J204201 =  " & odrRCL.Item("tb1_J204201")
                    strSQLU += ",J204202 =  " & odrRCL.Item("tb1_J204202")
                    strSQLU += ",J204203 =  " & odrRCL.Item("tb1_J204203")
                    strSQLU += ",J204204 =  " & odrRCL.Item("tb1_J204204")
                    strSQLU += ",J204205 =  " & odrRCL.Item("tb1_J204205")
                    strSQLU += ",J204206 =  " & odrRCL.Item("tb1_J204206")
                    strSQLU += ",J204207 =  " & odrRCL.Item("tb1_J204207")
                    strSQLU += ",J204208 =  " & odrRCL.Item("tb1_J204208")
                    strSQLU += ",J204209 =  " & odrRCL.Item("tb1_J204209")

                    ' J2047 is copied back, the same as J1047.
                    strSQLU += ",J204701 =  " & odrRCL.Item("tb1_J204701")
                    strSQLU += ",J204702 =  " & odrRCL.Item("tb1_J204702")
                    strSQLU += ",J204703 =  " & odrRCL.Item("tb1_J204703")
                    strSQLU += ",J204704 =  " & odrRCL.Item("tb1_J204704")
                    strSQLU += ",J204705 =  " & odrRCL.Item("tb1_J204705")
                    strSQLU += ",J204706 =  " & odrRCL.Item("tb1_J204706")
                    strSQLU += ",J204707 =  " & odrRCL.Item("tb1_J204707")
                    strSQLU += ",J204708 =  " & odrRCL.Item("tb1_J204708")
                    strSQLU += ",J204709 =  " & odrRCL.Item("tb1_J204709")

                    ' J2048 is copied back. It is the last group whose stored value survives the
                    ' update.
                    strSQLU += ",J204801 =  " & odrRCL.Item("tb1_J204801")
                    strSQLU += ",J204802 =  " & odrRCL.Item("tb1_J204802")
                    strSQLU += ",J204803 =  " & odrRCL.Item("tb1_J204803")
                    strSQLU += ",J204804 =  " & odrRCL.Item("tb1_J204804")
                    strSQLU += ",J204805 =  " & odrRCL.Item("tb1_J204805")
                    strSQLU += ",J204806 =  " & odrRCL.Item("tb1_J204806")
                    strSQLU += ",J204807 =  " & odrRCL.Item("tb1_J204807")
                    strSQLU += ",J204808 =  " & odrRCL.Item("tb1_J204808")
                    strSQLU += ",J204809 =  " & odrRCL.Item("tb1_J204809")

                    ' The J2044 group is zeroed.
                    strSQLU += ",J204401 =  " & 0
                    strSQLU += ",J204402 =  " & 0
                    strSQLU += ",J204403 =  " & 0
                    strSQLU += ",J204404 =  " & 0
                    strSQLU += ",J204405 =  " & 0
                    strSQLU += ",J204406 =  " & 0
                    strSQLU += ",J204407 =  " & 0
                    strSQLU += ",J204408 =  " & 0
                    strSQLU += ",J204409 =  " & 0

                    ' The J2045 group is zeroed. It is the final column group before the where
                    ' clause is appended.
                    strSQLU += ",J204501 =  " & 0
                    strSQLU += ",J204502 =  " & 0
                    strSQLU += ",J204503 =  " & 0
                    strSQLU += ",J204504 =  " & 0
                    strSQLU += ",J204505 =  " & 0
                    strSQLU += ",J204506 =  " & 0
                    strSQLU += ",J204507 =  " & 0
                    strSQLU += ",J204508 =  " & 0
                    strSQLU += ",J204509 =  " & 0


                    ' PKSEQ alone picks the row, so the key fields rewritten above do not narrow
                    ' the update. Every blanked or zeroed column gets a constant and every kept
                    ' column gets its own value, so running the method twice leaves the same
                    ' result as running it once.
                    strSQLU += " where PKSEQ = " & odrRCL("tb1_PKSEQ") & ";"
                    ' The update runs while the reader is still open on the same table, one
                    ' statement per row. This method opens no transaction, so an error part-way
                    ' stops the loop with the earlier rows already changed.
                    db.ExecuteSql(strSQLU)
                End While
            End If
            ' Reached either after the loop ends or when the select returned no rows. An exception
            ' anywhere above skips this line.
            retValue = True
        Catch ex As Exception
            ' The message gets the method name as a prefix and the original exception is kept as
            ' the inner exception. Since every failure is rethrown, a normal return is always
            ' True.
            Throw New Exception("J06031Z更CL1 " & ex.Message, ex)
        Finally
            ' The reader is disposed whether the loop finished or an exception was rethrown.
            If odrRCL IsNot Nothing Then odrRCL.Dispose()
        End Try
        ' Because the Catch always rethrows, any value returned here has already been set to True
        ' at the end of the Try block.
        Return retValue
    End Function

End Class
