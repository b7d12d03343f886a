' Clears a fixed set of data columns in table JISY07011 for one NENDO and TCD, taken from gﾈﾝﾄﾞ
' and gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A single SELECT picks the target rows, narrowed by HCD according to the
' gikbn1 switch, by an HCD range and by DIV. While its reader is still open, every returned row
' gets its own UPDATE keyed on PKSEQ, sent through db.ExecuteSql. The UPDATE writes the row's key
' columns back with the values just read, sets the text columns to empty strings and sets the
' numeric columns to 0. The method returns True when it finishes, and any failure comes back as an
' exception whose message is prefixed with the method name.
Partial Public Class ClsKousin
    ''' <summary>
    ''' gikbn1 picks the HCD filter. With 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match. With 1,
    ''' only rows whose HCD has SEL = 1 in 保険者マスタ match. Any other value, for example 2, makes both
    ''' "2 = 0" and "2 = 1" false, so no row is selected, nothing is updated and the method still
    ''' returns True. The method never returns False; it either returns True or throws.
    ''' </summary>
    Public Function J060122更CL1(gikbn1 As Integer) As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 ever
        ' returned one before disposing it. If ExecuteSql2 throws, nothing is disposed.
        Dim Read_Renamed As Odbc.OdbcDataReader = Nothing
        Dim SQL As String
        ' The SELECT is built by string concatenation. Every column is aliased with a "tb1_"
        ' prefix, and the loop below reads values only through those aliases.
        SQL = "select "
        ' PKSEQ is the key the later UPDATE uses to address each row, so it must stay in this
        ' list.
        SQL &= " tb1.PKSEQ as tb1_PKSEQ"
        SQL &= ",tb1.NENDO as tb1_NENDO"
        SQL &= ",tb1.TUKI as tb1_TUKI"
        '2016/12/6 
        SQL &= ",tb1.TCD as tb1_TCD"
        ' HCD and DIV are read back and written unchanged by the UPDATE, along with NENDO, TCD and
        ' CHKKEY.
        SQL &= ",tb1.HCD as tb1_HCD"
        SQL &= ",tb1.DIV as tb1_DIV"
        SQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J-columns come in groups of nine, with suffixes 01 through 09. This list and the SET
        ' list in the loop name the same groups.
        SQL &= ",tb1.J100101 as tb1_J100101,tb1.J100102 as tb1_J100102,tb1.J100103 as tb1_J100103,tb1.J100104 as tb1_J100104,tb1.J100105 as tb1_J100105,tb1.J100106 as tb1_J100106,tb1.J100107 as tb1_J100107,tb1.J100108 as tb1_J100108,tb1.J100109 as tb1_J100109"
        SQL &= ",tb1.J100201 as tb1_J100201,tb1.J100202 as tb1_J100202,tb1.J100203 as tb1_J100203,tb1.J100204 as tb1_J100204,tb1.J100205 as tb1_J100205,tb1.J100206 as tb1_J100206,tb1.J100207 as tb1_J100207,tb1.J100208 as tb1_J100208,tb1.J100209 as tb1_J100209"
        SQL &= ",tb1.J100301 as tb1_J100301,tb1.J100302 as tb1_J100302,tb1.J100303 as tb1_J100303,tb1.J100304 as tb1_J100304,tb1.J100305 as tb1_J100305,tb1.J100306 as tb1_J100306,tb1.J100307 as tb1_J100307,tb1.J100308 as tb1_J100308,tb1.J100309 as tb1_J100309"
        SQL &= ",tb1.J100401 as tb1_J100401,tb1.J100402 as tb1_J100402,tb1.J100403 as tb1_J100403,tb1.J100404 as tb1_J100404,tb1.J100405 as tb1_J100405,tb1.J100406 as tb1_J100406,tb1.J100407 as tb1_J100407,tb1.J100408 as tb1_J100408,tb1.J100409 as tb1_J100409"
        SQL &= ",tb1.J104001 as tb1_J104001,tb1.J104002 as tb1_J104002,tb1.J104003 as tb1_J104003,tb1.J104004 as tb1_J104004,tb1.J104005 as tb1_J104005,tb1.J104006 as tb1_J104006,tb1.J104007 as tb1_J104007,tb1.J104008 as tb1_J104008,tb1.J104009 as tb1_J104009"
        SQL &= ",tb1.J104101 as tb1_J104101,tb1.J104102 as tb1_J104102,tb1.J104103 as tb1_J104103,tb1.J104104 as tb1_J104104,tb1.J104105 as tb1_J104105,tb1.J104106 as tb1_J104106,tb1.J104107 as tb1_J104107,tb1.J104108 as tb1_J104108,tb1.J104109 as tb1_J104109"
        SQL &= ",tb1.J104401 as tb1_J104401,tb1.J104402 as tb1_J104402,tb1.J104403 as tb1_J104403,tb1.J104404 as tb1_J104404,tb1.J104405 as tb1_J104405,tb1.J104406 as tb1_J104406,tb1.J104407 as tb1_J104407,tb1.J104408 as tb1_J104408,tb1.J104409 as tb1_J104409"
        SQL &= ",tb1.J104501 as tb1_J104501,tb1.J104502 as tb1_J104502,tb1.J104503 as tb1_J104503,tb1.J104504 as tb1_J104504,tb1.J104505 as tb1_J104505,tb1.J104506 as tb1_J104506,tb1.J104507 as tb1_J104507,tb1.J104508 as tb1_J104508,tb1.J104509 as tb1_J104509"
        ' The J134, J164, J234 and J264 groups are listed one column per line. They hold the same
        ' kind of nine-column series as the combined lines above.
        SQL &= ",tb1.J134101 as tb1_J134101"
        SQL &= ",tb1.J134102 as tb1_J134102"
        SQL &= ",tb1.J134103 as tb1_J134103"
        SQL &= ",tb1.J134104 as tb1_J134104"
        SQL &= ",tb1.J134105 as tb1_J134105"
        SQL &= ",tb1.J134106 as tb1_J134106"
        SQL &= ",tb1.J134107 as tb1_J134107"
        SQL &= ",tb1.J134108 as tb1_J134108"
        SQL &= ",tb1.J134109 as tb1_J134109"
        SQL &= ",tb1.J134501 as tb1_J134501"
        SQL &= ",tb1.J134502 as tb1_J134502"
        SQL &= ",tb1.J134503 as tb1_J134503"
        SQL &= ",tb1.J134504 as tb1_J134504"
        SQL &= ",tb1.J134505 as tb1_J134505"
        SQL &= ",tb1.J134506 as tb1_J134506"
        SQL &= ",tb1.J134507 as tb1_J134507"
        SQL &= ",tb1.J134508 as tb1_J134508"
        SQL &= ",tb1.J134509 as tb1_J134509"
        SQL &= ",tb1.J164101 as tb1_J164101"
        SQL &= ",tb1.J164102 as tb1_J164102"
        SQL &= ",tb1.J164103 as tb1_J164103"
        SQL &= ",tb1.J164104 as tb1_J164104"
        SQL &= ",tb1.J164105 as tb1_J164105"
        SQL &= ",tb1.J164106 as tb1_J164106"
        SQL &= ",tb1.J164107 as tb1_J164107"
        SQL &= ",tb1.J164108 as tb1_J164108"
        SQL &= ",tb1.J164109 as tb1_J164109"
        SQL &= ",tb1.J164501 as tb1_J164501"
        SQL &= ",tb1.J164502 as tb1_J164502"
        SQL &= ",tb1.J164503 as tb1_J164503"
        SQL &= ",tb1.J164504 as tb1_J164504"
        SQL &= ",tb1.J164505 as tb1_J164505"
        SQL &= ",tb1.J164506 as tb1_J164506"
        SQL &= ",tb1.J164507 as tb1_J164507"
        SQL &= ",tb1.J164508 as tb1_J164508"
        SQL &= ",tb1.J164509 as tb1_J164509"
        ' This second block of J2xxxx groups mirrors the J1xxxx block above it, group for group.
        SQL &= ",tb1.J200101 as tb1_J200101,tb1.J200102 as tb1_J200102,tb1.J200103 as tb1_J200103,tb1.J200104 as tb1_J200104,tb1.J200105 as tb1_J200105,tb1.J200106 as tb1_J200106,tb1.J200107 as tb1_J200107,tb1.J200108 as tb1_J200108,tb1.J200109 as tb1_J200109"
        SQL &= ",tb1.J200201 as tb1_J200201,tb1.J200202 as tb1_J200202,tb1.J200203 as tb1_J200203,tb1.J200204 as tb1_J200204,tb1.J200205 as tb1_J200205,tb1.J200206 as tb1_J200206,tb1.J200207 as tb1_J200207,tb1.J200208 as tb1_J200208,tb1.J200209 as tb1_J200209"
        SQL &= ",tb1.J200301 as tb1_J200301,tb1.J200302 as tb1_J200302,tb1.J200303 as tb1_J200303,tb1.J200304 as tb1_J200304,tb1.J200305 as tb1_J200305,tb1.J200306 as tb1_J200306,tb1.J200307 as tb1_J200307,tb1.J200308 as tb1_J200308,tb1.J200309 as tb1_J200309"
        SQL &= ",tb1.J200401 as tb1_J200401,tb1.J200402 as tb1_J200402,tb1.J200403 as tb1_J200403,tb1.J200404 as tb1_J200404,tb1.J200405 as tb1_J200405,tb1.J200406 as tb1_J200406,tb1.J200407 as tb1_J200407,tb1.J200408 as tb1_J200408,tb1.J200409 as tb1_J200409"
        SQL &= ",tb1.J204001 as tb1_J204001,tb1.J204002 as tb1_J204002,tb1.J204003 as tb1_J204003,tb1.J204004 as tb1_J204004,tb1.J204005 as tb1_J204005,tb1.J204006 as tb1_J204006,tb1.J204007 as tb1_J204007,tb1.J204008 as tb1_J204008,tb1.J204009 as tb1_J204009"
        SQL &= ",tb1.J204101 as tb1_J204101,tb1.J204102 as tb1_J204102,tb1.J204103 as tb1_J204103,tb1.J204104 as tb1_J204104,tb1.J204105 as tb1_J204105,tb1.J204106 as tb1_J204106,tb1.J204107 as tb1_J204107,tb1.J204108 as tb1_J204108,tb1.J204109 as tb1_J204109"
        SQL &= ",tb1.J204401 as tb1_J204401,tb1.J204402 as tb1_J204402,tb1.J204403 as tb1_J204403,tb1.J204404 as tb1_J204404,tb1.J204405 as tb1_J204405,tb1.J204406 as tb1_J204406,tb1.J204407 as tb1_J204407,tb1.J204408 as tb1_J204408,tb1.J204409 as tb1_J204409"
        SQL &= ",tb1.J204501 as tb1_J204501,tb1.J204502 as tb1_J204502,tb1.J204503 as tb1_J204503,tb1.J204504 as tb1_J204504,tb1.J204505 as tb1_J204505,tb1.J204506 as tb1_J204506,tb1.J204507 as tb1_J204507,tb1.J204508 as tb1_J204508,tb1.J204509 as tb1_J204509"
        SQL &= ",tb1.J234101 as tb1_J234101"
        SQL &= ",tb1.J234102 as tb1_J234102"
        SQL &= ",tb1.J234103 as tb1_J234103"
        SQL &= ",tb1.J234104 as tb1_J234104"
        SQL &= ",tb1.J234105 as tb1_J234105"
        SQL &= ",tb1.J234106 as tb1_J234106"
        SQL &= ",tb1.J234107 as tb1_J234107"
        SQL &= ",tb1.J234108 as tb1_J234108"
        SQL &= ",tb1.J234109 as tb1_J234109"
        SQL &= ",tb1.J234501 as tb1_J234501"
        SQL &= ",tb1.J234502 as tb1_J234502"
        SQL &= ",tb1.J234503 as tb1_J234503"
        SQL &= ",tb1.J234504 as tb1_J234504"
        SQL &= ",tb1.J234505 as tb1_J234505"
        SQL &= ",tb1.J234506 as tb1_J234506"
        SQL &= ",tb1.J234507 as tb1_J234507"
        SQL &= ",tb1.J234508 as tb1_J234508"
        SQL &= ",tb1.J234509 as tb1_J234509"
        SQL &= ",tb1.J264101 as tb1_J264101"
        SQL &= ",tb1.J264102 as tb1_J264102"
        SQL &= ",tb1.J264103 as tb1_J264103"
        SQL &= ",tb1.J264104 as tb1_J264104"
        SQL &= ",tb1.J264105 as tb1_J264105"
        SQL &= ",tb1.J264106 as tb1_J264106"
        SQL &= ",tb1.J264107 as tb1_J264107"
        SQL &= ",tb1.J264108 as tb1_J264108"
        SQL &= ",tb1.J264109 as tb1_J264109"
        SQL &= ",tb1.J264501 as tb1_J264501"
        SQL &= ",tb1.J264502 as tb1_J264502"
        SQL &= ",tb1.J264503 as tb1_J264503"
        SQL &= ",tb1.J264504 as tb1_J264504"
        SQL &= ",tb1.J264505 as tb1_J264505"
        SQL &= ",tb1.J264506 as tb1_J264506"
        SQL &= ",tb1.J264507 as tb1_J264507"
        SQL &= ",tb1.J264508 as tb1_J264508"
        SQL &= ",tb1.J264509 as tb1_J264509"

        ' All reads and writes in this method use JISY07011. The SELECT reads from it under the
        ' alias tb1, and the UPDATE writes back to it by PKSEQ.
        SQL &= " from JISY07011 as tb1"
        ' NENDO is compared as a quoted text literal, with any single quote doubled. For example,
        ' a value ab'c becomes 'ab''c', so the quote cannot end the literal early.
        SQL &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "'"
        ' TCD is inserted without quotes, as a number. The trailing & "" adds nothing to the text.
        SQL &= "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & ""
        '被保険者が選択されている場合
        SQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & ""
        SQL &= "  and   " & gikbn1.ToString & " = 0)"
        SQL &= " or ( "
        ' This is a scalar subquery on the row's own TCD and HCD. If 保険者マスタ has no matching row,
        ' the result is NULL, "NULL = 1" is not true, and the row is excluded in mode 1.
        SQL &= "(select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 "
        SQL &= " and   " & gikbn1.ToString & "= 1))"
        ' BETWEEN includes both ends, so HCD values 300 and 887 are updated. In mode 0, a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside this range matches nothing.
        SQL &= "  and  tb1.HCD between 300 and 887 "
        ' 08 is an unquoted numeric literal, the same way DIV is written unquoted in the UPDATE.
        SQL &= "  and  tb1.DIV = 08 "

        Try
            ' The reader stays open while the loop runs. Each row's UPDATE is sent through
            ' db.ExecuteSql before the next row is read, so rows are changed one at a time as they
            ' stream in.
            Read_Renamed = db.ExecuteSql2(SQL)
            ' With no matching rows, the loop is skipped and the method still reaches the True
            ' assignment.
            If Read_Renamed.HasRows = True Then
                ' Read() advances one row per pass and ends the loop after the last row. The
                ' UPDATE string is rebuilt from scratch for each row.
                Do While Read_Renamed.Read()
                    ' The statement is named ISQL, but it is an UPDATE limited to one row by the
                    ' PKSEQ condition at its end.
                    Dim ISQL As String = "UPDATE JISY07011 SET "
                    ' NENDO and CHKKEY are text, so they are quoted with doubled single quotes, as
                    ' in the SELECT. TCD, HCD and DIV are appended raw as numbers. All five
                    ' receive the values just read, so the row's identifying columns keep their
                    ' current contents.
                    ISQL += " NENDO =  '" & Replace(Read_Renamed("tb1_NENDO").ToString, "'", "''") & "'"
                    ISQL += ",TCD =  " & Read_Renamed("tb1_TCD") & ""
                    ISQL += ",HCD =  " & Read_Renamed("tb1_HCD") & ""
                    ISQL += ",DIV =  " & Read_Renamed("tb1_DIV") & ""
                    ISQL += ",CHKKEY =  '" & Replace(Read_Renamed("tb1_CHKKEY").ToString, "'", "''") & "'"
                    ' The J1001 through J1004 series and the J1040 group are cleared to empty
                    ' strings rather than 0. They are written as quoted text, which differs from
                    ' the numeric groups below.
                    ISQL += ",J100101 =  ''"
                    ISQL += ",J100102 =  ''"
                    ISQL += ",J100103 =  ''"
                    ISQL += ",J100104 =  ''"
                    ISQL += ",J100105 =  ''"
                    ISQL += ",J100106 =  ''"
                    ISQL += ",J100107 =  ''"
                    ISQL += ",J100108 =  ''"
                    ISQL += ",J100109 =  ''"
                    ISQL += ",J100201 =  ''"
                    ISQL += ",J100202 =  ''"
                    ISQL += ",J100203 =  ''"
                    ISQL += ",J100204 =  ''"
                    ISQL += ",J100205 =  ''"
                    ISQL += ",J100206 =  ''"
                    ISQL += ",J100207 =  ''"
                    ISQL += ",J100208 =  ''"
                    ISQL += ",J100209 =  ''"
                    ISQL += ",J100301 =  ''"
                    ISQL += ",J100302 =  ''"
                    ISQL += ",J100303 =  ''"
                    ISQL += ",J100304 =  ''"
                    ISQL += ",J100305 =  ''"
                    ISQL += ",J100306 =  ''"
                    ISQL += ",J100307 =  ''"
                    ISQL += ",J100308 =  ''"
                    ISQL += ",J100309 =  ''"
                    ISQL += ",J100401 =  ''"
                    ISQL += ",J100402 =  ''"
                    ISQL += ",J100403 =  ''"
                    ISQL += ",J100404 =  ''"
                    ISQL += ",J100405 =  ''"
                    ISQL += ",J100406 =  ''"
                    ISQL += ",J100407 =  ''"
                    ISQL += ",J100408 =  ''"
                    ISQL += ",J100409 =  ''"
                    ISQL += ",J104001 =  ''"
                    ISQL += ",J104002 =  ''"
                    ISQL += ",J104003 =  ''"
                    ISQL += ",J104004 =  ''"
                    ISQL += ",J104005 =  ''"
                    ISQL += ",J104006 =  ''"
                    ISQL += ",J104007 =  ''"
                    ISQL += ",J104008 =  ''"
                    ISQL += ",J104009 =  ''"
                    ' & 0 appends the digit "0" to the text. From here on, the J1041, J1044,
                    ' J1045, J1341, J1345, J1641 and J1645 groups are all set to numeric zero.
                    ISQL += ",J104101 =  " & 0
                    ISQL += ",J104102 =  " & 0
                    ISQL += ",J104103 =  " & 0
                    ISQL += ",J104104 =  " & 0
                    ISQL += ",J104105 =  " & 0
                    ISQL += ",J104106 =  " & 0
                    ISQL += ",J104107 =  " & 0
                    ISQL += ",J104108 =  " & 0
                    ISQL += ",J104109 =  " & 0
                    ISQL += ",J104401 =  " & 0
                    ISQL += ",J104402 =  " & 0
                    ISQL += ",J104403 =  " & 0
                    ISQL += ",J104404 =  " & 0
                    ISQL += ",J104405 =  " & 0
                    ISQL += ",J104406 =  " & 0
                    ISQL += ",J104407 =  " & 0
                    ISQL += ",J104408 =  " & 0
                    ISQL += ",J104409 =  " & 0
                    ISQL += ",J104501 =  " & 0
                    ISQL += ",J104502 =  " & 0
                    ISQL += ",J104503 =  " & 0
                    ISQL += ",J104504 =  " & 0
                    ISQL += ",J104505 =  " & 0
                    ISQL += ",J104506 =  " & 0
                    ISQL += ",J104507 =  " & 0
                    ISQL += ",J104508 =  " & 0
                    ISQL += ",J104509 =  " & 0
                    ' The J1341 and J1345 groups are zeroed the same way as the J104x groups. Each
                    ' group covers suffixes 01 through 09.
                    ISQL += ",J134101 =  " & 0
                    ISQL += ",J134102 =  " & 0
                    ISQL += ",J134103 =  " & 0
                    ISQL += ",J134104 =  " & 0
                    ISQL += ",J134105 =  " & 0
                    ISQL += ",J134106 =  " & 0
                    ISQL += ",J134107 =  " & 0
                    ISQL += ",J134108 =  " & 0
                    ISQL += ",J134109 =  " & 0
                    ISQL += ",J134501 =  " & 0
                    ISQL += ",J134502 =  " & 0
                    ISQL += ",J134503 =  " & 0
                    ISQL += ",J134504 =  " & 0
                    ISQL += ",J134505 =  " & 0
                    ISQL += ",J134506 =  " & 0
                    ISQL += ",J134507 =  " & 0
                    ISQL += ",J134508 =  " & 0
                    ISQL += ",J134509 =  " & 0
                    ' The J1641 and J1645 groups are the last numeric groups of the J1 block.
                    ISQL += ",J164101 =  " & 0
                    ISQL += ",J164102 =  " & 0
                    ISQL += ",J164103 =  " & 0
                    ISQL += ",J164104 =  " & 0
                    ISQL += ",J164105 =  " & 0
                    ISQL += ",J164106 =  " & 0
                    ISQL += ",J164107 =  " & 0
                    ISQL += ",J164108 =  " & 0
                    ISQL += ",J164109 =  " & 0
                    ISQL += ",J164501 =  " & 0
                    ISQL += ",J164502 =  " & 0
                    ISQL += ",J164503 =  " & 0
                    ISQL += ",J164504 =  " & 0
                    ISQL += ",J164505 =  " & 0
                    ISQL += ",J164506 =  " & 0
                    ISQL += ",J164507 =  " & 0
                    ISQL += ",J164508 =  " & 0
                    ISQL += ",J164509 =  " & 0
                    ' The J2 block repeats the J1 pattern. The J2001 through J2004 series and the
                    ' J2040 group are cleared to empty strings.
                    ISQL += ",J200101 =  ''"
                    ISQL += ",J200102 =  ''"
                    ISQL += ",J200103 =  ''"
                    ISQL += ",J200104 =  ''"
                    ISQL += ",J200105 =  ''"
                    ISQL += ",J200106 =  ''"
                    ISQL += ",J200107 =  ''"
                    ISQL += ",J200108 =  ''"
                    ISQL += ",J200109 =  ''"
                    ISQL += ",J200201 =  ''"
                    ISQL += ",J200202 =  ''"
                    ISQL += ",J200203 =  ''"
                    ISQL += ",J200204 =  ''"
                    ISQL += ",J200205 =  ''"
                    ISQL += ",J200206 =  ''"
                    ISQL += ",J200207 =  ''"
                    ISQL += ",J200208 =  ''"
                    ISQL += ",J200209 =  ''"
                    ISQL += ",J200301 =  ''"
                    ISQL += ",J200302 =  ''"
                    ISQL += ",J200303 =  ''"
                    ISQL += ",J200304 =  ''"
                    ISQL += ",J200305 =  ''"
                    ISQL += ",J200306 =  ''"
                    ISQL += ",J200307 =  ''"
                    ISQL += ",J200308 =  ''"
                    ISQL += ",J200309 =  ''"
                    ISQL += ",J200401 =  ''"
                    ISQL += ",J200402 =  ''"
                    ISQL += ",J200403 =  ''"
                    ISQL += ",J200404 =  ''"
                    ISQL += ",J200405 =  ''"
                    ISQL += ",J200406 =  ''"
                    ISQL += ",J200407 =  ''"
                    ISQL += ",J200408 =  ''"
                    ISQL += ",J200409 =  ''"
                    ISQL += ",J204001 =  ''"
                    ISQL += ",J204002 =  ''"
                    ISQL += ",J204003 =  ''"
                    ISQL += ",J204004 =  ''"
                    ISQL += ",J204005 =  ''"
                    ISQL += ",J204006 =  ''"
                    ISQL += ",J204007 =  ''"
                    ISQL += ",J204008 =  ''"
                    ISQL += ",J204009 =  ''"
                    ' The J2041, J2044, J2045, J2341, J2345, J2641 and J2645 groups are set to
                    ' numeric zero, matching their J1 counterparts.
                    ISQL += ",J204101 =  " & 0
                    ISQL += ",J204102 =  " & 0
                    ISQL += ",J204103 =  " & 0
                    ISQL += ",J204104 =  " & 0
                    ISQL += ",J204105 =  " & 0
                    ISQL += ",J204106 =  " & 0
                    ISQL += ",J204107 =  " & 0
                    ISQL += ",J204108 =  " & 0
                    ISQL += ",J204109 =  " & 0
                    ISQL += ",J204401 =  " & 0
                    ISQL += ",J204402 =  " & 0
                    ISQL += ",J204403 =  " & 0
                    ISQL += ",J204404 =  " & 0
                    ISQL += ",J204405 =  " & 0
                    ISQL += ",J204406 =  " & 0
                    ISQL += ",J204407 =  " & 0
                    ISQL += ",J204408 =  " & 0
                    ISQL += ",J204409 =  " & 0
                    ISQL += ",J204501 =  " & 0
                    ISQL += ",J204502 =  " & 0
                    ISQL += ",J204503 =  " & 0
                    ISQL += ",J204504 =  " & 0
                    ISQL += ",J204505 =  " & 0
                    ISQL += ",J204506 =  " & 0
                    ISQL += ",J204507 =  " & 0
                    ISQL += ",J204508 =  " & 0
                    ISQL += ",J204509 =  " & 0
                    ' The J2341 and J2345 groups are zeroed, nine columns each.
                    ISQL += ",J234101 =  " & 0
                    ISQL += ",J234102 =  " & 0
                    ISQL += ",J234103 =  " & 0
                    ISQL += ",J234104 =  " & 0
                    ISQL += ",J234105 =  " & 0
                    ISQL += ",J234106 =  " & 0
                    ISQL += ",J234107 =  " & 0
                    ISQL += ",J234108 =  " & 0
                    ISQL += ",J234109 =  " & 0
                    ISQL += ",J234501 =  " & 0
                    ISQL += ",J234502 =  " & 0
                    ISQL += ",J234503 =  " & 0
                    ISQL += ",J234504 =  " & 0
                    ISQL += ",J234505 =  " & 0
                    ISQL += ",J234506 =  " & 0
                    ISQL += ",J234507 =  " & 0
                    ISQL += ",J234508 =  " & 0
                    ISQL += ",J234509 =  " & 0
                    ' The J2641 and J2645 groups close the SET list. The last entry has no
                    ' trailing comma, so the WHERE clause follows directly.
                    ISQL += ",J264101 =  " & 0
                    ISQL += ",J264102 =  " & 0
                    ISQL += ",J264103 =  " & 0
                    ISQL += ",J264104 =  " & 0
                    ISQL += ",J264105 =  " & 0
                    ISQL += ",J264106 =  " & 0
                    ISQL += ",J264107 =  " & 0
                    ISQL += ",J264108 =  " & 0
                    ISQL += ",J264109 =  " & 0
                    ISQL += ",J264501 =  " & 0
                    ISQL += ",J264502 =  " & 0
                    ISQL += ",J264503 =  " & 0
                    ISQL += ",J264504 =  " & 0
                    ISQL += ",J264505 =  " & 0
                    ISQL += ",J264506 =  " & 0
                    ISQL += ",J264507 =  " & 0
                    ISQL += ",J264508 =  " & 0
                    ISQL += ",J264509 =  " & 0
                    ' PKSEQ is appended unquoted from the current row. It limits the UPDATE to
                    ' that single row.
                    ISQL += " where PKSEQ = " & Read_Renamed("tb1_PKSEQ") & ";"
                    ' Each UPDATE runs immediately. An exception thrown here leaves the loop at
                    ' once, skips the True assignment and goes to the Catch below.
                    db.ExecuteSql(ISQL)
                Loop
            End If
            '処理終了
            J060122更CL1 = True
        Catch ex As Exception
            ' The exception is re-thrown with the method name prefixed to its message, and the
            ' original is kept as the inner exception. Callers see a failure instead of a False
            ' return.
            Throw New Exception("J060122更CL1 " & ex.Message, ex)
        Finally
            ' The Finally block disposes the reader on both success and failure. It is skipped
            ' only when ExecuteSql2 never returned a reader.
            If Read_Renamed IsNot Nothing Then Read_Renamed.Dispose()
        End Try
    End Function
End Class
