' Resets a fixed block of J columns in JISY07011 rows that have DIV 06 and an HCD from 300 to 887,
' for the NENDO and TCD held in gﾈﾝﾄﾞ and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. The method first reads the matching rows
' with one SELECT through db.ExecuteSql2. Then, while that reader is still open, it sends one
' UPDATE per row through db.ExecuteSql, keyed on the row's PKSEQ. Which HCD values qualify depends
' on gikbn1: 0 picks the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 picks every HCD whose 保険者マスタ row has
' SEL = 1. db and the three g values come from outside this method and must be ready before it is
' called. Option Strict Off lets the loop concatenate the Object values returned by the reader's
' indexer directly into the SQL text.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 selects the row filter: 0 matches only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 matches HCDs marked
    ''' SEL = 1 in 保険者マスタ. Any other value makes both branches of the filter false, so nothing is
    ''' updated and the method still returns True. It returns True whenever it finishes normally;
    ''' every failure is raised as an exception instead of returning False.
    ''' </summary>
    Public Function J060112更CL1(ByVal gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever returned a
        ' reader; if the query throws first, there is nothing to dispose.
        Dim dr1 As OdbcDataReader = Nothing
        ' Set to True only after the read loop completes. Because the Catch rethrows, a normal
        ' return always carries True.
        Dim flag As Boolean = False

        'SQL文の設定
        Dim sql As String

        ' Every column gets a tb1_ alias, and the loop reads values by these alias names (for
        ' example dr1("tb1_PKSEQ")). If an alias is renamed here, the matching dr1 lookup must
        ' change with it, or the indexer will fail at run time.
        sql = "select "

        ' Of these key columns, the UPDATE copies back PKSEQ (as its WHERE key), NENDO, TCD, HCD,
        ' DIV and CHKKEY.
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"

        ' The J columns come in groups of nine, numbered 01 to 09 after a four-digit stem. The
        ' same stems appear, in the same order, in the UPDATE below.
        sql += ",tb1.J100101 as tb1_J100101"
        sql += ",tb1.J100102 as tb1_J100102"
        sql += ",tb1.J100103 as tb1_J100103"
        sql += ",tb1.J100104 as tb1_J100104"
        sql += ",tb1.J100105 as tb1_J100105"
        sql += ",tb1.J100106 as tb1_J100106"
        sql += ",tb1.J100107 as tb1_J100107"
        sql += ",tb1.J100108 as tb1_J100108"
        sql += ",tb1.J100109 as tb1_J100109"

        sql += ",tb1.J100201 as tb1_J100201"
        sql += ",tb1.J100202 as tb1_J100202"
        sql += ",tb1.J100203 as tb1_J100203"
        sql += ",tb1.J100204 as tb1_J100204"
        sql += ",tb1.J100205 as tb1_J100205"
        sql += ",tb1.J100206 as tb1_J100206"
        sql += ",tb1.J100207 as tb1_J100207"
        sql += ",tb1.J100208 as tb1_J100208"
        sql += ",tb1.J100209 as tb1_J100209"

        sql += ",tb1.J100301 as tb1_J100301"
        sql += ",tb1.J100302 as tb1_J100302"
        sql += ",tb1.J100303 as tb1_J100303"
        sql += ",tb1.J100304 as tb1_J100304"
        sql += ",tb1.J100305 as tb1_J100305"
        sql += ",tb1.J100306 as tb1_J100306"
        sql += ",tb1.J100307 as tb1_J100307"
        sql += ",tb1.J100308 as tb1_J100308"
        sql += ",tb1.J100309 as tb1_J100309"

        sql += ",tb1.J100401 as tb1_J100401"
        sql += ",tb1.J100402 as tb1_J100402"
        sql += ",tb1.J100403 as tb1_J100403"
        sql += ",tb1.J100404 as tb1_J100404"
        sql += ",tb1.J100405 as tb1_J100405"
        sql += ",tb1.J100406 as tb1_J100406"
        sql += ",tb1.J100407 as tb1_J100407"
        sql += ",tb1.J100408 as tb1_J100408"
        sql += ",tb1.J100409 as tb1_J100409"

        sql += ",tb1.J104001 as tb1_J104001"
        sql += ",tb1.J104002 as tb1_J104002"
        sql += ",tb1.J104003 as tb1_J104003"
        sql += ",tb1.J104004 as tb1_J104004"
        sql += ",tb1.J104005 as tb1_J104005"
        sql += ",tb1.J104006 as tb1_J104006"
        sql += ",tb1.J104007 as tb1_J104007"
        sql += ",tb1.J104008 as tb1_J104008"
        sql += ",tb1.J104009 as tb1_J104009"

        sql += ",tb1.J104101 as tb1_J104101"
        sql += ",tb1.J104102 as tb1_J104102"
        sql += ",tb1.J104103 as tb1_J104103"
        sql += ",tb1.J104104 as tb1_J104104"
        sql += ",tb1.J104105 as tb1_J104105"
        sql += ",tb1.J104106 as tb1_J104106"
        sql += ",tb1.J104107 as tb1_J104107"
        sql += ",tb1.J104108 as tb1_J104108"
        sql += ",tb1.J104109 as tb1_J104109"

        sql += ",tb1.J104401 as tb1_J104401"
        sql += ",tb1.J104402 as tb1_J104402"
        sql += ",tb1.J104403 as tb1_J104403"
        sql += ",tb1.J104404 as tb1_J104404"
        sql += ",tb1.J104405 as tb1_J104405"
        sql += ",tb1.J104406 as tb1_J104406"
        sql += ",tb1.J104407 as tb1_J104407"
        sql += ",tb1.J104408 as tb1_J104408"
        sql += ",tb1.J104409 as tb1_J104409"

        sql += ",tb1.J104501 as tb1_J104501"
        sql += ",tb1.J104502 as tb1_J104502"
        sql += ",tb1.J104503 as tb1_J104503"
        sql += ",tb1.J104504 as tb1_J104504"
        sql += ",tb1.J104505 as tb1_J104505"
        sql += ",tb1.J104506 as tb1_J104506"
        sql += ",tb1.J104507 as tb1_J104507"
        sql += ",tb1.J104508 as tb1_J104508"
        sql += ",tb1.J104509 as tb1_J104509"

        sql += ",tb1.J134101 as tb1_J134101"
        sql += ",tb1.J134102 as tb1_J134102"
        sql += ",tb1.J134103 as tb1_J134103"
        sql += ",tb1.J134104 as tb1_J134104"
        sql += ",tb1.J134105 as tb1_J134105"
        sql += ",tb1.J134106 as tb1_J134106"
        sql += ",tb1.J134107 as tb1_J134107"
        sql += ",tb1.J134108 as tb1_J134108"
        sql += ",tb1.J134109 as tb1_J134109"

        sql += ",tb1.J134501 as tb1_J134501"
        sql += ",tb1.J134502 as tb1_J134502"
        sql += ",tb1.J134503 as tb1_J134503"
        sql += ",tb1.J134504 as tb1_J134504"
        sql += ",tb1.J134505 as tb1_J134505"
        sql += ",tb1.J134506 as tb1_J134506"
        sql += ",tb1.J134507 as tb1_J134507"
        sql += ",tb1.J134508 as tb1_J134508"
        sql += ",tb1.J134509 as tb1_J134509"

        sql += ",tb1.J164101 as tb1_J164101"
        sql += ",tb1.J164102 as tb1_J164102"
        sql += ",tb1.J164103 as tb1_J164103"
        sql += ",tb1.J164104 as tb1_J164104"
        sql += ",tb1.J164105 as tb1_J164105"
        sql += ",tb1.J164106 as tb1_J164106"
        sql += ",tb1.J164107 as tb1_J164107"
        sql += ",tb1.J164108 as tb1_J164108"
        sql += ",tb1.J164109 as tb1_J164109"

        sql += ",tb1.J164501 as tb1_J164501"
        sql += ",tb1.J164502 as tb1_J164502"
        sql += ",tb1.J164503 as tb1_J164503"
        sql += ",tb1.J164504 as tb1_J164504"
        sql += ",tb1.J164505 as tb1_J164505"
        sql += ",tb1.J164506 as tb1_J164506"
        sql += ",tb1.J164507 as tb1_J164507"
        sql += ",tb1.J164508 as tb1_J164508"
        sql += ",tb1.J164509 as tb1_J164509"

        ' The J2xxxx groups repeat the J1xxxx stems with a leading 2 (J2001 to J2004, J2040,
        ' J2041, J2044, J2045, J2341, J2345, J2641, J2645). The UPDATE clears them with the same
        ' text-or-zero split.
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"

        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"

        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"

        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"

        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"

        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"

        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"

        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"

        sql += ",tb1.J234101 as tb1_J234101"
        sql += ",tb1.J234102 as tb1_J234102"
        sql += ",tb1.J234103 as tb1_J234103"
        sql += ",tb1.J234104 as tb1_J234104"
        sql += ",tb1.J234105 as tb1_J234105"
        sql += ",tb1.J234106 as tb1_J234106"
        sql += ",tb1.J234107 as tb1_J234107"
        sql += ",tb1.J234108 as tb1_J234108"
        sql += ",tb1.J234109 as tb1_J234109"

        sql += ",tb1.J234501 as tb1_J234501"
        sql += ",tb1.J234502 as tb1_J234502"
        sql += ",tb1.J234503 as tb1_J234503"
        sql += ",tb1.J234504 as tb1_J234504"
        sql += ",tb1.J234505 as tb1_J234505"
        sql += ",tb1.J234506 as tb1_J234506"
        sql += ",tb1.J234507 as tb1_J234507"
        sql += ",tb1.J234508 as tb1_J234508"
        sql += ",tb1.J234509 as tb1_J234509"

        sql += ",tb1.J264101 as tb1_J264101"
        sql += ",tb1.J264102 as tb1_J264102"
        sql += ",tb1.J264103 as tb1_J264103"
        sql += ",tb1.J264104 as tb1_J264104"
        sql += ",tb1.J264105 as tb1_J264105"
        sql += ",tb1.J264106 as tb1_J264106"
        sql += ",tb1.J264107 as tb1_J264107"
        sql += ",tb1.J264108 as tb1_J264108"
        sql += ",tb1.J264109 as tb1_J264109"

        sql += ",tb1.J264501 as tb1_J264501"
        sql += ",tb1.J264502 as tb1_J264502"
        sql += ",tb1.J264503 as tb1_J264503"
        sql += ",tb1.J264504 as tb1_J264504"
        sql += ",tb1.J264505 as tb1_J264505"
        sql += ",tb1.J264506 as tb1_J264506"
        sql += ",tb1.J264507 as tb1_J264507"
        sql += ",tb1.J264508 as tb1_J264508"
        sql += ",tb1.J264509 as tb1_J264509"

        ' All filtering and updating happens on this single table. The alias tb1 is also what the
        ' correlated subquery below refers to.
        sql += " from JISY07011 as tb1"

        ' NENDO is quoted and has its single quotes doubled. TCD, HCD and gikbn1 are pasted in
        ' unquoted as numbers. The two bracketed branches put gikbn1 into the SQL as a literal, so
        ' the database evaluates "0 = 0" or "1 = 1" to enable one branch. Example: with gikbn1 = 0
        ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 250, the first branch asks for HCD 250, but the BETWEEN 300 AND 887
        ' range (inclusive) excludes it, so no rows come back. For gikbn1 = 1, an HCD with no
        ' 保険者マスタ row makes the subquery null, and null = 1 is not true, so that row is skipped.
        sql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " _
       & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
       & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
       & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where " _
       & " TCD = tb1.TCD " _
       & " and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString _
       & "= 1))  and  tb1.HCD between 300 and 887  " _
       & " and  tb1.DIV = 06 "

        ' Both the read and every per-row update run inside this Try. A failure at any point ends
        ' the loop and goes to the Catch.
        Try

            ' The reader holds the selected rows. It stays open throughout the loop, because each
            ' UPDATE is built from the current row's values.
            dr1 = db.ExecuteSql2(sql)

            ' When no rows match, the loop is skipped and the method still reaches flag = True, so
            ' an empty selection counts as success.
            If dr1.HasRows Then

                ' Each Read moves to the next matching row. Every row gets its own UPDATE, so N
                ' matching rows produce N statements.
                While dr1.Read

                    ' The statement is rebuilt from scratch for every row, so nothing from one
                    ' row's SET list can carry over into the next.
                    Dim sql2 As String = "UPDATE JISY07011 SET "

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so these keys keep their values and only the J columns change. NENDO and
                    ' CHKKEY are text and get their quotes doubled; TCD, HCD and DIV are
                    ' concatenated unquoted as numbers.
                    sql2 += " NENDO =  '" & Replace(dr1("tb1_NENDO").ToString, "'", "''") & "'"
                    sql2 += ",TCD =  " & dr1("tb1_TCD")
                    sql2 += ",HCD =  " & dr1("tb1_HCD")
                    sql2 += ",DIV =  " & dr1("tb1_DIV")
                    sql2 += ",CHKKEY =  '" & Replace(dr1("tb1_CHKKEY").ToString, "'", "''") & "'"
                    ' The 01 to 04 groups and the 40 group are set to an empty string ('') rather
                    ' than a number. This split has to match the column types, or the UPDATE will
                    ' be rejected.
                    sql2 += ",J100101 =  ''"
                    sql2 += ",J100102 =  ''"
                    sql2 += ",J100103 =  ''"
                    sql2 += ",J100104 =  ''"
                    sql2 += ",J100105 =  ''"
                    sql2 += ",J100106 =  ''"
                    sql2 += ",J100107 =  ''"
                    sql2 += ",J100108 =  ''"
                    sql2 += ",J100109 =  ''"
                    sql2 += ",J100201 =  ''"
                    sql2 += ",J100202 =  ''"
                    sql2 += ",J100203 =  ''"
                    sql2 += ",J100204 =  ''"
                    sql2 += ",J100205 =  ''"
                    sql2 += ",J100206 =  ''"
                    sql2 += ",J100207 =  ''"
                    sql2 += ",J100208 =  ''"
                    sql2 += ",J100209 =  ''"
                    sql2 += ",J100301 =  ''"
                    sql2 += ",J100302 =  ''"
                    sql2 += ",J100303 =  ''"
                    sql2 += ",J100304 =  ''"
                    sql2 += ",J100305 =  ''"
                    sql2 += ",J100306 =  ''"
                    sql2 += ",J100307 =  ''"
                    sql2 += ",J100308 =  ''"
                    sql2 += ",J100309 =  ''"
                    sql2 += ",J100401 =  ''"
                    sql2 += ",J100402 =  ''"
                    sql2 += ",J100403 =  ''"
                    sql2 += ",J100404 =  ''"
                    sql2 += ",J100405 =  ''"
                    sql2 += ",J100406 =  ''"
                    sql2 += ",J100407 =  ''"
                    sql2 += ",J100408 =  ''"
                    sql2 += ",J100409 =  ''"
                    sql2 += ",J104001 =  ''"
                    sql2 += ",J104002 =  ''"
                    sql2 += ",J104003 =  ''"
                    sql2 += ",J104004 =  ''"
                    sql2 += ",J104005 =  ''"
                    sql2 += ",J104006 =  ''"
                    sql2 += ",J104007 =  ''"
                    sql2 += ",J104008 =  ''"
                    sql2 += ",J104009 =  ''"
                    ' From the 41 group on, the J1 columns are set to the number 0. The & operator
                    ' turns 0 into the text "0", which is placed unquoted into the SQL.
                    sql2 += ",J104101 =  " & 0
                    sql2 += ",J104102 =  " & 0
                    sql2 += ",J104103 =  " & 0
                    sql2 += ",J104104 =  " & 0
                    sql2 += ",J104105 =  " & 0
                    sql2 += ",J104106 =  " & 0
                    sql2 += ",J104107 =  " & 0
                    sql2 += ",J104108 =  " & 0
                    sql2 += ",J104109 =  " & 0
                    sql2 += ",J104401 =  " & 0
                    sql2 += ",J104402 =  " & 0
                    sql2 += ",J104403 =  " & 0
                    sql2 += ",J104404 =  " & 0
                    sql2 += ",J104405 =  " & 0
                    sql2 += ",J104406 =  " & 0
                    sql2 += ",J104407 =  " & 0
                    sql2 += ",J104408 =  " & 0
                    sql2 += ",J104409 =  " & 0
                    sql2 += ",J104501 =  " & 0
                    sql2 += ",J104502 =  " & 0
                    sql2 += ",J104503 =  " & 0
                    sql2 += ",J104504 =  " & 0
                    sql2 += ",J104505 =  " & 0
                    sql2 += ",J104506 =  " & 0
                    sql2 += ",J104507 =  " & 0
                    sql2 += ",J104508 =  " & 0
                    sql2 += ",J104509 =  " & 0
                    ' The 34 and 64 groups (J1341, J1345, J1641, J1645) are zeroed in the same way
                    ' as the 41, 44 and 45 groups above.
                    sql2 += ",J134101 =  " & 0
                    sql2 += ",J134102 =  " & 0
                    sql2 += ",J134103 =  " & 0
                    sql2 += ",J134104 =  " & 0
                    sql2 += ",J134105 =  " & 0
                    sql2 += ",J134106 =  " & 0
                    sql2 += ",J134107 =  " & 0
                    sql2 += ",J134108 =  " & 0
                    sql2 += ",J134109 =  " & 0
                    sql2 += ",J134501 =  " & 0
                    sql2 += ",J134502 =  " & 0
                    sql2 += ",J134503 =  " & 0
                    sql2 += ",J134504 =  " & 0
                    sql2 += ",J134505 =  " & 0
                    sql2 += ",J134506 =  " & 0
                    sql2 += ",J134507 =  " & 0
                    sql2 += ",J134508 =  " & 0
                    sql2 += ",J134509 =  " & 0
                    sql2 += ",J164101 =  " & 0
                    sql2 += ",J164102 =  " & 0
                    sql2 += ",J164103 =  " & 0
                    sql2 += ",J164104 =  " & 0
                    sql2 += ",J164105 =  " & 0
                    sql2 += ",J164106 =  " & 0
                    sql2 += ",J164107 =  " & 0
                    sql2 += ",J164108 =  " & 0
                    sql2 += ",J164109 =  " & 0
                    sql2 += ",J164501 =  " & 0
                    sql2 += ",J164502 =  " & 0
                    sql2 += ",J164503 =  " & 0
                    sql2 += ",J164504 =  " & 0
                    sql2 += ",J164505 =  " & 0
                    sql2 += ",J164506 =  " & 0
                    sql2 += ",J164507 =  " & 0
                    sql2 += ",J164508 =  " & 0
                    sql2 += ",J164509 =  " & 0
                    ' This is the J2 counterpart of the J1 text block: J2001 to J2004 and J2040
                    ' are set to empty strings.
                    sql2 += ",J200101 =  ''"
                    sql2 += ",J200102 =  ''"
                    sql2 += ",J200103 =  ''"
                    sql2 += ",J200104 =  ''"
                    sql2 += ",J200105 =  ''"
                    sql2 += ",J200106 =  ''"
                    sql2 += ",J200107 =  ''"
                    sql2 += ",J200108 =  ''"
                    sql2 += ",J200109 =  ''"
                    sql2 += ",J200201 =  ''"
                    sql2 += ",J200202 =  ''"
                    sql2 += ",J200203 =  ''"
                    sql2 += ",J200204 =  ''"
                    sql2 += ",J200205 =  ''"
                    sql2 += ",J200206 =  ''"
                    sql2 += ",J200207 =  ''"
                    sql2 += ",J200208 =  ''"
                    sql2 += ",J200209 =  ''"
                    sql2 += ",J200301 =  ''"
                    sql2 += ",J200302 =  ''"
                    sql2 += ",J200303 =  ''"
                    sql2 += ",J200304 =  ''"
                    sql2 += ",J200305 =  ''"
                    sql2 += ",J200306 =  ''"
                    sql2 += ",J200307 =  ''"
                    sql2 += ",J200308 =  ''"
                    sql2 += ",J200309 =  ''"
                    sql2 += ",J200401 =  ''"
                    sql2 += ",J200402 =  ''"
                    sql2 += ",J200403 =  ''"
                    sql2 += ",J200404 =  ''"
                    sql2 += ",J200405 =  ''"
                    sql2 += ",J200406 =  ''"
                    sql2 += ",J200407 =  ''"
                    sql2 += ",J200408 =  ''"
                    sql2 += ",J200409 =  ''"
                    sql2 += ",J204001 =  ''"
                    sql2 += ",J204002 =  ''"
                    sql2 += ",J204003 =  ''"
                    sql2 += ",J204004 =  ''"
                    sql2 += ",J204005 =  ''"
                    sql2 += ",J204006 =  ''"
                    sql2 += ",J204007 =  ''"
                    sql2 += ",J204008 =  ''"
                    sql2 += ",J204009 =  ''"
                    ' This is the J2 counterpart of the numeric block: J2041, J2044, J2045, J2341,
                    ' J2345, J2641 and J2645 are all set to 0.
                    sql2 += ",J204101 =  " & 0
                    sql2 += ",J204102 =  " & 0
                    sql2 += ",J204103 =  " & 0
                    sql2 += ",J204104 =  " & 0
                    sql2 += ",J204105 =  " & 0
                    sql2 += ",J204106 =  " & 0
                    sql2 += ",J204107 =  " & 0
                    sql2 += ",J204108 =  " & 0
                    sql2 += ",J204109 =  " & 0
                    sql2 += ",J204401 =  " & 0
                    sql2 += ",J204402 =  " & 0
                    sql2 += ",J204403 =  " & 0
                    sql2 += ",J204404 =  " & 0
                    sql2 += ",J204405 =  " & 0
                    sql2 += ",J204406 =  " & 0
                    sql2 += ",J204407 =  " & 0
                    sql2 += ",J204408 =  " & 0
                    sql2 += ",J204409 =  " & 0
                    sql2 += ",J204501 =  " & 0
                    sql2 += ",J204502 =  " & 0
                    sql2 += ",J204503 =  " & 0
                    sql2 += ",J204504 =  " & 0
                    sql2 += ",J204505 =  " & 0
                    sql2 += ",J204506 =  " & 0
                    sql2 += ",J204507 =  " & 0
                    sql2 += ",J204508 =  " & 0
                    sql2 += ",J204509 =  " & 0
                    sql2 += ",J234101 =  " & 0
                    sql2 += ",J234102 =  " & 0
                    sql2 += ",J234103 =  " & 0
                    sql2 += ",J234104 =  " & 0
                    sql2 += ",J234105 =  " & 0
                    sql2 += ",J234106 =  " & 0
                    sql2 += ",J234107 =  " & 0
                    sql2 += ",J234108 =  " & 0
                    sql2 += ",J234109 =  " & 0
                    sql2 += ",J234501 =  " & 0
                    sql2 += ",J234502 =  " & 0
                    sql2 += ",J234503 =  " & 0
                    sql2 += ",J234504 =  " & 0
                    sql2 += ",J234505 =  " & 0
                    sql2 += ",J234506 =  " & 0
                    sql2 += ",J234507 =  " & 0
                    sql2 += ",J234508 =  " & 0
                    sql2 += ",J234509 =  " & 0
                    sql2 += ",J264101 =  " & 0
                    sql2 += ",J264102 =  " & 0
                    sql2 += ",J264103 =  " & 0
                    sql2 += ",J264104 =  " & 0
                    sql2 += ",J264105 =  " & 0
                    sql2 += ",J264106 =  " & 0
                    sql2 += ",J264107 =  " & 0
                    sql2 += ",J264108 =  " & 0
                    sql2 += ",J264109 =  " & 0
                    sql2 += ",J264501 =  " & 0
                    sql2 += ",J264502 =  " & 0
                    sql2 += ",J264503 =  " & 0
                    sql2 += ",J264504 =  " & 0
                    sql2 += ",J264505 =  " & 0
                    sql2 += ",J264506 =  " & 0
                    sql2 += ",J264507 =  " & 0
                    sql2 += ",J264508 =  " & 0
                    sql2 += ",J264509 =  " & 0

                    ' PKSEQ is the only WHERE condition, so each statement changes exactly the row
                    ' it was built from. The value is concatenated unquoted. The trailing
                    ' semicolon closes the single statement sent to ExecuteSql.
                    sql2 += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    ' Each row is updated separately as soon as it is read, and this method starts
                    ' no transaction itself. If a later row fails, the earlier statements have
                    ' already been sent, unless db or the caller wraps the call.
                    db.ExecuteSql(sql2)

                End While

            End If

            ' Reached only after every matching row has been updated, or when there were none.
            flag = True

        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' InnerException so the caller can still see the ODBC error. Because of this rethrow,
            ' the method never returns False.
            Throw New Exception("J060112更CL1 " & ex.Message, ex)
        Finally
            ' This cleanup runs on both success and failure. It releases the reader that stayed
            ' open during the update loop; when ExecuteSql2 threw, dr1 is still Nothing and this
            ' step is skipped.
            If dr1 IsNot Nothing Then
                dr1.Dispose()
            End If

        End Try

        ' This line is only reached through the normal path, where flag is True; every other path
        ' leaves through the rethrow in the Catch.
        Return flag

    End Function

End Class
