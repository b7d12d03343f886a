' Clears the data held in JISY07011 for one NENDO value, one TCD and a range of insurer codes.
' J06012更CL1 first reads the matching rows with one SELECT. It then walks the reader and sends one
' UPDATE per row, keyed on PKSEQ, which resets the 144 J1 and J2 columns to empty text or 0 and
' writes the key fields back as they were. The filters come from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and from the gikbn1 argument, so those values and the db object
' must be set before the call. Option Strict Off is needed because reader values of type Object
' are joined into SQL text with &, which Option Strict On rejects.
Option Strict Off
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '更新／医療費通知＿２０１５.doc
    '－－－Ｊ０６０１２更Ｃ－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
    Public Function J06012更CL1(ByVal gikbn1 As Integer) As Boolean

        ' rs1 is declared outside the Try so that the Finally block can still reach it after an
        ' exception from the SELECT or from any of the UPDATE calls.
        Dim rs1 As OdbcDataReader = Nothing
        ' Only a default. The Catch rethrows, so a caller cannot receive this value.
        J06012更CL1 = False

        ' The SELECT text is built by plain concatenation, one column per line. Each column gets a
        ' tb1_ alias, and the loop reads the reader by those alias names. Renaming an alias
        ' therefore means changing the matching rs1("tb1_...") lookup as well, or the lookup fails
        ' at run time and the method throws.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns come in groups of nine: J, a four-digit group code (here 1001 to 1004,
        ' 1040, 1041, 1044 and 1045) and a two-digit index from 01 to 09. That gives 8 groups × 9
        ' = 72 J1 columns, and the J2 block below mirrors it for another 72, so there are 144 in
        ' all.
        sql = sql & ",tb1.J100101 as tb1_J100101"
        sql = sql & ",tb1.J100102 as tb1_J100102"
        sql = sql & ",tb1.J100103 as tb1_J100103"
        sql = sql & ",tb1.J100104 as tb1_J100104"
        sql = sql & ",tb1.J100105 as tb1_J100105"
        sql = sql & ",tb1.J100106 as tb1_J100106"
        sql = sql & ",tb1.J100107 as tb1_J100107"
        sql = sql & ",tb1.J100108 as tb1_J100108"
        sql = sql & ",tb1.J100109 as tb1_J100109"
        sql = sql & ",tb1.J100201 as tb1_J100201"
        sql = sql & ",tb1.J100202 as tb1_J100202"
        sql = sql & ",tb1.J100203 as tb1_J100203"
        sql = sql & ",tb1.J100204 as tb1_J100204"
        sql = sql & ",tb1.J100205 as tb1_J100205"
        sql = sql & ",tb1.J100206 as tb1_J100206"
        sql = sql & ",tb1.J100207 as tb1_J100207"
        sql = sql & ",tb1.J100208 as tb1_J100208"
        sql = sql & ",tb1.J100209 as tb1_J100209"
        sql = sql & ",tb1.J100301 as tb1_J100301"
        sql = sql & ",tb1.J100302 as tb1_J100302"
        sql = sql & ",tb1.J100303 as tb1_J100303"
        sql = sql & ",tb1.J100304 as tb1_J100304"
        sql = sql & ",tb1.J100305 as tb1_J100305"
        sql = sql & ",tb1.J100306 as tb1_J100306"
        sql = sql & ",tb1.J100307 as tb1_J100307"
        sql = sql & ",tb1.J100308 as tb1_J100308"
        sql = sql & ",tb1.J100309 as tb1_J100309"
        sql = sql & ",tb1.J100401 as tb1_J100401"
        sql = sql & ",tb1.J100402 as tb1_J100402"
        sql = sql & ",tb1.J100403 as tb1_J100403"
        sql = sql & ",tb1.J100404 as tb1_J100404"
        sql = sql & ",tb1.J100405 as tb1_J100405"
        sql = sql & ",tb1.J100406 as tb1_J100406"
        sql = sql & ",tb1.J100407 as tb1_J100407"
        sql = sql & ",tb1.J100408 as tb1_J100408"
        sql = sql & ",tb1.J100409 as tb1_J100409"
        ' 1040 is the last group that the UPDATE clears to empty text. The 1041 group that follows
        ' is cleared to 0, so the split between text and number does not follow the order of the
        ' groups in this list.
        sql = sql & ",tb1.J104001 as tb1_J104001"
        sql = sql & ",tb1.J104002 as tb1_J104002"
        sql = sql & ",tb1.J104003 as tb1_J104003"
        sql = sql & ",tb1.J104004 as tb1_J104004"
        sql = sql & ",tb1.J104005 as tb1_J104005"
        sql = sql & ",tb1.J104006 as tb1_J104006"
        sql = sql & ",tb1.J104007 as tb1_J104007"
        sql = sql & ",tb1.J104008 as tb1_J104008"
        sql = sql & ",tb1.J104009 as tb1_J104009"
        sql = sql & ",tb1.J104101 as tb1_J104101"
        sql = sql & ",tb1.J104102 as tb1_J104102"
        sql = sql & ",tb1.J104103 as tb1_J104103"
        sql = sql & ",tb1.J104104 as tb1_J104104"
        sql = sql & ",tb1.J104105 as tb1_J104105"
        sql = sql & ",tb1.J104106 as tb1_J104106"
        sql = sql & ",tb1.J104107 as tb1_J104107"
        sql = sql & ",tb1.J104108 as tb1_J104108"
        sql = sql & ",tb1.J104109 as tb1_J104109"
        ' The group numbers jump from 1041 to 1044, so this list has no 1042 or 1043 columns, and
        ' the UPDATE below sets none either.
        sql = sql & ",tb1.J104401 as tb1_J104401"
        sql = sql & ",tb1.J104402 as tb1_J104402"
        sql = sql & ",tb1.J104403 as tb1_J104403"
        sql = sql & ",tb1.J104404 as tb1_J104404"
        sql = sql & ",tb1.J104405 as tb1_J104405"
        sql = sql & ",tb1.J104406 as tb1_J104406"
        sql = sql & ",tb1.J104407 as tb1_J104407"
        sql = sql & ",tb1.J104408 as tb1_J104408"
        sql = sql & ",tb1.J104409 as tb1_J104409"
        sql = sql & ",tb1.J104501 as tb1_J104501"
        sql = sql & ",tb1.J104502 as tb1_J104502"
        sql = sql & ",tb1.J104503 as tb1_J104503"
        sql = sql & ",tb1.J104504 as tb1_J104504"
        sql = sql & ",tb1.J104505 as tb1_J104505"
        sql = sql & ",tb1.J104506 as tb1_J104506"
        sql = sql & ",tb1.J104507 as tb1_J104507"
        sql = sql & ",tb1.J104508 as tb1_J104508"
        sql = sql & ",tb1.J104509 as tb1_J104509"
        ' The J2 list repeats the eight J1 group codes with 2 in front. For example, J100101 pairs
        ' with J200101, and the UPDATE clears both blocks in the same way.
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        ' Only the key columns are used when the UPDATE is built below.
        sql = sql & " from JISY07011 as tb1"
        ' TUKI is not filtered, so every month's record for the year is cleared.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        ' NENDO above is compared as quoted text, while TCD here goes in without quotes, so that
        ' column is compared as a number. For a TCD of 13 the fragment reads " and  tb1.TCD =  13
        ' ".
        sql = sql & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 picks the insurer rule. With 0, only HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1, every
        ' insurer whose master row has SEL = 1 matches. Any other value satisfies neither branch,
        ' so nothing is updated and True is returned. For example, gikbn1 = 0, TCD 13 and insurer
        ' 301 give "((tb1.HCD = 301 and 0 = 0) or (... and 0= 1))". A missing master row gives
        ' NULL, so that insurer is left out.
        sql = sql & " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & gikbn1.ToString & " = 0) or (" & _
            " (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD)  = 1 " & " and  " & gikbn1.ToString & "= 1)) "

        ' Both bounds are inclusive, so insurers 300 and 887 are cleared and codes outside that
        ' range are never touched, even when flagged in the master.
        sql = sql & " and " & " tb1.HCD between 300 and 887  "
        ' 01 is a numeric literal, so this matches DIV = 1. A row with the same NENDO, TCD and HCD
        ' but DIV 2 is left as it is.
        sql = sql & " and " & " tb1.DIV = 01 "

        ' One Try covers the SELECT, the loop and every UPDATE, so a failure in any of them ends
        ' the method through the Catch below.
        Try
            ' ExecuteSql2 is the call used where rows have to be read back, and its result is kept
            ' in rs1 for the loop. The UPDATE calls further down go through ExecuteSql, and their
            ' result is not looked at.
            rs1 = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and the method still returns True.
            If rs1.HasRows Then
                'データー有り
                While rs1.Read
                    ' A fresh statement is started for every row, so nothing from the previous
                    ' row's text carries over. Each statement sets the five key columns and all
                    ' 144 J columns, in the same order as the SELECT list.
                    Dim osql As String = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the key fields keep their contents. Quotes in the text values are doubled
                    ' so they stay inside the SQL literal.
                    osql = osql & " NENDO = " & " '" & rs1("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' Rows that reach here matched TCD, HCD and DIV in the WHERE clause, so these
                    ' three are never NULL, and they are written back without quotes as numbers.
                    osql = osql & ",TCD = " & " " & rs1("tb1_TCD")
                    osql = osql & ",HCD = " & " " & rs1("tb1_HCD")
                    osql = osql & ",DIV = " & " " & rs1("tb1_DIV")
                    ' When CHKKEY is NULL, ToString on the DBNull value gives an empty string, so
                    ' the column is written back as '' rather than staying NULL.
                    osql = osql & ",CHKKEY = " & " '" & rs1("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' J1001xx to J1004xx and J1040xx are set to empty text.
                    osql = osql & ",J100101 = " & " ''"
                    ' Every SET item after NENDO begins with its own comma, so the end of the list
                    ' needs no special handling. Removing a column means removing its whole line,
                    ' in both this list and the SELECT list.
                    osql = osql & ",J100102 = " & " ''"
                    osql = osql & ",J100103 = " & " ''"
                    osql = osql & ",J100104 = " & " ''"
                    osql = osql & ",J100105 = " & " ''"
                    osql = osql & ",J100106 = " & " ''"
                    osql = osql & ",J100107 = " & " ''"
                    osql = osql & ",J100108 = " & " ''"
                    osql = osql & ",J100109 = " & " ''"
                    osql = osql & ",J100201 = " & " ''"
                    osql = osql & ",J100202 = " & " ''"
                    osql = osql & ",J100203 = " & " ''"
                    osql = osql & ",J100204 = " & " ''"
                    osql = osql & ",J100205 = " & " ''"
                    osql = osql & ",J100206 = " & " ''"
                    osql = osql & ",J100207 = " & " ''"
                    osql = osql & ",J100208 = " & " ''"
                    osql = osql & ",J100209 = " & " ''"
                    osql = osql & ",J100301 = " & " ''"
                    osql = osql & ",J100302 = " & " ''"
                    osql = osql & ",J100303 = " & " ''"
                    osql = osql & ",J100304 = " & " ''"
                    osql = osql & ",J100305 = " & " ''"
                    osql = osql & ",J100306 = " & " ''"
                    osql = osql & ",J100307 = " & " ''"
                    osql = osql & ",J100308 = " & " ''"
                    osql = osql & ",J100309 = " & " ''"
                    osql = osql & ",J100401 = " & " ''"
                    osql = osql & ",J100402 = " & " ''"
                    osql = osql & ",J100403 = " & " ''"
                    osql = osql & ",J100404 = " & " ''"
                    osql = osql & ",J100405 = " & " ''"
                    osql = osql & ",J100406 = " & " ''"
                    osql = osql & ",J100407 = " & " ''"
                    osql = osql & ",J100408 = " & " ''"
                    osql = osql & ",J100409 = " & " ''"
                    osql = osql & ",J104001 = " & " ''"
                    osql = osql & ",J104002 = " & " ''"
                    osql = osql & ",J104003 = " & " ''"
                    osql = osql & ",J104004 = " & " ''"
                    osql = osql & ",J104005 = " & " ''"
                    osql = osql & ",J104006 = " & " ''"
                    osql = osql & ",J104007 = " & " ''"
                    osql = osql & ",J104008 = " & " ''"
                    osql = osql & ",J104009 = " & " ''"
                    ' J1041xx, J1044xx and J1045xx are set to 0 rather than empty text. If one of
                    ' these groups is moved to the other list, the UPDATE has to follow the
                    ' column's type.
                    osql = osql & ",J104101 = " & " " & 0
                    ' Each 0 is an Integer joined with &, which turns it into the text "0", so the
                    ' statement holds J104102 =  0 with no quotes around it.
                    osql = osql & ",J104102 = " & " " & 0
                    osql = osql & ",J104103 = " & " " & 0
                    osql = osql & ",J104104 = " & " " & 0
                    osql = osql & ",J104105 = " & " " & 0
                    osql = osql & ",J104106 = " & " " & 0
                    osql = osql & ",J104107 = " & " " & 0
                    osql = osql & ",J104108 = " & " " & 0
                    osql = osql & ",J104109 = " & " " & 0
                    osql = osql & ",J104401 = " & " " & 0
                    osql = osql & ",J104402 = " & " " & 0
                    osql = osql & ",J104403 = " & " " & 0
                    osql = osql & ",J104404 = " & " " & 0
                    osql = osql & ",J104405 = " & " " & 0
                    osql = osql & ",J104406 = " & " " & 0
                    osql = osql & ",J104407 = " & " " & 0
                    osql = osql & ",J104408 = " & " " & 0
                    osql = osql & ",J104409 = " & " " & 0
                    osql = osql & ",J104501 = " & " " & 0
                    osql = osql & ",J104502 = " & " " & 0
                    osql = osql & ",J104503 = " & " " & 0
                    osql = osql & ",J104504 = " & " " & 0
                    osql = osql & ",J104505 = " & " " & 0
                    osql = osql & ",J104506 = " & " " & 0
                    osql = osql & ",J104507 = " & " " & 0
                    osql = osql & ",J104508 = " & " " & 0
                    osql = osql & ",J104509 = " & " " & 0
                    ' The J2 groups repeat the J1 layout: 2001 to 2004 and 2040 become empty text.
                    osql = osql & ",J200101 = " & " ''"
                    osql = osql & ",J200102 = " & " ''"
                    osql = osql & ",J200103 = " & " ''"
                    osql = osql & ",J200104 = " & " ''"
                    osql = osql & ",J200105 = " & " ''"
                    osql = osql & ",J200106 = " & " ''"
                    osql = osql & ",J200107 = " & " ''"
                    osql = osql & ",J200108 = " & " ''"
                    osql = osql & ",J200109 = " & " ''"
                    osql = osql & ",J200201 = " & " ''"
                    osql = osql & ",J200202 = " & " ''"
                    osql = osql & ",J200203 = " & " ''"
                    osql = osql & ",J200204 = " & " ''"
                    osql = osql & ",J200205 = " & " ''"
                    osql = osql & ",J200206 = " & " ''"
                    osql = osql & ",J200207 = " & " ''"
                    osql = osql & ",J200208 = " & " ''"
                    osql = osql & ",J200209 = " & " ''"
                    osql = osql & ",J200301 = " & " ''"
                    osql = osql & ",J200302 = " & " ''"
                    osql = osql & ",J200303 = " & " ''"
                    osql = osql & ",J200304 = " & " ''"
                    osql = osql & ",J200305 = " & " ''"
                    osql = osql & ",J200306 = " & " ''"
                    osql = osql & ",J200307 = " & " ''"
                    osql = osql & ",J200308 = " & " ''"
                    osql = osql & ",J200309 = " & " ''"
                    osql = osql & ",J200401 = " & " ''"
                    osql = osql & ",J200402 = " & " ''"
                    osql = osql & ",J200403 = " & " ''"
                    osql = osql & ",J200404 = " & " ''"
                    osql = osql & ",J200405 = " & " ''"
                    osql = osql & ",J200406 = " & " ''"
                    osql = osql & ",J200407 = " & " ''"
                    osql = osql & ",J200408 = " & " ''"
                    osql = osql & ",J200409 = " & " ''"
                    osql = osql & ",J204001 = " & " ''"
                    osql = osql & ",J204002 = " & " ''"
                    osql = osql & ",J204003 = " & " ''"
                    osql = osql & ",J204004 = " & " ''"
                    osql = osql & ",J204005 = " & " ''"
                    osql = osql & ",J204006 = " & " ''"
                    osql = osql & ",J204007 = " & " ''"
                    osql = osql & ",J204008 = " & " ''"
                    osql = osql & ",J204009 = " & " ''"
                    ' J2041xx, J2044xx and J2045xx are set to 0, the same as their J1
                    ' counterparts.
                    osql = osql & ",J204101 = " & " " & 0
                    osql = osql & ",J204102 = " & " " & 0
                    osql = osql & ",J204103 = " & " " & 0
                    osql = osql & ",J204104 = " & " " & 0
                    osql = osql & ",J204105 = " & " " & 0
                    osql = osql & ",J204106 = " & " " & 0
                    osql = osql & ",J204107 = " & " " & 0
                    osql = osql & ",J204108 = " & " " & 0
                    osql = osql & ",J204109 = " & " " & 0
                    osql = osql & ",J204401 = " & " " & 0
                    osql = osql & ",J204402 = " & " " & 0
                    osql = osql & ",J204403 = " & " " & 0
                    osql = osql & ",J204404 = " & " " & 0
                    osql = osql & ",J204405 = " & " " & 0
                    osql = osql & ",J204406 = " & " " & 0
                    osql = osql & ",J204407 = " & " " & 0
                    osql = osql & ",J204408 = " & " " & 0
                    osql = osql & ",J204409 = " & " " & 0
                    osql = osql & ",J204501 = " & " " & 0
                    osql = osql & ",J204502 = " & " " & 0
                    osql = osql & ",J204503 = " & " " & 0
                    osql = osql & ",J204504 = " & " " & 0
                    osql = osql & ",J204505 = " & " " & 0
                    osql = osql & ",J204506 = " & " " & 0
                    osql = osql & ",J204507 = " & " " & 0
                    osql = osql & ",J204508 = " & " " & 0
                    osql = osql & ",J204509 = " & " " & 0
                    ' PKSEQ is put in unquoted, so only the row just read is changed.
                    osql = osql & " where PKSEQ = " & rs1("tb1_PKSEQ") & ";"

                    ' Each row is updated by its own call while the reader is still open. If a
                    ' later call fails, rows already cleared stay cleared.
                    db.ExecuteSql(osql)

                End While
            End If

            ' Reached only after every selected row has been updated, or when none matched.
            J06012更CL1 = True
        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' the inner one.
            Throw New Exception("J06012更CL1 " & ex.Message, ex)
        Finally

            ' rs1 is still Nothing when ExecuteSql2 throws, so it is checked before disposing. The
            ' reader is disposed on both success and failure.
            If rs1 IsNot Nothing Then
                ' Dispose runs only after the last UPDATE has been sent or after the Catch has
                ' thrown, so the reader stays open for the whole loop and is released exactly
                ' once.
                rs1.Dispose()
            End If

        End Try

    End Function

End Class
