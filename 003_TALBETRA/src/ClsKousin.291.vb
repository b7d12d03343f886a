' Clears the stored report values in JISY07021 for the year in gﾈﾝﾄﾞ, the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ
' and a set of HCDs, while keeping each row's identifying columns. J06022更CL1 builds one SELECT
' from those globals, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its gikbn1 argument, so the globals must hold the target
' values before the call. It then walks the matching rows through the reader returned by
' db.ExecuteSql2. For each row it sends a separate UPDATE through db.ExecuteSql, keyed on that
' row's PKSEQ. The reader is disposed in a Finally block, and any database error reaches the
' caller as a wrapped exception.
Imports TALBETRA.Ctl_Com
Imports TALBETRA.Cls_DataSet
Imports TALBETRA.clsCom
Imports TALBETRA.ModCom
Imports TALBETRA.my_define
Imports TALBETRA.ClientJudg
Imports TALBETRA.MtClGyousei
Imports TALBETRA.ClsGyousei

Partial Public Class ClsKousin

    '---------------------------------------------------------------------------
    '照会・更正用 保険者個別情報取得処理
    '新規・更新処理
    '条件指定なし
    '---------------------------------------------------------------------------
    Public Function J06022更CL1(gikbn1 As Integer) As Boolean
        ' Resets the JISY07021 rows for the year in gﾈﾝﾄﾞ and the TCD in gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. Report
        ' columns become '' or 0, while NENDO, TCD, HCD, DIV and CHKKEY keep their values. gikbn1
        ' = 0 targets the HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, gikbn1 = 1 targets every HCD whose 保険者マスタ row has
        ' SEL = 1, and any other value matches no row.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' ret starts False and becomes True only once the read-and-update pass has run to the end
        ' without an exception.
        Dim ret As Boolean = False

        ' strsql1 holds only the SELECT text. Each row's UPDATE is built separately in sqlSelect,
        ' so editing one string never changes the other.
        Dim strsql1 As String

        '共通部（SELECT句、FROM句）

        strsql1 = "select "
        ' PKSEQ is the key every per-row UPDATE is aimed at.
        strsql1 = strsql1 & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO, TCD, HCD, DIV and CHKKEY are read so the UPDATE can write them back. Each alias
        ' carries the tb1_ prefix that the dr("tb1_...") lookups use, so renaming an alias here
        ' means renaming the matching lookup in the loop, or the reader will not find the column.
        strsql1 = strsql1 & ",tb1.NENDO as tb1_NENDO"
        strsql1 = strsql1 & ",tb1.TUKI as tb1_TUKI"
        strsql1 = strsql1 & ",tb1.TCD as tb1_TCD"
        strsql1 = strsql1 & ",tb1.HCD as tb1_HCD"
        strsql1 = strsql1 & ",tb1.DIV as tb1_DIV"
        strsql1 = strsql1 & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The report columns follow one pattern: a group code followed by items 01 to 09. The
        ' UPDATE resets exactly these groups, but it assigns constants, so the values fetched here
        ' are not used to build the new row.
        strsql1 = strsql1 & ",tb1.J100101 as tb1_J100101"
        strsql1 = strsql1 & ",tb1.J100102 as tb1_J100102"
        strsql1 = strsql1 & ",tb1.J100103 as tb1_J100103"
        strsql1 = strsql1 & ",tb1.J100104 as tb1_J100104"
        strsql1 = strsql1 & ",tb1.J100105 as tb1_J100105"
        strsql1 = strsql1 & ",tb1.J100106 as tb1_J100106"
        strsql1 = strsql1 & ",tb1.J100107 as tb1_J100107"
        strsql1 = strsql1 & ",tb1.J100108 as tb1_J100108"
        strsql1 = strsql1 & ",tb1.J100109 as tb1_J100109"
        strsql1 = strsql1 & ",tb1.J100201 as tb1_J100201"
        strsql1 = strsql1 & ",tb1.J100202 as tb1_J100202"
        strsql1 = strsql1 & ",tb1.J100203 as tb1_J100203"
        strsql1 = strsql1 & ",tb1.J100204 as tb1_J100204"
        strsql1 = strsql1 & ",tb1.J100205 as tb1_J100205"
        strsql1 = strsql1 & ",tb1.J100206 as tb1_J100206"
        strsql1 = strsql1 & ",tb1.J100207 as tb1_J100207"
        strsql1 = strsql1 & ",tb1.J100208 as tb1_J100208"
        strsql1 = strsql1 & ",tb1.J100209 as tb1_J100209"
        strsql1 = strsql1 & ",tb1.J100301 as tb1_J100301"
        strsql1 = strsql1 & ",tb1.J100302 as tb1_J100302"
        strsql1 = strsql1 & ",tb1.J100303 as tb1_J100303"
        strsql1 = strsql1 & ",tb1.J100304 as tb1_J100304"
        strsql1 = strsql1 & ",tb1.J100305 as tb1_J100305"
        strsql1 = strsql1 & ",tb1.J100306 as tb1_J100306"
        strsql1 = strsql1 & ",tb1.J100307 as tb1_J100307"
        strsql1 = strsql1 & ",tb1.J100308 as tb1_J100308"
        strsql1 = strsql1 & ",tb1.J100309 as tb1_J100309"
        strsql1 = strsql1 & ",tb1.J100401 as tb1_J100401"
        strsql1 = strsql1 & ",tb1.J100402 as tb1_J100402"
        strsql1 = strsql1 & ",tb1.J100403 as tb1_J100403"
        strsql1 = strsql1 & ",tb1.J100404 as tb1_J100404"
        strsql1 = strsql1 & ",tb1.J100405 as tb1_J100405"
        strsql1 = strsql1 & ",tb1.J100406 as tb1_J100406"
        strsql1 = strsql1 & ",tb1.J100407 as tb1_J100407"
        strsql1 = strsql1 & ",tb1.J100408 as tb1_J100408"
        strsql1 = strsql1 & ",tb1.J100409 as tb1_J100409"
        ' The 40, 41, 44 and 45 groups start here. The UPDATE treats group 40 as text, and groups
        ' 41, 44 and 45 as numbers.
        strsql1 = strsql1 & ",tb1.J104001 as tb1_J104001"
        strsql1 = strsql1 & ",tb1.J104002 as tb1_J104002"
        strsql1 = strsql1 & ",tb1.J104003 as tb1_J104003"
        strsql1 = strsql1 & ",tb1.J104004 as tb1_J104004"
        strsql1 = strsql1 & ",tb1.J104005 as tb1_J104005"
        strsql1 = strsql1 & ",tb1.J104006 as tb1_J104006"
        strsql1 = strsql1 & ",tb1.J104007 as tb1_J104007"
        strsql1 = strsql1 & ",tb1.J104008 as tb1_J104008"
        strsql1 = strsql1 & ",tb1.J104009 as tb1_J104009"
        strsql1 = strsql1 & ",tb1.J104101 as tb1_J104101"
        strsql1 = strsql1 & ",tb1.J104102 as tb1_J104102"
        strsql1 = strsql1 & ",tb1.J104103 as tb1_J104103"
        strsql1 = strsql1 & ",tb1.J104104 as tb1_J104104"
        strsql1 = strsql1 & ",tb1.J104105 as tb1_J104105"
        strsql1 = strsql1 & ",tb1.J104106 as tb1_J104106"
        strsql1 = strsql1 & ",tb1.J104107 as tb1_J104107"
        strsql1 = strsql1 & ",tb1.J104108 as tb1_J104108"
        strsql1 = strsql1 & ",tb1.J104109 as tb1_J104109"
        strsql1 = strsql1 & ",tb1.J104401 as tb1_J104401"
        strsql1 = strsql1 & ",tb1.J104402 as tb1_J104402"
        strsql1 = strsql1 & ",tb1.J104403 as tb1_J104403"
        strsql1 = strsql1 & ",tb1.J104404 as tb1_J104404"
        strsql1 = strsql1 & ",tb1.J104405 as tb1_J104405"
        strsql1 = strsql1 & ",tb1.J104406 as tb1_J104406"
        strsql1 = strsql1 & ",tb1.J104407 as tb1_J104407"
        strsql1 = strsql1 & ",tb1.J104408 as tb1_J104408"
        strsql1 = strsql1 & ",tb1.J104409 as tb1_J104409"
        strsql1 = strsql1 & ",tb1.J104501 as tb1_J104501"
        strsql1 = strsql1 & ",tb1.J104502 as tb1_J104502"
        strsql1 = strsql1 & ",tb1.J104503 as tb1_J104503"
        strsql1 = strsql1 & ",tb1.J104504 as tb1_J104504"
        strsql1 = strsql1 & ",tb1.J104505 as tb1_J104505"
        strsql1 = strsql1 & ",tb1.J104506 as tb1_J104506"
        strsql1 = strsql1 & ",tb1.J104507 as tb1_J104507"
        strsql1 = strsql1 & ",tb1.J104508 as tb1_J104508"
        strsql1 = strsql1 & ",tb1.J104509 as tb1_J104509"
        ' The J2 columns mirror the J1 set group for group and in the same order. A group added to
        ' one side of the SELECT should be checked against the UPDATE list as well.
        strsql1 = strsql1 & ",tb1.J200101 as tb1_J200101"
        strsql1 = strsql1 & ",tb1.J200102 as tb1_J200102"
        strsql1 = strsql1 & ",tb1.J200103 as tb1_J200103"
        strsql1 = strsql1 & ",tb1.J200104 as tb1_J200104"
        strsql1 = strsql1 & ",tb1.J200105 as tb1_J200105"
        strsql1 = strsql1 & ",tb1.J200106 as tb1_J200106"
        strsql1 = strsql1 & ",tb1.J200107 as tb1_J200107"
        strsql1 = strsql1 & ",tb1.J200108 as tb1_J200108"
        strsql1 = strsql1 & ",tb1.J200109 as tb1_J200109"
        strsql1 = strsql1 & ",tb1.J200201 as tb1_J200201"
        strsql1 = strsql1 & ",tb1.J200202 as tb1_J200202"
        strsql1 = strsql1 & ",tb1.J200203 as tb1_J200203"
        strsql1 = strsql1 & ",tb1.J200204 as tb1_J200204"
        strsql1 = strsql1 & ",tb1.J200205 as tb1_J200205"
        strsql1 = strsql1 & ",tb1.J200206 as tb1_J200206"
        strsql1 = strsql1 & ",tb1.J200207 as tb1_J200207"
        strsql1 = strsql1 & ",tb1.J200208 as tb1_J200208"
        strsql1 = strsql1 & ",tb1.J200209 as tb1_J200209"
        strsql1 = strsql1 & ",tb1.J200301 as tb1_J200301"
        strsql1 = strsql1 & ",tb1.J200302 as tb1_J200302"
        strsql1 = strsql1 & ",tb1.J200303 as tb1_J200303"
        strsql1 = strsql1 & ",tb1.J200304 as tb1_J200304"
        strsql1 = strsql1 & ",tb1.J200305 as tb1_J200305"
        strsql1 = strsql1 & ",tb1.J200306 as tb1_J200306"
        strsql1 = strsql1 & ",tb1.J200307 as tb1_J200307"
        strsql1 = strsql1 & ",tb1.J200308 as tb1_J200308"
        strsql1 = strsql1 & ",tb1.J200309 as tb1_J200309"
        strsql1 = strsql1 & ",tb1.J200401 as tb1_J200401"
        strsql1 = strsql1 & ",tb1.J200402 as tb1_J200402"
        strsql1 = strsql1 & ",tb1.J200403 as tb1_J200403"
        strsql1 = strsql1 & ",tb1.J200404 as tb1_J200404"
        strsql1 = strsql1 & ",tb1.J200405 as tb1_J200405"
        strsql1 = strsql1 & ",tb1.J200406 as tb1_J200406"
        strsql1 = strsql1 & ",tb1.J200407 as tb1_J200407"
        strsql1 = strsql1 & ",tb1.J200408 as tb1_J200408"
        strsql1 = strsql1 & ",tb1.J200409 as tb1_J200409"
        strsql1 = strsql1 & ",tb1.J204001 as tb1_J204001"
        strsql1 = strsql1 & ",tb1.J204002 as tb1_J204002"
        strsql1 = strsql1 & ",tb1.J204003 as tb1_J204003"
        strsql1 = strsql1 & ",tb1.J204004 as tb1_J204004"
        strsql1 = strsql1 & ",tb1.J204005 as tb1_J204005"
        strsql1 = strsql1 & ",tb1.J204006 as tb1_J204006"
        strsql1 = strsql1 & ",tb1.J204007 as tb1_J204007"
        strsql1 = strsql1 & ",tb1.J204008 as tb1_J204008"
        strsql1 = strsql1 & ",tb1.J204009 as tb1_J204009"
        strsql1 = strsql1 & ",tb1.J204101 as tb1_J204101"
        strsql1 = strsql1 & ",tb1.J204102 as tb1_J204102"
        strsql1 = strsql1 & ",tb1.J204103 as tb1_J204103"
        strsql1 = strsql1 & ",tb1.J204104 as tb1_J204104"
        strsql1 = strsql1 & ",tb1.J204105 as tb1_J204105"
        strsql1 = strsql1 & ",tb1.J204106 as tb1_J204106"
        strsql1 = strsql1 & ",tb1.J204107 as tb1_J204107"
        strsql1 = strsql1 & ",tb1.J204108 as tb1_J204108"
        strsql1 = strsql1 & ",tb1.J204109 as tb1_J204109"
        strsql1 = strsql1 & ",tb1.J204401 as tb1_J204401"
        strsql1 = strsql1 & ",tb1.J204402 as tb1_J204402"
        strsql1 = strsql1 & ",tb1.J204403 as tb1_J204403"
        strsql1 = strsql1 & ",tb1.J204404 as tb1_J204404"
        strsql1 = strsql1 & ",tb1.J204405 as tb1_J204405"
        strsql1 = strsql1 & ",tb1.J204406 as tb1_J204406"
        strsql1 = strsql1 & ",tb1.J204407 as tb1_J204407"
        strsql1 = strsql1 & ",tb1.J204408 as tb1_J204408"
        strsql1 = strsql1 & ",tb1.J204409 as tb1_J204409"
        strsql1 = strsql1 & ",tb1.J204501 as tb1_J204501"
        strsql1 = strsql1 & ",tb1.J204502 as tb1_J204502"
        strsql1 = strsql1 & ",tb1.J204503 as tb1_J204503"
        strsql1 = strsql1 & ",tb1.J204504 as tb1_J204504"
        strsql1 = strsql1 & ",tb1.J204505 as tb1_J204505"
        strsql1 = strsql1 & ",tb1.J204506 as tb1_J204506"
        strsql1 = strsql1 & ",tb1.J204507 as tb1_J204507"
        strsql1 = strsql1 & ",tb1.J204508 as tb1_J204508"
        strsql1 = strsql1 & ",tb1.J204509 as tb1_J204509"

        ' The alias tb1 is referenced by the correlated subquery on 保険者マスタ below, so it must stay
        ' as written for that subquery to bind to the outer row.
        strsql1 = strsql1 & " from JISY07021 as tb1"
        ' gikbn1 is embedded as a constant, so only one OR branch can hold: "0 = 0" enables the
        ' single-HCD test and "1 = 1" enables the SEL test. Example: gikbn1 = 1 with TCD 13 picks
        ' every HCD from 300 to 887 in TCD 13 whose master SEL is 1, for the given year and DIV 1.
        strsql1 = strsql1 & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                          & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                          & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                          & "  and   " & gikbn1.ToString _
                          & " = 0)" _
                          & " or" _
                          & " ( (select SEL from 保険者マスタ where " _
                          & " TCD = tb1.TCD " _
                          & " and  HCD = tb1.HCD)" _
                          & "  = 1 " _
                          & " and   " & gikbn1.ToString _
                          & "= 1)) " _
                          & " and  tb1.HCD between 300 and 887 " _
                          & " and  tb1.DIV = 01 "

        ' sqlSelect is reassigned from scratch at the top of every loop pass, so no text carries
        ' over from one row's statement to the next.
        Dim sqlSelect As String
        ' dr was initialised to Nothing before this Try. If ExecuteSql2 throws before assigning
        ' it, the Finally block sees Nothing and skips Dispose.
        Try
            ' When nothing matches, the loop is skipped and the method still returns True.
            dr = db.ExecuteSql2(strsql1)
            If dr.HasRows Then
                ' Read advances one row per pass and returns False after the last row. The reader
                ' stays open while each UPDATE runs through db.ExecuteSql on the same db object.
                While dr.Read
                    ' Each row gets its own UPDATE, so a failure on one row stops the loop after
                    ' the earlier rows' statements were already executed.
                    sqlSelect = "UPDATE JISY07021 SET "
                    ' Identifying columns are written back with the values just read, so the row
                    ' keeps its key data. A NULL NENDO or CHKKEY comes back as '' because DBNull
                    ' concatenated with "" gives an empty string. Single quotes are doubled so the
                    ' value stays inside the literal.
                    sqlSelect += " NENDO =  '" & Replace(dr("tb1_NENDO") & "", "'", "''") & "'"
                    ' TCD, HCD and DIV are inserted unquoted, so they must be non-null numbers for
                    ' the statement to parse.
                    sqlSelect += ",TCD =  " & dr("tb1_TCD")
                    ' HCD is written back with the value just read. The WHERE already limited it
                    ' to 300 through 887, so the updated row stays inside that range.
                    sqlSelect += ",HCD =  " & dr("tb1_HCD")
                    ' DIV is always 1 for these rows, because the query filtered on DIV = 01.
                    ' Writing it back therefore sets the same value it already had.
                    sqlSelect += ",DIV =  " & dr("tb1_DIV")
                    ' Example: a stored CHKKEY of A'B is sent as 'A''B', and the database stores
                    ' it back as A'B. A NULL CHKKEY becomes an empty string instead of staying
                    ' NULL.
                    sqlSelect += ",CHKKEY =  '" & Replace(dr("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' The J1001 to J1004 and J1040 groups, and later the matching J2 groups, are
                    ' cleared to an empty string.
                    sqlSelect += ",J100101 =  ''"
                    sqlSelect += ",J100102 =  ''"
                    sqlSelect += ",J100103 =  ''"
                    sqlSelect += ",J100104 =  ''"
                    sqlSelect += ",J100105 =  ''"
                    sqlSelect += ",J100106 =  ''"
                    sqlSelect += ",J100107 =  ''"
                    sqlSelect += ",J100108 =  ''"
                    sqlSelect += ",J100109 =  ''"

                    ' Each group has nine assignments, items 01 to 09, and every one ends with the
                    ' empty text literal. Keep the leading comma on each fragment, or two
                    ' assignments run together and the statement fails to parse.
                    sqlSelect += ",J100201 =  ''"
                    sqlSelect += ",J100202 =  ''"
                    sqlSelect += ",J100203 =  ''"
                    sqlSelect += ",J100204 =  ''"
                    sqlSelect += ",J100205 =  ''"
                    sqlSelect += ",J100206 =  ''"
                    sqlSelect += ",J100207 =  ''"
                    sqlSelect += ",J100208 =  ''"
                    sqlSelect += ",J100209 =  ''"

                    sqlSelect += ",J100301 =  ''"
                    sqlSelect += ",J100302 =  ''"
                    sqlSelect += ",J100303 =  ''"
                    sqlSelect += ",J100304 =  ''"
                    sqlSelect += ",J100305 =  ''"
                    sqlSelect += ",J100306 =  ''"
                    sqlSelect += ",J100307 =  ''"
                    sqlSelect += ",J100308 =  ''"
                    sqlSelect += ",J100309 =  ''"

                    sqlSelect += ",J100401 =  ''"
                    sqlSelect += ",J100402 =  ''"
                    sqlSelect += ",J100403 =  ''"
                    sqlSelect += ",J100404 =  ''"
                    sqlSelect += ",J100405 =  ''"
                    sqlSelect += ",J100406 =  ''"
                    sqlSelect += ",J100407 =  ''"
                    sqlSelect += ",J100408 =  ''"
                    sqlSelect += ",J100409 =  ''"

                    sqlSelect += ",J104001 =  ''"
                    sqlSelect += ",J104002 =  ''"
                    sqlSelect += ",J104003 =  ''"
                    sqlSelect += ",J104004 =  ''"
                    sqlSelect += ",J104005 =  ''"
                    sqlSelect += ",J104006 =  ''"
                    sqlSelect += ",J104007 =  ''"
                    sqlSelect += ",J104008 =  ''"
                    sqlSelect += ",J104009 =  ''"

                    ' The 41, 44 and 45 groups are written as unquoted 0, not ''. Any column added
                    ' to one of these groups needs the same numeric literal.
                    sqlSelect += ",J104101 =  " & 0
                    ' Because these are concatenated as the number 0, the SQL text reads J104102 =
                    ' 0 with no quotes. The column types in this group must accept a bare numeric
                    ' literal.
                    sqlSelect += ",J104102 =  " & 0
                    sqlSelect += ",J104103 =  " & 0
                    sqlSelect += ",J104104 =  " & 0
                    sqlSelect += ",J104105 =  " & 0
                    sqlSelect += ",J104106 =  " & 0
                    sqlSelect += ",J104107 =  " & 0
                    sqlSelect += ",J104108 =  " & 0
                    sqlSelect += ",J104109 =  " & 0

                    sqlSelect += ",J104401 =  " & 0
                    sqlSelect += ",J104402 =  " & 0
                    sqlSelect += ",J104403 =  " & 0
                    sqlSelect += ",J104404 =  " & 0
                    sqlSelect += ",J104405 =  " & 0
                    sqlSelect += ",J104406 =  " & 0
                    sqlSelect += ",J104407 =  " & 0
                    sqlSelect += ",J104408 =  " & 0
                    sqlSelect += ",J104409 =  " & 0

                    sqlSelect += ",J104501 =  " & 0
                    sqlSelect += ",J104502 =  " & 0
                    sqlSelect += ",J104503 =  " & 0
                    sqlSelect += ",J104504 =  " & 0
                    sqlSelect += ",J104505 =  " & 0
                    sqlSelect += ",J104506 =  " & 0
                    sqlSelect += ",J104507 =  " & 0
                    sqlSelect += ",J104508 =  " & 0
                    sqlSelect += ",J104509 =  " & 0

                    ' In total the statement sets 5 key columns, 10 text groups of 9 items (90
                    ' assignments) and 6 numeric groups of 9 items (54 assignments), 149
                    ' assignments in all. Any added column should keep the same text or numeric
                    ' form as its group.
                    sqlSelect += ",J200101 =  ''"
                    sqlSelect += ",J200102 =  ''"
                    sqlSelect += ",J200103 =  ''"
                    sqlSelect += ",J200104 =  ''"
                    sqlSelect += ",J200105 =  ''"
                    sqlSelect += ",J200106 =  ''"
                    sqlSelect += ",J200107 =  ''"
                    sqlSelect += ",J200108 =  ''"
                    sqlSelect += ",J200109 =  ''"

                    ' Like J1002 above, the J2002 items are cleared to empty text, not to a
                    ' number.
                    sqlSelect += ",J200201 =  ''"
                    sqlSelect += ",J200202 =  ''"
                    sqlSelect += ",J200203 =  ''"
                    sqlSelect += ",J200204 =  ''"
                    sqlSelect += ",J200205 =  ''"
                    sqlSelect += ",J200206 =  ''"
                    sqlSelect += ",J200207 =  ''"
                    sqlSelect += ",J200208 =  ''"
                    sqlSelect += ",J200209 =  ''"

                    sqlSelect += ",J200301 =  ''"
                    sqlSelect += ",J200302 =  ''"
                    sqlSelect += ",J200303 =  ''"
                    sqlSelect += ",J200304 =  ''"
                    sqlSelect += ",J200305 =  ''"
                    sqlSelect += ",J200306 =  ''"
                    sqlSelect += ",J200307 =  ''"
                    sqlSelect += ",J200308 =  ''"
                    sqlSelect += ",J200309 =  ''"

                    sqlSelect += ",J200401 =  ''"
                    sqlSelect += ",J200402 =  ''"
                    sqlSelect += ",J200403 =  ''"
                    sqlSelect += ",J200404 =  ''"
                    sqlSelect += ",J200405 =  ''"
                    sqlSelect += ",J200406 =  ''"
                    sqlSelect += ",J200407 =  ''"
                    sqlSelect += ",J200408 =  ''"
                    sqlSelect += ",J200409 =  ''"

                    ' J2040 is the last text group. Everything from J2041 onward is numeric.
                    sqlSelect += ",J204001 =  ''"
                    sqlSelect += ",J204002 =  ''"
                    sqlSelect += ",J204003 =  ''"
                    sqlSelect += ",J204004 =  ''"
                    sqlSelect += ",J204005 =  ''"
                    sqlSelect += ",J204006 =  ''"
                    sqlSelect += ",J204007 =  ''"
                    sqlSelect += ",J204008 =  ''"
                    sqlSelect += ",J204009 =  ''"

                    ' Same numeric reset for the J2 side as for J1041, J1044 and J1045.
                    sqlSelect += ",J204101 =  " & 0
                    sqlSelect += ",J204102 =  " & 0
                    sqlSelect += ",J204103 =  " & 0
                    sqlSelect += ",J204104 =  " & 0
                    sqlSelect += ",J204105 =  " & 0
                    sqlSelect += ",J204106 =  " & 0
                    sqlSelect += ",J204107 =  " & 0
                    sqlSelect += ",J204108 =  " & 0
                    sqlSelect += ",J204109 =  " & 0

                    sqlSelect += ",J204401 =  " & 0
                    sqlSelect += ",J204402 =  " & 0
                    sqlSelect += ",J204403 =  " & 0
                    sqlSelect += ",J204404 =  " & 0
                    sqlSelect += ",J204405 =  " & 0
                    sqlSelect += ",J204406 =  " & 0
                    sqlSelect += ",J204407 =  " & 0
                    sqlSelect += ",J204408 =  " & 0
                    sqlSelect += ",J204409 =  " & 0

                    sqlSelect += ",J204501 =  " & 0
                    sqlSelect += ",J204502 =  " & 0
                    sqlSelect += ",J204503 =  " & 0
                    sqlSelect += ",J204504 =  " & 0
                    sqlSelect += ",J204505 =  " & 0
                    sqlSelect += ",J204506 =  " & 0
                    sqlSelect += ",J204507 =  " & 0
                    sqlSelect += ",J204508 =  " & 0
                    sqlSelect += ",J204509 =  " & 0

                    ' PKSEQ comes from the row just read, so each UPDATE touches exactly that row.
                    sqlSelect += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"
                    ' Each statement is sent as soon as it is built. An exception from ExecuteSql
                    ' leaves the While loop at once, goes to the Catch, and then to the Finally
                    ' that disposes the reader.
                    db.ExecuteSql(sqlSelect)

                End While
            End If
            ' Reached only after every row's UPDATE completed. Errors leave through the rethrow,
            ' so the method returns True or throws, never False.
            ret = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as InnerException, so the
            ' caller can tell which reset failed.
            Throw New Exception("J06022更CL1 " + ex.Message, ex)
        Finally
            ' Runs on both paths, closing the reader even when an UPDATE throws partway through
            ' the loop.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        ' The Finally block has already run by this point, so the reader is disposed before the
        ' caller gets the result.
        Return ret
    End Function

End Class
