' Blanks a fixed set of result columns in JISY07011 for the current year and prefecture, while
' leaving each row's key fields as they were. One SELECT picks the target rows, and then an UPDATE
' keyed by PKSEQ runs for each row: it sets the J1/J2 text columns to '' and the numeric ones to
' 0. gikbn1 chooses the scope: 0 means the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 means every
' insurer whose 保険者マスタ row has SEL = 1. The caller must set db, gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ first. Option Strict Off lets Object-typed reader fields be joined straight into
' SQL text with &.
Option Strict Off

Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsKousin

    '----------------------------------------------------------------------
    ' 機能      : ①データ・訪問指導（２０１１）①データ２回分
    ' 
    ' 返り値    : 
    ' 機能説明  : ①データ・訪問指導（２０１１）①データ２回分
    ' 
    ' 備考      : 
    '----------------------------------------------------------------------
    Public Function J060113Z更CL1(gikbn1 As Integer) As Boolean

        ' The reader is declared outside the Try so that Finally can reach it. It stays Nothing if
        ' the failure comes before ExecuteSql2 returns.
        Dim dbRdr1 As OdbcDataReader = Nothing
        ' Becomes True only after every row has been updated. Because the Catch always rethrows, a
        ' caller sees either True or an exception, never a False return.
        Dim ret As Boolean = False

        ' The SELECT is built by string concatenation, so the year, prefecture, insurer and gikbn1
        ' values are embedded in it as literal text.
        Dim sql As String

        ' Every column is aliased with a tb1_ prefix, and the update loop looks fields up by these
        ' alias names. Renaming an alias here means changing the matching dbRdr1("tb1_...") lookup
        ' below.
        sql = "select "
        ' PKSEQ keys each UPDATE. NENDO, TCD, HCD, DIV and CHKKEY are written back exactly as
        ' read. These six are the only columns the loop reads; the J columns get constant values
        ' in the UPDATE.
        sql &= " tb1.PKSEQ as tb1_PKSEQ"          'PKSEQ
        sql &= ",tb1.NENDO as tb1_NENDO"          'NENDO
        sql &= ",tb1.TUKI as tb1_TUKI"            'TUKI
        sql &= ",tb1.TCD as tb1_TCD"              'TCD
        sql &= ",tb1.HCD as tb1_HCD"              'HCD
        sql &= ",tb1.DIV as tb1_DIV"              'DIV
        sql &= ",tb1.CHKKEY as tb1_CHKKEY"        'CHKKEY
        sql &= ",tb1.J100101 as tb1_J100101"      'J100101
        sql &= ",tb1.J100102 as tb1_J100102"      'J100102
        sql &= ",tb1.J100103 as tb1_J100103"      'J100103
        sql &= ",tb1.J100104 as tb1_J100104"      'J100104
        sql &= ",tb1.J100105 as tb1_J100105"      'J100105
        sql &= ",tb1.J100106 as tb1_J100106"      'J100106
        sql &= ",tb1.J100107 as tb1_J100107"      'J100107
        sql &= ",tb1.J100108 as tb1_J100108"      'J100108
        sql &= ",tb1.J100109 as tb1_J100109"      'J100109
        sql &= ",tb1.J100201 as tb1_J100201"      'J100201
        sql &= ",tb1.J100202 as tb1_J100202"      'J100202
        sql &= ",tb1.J100203 as tb1_J100203"      'J100203
        sql &= ",tb1.J100204 as tb1_J100204"      'J100204
        sql &= ",tb1.J100205 as tb1_J100205"      'J100205
        sql &= ",tb1.J100206 as tb1_J100206"      'J100206
        sql &= ",tb1.J100207 as tb1_J100207"      'J100207
        sql &= ",tb1.J100208 as tb1_J100208"      'J100208
        sql &= ",tb1.J100209 as tb1_J100209"      'J100209
        sql &= ",tb1.J100301 as tb1_J100301"      'J100301
        sql &= ",tb1.J100302 as tb1_J100302"      'J100302
        sql &= ",tb1.J100303 as tb1_J100303"      'J100303
        sql &= ",tb1.J100304 as tb1_J100304"      'J100304
        sql &= ",tb1.J100305 as tb1_J100305"      'J100305
        sql &= ",tb1.J100306 as tb1_J100306"      'J100306
        sql &= ",tb1.J100307 as tb1_J100307"      'J100307
        sql &= ",tb1.J100308 as tb1_J100308"      'J100308
        sql &= ",tb1.J100309 as tb1_J100309"      'J100309
        sql &= ",tb1.J100401 as tb1_J100401"      'J100401
        sql &= ",tb1.J100402 as tb1_J100402"      'J100402
        sql &= ",tb1.J100403 as tb1_J100403"      'J100403
        sql &= ",tb1.J100404 as tb1_J100404"      'J100404
        sql &= ",tb1.J100405 as tb1_J100405"      'J100405
        sql &= ",tb1.J100406 as tb1_J100406"      'J100406
        sql &= ",tb1.J100407 as tb1_J100407"      'J100407
        sql &= ",tb1.J100408 as tb1_J100408"      'J100408
        sql &= ",tb1.J100409 as tb1_J100409"      'J100409
        sql &= ",tb1.J104001 as tb1_J104001"      'J104001
        sql &= ",tb1.J104002 as tb1_J104002"      'J104002
        sql &= ",tb1.J104003 as tb1_J104003"      'J104003
        sql &= ",tb1.J104004 as tb1_J104004"      'J104004
        sql &= ",tb1.J104005 as tb1_J104005"      'J104005
        sql &= ",tb1.J104006 as tb1_J104006"      'J104006
        sql &= ",tb1.J104007 as tb1_J104007"      'J104007
        sql &= ",tb1.J104008 as tb1_J104008"      'J104008
        sql &= ",tb1.J104009 as tb1_J104009"      'J104009
        sql &= ",tb1.J104101 as tb1_J104101"      'J104101
        sql &= ",tb1.J104102 as tb1_J104102"      'J104102
        sql &= ",tb1.J104103 as tb1_J104103"      'J104103
        sql &= ",tb1.J104104 as tb1_J104104"      'J104104
        sql &= ",tb1.J104105 as tb1_J104105"      'J104105
        sql &= ",tb1.J104106 as tb1_J104106"      'J104106
        sql &= ",tb1.J104107 as tb1_J104107"      'J104107
        sql &= ",tb1.J104108 as tb1_J104108"      'J104108
        sql &= ",tb1.J104109 as tb1_J104109"      'J104109
        sql &= ",tb1.J104401 as tb1_J104401"      'J104401
        sql &= ",tb1.J104402 as tb1_J104402"      'J104402
        sql &= ",tb1.J104403 as tb1_J104403"      'J104403
        sql &= ",tb1.J104404 as tb1_J104404"      'J104404
        sql &= ",tb1.J104405 as tb1_J104405"      'J104405
        sql &= ",tb1.J104406 as tb1_J104406"      'J104406
        sql &= ",tb1.J104407 as tb1_J104407"      'J104407
        sql &= ",tb1.J104408 as tb1_J104408"      'J104408
        sql &= ",tb1.J104409 as tb1_J104409"      'J104409
        sql &= ",tb1.J104501 as tb1_J104501"      'J104501
        sql &= ",tb1.J104502 as tb1_J104502"      'J104502
        sql &= ",tb1.J104503 as tb1_J104503"      'J104503
        sql &= ",tb1.J104504 as tb1_J104504"      'J104504
        sql &= ",tb1.J104505 as tb1_J104505"      'J104505
        sql &= ",tb1.J104506 as tb1_J104506"      'J104506
        sql &= ",tb1.J104507 as tb1_J104507"      'J104507
        sql &= ",tb1.J104508 as tb1_J104508"      'J104508
        sql &= ",tb1.J104509 as tb1_J104509"      'J104509
        sql &= ",tb1.J134101 as tb1_J134101"      'J134101
        sql &= ",tb1.J134102 as tb1_J134102"      'J134102
        sql &= ",tb1.J134103 as tb1_J134103"      'J134103
        sql &= ",tb1.J134104 as tb1_J134104"      'J134104
        sql &= ",tb1.J134105 as tb1_J134105"      'J134105
        sql &= ",tb1.J134106 as tb1_J134106"      'J134106
        sql &= ",tb1.J134107 as tb1_J134107"      'J134107
        sql &= ",tb1.J134108 as tb1_J134108"      'J134108
        sql &= ",tb1.J134109 as tb1_J134109"      'J134109
        sql &= ",tb1.J134501 as tb1_J134501"      'J134501
        sql &= ",tb1.J134502 as tb1_J134502"      'J134502
        sql &= ",tb1.J134503 as tb1_J134503"      'J134503
        sql &= ",tb1.J134504 as tb1_J134504"      'J134504
        sql &= ",tb1.J134505 as tb1_J134505"      'J134505
        sql &= ",tb1.J134506 as tb1_J134506"      'J134506
        sql &= ",tb1.J134507 as tb1_J134507"      'J134507
        sql &= ",tb1.J134508 as tb1_J134508"      'J134508
        sql &= ",tb1.J134509 as tb1_J134509"      'J134509
        sql &= ",tb1.J200101 as tb1_J200101"      'J200101
        sql &= ",tb1.J200102 as tb1_J200102"      'J200102
        sql &= ",tb1.J200103 as tb1_J200103"      'J200103
        sql &= ",tb1.J200104 as tb1_J200104"      'J200104
        sql &= ",tb1.J200105 as tb1_J200105"      'J200105
        sql &= ",tb1.J200106 as tb1_J200106"      'J200106
        sql &= ",tb1.J200107 as tb1_J200107"      'J200107
        sql &= ",tb1.J200108 as tb1_J200108"      'J200108
        sql &= ",tb1.J200109 as tb1_J200109"      'J200109
        sql &= ",tb1.J200201 as tb1_J200201"      'J200201
        sql &= ",tb1.J200202 as tb1_J200202"      'J200202
        sql &= ",tb1.J200203 as tb1_J200203"      'J200203
        sql &= ",tb1.J200204 as tb1_J200204"      'J200204
        sql &= ",tb1.J200205 as tb1_J200205"      'J200205
        sql &= ",tb1.J200206 as tb1_J200206"      'J200206
        sql &= ",tb1.J200207 as tb1_J200207"      'J200207
        sql &= ",tb1.J200208 as tb1_J200208"      'J200208
        sql &= ",tb1.J200209 as tb1_J200209"      'J200209
        sql &= ",tb1.J200301 as tb1_J200301"      'J200301
        sql &= ",tb1.J200302 as tb1_J200302"      'J200302
        sql &= ",tb1.J200303 as tb1_J200303"      'J200303
        sql &= ",tb1.J200304 as tb1_J200304"      'J200304
        sql &= ",tb1.J200305 as tb1_J200305"      'J200305
        sql &= ",tb1.J200306 as tb1_J200306"      'J200306
        sql &= ",tb1.J200307 as tb1_J200307"      'J200307
        sql &= ",tb1.J200308 as tb1_J200308"      'J200308
        sql &= ",tb1.J200309 as tb1_J200309"      'J200309
        sql &= ",tb1.J200401 as tb1_J200401"      'J200401
        sql &= ",tb1.J200402 as tb1_J200402"      'J200402
        sql &= ",tb1.J200403 as tb1_J200403"      'J200403
        sql &= ",tb1.J200404 as tb1_J200404"      'J200404
        sql &= ",tb1.J200405 as tb1_J200405"      'J200405
        sql &= ",tb1.J200406 as tb1_J200406"      'J200406
        sql &= ",tb1.J200407 as tb1_J200407"      'J200407
        sql &= ",tb1.J200408 as tb1_J200408"      'J200408
        sql &= ",tb1.J200409 as tb1_J200409"      'J200409
        sql &= ",tb1.J204001 as tb1_J204001"      'J204001
        sql &= ",tb1.J204002 as tb1_J204002"      'J204002
        sql &= ",tb1.J204003 as tb1_J204003"      'J204003
        sql &= ",tb1.J204004 as tb1_J204004"      'J204004
        sql &= ",tb1.J204005 as tb1_J204005"      'J204005
        sql &= ",tb1.J204006 as tb1_J204006"      'J204006
        sql &= ",tb1.J204007 as tb1_J204007"      'J204007
        sql &= ",tb1.J204008 as tb1_J204008"      'J204008
        sql &= ",tb1.J204009 as tb1_J204009"      'J204009
        sql &= ",tb1.J204101 as tb1_J204101"      'J204101
        sql &= ",tb1.J204102 as tb1_J204102"      'J204102
        sql &= ",tb1.J204103 as tb1_J204103"      'J204103
        sql &= ",tb1.J204104 as tb1_J204104"      'J204104
        sql &= ",tb1.J204105 as tb1_J204105"      'J204105
        sql &= ",tb1.J204106 as tb1_J204106"      'J204106
        sql &= ",tb1.J204107 as tb1_J204107"      'J204107
        sql &= ",tb1.J204108 as tb1_J204108"      'J204108
        sql &= ",tb1.J204109 as tb1_J204109"      'J204109
        sql &= ",tb1.J204401 as tb1_J204401"      'J204401
        sql &= ",tb1.J204402 as tb1_J204402"      'J204402
        sql &= ",tb1.J204403 as tb1_J204403"      'J204403
        sql &= ",tb1.J204404 as tb1_J204404"      'J204404
        sql &= ",tb1.J204405 as tb1_J204405"      'J204405
        sql &= ",tb1.J204406 as tb1_J204406"      'J204406
        sql &= ",tb1.J204407 as tb1_J204407"      'J204407
        sql &= ",tb1.J204408 as tb1_J204408"      'J204408
        sql &= ",tb1.J204409 as tb1_J204409"      'J204409
        sql &= ",tb1.J204501 as tb1_J204501"      'J204501
        sql &= ",tb1.J204502 as tb1_J204502"      'J204502
        sql &= ",tb1.J204503 as tb1_J204503"      'J204503
        sql &= ",tb1.J204504 as tb1_J204504"      'J204504
        sql &= ",tb1.J204505 as tb1_J204505"      'J204505
        sql &= ",tb1.J204506 as tb1_J204506"      'J204506
        sql &= ",tb1.J204507 as tb1_J204507"      'J204507
        sql &= ",tb1.J204508 as tb1_J204508"      'J204508
        sql &= ",tb1.J204509 as tb1_J204509"      'J204509
        sql &= ",tb1.J234101 as tb1_J234101"      'J234101
        sql &= ",tb1.J234102 as tb1_J234102"      'J234102
        sql &= ",tb1.J234103 as tb1_J234103"      'J234103
        sql &= ",tb1.J234104 as tb1_J234104"      'J234104
        sql &= ",tb1.J234105 as tb1_J234105"      'J234105
        sql &= ",tb1.J234106 as tb1_J234106"      'J234106
        sql &= ",tb1.J234107 as tb1_J234107"      'J234107
        sql &= ",tb1.J234108 as tb1_J234108"      'J234108
        sql &= ",tb1.J234109 as tb1_J234109"      'J234109
        sql &= ",tb1.J234501 as tb1_J234501"      'J234501
        sql &= ",tb1.J234502 as tb1_J234502"      'J234502
        sql &= ",tb1.J234503 as tb1_J234503"      'J234503
        sql &= ",tb1.J234504 as tb1_J234504"      'J234504
        sql &= ",tb1.J234505 as tb1_J234505"      'J234505
        sql &= ",tb1.J234506 as tb1_J234506"      'J234506
        sql &= ",tb1.J234507 as tb1_J234507"      'J234507
        sql &= ",tb1.J234508 as tb1_J234508"      'J234508
        sql &= ",tb1.J234509 as tb1_J234509"      'J234509
        sql &= ",tb1.J264101 as tb1_J264101"      'J264101
        sql &= ",tb1.J264102 as tb1_J264102"      'J264102
        sql &= ",tb1.J264103 as tb1_J264103"      'J264103
        sql &= ",tb1.J264104 as tb1_J264104"      'J264104
        sql &= ",tb1.J264105 as tb1_J264105"      'J264105
        sql &= ",tb1.J264106 as tb1_J264106"      'J264106
        sql &= ",tb1.J264107 as tb1_J264107"      'J264107
        sql &= ",tb1.J264108 as tb1_J264108"      'J264108
        sql &= ",tb1.J264109 as tb1_J264109"      'J264109
        sql &= ",tb1.J264501 as tb1_J264501"      'J264501
        sql &= ",tb1.J264502 as tb1_J264502"      'J264502
        sql &= ",tb1.J264503 as tb1_J264503"      'J264503
        sql &= ",tb1.J264504 as tb1_J264504"      'J264504
        sql &= ",tb1.J264505 as tb1_J264505"      'J264505
        sql &= ",tb1.J264506 as tb1_J264506"      'J264506
        sql &= ",tb1.J264507 as tb1_J264507"      'J264507
        sql &= ",tb1.J264508 as tb1_J264508"      'J264508
        sql &= ",tb1.J264509 as tb1_J264509"      'J264509

        ' The tb1 alias lets the subquery in the WHERE refer to the outer row's TCD and HCD. The
        ' subquery returns NULL when no 保険者マスタ row exists, and NULL never equals 1, so that row is
        ' left out. It must return at most one row per TCD/HCD pair, otherwise the database raises
        ' an error, which the Catch wraps.
        sql &= " from JISY07011 as tb1"
        ' gikbn1 is pasted into both branches so that exactly one branch can be true. With gikbn1
        ' = 0 and an insurer number of 350, "0 = 0" holds and only rows with HCD 350 qualify. With
        ' 1, rows whose master SEL is 1 qualify. With 2, neither branch holds, no rows match, and
        ' the function still returns True. HCD BETWEEN 300 AND 887 (inclusive) and DIV = 10 apply
        ' in both modes, so an insurer number of 250 with gikbn1 = 0 selects nothing.
        sql &= "  where " _
                & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
                & " and  " _
                & "tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and  " _
                & "((" _
                & "tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
                & " and   " _
                & gikbn1.ToString & " = 0" _
                & ") or ( " _
                & "(" _
                & "select " _
                & "SEL " _
                & "from " _
                & "保険者マスタ " _
                & "where " _
                & " TCD = tb1.TCD " _
                & " and " _
                & " HCD = tb1.HCD)" _
                & "  =" _
                & " 1  and " _
                & "  " & gikbn1.ToString & "= 1" _
                & "))" _
                & " and " _
                & " tb1.HCD between 300 and 887 " _
                & " and " _
                & " tb1.DIV = 10 " _
                & ""

        ' The query and every update share this one Try, so a failure on any row ends the loop.
        ' This function opens no transaction, so rows already updated by then keep their new
        ' values.
        Try

            ' ExecuteSql2 returns the reader that the loop walks. The per-row UPDATEs below are
            ' sent through db.ExecuteSql while this reader is still open.
            dbRdr1 = db.ExecuteSql2(sql)

            Dim sqlup As String

            ' When no row matches, the loop is skipped and ret still becomes True, so an empty
            ' selection counts as success.
            If dbRdr1.HasRows Then
                ' Each Read advances to the next selected row and issues exactly one UPDATE for
                ' it. For example, 40 matching rows send 41 statements, counting the SELECT.
                While dbRdr1.Read
                    ' sqlup is reassigned at the top of each pass, so no SET text from the
                    ' previous row carries over.
                    sqlup = "UPDATE JISY07011 SET "
                    ' Doubling single quotes keeps a quote inside the value from ending the SQL
                    ' literal. CStr would throw on a DBNull value, but NENDO cannot be null here
                    ' because the WHERE compares it with =.
                    sqlup += " NENDO =  '" & Replace(CStr(dbRdr1("tb1_NENDO")), "'", "''") & "'"
                    ' TCD, HCD and DIV go in unquoted as numbers. None can be null, since the
                    ' WHERE tests each with = or BETWEEN. Writing back the values just read leaves
                    ' them unchanged.
                    sqlup += ",TCD =  " & dbRdr1("tb1_TCD")
                    sqlup += ",HCD =  " & dbRdr1("tb1_HCD")
                    sqlup += ",DIV =  " & dbRdr1("tb1_DIV")
                    ' CHKKEY uses ToString rather than CStr. A DBNull CHKKEY therefore becomes an
                    ' empty string and is written back as '', so a null CHKKEY ends up stored as
                    ' empty text.
                    sqlup += ",CHKKEY =  '" & Replace(dbRdr1("tb1_CHKKEY").ToString(), "'", "''") & "'"


                    ' Every SET entry from here on begins with a comma. It depends on CHKKEY
                    ' coming first, so a new entry added above CHKKEY needs its own separator
                    ' handling. The J1001xx–J1004xx columns are cleared as text ('').
                    sqlup += ",J100101 =  ''"
                    sqlup += ",J100102 =  ''"
                    sqlup += ",J100103 =  ''"
                    sqlup += ",J100104 =  ''"
                    sqlup += ",J100105 =  ''"
                    sqlup += ",J100106 =  ''"
                    sqlup += ",J100107 =  ''"
                    sqlup += ",J100108 =  ''"
                    sqlup += ",J100109 =  ''"
                    sqlup += ",J100201 =  ''"
                    sqlup += ",J100202 =  ''"
                    sqlup += ",J100203 =  ''"
                    sqlup += ",J100204 =  ''"
                    sqlup += ",J100205 =  ''"
                    sqlup += ",J100206 =  ''"
                    sqlup += ",J100207 =  ''"
                    sqlup += ",J100208 =  ''"
                    sqlup += ",J100209 =  ''"
                    sqlup += ",J100301 =  ''"
                    sqlup += ",J100302 =  ''"
                    sqlup += ",J100303 =  ''"
                    sqlup += ",J100304 =  ''"
                    sqlup += ",J100305 =  ''"
                    sqlup += ",J100306 =  ''"
                    sqlup += ",J100307 =  ''"
                    sqlup += ",J100308 =  ''"
                    sqlup += ",J100309 =  ''"
                    sqlup += ",J100401 =  ''"
                    sqlup += ",J100402 =  ''"
                    sqlup += ",J100403 =  ''"
                    sqlup += ",J100404 =  ''"
                    sqlup += ",J100405 =  ''"
                    sqlup += ",J100406 =  ''"
                    sqlup += ",J100407 =  ''"
                    sqlup += ",J100408 =  ''"
                    sqlup += ",J100409 =  ''"
                    ' The J1040xx group is cleared as text, the same as the J1001xx–J1004xx groups
                    ' above it.
                    sqlup += ",J104001 =  ''"
                    sqlup += ",J104002 =  ''"
                    sqlup += ",J104003 =  ''"
                    sqlup += ",J104004 =  ''"
                    sqlup += ",J104005 =  ''"
                    sqlup += ",J104006 =  ''"
                    sqlup += ",J104007 =  ''"
                    sqlup += ",J104008 =  ''"
                    sqlup += ",J104009 =  ''"
                    ' Under Option Strict Off, & 0 appends the digit 0. From here the J1041xx,
                    ' J1044xx, J1045xx, J1341xx and J1345xx columns are set numerically to 0, not
                    ' to ''.
                    sqlup += ",J104101 =  " & 0
                    sqlup += ",J104102 =  " & 0
                    sqlup += ",J104103 =  " & 0
                    sqlup += ",J104104 =  " & 0
                    sqlup += ",J104105 =  " & 0
                    sqlup += ",J104106 =  " & 0
                    sqlup += ",J104107 =  " & 0
                    sqlup += ",J104108 =  " & 0
                    sqlup += ",J104109 =  " & 0
                    sqlup += ",J104401 =  " & 0
                    sqlup += ",J104402 =  " & 0
                    sqlup += ",J104403 =  " & 0
                    sqlup += ",J104404 =  " & 0
                    sqlup += ",J104405 =  " & 0
                    sqlup += ",J104406 =  " & 0
                    sqlup += ",J104407 =  " & 0
                    sqlup += ",J104408 =  " & 0
                    sqlup += ",J104409 =  " & 0
                    sqlup += ",J104501 =  " & 0
                    sqlup += ",J104502 =  " & 0
                    sqlup += ",J104503 =  " & 0
                    sqlup += ",J104504 =  " & 0
                    sqlup += ",J104505 =  " & 0
                    sqlup += ",J104506 =  " & 0
                    sqlup += ",J104507 =  " & 0
                    sqlup += ",J104508 =  " & 0
                    sqlup += ",J104509 =  " & 0
                    sqlup += ",J134101 =  " & 0
                    sqlup += ",J134102 =  " & 0
                    sqlup += ",J134103 =  " & 0
                    sqlup += ",J134104 =  " & 0
                    sqlup += ",J134105 =  " & 0
                    sqlup += ",J134106 =  " & 0
                    sqlup += ",J134107 =  " & 0
                    sqlup += ",J134108 =  " & 0
                    sqlup += ",J134109 =  " & 0
                    sqlup += ",J134501 =  " & 0
                    sqlup += ",J134502 =  " & 0
                    sqlup += ",J134503 =  " & 0
                    sqlup += ",J134504 =  " & 0
                    sqlup += ",J134505 =  " & 0
                    sqlup += ",J134506 =  " & 0
                    sqlup += ",J134507 =  " & 0
                    sqlup += ",J134508 =  " & 0
                    sqlup += ",J134509 =  " & 0
                    ' The J2 side repeats the J1 pattern. J2001xx–J2004xx and J2040xx are cleared
                    ' to '', and the later J2 groups are set to 0.
                    sqlup += ",J200101 =  ''"
                    sqlup += ",J200102 =  ''"
                    sqlup += ",J200103 =  ''"
                    sqlup += ",J200104 =  ''"
                    sqlup += ",J200105 =  ''"
                    sqlup += ",J200106 =  ''"
                    sqlup += ",J200107 =  ''"
                    sqlup += ",J200108 =  ''"
                    sqlup += ",J200109 =  ''"
                    sqlup += ",J200201 =  ''"
                    sqlup += ",J200202 =  ''"
                    sqlup += ",J200203 =  ''"
                    sqlup += ",J200204 =  ''"
                    sqlup += ",J200205 =  ''"
                    sqlup += ",J200206 =  ''"
                    sqlup += ",J200207 =  ''"
                    sqlup += ",J200208 =  ''"
                    sqlup += ",J200209 =  ''"
                    sqlup += ",J200301 =  ''"
                    sqlup += ",J200302 =  ''"
                    sqlup += ",J200303 =  ''"
                    sqlup += ",J200304 =  ''"
                    sqlup += ",J200305 =  ''"
                    sqlup += ",J200306 =  ''"
                    sqlup += ",J200307 =  ''"
                    sqlup += ",J200308 =  ''"
                    sqlup += ",J200309 =  ''"
                    sqlup += ",J200401 =  ''"
                    sqlup += ",J200402 =  ''"
                    sqlup += ",J200403 =  ''"
                    sqlup += ",J200404 =  ''"
                    sqlup += ",J200405 =  ''"
                    sqlup += ",J200406 =  ''"
                    sqlup += ",J200407 =  ''"
                    sqlup += ",J200408 =  ''"
                    sqlup += ",J200409 =  ''"
                    sqlup += ",J204001 =  ''"
                    sqlup += ",J204002 =  ''"
                    sqlup += ",J204003 =  ''"
                    sqlup += ",J204004 =  ''"
                    sqlup += ",J204005 =  ''"
                    sqlup += ",J204006 =  ''"
                    sqlup += ",J204007 =  ''"
                    sqlup += ",J204008 =  ''"
                    sqlup += ",J204009 =  ''"
                    ' J2041xx, J2044xx, J2045xx, J2341xx, J2345xx and the J264xxx groups all take
                    ' numeric 0. In the SELECT list, the J264 groups appear only on the J2 side.
                    sqlup += ",J204101 =  " & 0
                    sqlup += ",J204102 =  " & 0
                    sqlup += ",J204103 =  " & 0
                    sqlup += ",J204104 =  " & 0
                    sqlup += ",J204105 =  " & 0
                    sqlup += ",J204106 =  " & 0
                    sqlup += ",J204107 =  " & 0
                    sqlup += ",J204108 =  " & 0
                    sqlup += ",J204109 =  " & 0
                    sqlup += ",J204401 =  " & 0
                    sqlup += ",J204402 =  " & 0
                    sqlup += ",J204403 =  " & 0
                    sqlup += ",J204404 =  " & 0
                    sqlup += ",J204405 =  " & 0
                    sqlup += ",J204406 =  " & 0
                    sqlup += ",J204407 =  " & 0
                    sqlup += ",J204408 =  " & 0
                    sqlup += ",J204409 =  " & 0
                    sqlup += ",J204501 =  " & 0
                    sqlup += ",J204502 =  " & 0
                    sqlup += ",J204503 =  " & 0
                    sqlup += ",J204504 =  " & 0
                    sqlup += ",J204505 =  " & 0
                    sqlup += ",J204506 =  " & 0
                    sqlup += ",J204507 =  " & 0
                    sqlup += ",J204508 =  " & 0
                    sqlup += ",J204509 =  " & 0
                    sqlup += ",J234101 =  " & 0
                    sqlup += ",J234102 =  " & 0
                    sqlup += ",J234103 =  " & 0
                    sqlup += ",J234104 =  " & 0
                    sqlup += ",J234105 =  " & 0
                    sqlup += ",J234106 =  " & 0
                    sqlup += ",J234107 =  " & 0
                    sqlup += ",J234108 =  " & 0
                    sqlup += ",J234109 =  " & 0
                    sqlup += ",J234501 =  " & 0
                    sqlup += ",J234502 =  " & 0
                    sqlup += ",J234503 =  " & 0
                    sqlup += ",J234504 =  " & 0
                    sqlup += ",J234505 =  " & 0
                    sqlup += ",J234506 =  " & 0
                    sqlup += ",J234507 =  " & 0
                    sqlup += ",J234508 =  " & 0
                    sqlup += ",J234509 =  " & 0
                    sqlup += ",J264101 =  " & 0
                    sqlup += ",J264102 =  " & 0
                    sqlup += ",J264103 =  " & 0
                    sqlup += ",J264104 =  " & 0
                    sqlup += ",J264105 =  " & 0
                    sqlup += ",J264106 =  " & 0
                    sqlup += ",J264107 =  " & 0
                    sqlup += ",J264108 =  " & 0
                    sqlup += ",J264109 =  " & 0
                    sqlup += ",J264501 =  " & 0
                    sqlup += ",J264502 =  " & 0
                    sqlup += ",J264503 =  " & 0
                    sqlup += ",J264504 =  " & 0
                    sqlup += ",J264505 =  " & 0
                    sqlup += ",J264506 =  " & 0
                    sqlup += ",J264507 =  " & 0
                    sqlup += ",J264508 =  " & 0
                    sqlup += ",J264509 =  " & 0
                    ' Matching on PKSEQ limits each UPDATE to the row the reader is on. The PKSEQ
                    ' value is joined in unquoted, and the trailing semicolon is part of the text
                    ' passed to ExecuteSql.
                    sqlup += " where PKSEQ = " & dbRdr1("tb1_PKSEQ") & ";"
                    ' Runs right away, one statement per row, with no batching. Each row's change
                    ' is therefore applied before the next Read.
                    db.ExecuteSql(sqlup)
                End While
            End If

            ' Reached only after the SELECT and every per-row UPDATE finish without an exception.
            ret = True

        Catch ex As Exception
            ' The message is prefixed with the function name, for example "J060113Z更CL1 " followed
            ' by the original message. The original exception is kept as InnerException for its
            ' stack trace.
            Throw New Exception("J060113Z更CL1 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure. The Nothing check covers the case where ExecuteSql2
            ' failed before any reader was assigned.
            If dbRdr1 IsNot Nothing Then
                dbRdr1.Dispose()
            End If
        End Try

        ' Because the Catch always rethrows, this line is reached only after the Try completes, so
        ' the value returned here is True.
        Return ret

    End Function


End Class
