' Resets the stored figures in table JISY07011 to empty values for one year and prefecture. A
' single SELECT collects the matching category-04 rows with their key columns. The loop then sends
' one UPDATE per row, keyed on PKSEQ, that writes the key columns back unchanged and sets 90 text
' columns to '' and 108 numeric columns to 0. The year, prefecture and insurer number come from
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ rather than from parameters, so they must be set before
' the call; the argument only picks the mode.
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

#Region "J060111Z更CL1　全データのクリア"


    ''' <summary>
    ''' Clears the category-04 rows of year gﾈﾝﾄﾞ in prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. gikbn1 = 0 selects
    ''' one insurer, gikbn1 = 1 selects every insurer whose SEL = 1, and any other value changes
    ''' nothing.
    ''' </summary>
    Public Function J060111Z更CL1(ByVal gikbn1 As Integer) As Boolean
        '******************************************************************************
        'プロシージャｷｰ：J060111Z更CL1
        '    機能：該当するレコードを更新して全てデータをクリア
        '    戻り：True/False(正常/異常)
        '******************************************************************************

        '1.変数宣言
        Dim dr1 As OdbcDataReader = Nothing
        ' Holds only the SELECT text. It is built once before the query and is not touched after
        ' the reader is opened.
        Dim msql As String
        ' Rebuilt for each row: the plain = at the top of the loop starts a fresh "UPDATE" string,
        ' and every later += appends to it, so no text from the previous row's statement carries
        ' over. Each finished statement has 203 assignments: the 5 key columns plus 198 J columns.
        Dim L初期値SQL As String
        ' Starts False and becomes True only when the Try block runs to its last statement.
        Dim result As Boolean = False
        ' The Try wraps both the SELECT and every per-row UPDATE, so a failure in either one
        ' reaches the same Catch and is reported under this method's name.
        Try


            ' Each column gets an alias with the prefix tb1_, and the reader is indexed by those
            ' aliases in the loop, so the alias text here must match the dr1(...) keys. For
            ' example, tb1.PKSEQ is read back as dr1("tb1_PKSEQ"). The string starts with "select
            ' " and every later column starts with a comma, so the first column must stay the one
            ' with no leading comma.
            msql = "select "
            msql = msql & " tb1.PKSEQ as tb1_PKSEQ"
            msql = msql & ",tb1.NENDO as tb1_NENDO"
            ' TUKI is selected here but does not appear in the SET list, so the UPDATE leaves each
            ' row's TUKI value as it was.
            msql = msql & ",tb1.TUKI as tb1_TUKI"
            msql = msql & ",tb1.TCD as tb1_TCD"
            msql = msql & ",tb1.HCD as tb1_HCD"
            msql = msql & ",tb1.DIV as tb1_DIV"
            msql = msql & ",tb1.CHKKEY as tb1_CHKKEY"
            ' 198 J columns follow: 90 starting with J1 and 108 starting with J2. They come in
            ' sets of nine whose last two digits run 01 to 09, and the SET list below visits the
            ' same sets in the same order.
            msql = msql & ",tb1.J100101 as tb1_J100101"
            msql = msql & ",tb1.J100102 as tb1_J100102"
            msql = msql & ",tb1.J100103 as tb1_J100103"
            msql = msql & ",tb1.J100104 as tb1_J100104"
            msql = msql & ",tb1.J100105 as tb1_J100105"
            msql = msql & ",tb1.J100106 as tb1_J100106"
            msql = msql & ",tb1.J100107 as tb1_J100107"
            msql = msql & ",tb1.J100108 as tb1_J100108"
            msql = msql & ",tb1.J100109 as tb1_J100109"
            msql = msql & ",tb1.J100201 as tb1_J100201"
            msql = msql & ",tb1.J100202 as tb1_J100202"
            msql = msql & ",tb1.J100203 as tb1_J100203"
            msql = msql & ",tb1.J100204 as tb1_J100204"
            msql = msql & ",tb1.J100205 as tb1_J100205"
            msql = msql & ",tb1.J100206 as tb1_J100206"
            msql = msql & ",tb1.J100207 as tb1_J100207"
            msql = msql & ",tb1.J100208 as tb1_J100208"
            msql = msql & ",tb1.J100209 as tb1_J100209"
            msql = msql & ",tb1.J100301 as tb1_J100301"
            msql = msql & ",tb1.J100302 as tb1_J100302"
            msql = msql & ",tb1.J100303 as tb1_J100303"
            msql = msql & ",tb1.J100304 as tb1_J100304"
            msql = msql & ",tb1.J100305 as tb1_J100305"
            msql = msql & ",tb1.J100306 as tb1_J100306"
            msql = msql & ",tb1.J100307 as tb1_J100307"
            msql = msql & ",tb1.J100308 as tb1_J100308"
            msql = msql & ",tb1.J100309 as tb1_J100309"
            msql = msql & ",tb1.J100401 as tb1_J100401"
            msql = msql & ",tb1.J100402 as tb1_J100402"
            msql = msql & ",tb1.J100403 as tb1_J100403"
            msql = msql & ",tb1.J100404 as tb1_J100404"
            msql = msql & ",tb1.J100405 as tb1_J100405"
            msql = msql & ",tb1.J100406 as tb1_J100406"
            msql = msql & ",tb1.J100407 as tb1_J100407"
            msql = msql & ",tb1.J100408 as tb1_J100408"
            msql = msql & ",tb1.J100409 as tb1_J100409"
            msql = msql & ",tb1.J104001 as tb1_J104001"
            msql = msql & ",tb1.J104002 as tb1_J104002"
            msql = msql & ",tb1.J104003 as tb1_J104003"
            msql = msql & ",tb1.J104004 as tb1_J104004"
            msql = msql & ",tb1.J104005 as tb1_J104005"
            msql = msql & ",tb1.J104006 as tb1_J104006"
            msql = msql & ",tb1.J104007 as tb1_J104007"
            msql = msql & ",tb1.J104008 as tb1_J104008"
            msql = msql & ",tb1.J104009 as tb1_J104009"
            msql = msql & ",tb1.J104101 as tb1_J104101"
            msql = msql & ",tb1.J104102 as tb1_J104102"
            msql = msql & ",tb1.J104103 as tb1_J104103"
            msql = msql & ",tb1.J104104 as tb1_J104104"
            msql = msql & ",tb1.J104105 as tb1_J104105"
            msql = msql & ",tb1.J104106 as tb1_J104106"
            msql = msql & ",tb1.J104107 as tb1_J104107"
            msql = msql & ",tb1.J104108 as tb1_J104108"
            msql = msql & ",tb1.J104109 as tb1_J104109"
            msql = msql & ",tb1.J104401 as tb1_J104401"
            msql = msql & ",tb1.J104402 as tb1_J104402"
            msql = msql & ",tb1.J104403 as tb1_J104403"
            msql = msql & ",tb1.J104404 as tb1_J104404"
            msql = msql & ",tb1.J104405 as tb1_J104405"
            msql = msql & ",tb1.J104406 as tb1_J104406"
            msql = msql & ",tb1.J104407 as tb1_J104407"
            msql = msql & ",tb1.J104408 as tb1_J104408"
            msql = msql & ",tb1.J104409 as tb1_J104409"
            msql = msql & ",tb1.J104501 as tb1_J104501"
            msql = msql & ",tb1.J104502 as tb1_J104502"
            msql = msql & ",tb1.J104503 as tb1_J104503"
            msql = msql & ",tb1.J104504 as tb1_J104504"
            msql = msql & ",tb1.J104505 as tb1_J104505"
            msql = msql & ",tb1.J104506 as tb1_J104506"
            msql = msql & ",tb1.J104507 as tb1_J104507"
            msql = msql & ",tb1.J104508 as tb1_J104508"
            msql = msql & ",tb1.J104509 as tb1_J104509"
            ' The J134 part has only the 41 and 45 sets, 18 columns in all, with no 01 to 04, 40
            ' or 44 counterparts.
            msql = msql & ",tb1.J134101 as tb1_J134101"
            msql = msql & ",tb1.J134102 as tb1_J134102"
            msql = msql & ",tb1.J134103 as tb1_J134103"
            msql = msql & ",tb1.J134104 as tb1_J134104"
            msql = msql & ",tb1.J134105 as tb1_J134105"
            msql = msql & ",tb1.J134106 as tb1_J134106"
            msql = msql & ",tb1.J134107 as tb1_J134107"
            msql = msql & ",tb1.J134108 as tb1_J134108"
            msql = msql & ",tb1.J134109 as tb1_J134109"
            msql = msql & ",tb1.J134501 as tb1_J134501"
            msql = msql & ",tb1.J134502 as tb1_J134502"
            msql = msql & ",tb1.J134503 as tb1_J134503"
            msql = msql & ",tb1.J134504 as tb1_J134504"
            msql = msql & ",tb1.J134505 as tb1_J134505"
            msql = msql & ",tb1.J134506 as tb1_J134506"
            msql = msql & ",tb1.J134507 as tb1_J134507"
            msql = msql & ",tb1.J134508 as tb1_J134508"
            msql = msql & ",tb1.J134509 as tb1_J134509"
            ' The J200 block repeats the J100 layout of 36 + 9 + 27 columns, then adds both J234
            ' and J264 where J100 has only J134. That is why the J2 side has 18 more columns than
            ' the J1 side.
            msql = msql & ",tb1.J200101 as tb1_J200101"
            msql = msql & ",tb1.J200102 as tb1_J200102"
            msql = msql & ",tb1.J200103 as tb1_J200103"
            msql = msql & ",tb1.J200104 as tb1_J200104"
            msql = msql & ",tb1.J200105 as tb1_J200105"
            msql = msql & ",tb1.J200106 as tb1_J200106"
            msql = msql & ",tb1.J200107 as tb1_J200107"
            msql = msql & ",tb1.J200108 as tb1_J200108"
            msql = msql & ",tb1.J200109 as tb1_J200109"
            msql = msql & ",tb1.J200201 as tb1_J200201"
            msql = msql & ",tb1.J200202 as tb1_J200202"
            msql = msql & ",tb1.J200203 as tb1_J200203"
            msql = msql & ",tb1.J200204 as tb1_J200204"
            msql = msql & ",tb1.J200205 as tb1_J200205"
            msql = msql & ",tb1.J200206 as tb1_J200206"
            msql = msql & ",tb1.J200207 as tb1_J200207"
            msql = msql & ",tb1.J200208 as tb1_J200208"
            msql = msql & ",tb1.J200209 as tb1_J200209"
            msql = msql & ",tb1.J200301 as tb1_J200301"
            msql = msql & ",tb1.J200302 as tb1_J200302"
            msql = msql & ",tb1.J200303 as tb1_J200303"
            msql = msql & ",tb1.J200304 as tb1_J200304"
            msql = msql & ",tb1.J200305 as tb1_J200305"
            msql = msql & ",tb1.J200306 as tb1_J200306"
            msql = msql & ",tb1.J200307 as tb1_J200307"
            msql = msql & ",tb1.J200308 as tb1_J200308"
            msql = msql & ",tb1.J200309 as tb1_J200309"
            msql = msql & ",tb1.J200401 as tb1_J200401"
            msql = msql & ",tb1.J200402 as tb1_J200402"
            msql = msql & ",tb1.J200403 as tb1_J200403"
            msql = msql & ",tb1.J200404 as tb1_J200404"
            msql = msql & ",tb1.J200405 as tb1_J200405"
            msql = msql & ",tb1.J200406 as tb1_J200406"
            msql = msql & ",tb1.J200407 as tb1_J200407"
            msql = msql & ",tb1.J200408 as tb1_J200408"
            msql = msql & ",tb1.J200409 as tb1_J200409"
            msql = msql & ",tb1.J204001 as tb1_J204001"
            msql = msql & ",tb1.J204002 as tb1_J204002"
            msql = msql & ",tb1.J204003 as tb1_J204003"
            msql = msql & ",tb1.J204004 as tb1_J204004"
            msql = msql & ",tb1.J204005 as tb1_J204005"
            msql = msql & ",tb1.J204006 as tb1_J204006"
            msql = msql & ",tb1.J204007 as tb1_J204007"
            msql = msql & ",tb1.J204008 as tb1_J204008"
            msql = msql & ",tb1.J204009 as tb1_J204009"
            msql = msql & ",tb1.J204101 as tb1_J204101"
            msql = msql & ",tb1.J204102 as tb1_J204102"
            msql = msql & ",tb1.J204103 as tb1_J204103"
            msql = msql & ",tb1.J204104 as tb1_J204104"
            msql = msql & ",tb1.J204105 as tb1_J204105"
            msql = msql & ",tb1.J204106 as tb1_J204106"
            msql = msql & ",tb1.J204107 as tb1_J204107"
            msql = msql & ",tb1.J204108 as tb1_J204108"
            msql = msql & ",tb1.J204109 as tb1_J204109"
            msql = msql & ",tb1.J204401 as tb1_J204401"
            msql = msql & ",tb1.J204402 as tb1_J204402"
            msql = msql & ",tb1.J204403 as tb1_J204403"
            msql = msql & ",tb1.J204404 as tb1_J204404"
            msql = msql & ",tb1.J204405 as tb1_J204405"
            msql = msql & ",tb1.J204406 as tb1_J204406"
            msql = msql & ",tb1.J204407 as tb1_J204407"
            msql = msql & ",tb1.J204408 as tb1_J204408"
            msql = msql & ",tb1.J204409 as tb1_J204409"
            msql = msql & ",tb1.J204501 as tb1_J204501"
            msql = msql & ",tb1.J204502 as tb1_J204502"
            msql = msql & ",tb1.J204503 as tb1_J204503"
            msql = msql & ",tb1.J204504 as tb1_J204504"
            msql = msql & ",tb1.J204505 as tb1_J204505"
            msql = msql & ",tb1.J204506 as tb1_J204506"
            msql = msql & ",tb1.J204507 as tb1_J204507"
            msql = msql & ",tb1.J204508 as tb1_J204508"
            msql = msql & ",tb1.J204509 as tb1_J204509"
            msql = msql & ",tb1.J234101 as tb1_J234101"
            msql = msql & ",tb1.J234102 as tb1_J234102"
            msql = msql & ",tb1.J234103 as tb1_J234103"
            msql = msql & ",tb1.J234104 as tb1_J234104"
            msql = msql & ",tb1.J234105 as tb1_J234105"
            msql = msql & ",tb1.J234106 as tb1_J234106"
            msql = msql & ",tb1.J234107 as tb1_J234107"
            msql = msql & ",tb1.J234108 as tb1_J234108"
            msql = msql & ",tb1.J234109 as tb1_J234109"
            msql = msql & ",tb1.J234501 as tb1_J234501"
            msql = msql & ",tb1.J234502 as tb1_J234502"
            msql = msql & ",tb1.J234503 as tb1_J234503"
            msql = msql & ",tb1.J234504 as tb1_J234504"
            msql = msql & ",tb1.J234505 as tb1_J234505"
            msql = msql & ",tb1.J234506 as tb1_J234506"
            msql = msql & ",tb1.J234507 as tb1_J234507"
            msql = msql & ",tb1.J234508 as tb1_J234508"
            msql = msql & ",tb1.J234509 as tb1_J234509"
            msql = msql & ",tb1.J264101 as tb1_J264101"
            msql = msql & ",tb1.J264102 as tb1_J264102"
            msql = msql & ",tb1.J264103 as tb1_J264103"
            msql = msql & ",tb1.J264104 as tb1_J264104"
            msql = msql & ",tb1.J264105 as tb1_J264105"
            msql = msql & ",tb1.J264106 as tb1_J264106"
            msql = msql & ",tb1.J264107 as tb1_J264107"
            msql = msql & ",tb1.J264108 as tb1_J264108"
            msql = msql & ",tb1.J264109 as tb1_J264109"
            msql = msql & ",tb1.J264501 as tb1_J264501"
            msql = msql & ",tb1.J264502 as tb1_J264502"
            msql = msql & ",tb1.J264503 as tb1_J264503"
            msql = msql & ",tb1.J264504 as tb1_J264504"
            msql = msql & ",tb1.J264505 as tb1_J264505"
            msql = msql & ",tb1.J264506 as tb1_J264506"
            msql = msql & ",tb1.J264507 as tb1_J264507"
            msql = msql & ",tb1.J264508 as tb1_J264508"
            msql = msql & ",tb1.J264509 as tb1_J264509"
            ' The name JISY07011 is also written directly into the UPDATE text inside the loop, so
            ' moving this method to another table means changing both places.
            msql = msql & " from JISY07011 as tb1"
            ' gﾈﾝﾄﾞ is a Date, and the & operator turns it into text in the current culture's date
            ' format. That quoted text must equal NENDO's stored form, or no row matches.
            msql = msql & "  where tb1.NENDO = " & " " & "'" & gﾈﾝﾄﾞ & "'" & " " & " and "
            ' TCD is compared without quotes, so the prefecture number goes in as a bare numeric
            ' literal. With gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ = 13 this piece reads "tb1.TCD =  13  and ". Every
            ' condition piece ends with "and", so the next piece must supply a condition; only the
            ' final DIV piece ends the WHERE clause.
            msql = msql & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and "
            ' gikbn1 is pasted into the SQL as a literal, so the database picks the branch for
            ' each row. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is taken. With 1, every HCD whose 保険者マスタ
            ' row for the same TCD has SEL = 1 is taken, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. For example,
            ' gikbn1 = 1 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 512 give "(tb1.HCD = 512 and 1 = 0) or (... = 1 and 1=
            ' 1)". Any other value makes both sides false and matches nothing. The subquery must
            ' find at most one master row per TCD and HCD pair. With no master row it yields NULL,
            ' which is not 1, so that insurer is skipped.
            msql = msql & " (" & "(tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1))  and "
            ' The range check holds in both modes, and BETWEEN includes both bounds. A single
            ' insurer outside it, such as gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250 with gikbn1 = 0, clears nothing and
            ' the function still returns True.
            msql = msql & " tb1.HCD between 300 and 887  " & " and "
            ' DIV is compared with the bare number 04, which is 4, so DIV must be numeric or
            ' convertible by the database.
            msql = msql & " tb1.DIV = " & "04 "

            '2.データ取得
            dr1 = db.ExecuteSql2(msql)
            ' With no rows, the loop is skipped, nothing is updated, and the result is still True.
            If dr1.HasRows = True Then
                ' Read moves to the next row and returns False after the last one, which ends the
                ' loop. The SELECT has no ORDER BY, so rows are cleared in whatever order the
                ' database returns them. With gikbn1 = 1 and three selected insurers each holding
                ' one matching row, the loop runs three times and sends three UPDATE statements.
                Do While dr1.Read
                    '2.一覧データ呼出
                    '3.一覧のレコード更新
                    L初期値SQL = "UPDATE " & "JISY07011" & " SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so they stay unchanged and only the J columns are reset. NENDO and CHKKEY
                    ' are quoted, while TCD, HCD and DIV go in bare, so those three must read back
                    ' as numbers.
                    L初期値SQL += " NENDO = " & " " & "'" & dr1("tb1_NENDO") & "'" '年度
                    ' These key columns keep their values, so a second run of the method selects
                    ' the same rows again and clears them with the same result.
                    L初期値SQL += ",TCD = " & " " & dr1("tb1_TCD") '都道府県
                    ' HCD is written back from the row itself, not from gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. This matters
                    ' in mode 1, where one run covers rows of several insurers and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
                    ' plays no part.
                    L初期値SQL += ",HCD = " & " " & dr1("tb1_HCD") '保険者
                    ' The DIV written back is the value that passed the DIV = 04 test, so every
                    ' updated row stays in the same category.
                    L初期値SQL += ",DIV = " & " " & dr1("tb1_DIV") 'データ識別
                    L初期値SQL += ",CHKKEY = " & " " & "'" & dr1("tb1_CHKKEY") & "'" '識別キー

                    ' Text columns are set to ''. In both J100 and J200, the 01 to 04 groups and
                    ' the 40 group are text. If a column's type changes, it must move between the
                    ' '' list and the 0 list.
                    L初期値SQL += ",J100101 = " & " " & "''"
                    ' J100101 to J100409 make 36 text columns: four sets of nine, numbered 01
                    ' through 04, each with endings 01 to 09.
                    L初期値SQL += ",J100102 = " & " " & "''"
                    L初期値SQL += ",J100103 = " & " " & "''"
                    L初期値SQL += ",J100104 = " & " " & "''"
                    L初期値SQL += ",J100105 = " & " " & "''"
                    L初期値SQL += ",J100106 = " & " " & "''"
                    L初期値SQL += ",J100107 = " & " " & "''"
                    L初期値SQL += ",J100108 = " & " " & "''"
                    L初期値SQL += ",J100109 = " & " " & "''"
                    L初期値SQL += ",J100201 = " & " " & "''"
                    L初期値SQL += ",J100202 = " & " " & "''"
                    L初期値SQL += ",J100203 = " & " " & "''"
                    L初期値SQL += ",J100204 = " & " " & "''"
                    L初期値SQL += ",J100205 = " & " " & "''"
                    L初期値SQL += ",J100206 = " & " " & "''"
                    L初期値SQL += ",J100207 = " & " " & "''"
                    L初期値SQL += ",J100208 = " & " " & "''"
                    L初期値SQL += ",J100209 = " & " " & "''"
                    L初期値SQL += ",J100301 = " & " " & "''"
                    L初期値SQL += ",J100302 = " & " " & "''"
                    L初期値SQL += ",J100303 = " & " " & "''"
                    L初期値SQL += ",J100304 = " & " " & "''"
                    L初期値SQL += ",J100305 = " & " " & "''"
                    L初期値SQL += ",J100306 = " & " " & "''"
                    L初期値SQL += ",J100307 = " & " " & "''"
                    L初期値SQL += ",J100308 = " & " " & "''"
                    L初期値SQL += ",J100309 = " & " " & "''"
                    L初期値SQL += ",J100401 = " & " " & "''"
                    L初期値SQL += ",J100402 = " & " " & "''"
                    L初期値SQL += ",J100403 = " & " " & "''"
                    L初期値SQL += ",J100404 = " & " " & "''"
                    L初期値SQL += ",J100405 = " & " " & "''"
                    L初期値SQL += ",J100406 = " & " " & "''"
                    L初期値SQL += ",J100407 = " & " " & "''"
                    L初期値SQL += ",J100408 = " & " " & "''"
                    L初期値SQL += ",J100409 = " & " " & "''"

                    ' The nine J10400x columns are also text, which brings the '' columns on the
                    ' J100 side to 45 before the numeric part starts.
                    L初期値SQL += ",J104001 = " & " " & "''"
                    L初期値SQL += ",J104002 = " & " " & "''"
                    L初期値SQL += ",J104003 = " & " " & "''"
                    L初期値SQL += ",J104004 = " & " " & "''"
                    L初期値SQL += ",J104005 = " & " " & "''"
                    L初期値SQL += ",J104006 = " & " " & "''"
                    L初期値SQL += ",J104007 = " & " " & "''"
                    L初期値SQL += ",J104008 = " & " " & "''"
                    L初期値SQL += ",J104009 = " & " " & "''"
                    ' Numeric columns are set to 0: the 41, 44 and 45 groups, plus the J134, J234
                    ' and J264 groups. The SELECT list above is kept separately from this SET
                    ' list, so adding a column means editing both.
                    L初期値SQL += ",J104101 = " & " " & 0
                    ' The & operator turns the Integer 0 into the text "0", so these assignments
                    ' reach the database as a bare zero with no quotes. The J100 side has 27 such
                    ' columns in the 41, 44 and 45 sets.
                    L初期値SQL += ",J104102 = " & " " & 0
                    L初期値SQL += ",J104103 = " & " " & 0
                    L初期値SQL += ",J104104 = " & " " & 0
                    L初期値SQL += ",J104105 = " & " " & 0
                    L初期値SQL += ",J104106 = " & " " & 0
                    L初期値SQL += ",J104107 = " & " " & 0
                    L初期値SQL += ",J104108 = " & " " & 0
                    L初期値SQL += ",J104109 = " & " " & 0
                    L初期値SQL += ",J104401 = " & " " & 0
                    L初期値SQL += ",J104402 = " & " " & 0
                    L初期値SQL += ",J104403 = " & " " & 0
                    L初期値SQL += ",J104404 = " & " " & 0
                    L初期値SQL += ",J104405 = " & " " & 0
                    L初期値SQL += ",J104406 = " & " " & 0
                    L初期値SQL += ",J104407 = " & " " & 0
                    L初期値SQL += ",J104408 = " & " " & 0
                    L初期値SQL += ",J104409 = " & " " & 0
                    L初期値SQL += ",J104501 = " & " " & 0
                    L初期値SQL += ",J104502 = " & " " & 0
                    L初期値SQL += ",J104503 = " & " " & 0
                    L初期値SQL += ",J104504 = " & " " & 0
                    L初期値SQL += ",J104505 = " & " " & 0
                    L初期値SQL += ",J104506 = " & " " & 0
                    L初期値SQL += ",J104507 = " & " " & 0
                    L初期値SQL += ",J104508 = " & " " & 0
                    L初期値SQL += ",J104509 = " & " " & 0

                    ' The 18 J134 columns are zeroed as well, so the J100 side ends with 45 text
                    ' columns and 45 numeric columns.
                    L初期値SQL += ",J134101 = " & " " & 0
                    L初期値SQL += ",J134102 = " & " " & 0
                    L初期値SQL += ",J134103 = " & " " & 0
                    L初期値SQL += ",J134104 = " & " " & 0
                    L初期値SQL += ",J134105 = " & " " & 0
                    L初期値SQL += ",J134106 = " & " " & 0
                    L初期値SQL += ",J134107 = " & " " & 0
                    L初期値SQL += ",J134108 = " & " " & 0
                    L初期値SQL += ",J134109 = " & " " & 0
                    L初期値SQL += ",J134501 = " & " " & 0
                    L初期値SQL += ",J134502 = " & " " & 0
                    L初期値SQL += ",J134503 = " & " " & 0
                    L初期値SQL += ",J134504 = " & " " & 0
                    L初期値SQL += ",J134505 = " & " " & 0
                    L初期値SQL += ",J134506 = " & " " & 0
                    L初期値SQL += ",J134507 = " & " " & 0
                    L初期値SQL += ",J134508 = " & " " & 0
                    L初期値SQL += ",J134509 = " & " " & 0


                    ' The J200 side is reset in the same pattern as J100: 36 text columns from
                    ' J200101 to J200409, then the 40 set, then the numeric sets.
                    L初期値SQL += ",J200101 = " & " " & "''"
                    L初期値SQL += ",J200102 = " & " " & "''"
                    L初期値SQL += ",J200103 = " & " " & "''"
                    L初期値SQL += ",J200104 = " & " " & "''"
                    L初期値SQL += ",J200105 = " & " " & "''"
                    L初期値SQL += ",J200106 = " & " " & "''"
                    L初期値SQL += ",J200107 = " & " " & "''"
                    L初期値SQL += ",J200108 = " & " " & "''"
                    L初期値SQL += ",J200109 = " & " " & "''"
                    L初期値SQL += ",J200201 = " & " " & "''"
                    L初期値SQL += ",J200202 = " & " " & "''"
                    L初期値SQL += ",J200203 = " & " " & "''"
                    L初期値SQL += ",J200204 = " & " " & "''"
                    L初期値SQL += ",J200205 = " & " " & "''"
                    L初期値SQL += ",J200206 = " & " " & "''"
                    L初期値SQL += ",J200207 = " & " " & "''"
                    L初期値SQL += ",J200208 = " & " " & "''"
                    L初期値SQL += ",J200209 = " & " " & "''"
                    L初期値SQL += ",J200301 = " & " " & "''"
                    L初期値SQL += ",J200302 = " & " " & "''"
                    L初期値SQL += ",J200303 = " & " " & "''"
                    L初期値SQL += ",J200304 = " & " " & "''"
                    L初期値SQL += ",J200305 = " & " " & "''"
                    L初期値SQL += ",J200306 = " & " " & "''"
                    L初期値SQL += ",J200307 = " & " " & "''"
                    L初期値SQL += ",J200308 = " & " " & "''"
                    L初期値SQL += ",J200309 = " & " " & "''"
                    L初期値SQL += ",J200401 = " & " " & "''"
                    L初期値SQL += ",J200402 = " & " " & "''"
                    L初期値SQL += ",J200403 = " & " " & "''"
                    L初期値SQL += ",J200404 = " & " " & "''"
                    L初期値SQL += ",J200405 = " & " " & "''"
                    L初期値SQL += ",J200406 = " & " " & "''"
                    L初期値SQL += ",J200407 = " & " " & "''"
                    L初期値SQL += ",J200408 = " & " " & "''"
                    L初期値SQL += ",J200409 = " & " " & "''"

                    ' J20400x are text like their J10400x counterparts, giving 45 '' columns on
                    ' the J200 side.
                    L初期値SQL += ",J204001 = " & " " & "''"
                    L初期値SQL += ",J204002 = " & " " & "''"
                    L初期値SQL += ",J204003 = " & " " & "''"
                    L初期値SQL += ",J204004 = " & " " & "''"
                    L初期値SQL += ",J204005 = " & " " & "''"
                    L初期値SQL += ",J204006 = " & " " & "''"
                    L初期値SQL += ",J204007 = " & " " & "''"
                    L初期値SQL += ",J204008 = " & " " & "''"
                    L初期値SQL += ",J204009 = " & " " & "''"
                    ' From here on every J2 column is numeric: 27 in the 41, 44 and 45 sets, then
                    ' 18 each for J234 and J264, 63 in all.
                    L初期値SQL += ",J204101 = " & " " & 0
                    L初期値SQL += ",J204102 = " & " " & 0
                    L初期値SQL += ",J204103 = " & " " & 0
                    L初期値SQL += ",J204104 = " & " " & 0
                    L初期値SQL += ",J204105 = " & " " & 0
                    L初期値SQL += ",J204106 = " & " " & 0
                    L初期値SQL += ",J204107 = " & " " & 0
                    L初期値SQL += ",J204108 = " & " " & 0
                    L初期値SQL += ",J204109 = " & " " & 0
                    L初期値SQL += ",J204401 = " & " " & 0
                    L初期値SQL += ",J204402 = " & " " & 0
                    L初期値SQL += ",J204403 = " & " " & 0
                    L初期値SQL += ",J204404 = " & " " & 0
                    L初期値SQL += ",J204405 = " & " " & 0
                    L初期値SQL += ",J204406 = " & " " & 0
                    L初期値SQL += ",J204407 = " & " " & 0
                    L初期値SQL += ",J204408 = " & " " & 0
                    L初期値SQL += ",J204409 = " & " " & 0
                    L初期値SQL += ",J204501 = " & " " & 0
                    L初期値SQL += ",J204502 = " & " " & 0
                    L初期値SQL += ",J204503 = " & " " & 0
                    L初期値SQL += ",J204504 = " & " " & 0
                    L初期値SQL += ",J204505 = " & " " & 0
                    L初期値SQL += ",J204506 = " & " " & 0
                    L初期値SQL += ",J204507 = " & " " & 0
                    L初期値SQL += ",J204508 = " & " " & 0
                    L初期値SQL += ",J204509 = " & " " & 0

                    ' On the J200 side, J234 takes the place that J134 has on the J100 side, with
                    ' the same 41 and 45 sets.
                    L初期値SQL += ",J234101 = " & " " & 0
                    L初期値SQL += ",J234102 = " & " " & 0
                    L初期値SQL += ",J234103 = " & " " & 0
                    L初期値SQL += ",J234104 = " & " " & 0
                    L初期値SQL += ",J234105 = " & " " & 0
                    L初期値SQL += ",J234106 = " & " " & 0
                    L初期値SQL += ",J234107 = " & " " & 0
                    L初期値SQL += ",J234108 = " & " " & 0
                    L初期値SQL += ",J234109 = " & " " & 0
                    L初期値SQL += ",J234501 = " & " " & 0
                    L初期値SQL += ",J234502 = " & " " & 0
                    L初期値SQL += ",J234503 = " & " " & 0
                    L初期値SQL += ",J234504 = " & " " & 0
                    L初期値SQL += ",J234505 = " & " " & 0
                    L初期値SQL += ",J234506 = " & " " & 0
                    L初期値SQL += ",J234507 = " & " " & 0
                    L初期値SQL += ",J234508 = " & " " & 0
                    L初期値SQL += ",J234509 = " & " " & 0

                    ' J264 has no J100 counterpart. Its 18 zeros close the SET list, and the where
                    ' clause is appended directly after, so any column added here needs the same
                    ' leading comma as the other lines.
                    L初期値SQL += ",J264101 = " & " " & 0
                    L初期値SQL += ",J264102 = " & " " & 0
                    L初期値SQL += ",J264103 = " & " " & 0
                    L初期値SQL += ",J264104 = " & " " & 0
                    L初期値SQL += ",J264105 = " & " " & 0
                    L初期値SQL += ",J264106 = " & " " & 0
                    L初期値SQL += ",J264107 = " & " " & 0
                    L初期値SQL += ",J264108 = " & " " & 0
                    L初期値SQL += ",J264109 = " & " " & 0
                    L初期値SQL += ",J264501 = " & " " & 0
                    L初期値SQL += ",J264502 = " & " " & 0
                    L初期値SQL += ",J264503 = " & " " & 0
                    L初期値SQL += ",J264504 = " & " " & 0
                    L初期値SQL += ",J264505 = " & " " & 0
                    L初期値SQL += ",J264506 = " & " " & 0
                    L初期値SQL += ",J264507 = " & " " & 0
                    L初期値SQL += ",J264508 = " & " " & 0
                    L初期値SQL += ",J264509 = " & " " & 0

                    ' PKSEQ, written as a bare number, is the only condition here. Each UPDATE
                    ' therefore hits the rows carrying that key, and the year, prefecture, range
                    ' and category filters are not checked again.
                    L初期値SQL += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"
                    ' Each row is updated by its own statement while dr1 is still open on the same
                    ' db object. If one statement fails, the rows before it are already cleared,
                    ' and nothing in this method undoes them.
                    db.ExecuteSql(L初期値SQL)
                Loop
            End If

            ' This line is reached only after the query and every update have finished. An empty
            ' result also ends here, so True does not mean that any row changed.
            result = True

        Catch ex As Exception
            ' Every error is rethrown with the method name in front and the original kept as
            ' InnerException. This function therefore never returns False, so callers must catch
            ' exceptions instead of testing the result.
            Throw New Exception("J060111Z更CL1 " & ex.Message, ex)
        Finally

            ' dr1 stays Nothing if ExecuteSql2 throws, hence the check. The reader is disposed on
            ' both the success path and the error path.
            If dr1 IsNot Nothing Then
                ' The reader is disposed only after the loop has ended or an error has been
                ' caught. Any updates already sent by then stay in place, and disposal does not
                ' touch them.
                dr1.Dispose()
            End If

        End Try
        ' Return comes after End Try, so by the time it runs the Finally block has already
        ' disposed the reader.
        Return result
    End Function

#End Region

End Class
