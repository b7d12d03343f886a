' Clears a fixed set of J-prefixed columns in the JISY07011 rows that match the current NENDO, a
' TCD and a choice of HCD values. It first selects the matching rows, then builds and sends one
' UPDATE per row, keyed on that row's PKSEQ. The row set depends on the argument gikbn1 and on
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which come from outside the method and must be set
' before the call. Text groups are set to empty strings and the other groups to 0, while the key
' columns are written back unchanged. Any failure is rethrown with the method name added to the
' front of its message.
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' gikbn1 chooses the rows. With 0 the update is limited to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and
    ''' with 1 it takes every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no row, so
    ''' nothing changes and True is still returned. Callers only ever see True or an exception,
    ''' because the False set below is overwritten on the normal exit and the Catch block rethrows.
    ''' </summary>
    Public Function J060111更CL1(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try and preset to Nothing so the Finally block can tell whether a
        ' reader was ever obtained.
        Dim jsR1 As OdbcDataReader = Nothing
        J060111更CL1 = False
        Dim strSQL As String
        ' The SELECT is built by string concatenation, and each column is aliased with a tb1_
        ' prefix. The loop below reads values by those aliases, so renaming an alias means
        ' changing the matching jsR1(...) lookup as well.
        strSQL = "select "
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J columns come in groups of nine that share a five-character stem, with suffixes 01
        ' to 09 (for example J100101 to J100109). The list covers 24 such stems, 12 starting J1
        ' and 12 starting J2, in the same order the UPDATE uses.
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"
        strSQL &= ",tb1.J100401 as tb1_J100401"
        strSQL &= ",tb1.J100402 as tb1_J100402"
        strSQL &= ",tb1.J100403 as tb1_J100403"
        strSQL &= ",tb1.J100404 as tb1_J100404"
        strSQL &= ",tb1.J100405 as tb1_J100405"
        strSQL &= ",tb1.J100406 as tb1_J100406"
        strSQL &= ",tb1.J100407 as tb1_J100407"
        strSQL &= ",tb1.J100408 as tb1_J100408"
        strSQL &= ",tb1.J100409 as tb1_J100409"
        strSQL &= ",tb1.J104001 as tb1_J104001"
        strSQL &= ",tb1.J104002 as tb1_J104002"
        strSQL &= ",tb1.J104003 as tb1_J104003"
        strSQL &= ",tb1.J104004 as tb1_J104004"
        strSQL &= ",tb1.J104005 as tb1_J104005"
        strSQL &= ",tb1.J104006 as tb1_J104006"
        strSQL &= ",tb1.J104007 as tb1_J104007"
        strSQL &= ",tb1.J104008 as tb1_J104008"
        strSQL &= ",tb1.J104009 as tb1_J104009"
        strSQL &= ",tb1.J104101 as tb1_J104101"
        strSQL &= ",tb1.J104102 as tb1_J104102"
        strSQL &= ",tb1.J104103 as tb1_J104103"
        strSQL &= ",tb1.J104104 as tb1_J104104"
        strSQL &= ",tb1.J104105 as tb1_J104105"
        strSQL &= ",tb1.J104106 as tb1_J104106"
        strSQL &= ",tb1.J104107 as tb1_J104107"
        strSQL &= ",tb1.J104108 as tb1_J104108"
        strSQL &= ",tb1.J104109 as tb1_J104109"
        strSQL &= ",tb1.J104401 as tb1_J104401"
        strSQL &= ",tb1.J104402 as tb1_J104402"
        strSQL &= ",tb1.J104403 as tb1_J104403"
        strSQL &= ",tb1.J104404 as tb1_J104404"
        strSQL &= ",tb1.J104405 as tb1_J104405"
        strSQL &= ",tb1.J104406 as tb1_J104406"
        strSQL &= ",tb1.J104407 as tb1_J104407"
        strSQL &= ",tb1.J104408 as tb1_J104408"
        strSQL &= ",tb1.J104409 as tb1_J104409"
        strSQL &= ",tb1.J104501 as tb1_J104501"
        strSQL &= ",tb1.J104502 as tb1_J104502"
        strSQL &= ",tb1.J104503 as tb1_J104503"
        strSQL &= ",tb1.J104504 as tb1_J104504"
        strSQL &= ",tb1.J104505 as tb1_J104505"
        strSQL &= ",tb1.J104506 as tb1_J104506"
        strSQL &= ",tb1.J104507 as tb1_J104507"
        strSQL &= ",tb1.J104508 as tb1_J104508"
        strSQL &= ",tb1.J104509 as tb1_J104509"
        strSQL &= ",tb1.J134101 as tb1_J134101"
        strSQL &= ",tb1.J134102 as tb1_J134102"
        strSQL &= ",tb1.J134103 as tb1_J134103"
        strSQL &= ",tb1.J134104 as tb1_J134104"
        strSQL &= ",tb1.J134105 as tb1_J134105"
        strSQL &= ",tb1.J134106 as tb1_J134106"
        strSQL &= ",tb1.J134107 as tb1_J134107"
        strSQL &= ",tb1.J134108 as tb1_J134108"
        strSQL &= ",tb1.J134109 as tb1_J134109"
        strSQL &= ",tb1.J134501 as tb1_J134501"
        strSQL &= ",tb1.J134502 as tb1_J134502"
        strSQL &= ",tb1.J134503 as tb1_J134503"
        strSQL &= ",tb1.J134504 as tb1_J134504"
        strSQL &= ",tb1.J134505 as tb1_J134505"
        strSQL &= ",tb1.J134506 as tb1_J134506"
        strSQL &= ",tb1.J134507 as tb1_J134507"
        strSQL &= ",tb1.J134508 as tb1_J134508"
        strSQL &= ",tb1.J134509 as tb1_J134509"
        strSQL &= ",tb1.J164101 as tb1_J164101"
        strSQL &= ",tb1.J164102 as tb1_J164102"
        strSQL &= ",tb1.J164103 as tb1_J164103"
        strSQL &= ",tb1.J164104 as tb1_J164104"
        strSQL &= ",tb1.J164105 as tb1_J164105"
        strSQL &= ",tb1.J164106 as tb1_J164106"
        strSQL &= ",tb1.J164107 as tb1_J164107"
        strSQL &= ",tb1.J164108 as tb1_J164108"
        strSQL &= ",tb1.J164109 as tb1_J164109"
        strSQL &= ",tb1.J164501 as tb1_J164501"
        strSQL &= ",tb1.J164502 as tb1_J164502"
        strSQL &= ",tb1.J164503 as tb1_J164503"
        strSQL &= ",tb1.J164504 as tb1_J164504"
        strSQL &= ",tb1.J164505 as tb1_J164505"
        strSQL &= ",tb1.J164506 as tb1_J164506"
        strSQL &= ",tb1.J164507 as tb1_J164507"
        strSQL &= ",tb1.J164508 as tb1_J164508"
        strSQL &= ",tb1.J164509 as tb1_J164509"
        ' The J2 block repeats the J1 stems with 2 in place of 1 after the J, for example J1001
        ' becoming J2001 and J1341 becoming J2341, keeping the same layout of 108 columns.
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
        strSQL &= ",tb1.J234101 as tb1_J234101"
        strSQL &= ",tb1.J234102 as tb1_J234102"
        strSQL &= ",tb1.J234103 as tb1_J234103"
        strSQL &= ",tb1.J234104 as tb1_J234104"
        strSQL &= ",tb1.J234105 as tb1_J234105"
        strSQL &= ",tb1.J234106 as tb1_J234106"
        strSQL &= ",tb1.J234107 as tb1_J234107"
        strSQL &= ",tb1.J234108 as tb1_J234108"
        strSQL &= ",tb1.J234109 as tb1_J234109"
        strSQL &= ",tb1.J234501 as tb1_J234501"
        strSQL &= ",tb1.J234502 as tb1_J234502"
        strSQL &= ",tb1.J234503 as tb1_J234503"
        strSQL &= ",tb1.J234504 as tb1_J234504"
        strSQL &= ",tb1.J234505 as tb1_J234505"
        strSQL &= ",tb1.J234506 as tb1_J234506"
        strSQL &= ",tb1.J234507 as tb1_J234507"
        strSQL &= ",tb1.J234508 as tb1_J234508"
        strSQL &= ",tb1.J234509 as tb1_J234509"
        strSQL &= ",tb1.J264101 as tb1_J264101"
        strSQL &= ",tb1.J264102 as tb1_J264102"
        strSQL &= ",tb1.J264103 as tb1_J264103"
        strSQL &= ",tb1.J264104 as tb1_J264104"
        strSQL &= ",tb1.J264105 as tb1_J264105"
        strSQL &= ",tb1.J264106 as tb1_J264106"
        strSQL &= ",tb1.J264107 as tb1_J264107"
        strSQL &= ",tb1.J264108 as tb1_J264108"
        strSQL &= ",tb1.J264109 as tb1_J264109"
        strSQL &= ",tb1.J264501 as tb1_J264501"
        strSQL &= ",tb1.J264502 as tb1_J264502"
        strSQL &= ",tb1.J264503 as tb1_J264503"
        strSQL &= ",tb1.J264504 as tb1_J264504"
        strSQL &= ",tb1.J264505 as tb1_J264505"
        strSQL &= ",tb1.J264506 as tb1_J264506"
        strSQL &= ",tb1.J264507 as tb1_J264507"
        strSQL &= ",tb1.J264508 as tb1_J264508"
        strSQL &= ",tb1.J264509 as tb1_J264509"

        ' The same table, JISY07011, is both read here and written by the per-row UPDATE below.
        strSQL &= " from JISY07011 as tb1"
        ' NENDO is compared as a quoted string. Doubling every single quote in gﾈﾝﾄﾞ keeps the
        ' value inside the literal, so a value such as 20'1 is sent as '20''1'.
        strSQL &= "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        ' TCD is appended without quotes, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ must render as a plain number; if it
        ' rendered as empty text, the statement would end in "=" and be malformed.
        strSQL &= " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString
        ' At most one branch of the OR can be true, because gikbn1 is written into the SQL as a
        ' literal. With gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 the text reads (tb1.HCD = 350 and 0 = 0)
        ' or (... and 0= 1), which keeps only HCD 350. With gikbn1 = 1 the first branch contains 1
        ' = 0, so only rows whose 保険者マスタ entry for the same TCD and HCD has SEL = 1 remain. A row
        ' with no master entry gets NULL from the subquery and is dropped.
        strSQL &= "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        ' The inclusive 300 to 887 range applies on top of either branch, so with gikbn1 = 0 a
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 200 selects nothing.
        strSQL &= "  and  tb1.HCD between 300 and 887  "
        ' DIV is compared with the numeric literal 03, which the database reads as 3, so only rows
        ' with DIV 3 are touched.
        strSQL &= " and  tb1.DIV = 03 "
        Try
            ' jsR1 stays open for the whole loop, so each UPDATE below is sent while this result
            ' set is still being read.
            jsR1 = db.ExecuteSql2(strSQL)
            ' With no matching rows the loop is skipped and the function still reports success.
            If jsR1.HasRows = True Then
                ' Rows are handled one at a time in reader order, with one UPDATE statement per
                ' row.
                While (jsR1.Read())
                    ' The statement is rebuilt from scratch for each row. Only the key values and
                    ' PKSEQ differ between rows, because every J value is a constant.
                    Dim sqlstr1 As String = "UPDATE JISY07011 SET "
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read,
                    ' so the row keeps its keys. TCD, HCD and DIV cannot be NULL here, because
                    ' each passed a comparison in the WHERE clause. A NULL CHKKEY arrives as
                    ' DBNull, whose text is empty, so it is stored back as ''.
                    sqlstr1 += " NENDO =  '" & jsR1("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    sqlstr1 += ",TCD =  " & jsR1("tb1_TCD")
                    sqlstr1 += ",HCD =  " & jsR1("tb1_HCD")
                    sqlstr1 += ",DIV =  " & jsR1("tb1_DIV")
                    sqlstr1 += ",CHKKEY =  '" & jsR1("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' The 45 columns with stems J1001 to J1004 and J1040 are set to the empty
                    ' string literal.
                    sqlstr1 += ",J100101 =  ''"
                    sqlstr1 += ",J100102 =  ''"
                    sqlstr1 += ",J100103 =  ''"
                    sqlstr1 += ",J100104 =  ''"
                    sqlstr1 += ",J100105 =  ''"
                    sqlstr1 += ",J100106 =  ''"
                    sqlstr1 += ",J100107 =  ''"
                    sqlstr1 += ",J100108 =  ''"
                    sqlstr1 += ",J100109 =  ''"
                    sqlstr1 += ",J100201 =  ''"
                    sqlstr1 += ",J100202 =  ''"
                    sqlstr1 += ",J100203 =  ''"
                    sqlstr1 += ",J100204 =  ''"
                    sqlstr1 += ",J100205 =  ''"
                    sqlstr1 += ",J100206 =  ''"
                    sqlstr1 += ",J100207 =  ''"
                    sqlstr1 += ",J100208 =  ''"
                    sqlstr1 += ",J100209 =  ''"
                    sqlstr1 += ",J100301 =  ''"
                    sqlstr1 += ",J100302 =  ''"
                    sqlstr1 += ",J100303 =  ''"
                    sqlstr1 += ",J100304 =  ''"
                    sqlstr1 += ",J100305 =  ''"
                    sqlstr1 += ",J100306 =  ''"
                    sqlstr1 += ",J100307 =  ''"
                    sqlstr1 += ",J100308 =  ''"
                    sqlstr1 += ",J100309 =  ''"
                    sqlstr1 += ",J100401 =  ''"
                    sqlstr1 += ",J100402 =  ''"
                    sqlstr1 += ",J100403 =  ''"
                    sqlstr1 += ",J100404 =  ''"
                    sqlstr1 += ",J100405 =  ''"
                    sqlstr1 += ",J100406 =  ''"
                    sqlstr1 += ",J100407 =  ''"
                    sqlstr1 += ",J100408 =  ''"
                    sqlstr1 += ",J100409 =  ''"
                    sqlstr1 += ",J104001 =  ''"
                    sqlstr1 += ",J104002 =  ''"
                    sqlstr1 += ",J104003 =  ''"
                    sqlstr1 += ",J104004 =  ''"
                    sqlstr1 += ",J104005 =  ''"
                    sqlstr1 += ",J104006 =  ''"
                    sqlstr1 += ",J104007 =  ''"
                    sqlstr1 += ",J104008 =  ''"
                    sqlstr1 += ",J104009 =  ''"
                    ' From here the 63 columns with stems J1041, J1044, J1045, J1341, J1345, J1641
                    ' and J1645 are set to 0. Concatenating with & 0 turns the integer into the
                    ' text 0.
                    sqlstr1 += ",J104101 =  " & 0
                    sqlstr1 += ",J104102 =  " & 0
                    sqlstr1 += ",J104103 =  " & 0
                    sqlstr1 += ",J104104 =  " & 0
                    sqlstr1 += ",J104105 =  " & 0
                    sqlstr1 += ",J104106 =  " & 0
                    sqlstr1 += ",J104107 =  " & 0
                    sqlstr1 += ",J104108 =  " & 0
                    sqlstr1 += ",J104109 =  " & 0
                    sqlstr1 += ",J104401 =  " & 0
                    sqlstr1 += ",J104402 =  " & 0
                    sqlstr1 += ",J104403 =  " & 0
                    sqlstr1 += ",J104404 =  " & 0
                    sqlstr1 += ",J104405 =  " & 0
                    sqlstr1 += ",J104406 =  " & 0
                    sqlstr1 += ",J104407 =  " & 0
                    sqlstr1 += ",J104408 =  " & 0
                    sqlstr1 += ",J104409 =  " & 0
                    sqlstr1 += ",J104501 =  " & 0
                    sqlstr1 += ",J104502 =  " & 0
                    sqlstr1 += ",J104503 =  " & 0
                    sqlstr1 += ",J104504 =  " & 0
                    sqlstr1 += ",J104505 =  " & 0
                    sqlstr1 += ",J104506 =  " & 0
                    sqlstr1 += ",J104507 =  " & 0
                    sqlstr1 += ",J104508 =  " & 0
                    sqlstr1 += ",J104509 =  " & 0
                    sqlstr1 += ",J134101 =  " & 0
                    sqlstr1 += ",J134102 =  " & 0
                    sqlstr1 += ",J134103 =  " & 0
                    sqlstr1 += ",J134104 =  " & 0
                    sqlstr1 += ",J134105 =  " & 0
                    sqlstr1 += ",J134106 =  " & 0
                    sqlstr1 += ",J134107 =  " & 0
                    sqlstr1 += ",J134108 =  " & 0
                    sqlstr1 += ",J134109 =  " & 0
                    sqlstr1 += ",J134501 =  " & 0
                    sqlstr1 += ",J134502 =  " & 0
                    sqlstr1 += ",J134503 =  " & 0
                    sqlstr1 += ",J134504 =  " & 0
                    sqlstr1 += ",J134505 =  " & 0
                    sqlstr1 += ",J134506 =  " & 0
                    sqlstr1 += ",J134507 =  " & 0
                    sqlstr1 += ",J134508 =  " & 0
                    sqlstr1 += ",J134509 =  " & 0
                    sqlstr1 += ",J164101 =  " & 0
                    sqlstr1 += ",J164102 =  " & 0
                    sqlstr1 += ",J164103 =  " & 0
                    sqlstr1 += ",J164104 =  " & 0
                    sqlstr1 += ",J164105 =  " & 0
                    sqlstr1 += ",J164106 =  " & 0
                    sqlstr1 += ",J164107 =  " & 0
                    sqlstr1 += ",J164108 =  " & 0
                    sqlstr1 += ",J164109 =  " & 0
                    sqlstr1 += ",J164501 =  " & 0
                    sqlstr1 += ",J164502 =  " & 0
                    sqlstr1 += ",J164503 =  " & 0
                    sqlstr1 += ",J164504 =  " & 0
                    sqlstr1 += ",J164505 =  " & 0
                    sqlstr1 += ",J164506 =  " & 0
                    sqlstr1 += ",J164507 =  " & 0
                    sqlstr1 += ",J164508 =  " & 0
                    sqlstr1 += ",J164509 =  " & 0
                    ' The J2 side uses the same split: the 45 columns with stems J2001 to J2004
                    ' and J2040 become empty strings.
                    sqlstr1 += ",J200101 =  ''"
                    sqlstr1 += ",J200102 =  ''"
                    sqlstr1 += ",J200103 =  ''"
                    sqlstr1 += ",J200104 =  ''"
                    sqlstr1 += ",J200105 =  ''"
                    sqlstr1 += ",J200106 =  ''"
                    sqlstr1 += ",J200107 =  ''"
                    sqlstr1 += ",J200108 =  ''"
                    sqlstr1 += ",J200109 =  ''"
                    sqlstr1 += ",J200201 =  ''"
                    sqlstr1 += ",J200202 =  ''"
                    sqlstr1 += ",J200203 =  ''"
                    sqlstr1 += ",J200204 =  ''"
                    sqlstr1 += ",J200205 =  ''"
                    sqlstr1 += ",J200206 =  ''"
                    sqlstr1 += ",J200207 =  ''"
                    sqlstr1 += ",J200208 =  ''"
                    sqlstr1 += ",J200209 =  ''"
                    sqlstr1 += ",J200301 =  ''"
                    sqlstr1 += ",J200302 =  ''"
                    sqlstr1 += ",J200303 =  ''"
                    sqlstr1 += ",J200304 =  ''"
                    sqlstr1 += ",J200305 =  ''"
                    sqlstr1 += ",J200306 =  ''"
                    sqlstr1 += ",J200307 =  ''"
                    sqlstr1 += ",J200308 =  ''"
                    sqlstr1 += ",J200309 =  ''"
                    sqlstr1 += ",J200401 =  ''"
                    sqlstr1 += ",J200402 =  ''"
                    sqlstr1 += ",J200403 =  ''"
                    sqlstr1 += ",J200404 =  ''"
                    sqlstr1 += ",J200405 =  ''"
                    sqlstr1 += ",J200406 =  ''"
                    sqlstr1 += ",J200407 =  ''"
                    sqlstr1 += ",J200408 =  ''"
                    sqlstr1 += ",J200409 =  ''"
                    sqlstr1 += ",J204001 =  ''"
                    sqlstr1 += ",J204002 =  ''"
                    sqlstr1 += ",J204003 =  ''"
                    sqlstr1 += ",J204004 =  ''"
                    sqlstr1 += ",J204005 =  ''"
                    sqlstr1 += ",J204006 =  ''"
                    sqlstr1 += ",J204007 =  ''"
                    sqlstr1 += ",J204008 =  ''"
                    sqlstr1 += ",J204009 =  ''"
                    ' The 63 columns with stems J2041, J2044, J2045, J2341, J2345, J2641 and J2645
                    ' are set to 0.
                    sqlstr1 += ",J204101 =  " & 0
                    sqlstr1 += ",J204102 =  " & 0
                    sqlstr1 += ",J204103 =  " & 0
                    sqlstr1 += ",J204104 =  " & 0
                    sqlstr1 += ",J204105 =  " & 0
                    sqlstr1 += ",J204106 =  " & 0
                    sqlstr1 += ",J204107 =  " & 0
                    sqlstr1 += ",J204108 =  " & 0
                    sqlstr1 += ",J204109 =  " & 0
                    sqlstr1 += ",J204401 =  " & 0
                    sqlstr1 += ",J204402 =  " & 0
                    sqlstr1 += ",J204403 =  " & 0
                    sqlstr1 += ",J204404 =  " & 0
                    sqlstr1 += ",J204405 =  " & 0
                    sqlstr1 += ",J204406 =  " & 0
                    sqlstr1 += ",J204407 =  " & 0
                    sqlstr1 += ",J204408 =  " & 0
                    sqlstr1 += ",J204409 =  " & 0
                    sqlstr1 += ",J204501 =  " & 0
                    sqlstr1 += ",J204502 =  " & 0
                    sqlstr1 += ",J204503 =  " & 0
                    sqlstr1 += ",J204504 =  " & 0
                    sqlstr1 += ",J204505 =  " & 0
                    sqlstr1 += ",J204506 =  " & 0
                    sqlstr1 += ",J204507 =  " & 0
                    sqlstr1 += ",J204508 =  " & 0
                    sqlstr1 += ",J204509 =  " & 0
                    sqlstr1 += ",J234101 =  " & 0
                    sqlstr1 += ",J234102 =  " & 0
                    sqlstr1 += ",J234103 =  " & 0
                    sqlstr1 += ",J234104 =  " & 0
                    sqlstr1 += ",J234105 =  " & 0
                    sqlstr1 += ",J234106 =  " & 0
                    sqlstr1 += ",J234107 =  " & 0
                    sqlstr1 += ",J234108 =  " & 0
                    sqlstr1 += ",J234109 =  " & 0
                    sqlstr1 += ",J234501 =  " & 0
                    sqlstr1 += ",J234502 =  " & 0
                    sqlstr1 += ",J234503 =  " & 0
                    sqlstr1 += ",J234504 =  " & 0
                    sqlstr1 += ",J234505 =  " & 0
                    sqlstr1 += ",J234506 =  " & 0
                    sqlstr1 += ",J234507 =  " & 0
                    sqlstr1 += ",J234508 =  " & 0
                    sqlstr1 += ",J234509 =  " & 0
                    sqlstr1 += ",J264101 =  " & 0
                    sqlstr1 += ",J264102 =  " & 0
                    sqlstr1 += ",J264103 =  " & 0
                    sqlstr1 += ",J264104 =  " & 0
                    sqlstr1 += ",J264105 =  " & 0
                    sqlstr1 += ",J264106 =  " & 0
                    sqlstr1 += ",J264107 =  " & 0
                    sqlstr1 += ",J264108 =  " & 0
                    sqlstr1 += ",J264109 =  " & 0
                    sqlstr1 += ",J264501 =  " & 0
                    sqlstr1 += ",J264502 =  " & 0
                    sqlstr1 += ",J264503 =  " & 0
                    sqlstr1 += ",J264504 =  " & 0
                    sqlstr1 += ",J264505 =  " & 0
                    sqlstr1 += ",J264506 =  " & 0
                    sqlstr1 += ",J264507 =  " & 0
                    sqlstr1 += ",J264508 =  " & 0
                    sqlstr1 += ",J264509 =  " & 0
                    ' The WHERE clause ties the UPDATE to the PKSEQ of the row just read, inserted
                    ' unquoted. For that reason the statement has to be built inside the loop,
                    ' before the next Read moves the reader on.
                    sqlstr1 += " where PKSEQ = " & jsR1("tb1_PKSEQ") & ";"
                    ' No transaction is opened in this method, so if a later row fails, the
                    ' statements already passed for earlier rows are not undone by this code.
                    db.ExecuteSql(sqlstr1)
                End While
            End If
            ' Reached only after every selected row has had its statement passed on without an
            ' exception.
            J060111更CL1 = True
        Catch ex As Exception
            ' The original exception is kept as the InnerException, and its message is prefixed
            ' with the method name so callers can see which routine failed. The False set earlier
            ' is never returned, because the new exception propagates.
            Throw New Exception("J060111更CL1 " & ex.Message, ex)
        Finally
            ' jsR1 is still Nothing if building or sending the SELECT threw, so this check avoids
            ' a null reference. Otherwise the reader is disposed on both the success path and the
            ' failure path.
            If jsR1 IsNot Nothing Then
                jsR1.Dispose()
            End If
        End Try

    End Function

End Class
