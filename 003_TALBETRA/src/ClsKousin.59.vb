' Clears a fixed set of 216 data columns in table JISY07011 for the rows picked out by gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and the argument gikbn1. Ninety of these columns are set to an
' empty string and 126 to 0. One SELECT finds the target rows. The argument switches between the
' single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and every HCD whose 保険者マスタ row has SEL = 1. For each row read, one
' UPDATE keyed by PKSEQ is built and sent through the shared db object, and the row's NENDO, TCD,
' HCD, DIV and CHKKEY are written back with their own values. The method returns True once the
' loop finishes and reports any failure by throwing, after disposing the reader.
Option Strict Off
Option Explicit On

Imports System.Data.Entity
Imports System.Data.Common
Imports System.Web

Partial Public Class ClsKousin

    ''' <summary>
    ''' The value of gikbn1 is only compared with 0 and 1 inside the SQL text. A value of 0 limits
    ''' the update to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers every HCD flagged SEL = 1 in
    ''' 保険者マスタ. Any other value, say 2, makes both branches false, so no row is selected and the
    ''' method still returns True. On every path shown the caller gets either True or an exception.
    ''' </summary>
    Public Function J060114更CL1(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 produced a reader;
        ' if the query throws, rs stays Nothing and disposal is skipped.
        Dim rs As Odbc.OdbcDataReader = Nothing
        ' Assigning to the function name sets the pending return value; it changes to True only
        ' after the loop ends without an exception.
        J060114更CL1 = False

        ' The SELECT text is built by plain concatenation, with the filter values embedded as
        ' literals rather than parameters.
        Dim strSQL As String

        ' Each column is aliased with a tb1_ prefix, and the loop below looks values up by those
        ' aliases, so renaming an alias here means changing the matching rs("...") lookup too.
        strSQL = "select "
        ' PKSEQ identifies the row that each UPDATE targets in its WHERE clause.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The data columns come in 24 groups, each with suffixes 01 to 09, giving 216 columns;
        ' this list matches the SET list of the UPDATE one for one, so adding or removing a column
        ' means editing both places.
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
        ' The J1040 group is cleared to an empty string like J1001 to J1004, whereas from J1041
        ' onward the J10 groups are set to 0 below.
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
        ' The J20 groups repeat the J10 layout group for group, in the same order and with the
        ' same nine suffixes.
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
        ' The alias tb1 is needed because the subquery in the WHERE clause refers back to tb1.TCD
        ' and tb1.HCD to find the 保険者マスタ row for each candidate row.
        strSQL &= " from JISY07011 as tb1"
        ' The gﾈﾝﾄﾞ value goes in as a quoted string literal with every single quote doubled, so a
        ' value such as ab'c becomes 'ab''c' and stays one literal.
        strSQL &= "  where tb1.NENDO = " & " '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' "
        ' TCD and HCD values are inserted without quotes, as whatever ToString gives; a value of
        ' 13 produces "tb1.TCD = 13".
        strSQL &= " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' gikbn1 is written into the SQL as a literal, so the database sees a constant test. With
        ' gikbn1 = 0 the first branch reads "0 = 0" and keeps rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ,
        ' while the second reads "0= 1" and is false. With 1 the roles swap. The outer parentheses
        ' keep the OR from escaping the AND conditions around it.
        strSQL &= " and " & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and  " & " " & gikbn1.ToString & " = 0) or "
        ' A correlated scalar subquery fetches SEL for the current row's TCD and HCD. When 保険者マスタ
        ' has no such row, the subquery yields NULL, NULL = 1 is not true, and the row is left
        ' out.
        strSQL &= "( (select SEL from 保険者マスタ where "
        strSQL &= " TCD = tb1.TCD "
        strSQL &= " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)) "
        ' Applies to both branches and is inclusive at both ends: HCD 300 and 887 are kept, 299
        ' and 888 are not, so gikbn1 = 0 with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 200 selects nothing.
        strSQL &= " and  tb1.HCD between 300 and 887  "
        ' Only rows with DIV = 12 are touched; rows with other DIV values under the same keys are
        ' left as they are.
        strSQL &= " and " & " tb1.DIV = 12 "

        Try

            ' ExecuteSql2 on the shared db object runs the SELECT and hands back an
            ' OdbcDataReader, which is read forward one row at a time.
            rs = db.ExecuteSql2(strSQL)

            ' With no matching rows the loop is skipped and the method still returns True, so
            ' "nothing to clear" and "cleared" look the same to the caller.
            If rs.HasRows = True Then

                ' Each Read advances to the next selected row, and that row's UPDATE is built and
                ' sent before the following row is read.
                While rs.Read()

                    Dim SQL As String

                    ' The statement is rebuilt for every row; only the written-back key values and
                    ' the PKSEQ in the WHERE clause differ between rows, and the cleared values
                    ' are constant.
                    SQL = "UPDATE JISY07011 SET "

                    ' Writing NENDO back with the value just read leaves it unchanged and gives
                    ' the SET list a first item, so every later assignment can begin with a comma.
                    ' The value is re-quoted with doubled single quotes, as in the SELECT.
                    SQL = SQL & " NENDO = " & " '" & Replace(rs("tb1_NENDO").ToString, "'", "''") & "'"

                    ' TCD, HCD and DIV are concatenated as the reader returns them, without
                    ' quotes, so they are written back as unquoted literals of the values just
                    ' read.
                    SQL = SQL & "," & "TCD = " & " " & rs("tb1_TCD")

                    SQL = SQL & "," & "HCD = " & " " & rs("tb1_HCD")

                    SQL = SQL & "," & "DIV = " & " " & rs("tb1_DIV")

                    ' CHKKEY is written back quoted, with any embedded single quotes doubled, so
                    ' its stored text stays the same.
                    SQL = SQL & "," & "CHKKEY = " & " '" & Replace(rs("tb1_CHKKEY").ToString, "'", "''") & "'"

                    ' The VB literal "''" holds two single-quote characters, which is an empty SQL
                    ' string. The J1001 to J1004 groups and the J1040 group, 45 columns in all,
                    ' are set to it.
                    SQL = SQL & "," & "J100101 = " & " " & "''"

                    SQL = SQL & "," & "J100102 = " & " " & "''"

                    SQL = SQL & "," & "J100103 = " & " " & "''"

                    SQL = SQL & "," & "J100104 = " & " " & "''"

                    SQL = SQL & "," & "J100105 = " & " " & "''"

                    SQL = SQL & "," & "J100106 = " & " " & "''"

                    SQL = SQL & "," & "J100107 = " & " " & "''"

                    SQL = SQL & "," & "J100108 = " & " " & "''"

                    SQL = SQL & "," & "J100109 = " & " " & "''"

                    SQL = SQL & "," & "J100201 = " & " " & "''"

                    SQL = SQL & "," & "J100202 = " & " " & "''"

                    SQL = SQL & "," & "J100203 = " & " " & "''"

                    SQL = SQL & "," & "J100204 = " & " " & "''"

                    SQL = SQL & "," & "J100205 = " & " " & "''"

                    SQL = SQL & "," & "J100206 = " & " " & "''"

                    SQL = SQL & "," & "J100207 = " & " " & "''"

                    SQL = SQL & "," & "J100208 = " & " " & "''"

                    SQL = SQL & "," & "J100209 = " & " " & "''"

                    SQL = SQL & "," & "J100301 = " & " " & "''"

                    SQL = SQL & "," & "J100302 = " & " " & "''"

                    SQL = SQL & "," & "J100303 = " & " " & "''"

                    SQL = SQL & "," & "J100304 = " & " " & "''"

                    SQL = SQL & "," & "J100305 = " & " " & "''"

                    SQL = SQL & "," & "J100306 = " & " " & "''"

                    SQL = SQL & "," & "J100307 = " & " " & "''"

                    SQL = SQL & "," & "J100308 = " & " " & "''"

                    SQL = SQL & "," & "J100309 = " & " " & "''"

                    SQL = SQL & "," & "J100401 = " & " " & "''"

                    SQL = SQL & "," & "J100402 = " & " " & "''"

                    SQL = SQL & "," & "J100403 = " & " " & "''"

                    SQL = SQL & "," & "J100404 = " & " " & "''"

                    SQL = SQL & "," & "J100405 = " & " " & "''"

                    SQL = SQL & "," & "J100406 = " & " " & "''"

                    SQL = SQL & "," & "J100407 = " & " " & "''"

                    SQL = SQL & "," & "J100408 = " & " " & "''"

                    SQL = SQL & "," & "J100409 = " & " " & "''"

                    SQL = SQL & "," & "J104001 = " & " " & "''"

                    SQL = SQL & "," & "J104002 = " & " " & "''"

                    SQL = SQL & "," & "J104003 = " & " " & "''"

                    SQL = SQL & "," & "J104004 = " & " " & "''"

                    SQL = SQL & "," & "J104005 = " & " " & "''"

                    SQL = SQL & "," & "J104006 = " & " " & "''"

                    SQL = SQL & "," & "J104007 = " & " " & "''"

                    SQL = SQL & "," & "J104008 = " & " " & "''"

                    SQL = SQL & "," & "J104009 = " & " " & "''"

                    ' The & operator turns the integer 0 into the text "0". From here the J1041,
                    ' J1044, J1045, J1341, J1345, J1641 and J1645 groups, 63 columns, are set to
                    ' 0.
                    SQL = SQL & "," & "J104101 = " & " " & 0

                    SQL = SQL & "," & "J104102 = " & " " & 0

                    SQL = SQL & "," & "J104103 = " & " " & 0

                    SQL = SQL & "," & "J104104 = " & " " & 0

                    SQL = SQL & "," & "J104105 = " & " " & 0

                    SQL = SQL & "," & "J104106 = " & " " & 0

                    SQL = SQL & "," & "J104107 = " & " " & 0

                    SQL = SQL & "," & "J104108 = " & " " & 0

                    SQL = SQL & "," & "J104109 = " & " " & 0

                    SQL = SQL & "," & "J104401 = " & " " & 0

                    SQL = SQL & "," & "J104402 = " & " " & 0

                    SQL = SQL & "," & "J104403 = " & " " & 0

                    SQL = SQL & "," & "J104404 = " & " " & 0

                    SQL = SQL & "," & "J104405 = " & " " & 0

                    SQL = SQL & "," & "J104406 = " & " " & 0

                    SQL = SQL & "," & "J104407 = " & " " & 0

                    SQL = SQL & "," & "J104408 = " & " " & 0

                    SQL = SQL & "," & "J104409 = " & " " & 0

                    SQL = SQL & "," & "J104501 = " & " " & 0

                    SQL = SQL & "," & "J104502 = " & " " & 0

                    SQL = SQL & "," & "J104503 = " & " " & 0

                    SQL = SQL & "," & "J104504 = " & " " & 0

                    SQL = SQL & "," & "J104505 = " & " " & 0

                    SQL = SQL & "," & "J104506 = " & " " & 0

                    SQL = SQL & "," & "J104507 = " & " " & 0

                    SQL = SQL & "," & "J104508 = " & " " & 0

                    SQL = SQL & "," & "J104509 = " & " " & 0

                    SQL = SQL & "," & "J134101 = " & " " & 0

                    SQL = SQL & "," & "J134102 = " & " " & 0

                    SQL = SQL & "," & "J134103 = " & " " & 0

                    SQL = SQL & "," & "J134104 = " & " " & 0

                    SQL = SQL & "," & "J134105 = " & " " & 0

                    SQL = SQL & "," & "J134106 = " & " " & 0

                    SQL = SQL & "," & "J134107 = " & " " & 0

                    SQL = SQL & "," & "J134108 = " & " " & 0

                    SQL = SQL & "," & "J134109 = " & " " & 0

                    SQL = SQL & "," & "J134501 = " & " " & 0

                    SQL = SQL & "," & "J134502 = " & " " & 0

                    SQL = SQL & "," & "J134503 = " & " " & 0

                    SQL = SQL & "," & "J134504 = " & " " & 0

                    SQL = SQL & "," & "J134505 = " & " " & 0

                    SQL = SQL & "," & "J134506 = " & " " & 0

                    SQL = SQL & "," & "J134507 = " & " " & 0

                    SQL = SQL & "," & "J134508 = " & " " & 0

                    SQL = SQL & "," & "J134509 = " & " " & 0

                    SQL = SQL & "," & "J164101 = " & " " & 0

                    SQL = SQL & "," & "J164102 = " & " " & 0

                    SQL = SQL & "," & "J164103 = " & " " & 0

                    SQL = SQL & "," & "J164104 = " & " " & 0

                    SQL = SQL & "," & "J164105 = " & " " & 0

                    SQL = SQL & "," & "J164106 = " & " " & 0

                    SQL = SQL & "," & "J164107 = " & " " & 0

                    SQL = SQL & "," & "J164108 = " & " " & 0

                    SQL = SQL & "," & "J164109 = " & " " & 0

                    SQL = SQL & "," & "J164501 = " & " " & 0

                    SQL = SQL & "," & "J164502 = " & " " & 0

                    SQL = SQL & "," & "J164503 = " & " " & 0

                    SQL = SQL & "," & "J164504 = " & " " & 0

                    SQL = SQL & "," & "J164505 = " & " " & 0

                    SQL = SQL & "," & "J164506 = " & " " & 0

                    SQL = SQL & "," & "J164507 = " & " " & 0

                    SQL = SQL & "," & "J164508 = " & " " & 0

                    SQL = SQL & "," & "J164509 = " & " " & 0

                    ' The J20 columns follow the same split as the J10 ones: J2001 to J2004 and
                    ' J2040, 45 columns, become an empty string.
                    SQL = SQL & "," & "J200101 = " & " " & "''"

                    SQL = SQL & "," & "J200102 = " & " " & "''"

                    SQL = SQL & "," & "J200103 = " & " " & "''"

                    SQL = SQL & "," & "J200104 = " & " " & "''"

                    SQL = SQL & "," & "J200105 = " & " " & "''"

                    SQL = SQL & "," & "J200106 = " & " " & "''"

                    SQL = SQL & "," & "J200107 = " & " " & "''"

                    SQL = SQL & "," & "J200108 = " & " " & "''"

                    SQL = SQL & "," & "J200109 = " & " " & "''"

                    SQL = SQL & "," & "J200201 = " & " " & "''"

                    SQL = SQL & "," & "J200202 = " & " " & "''"

                    SQL = SQL & "," & "J200203 = " & " " & "''"

                    SQL = SQL & "," & "J200204 = " & " " & "''"

                    SQL = SQL & "," & "J200205 = " & " " & "''"

                    SQL = SQL & "," & "J200206 = " & " " & "''"

                    SQL = SQL & "," & "J200207 = " & " " & "''"

                    SQL = SQL & "," & "J200208 = " & " " & "''"

                    SQL = SQL & "," & "J200209 = " & " " & "''"

                    SQL = SQL & "," & "J200301 = " & " " & "''"

                    SQL = SQL & "," & "J200302 = " & " " & "''"

                    SQL = SQL & "," & "J200303 = " & " " & "''"

                    SQL = SQL & "," & "J200304 = " & " " & "''"

                    SQL = SQL & "," & "J200305 = " & " " & "''"

                    SQL = SQL & "," & "J200306 = " & " " & "''"

                    SQL = SQL & "," & "J200307 = " & " " & "''"

                    SQL = SQL & "," & "J200308 = " & " " & "''"

                    SQL = SQL & "," & "J200309 = " & " " & "''"

                    SQL = SQL & "," & "J200401 = " & " " & "''"

                    SQL = SQL & "," & "J200402 = " & " " & "''"

                    SQL = SQL & "," & "J200403 = " & " " & "''"

                    SQL = SQL & "," & "J200404 = " & " " & "''"

                    SQL = SQL & "," & "J200405 = " & " " & "''"

                    SQL = SQL & "," & "J200406 = " & " " & "''"

                    SQL = SQL & "," & "J200407 = " & " " & "''"

                    SQL = SQL & "," & "J200408 = " & " " & "''"

                    SQL = SQL & "," & "J200409 = " & " " & "''"

                    SQL = SQL & "," & "J204001 = " & " " & "''"

                    SQL = SQL & "," & "J204002 = " & " " & "''"

                    SQL = SQL & "," & "J204003 = " & " " & "''"

                    SQL = SQL & "," & "J204004 = " & " " & "''"

                    SQL = SQL & "," & "J204005 = " & " " & "''"

                    SQL = SQL & "," & "J204006 = " & " " & "''"

                    SQL = SQL & "," & "J204007 = " & " " & "''"

                    SQL = SQL & "," & "J204008 = " & " " & "''"

                    SQL = SQL & "," & "J204009 = " & " " & "''"

                    ' J2041, J2044, J2045, J2341, J2345, J2641 and J2645, 63 columns, are set to
                    ' 0, completing the 216 columns also listed in the SELECT.
                    SQL = SQL & "," & "J204101 = " & " " & 0

                    SQL = SQL & "," & "J204102 = " & " " & 0

                    SQL = SQL & "," & "J204103 = " & " " & 0

                    SQL = SQL & "," & "J204104 = " & " " & 0

                    SQL = SQL & "," & "J204105 = " & " " & 0

                    SQL = SQL & "," & "J204106 = " & " " & 0

                    SQL = SQL & "," & "J204107 = " & " " & 0

                    SQL = SQL & "," & "J204108 = " & " " & 0

                    SQL = SQL & "," & "J204109 = " & " " & 0

                    SQL = SQL & "," & "J204401 = " & " " & 0

                    SQL = SQL & "," & "J204402 = " & " " & 0

                    SQL = SQL & "," & "J204403 = " & " " & 0

                    SQL = SQL & "," & "J204404 = " & " " & 0

                    SQL = SQL & "," & "J204405 = " & " " & 0

                    SQL = SQL & "," & "J204406 = " & " " & 0

                    SQL = SQL & "," & "J204407 = " & " " & 0

                    SQL = SQL & "," & "J204408 = " & " " & 0

                    SQL = SQL & "," & "J204409 = " & " " & 0

                    SQL = SQL & "," & "J204501 = " & " " & 0

                    SQL = SQL & "," & "J204502 = " & " " & 0

                    SQL = SQL & "," & "J204503 = " & " " & 0

                    SQL = SQL & "," & "J204504 = " & " " & 0

                    SQL = SQL & "," & "J204505 = " & " " & 0

                    SQL = SQL & "," & "J204506 = " & " " & 0

                    SQL = SQL & "," & "J204507 = " & " " & 0

                    SQL = SQL & "," & "J204508 = " & " " & 0

                    SQL = SQL & "," & "J204509 = " & " " & 0

                    SQL = SQL & "," & "J234101 = " & " " & 0

                    SQL = SQL & "," & "J234102 = " & " " & 0

                    SQL = SQL & "," & "J234103 = " & " " & 0

                    SQL = SQL & "," & "J234104 = " & " " & 0

                    SQL = SQL & "," & "J234105 = " & " " & 0

                    SQL = SQL & "," & "J234106 = " & " " & 0

                    SQL = SQL & "," & "J234107 = " & " " & 0

                    SQL = SQL & "," & "J234108 = " & " " & 0

                    SQL = SQL & "," & "J234109 = " & " " & 0

                    SQL = SQL & "," & "J234501 = " & " " & 0

                    SQL = SQL & "," & "J234502 = " & " " & 0

                    SQL = SQL & "," & "J234503 = " & " " & 0

                    SQL = SQL & "," & "J234504 = " & " " & 0

                    SQL = SQL & "," & "J234505 = " & " " & 0

                    SQL = SQL & "," & "J234506 = " & " " & 0

                    SQL = SQL & "," & "J234507 = " & " " & 0

                    SQL = SQL & "," & "J234508 = " & " " & 0

                    SQL = SQL & "," & "J234509 = " & " " & 0

                    SQL = SQL & "," & "J264101 = " & " " & 0

                    SQL = SQL & "," & "J264102 = " & " " & 0

                    SQL = SQL & "," & "J264103 = " & " " & 0

                    SQL = SQL & "," & "J264104 = " & " " & 0

                    SQL = SQL & "," & "J264105 = " & " " & 0

                    SQL = SQL & "," & "J264106 = " & " " & 0

                    SQL = SQL & "," & "J264107 = " & " " & 0

                    SQL = SQL & "," & "J264108 = " & " " & 0

                    SQL = SQL & "," & "J264109 = " & " " & 0

                    SQL = SQL & "," & "J264501 = " & " " & 0

                    SQL = SQL & "," & "J264502 = " & " " & 0

                    SQL = SQL & "," & "J264503 = " & " " & 0

                    SQL = SQL & "," & "J264504 = " & " " & 0

                    SQL = SQL & "," & "J264505 = " & " " & 0

                    SQL = SQL & "," & "J264506 = " & " " & 0

                    SQL = SQL & "," & "J264507 = " & " " & 0

                    SQL = SQL & "," & "J264508 = " & " " & 0

                    SQL = SQL & "," & "J264509 = " & " " & 0

                    ' PKSEQ from the current row is appended unquoted, so each statement targets
                    ' the row with that key; PKSEQ 42 gives "where PKSEQ = 42;".
                    SQL = SQL & " where PKSEQ = " & rs("tb1_PKSEQ") & ";"

                    ' One statement per row goes through db.ExecuteSql while the reader from
                    ' ExecuteSql2 is still open. If a later row fails, the statements already sent
                    ' for earlier rows have run, and this method does nothing to undo them.
                    db.ExecuteSql(SQL)

                End While

            End If

            ' Reached only after every selected row's UPDATE has run without an exception,
            ' including the case of zero selected rows.
            J060114更CL1 = True

            ' Exit Function inside the Try still runs the Finally block, so the reader is disposed
            ' on the success path as well.
            Exit Function

        Catch ex As Exception

            ' Any failure from the SELECT, a read or an UPDATE is rethrown with the method name
            ' prefixed to the message and the original exception kept as InnerException, so
            ' callers see which routine failed without losing the underlying detail.
            Throw New Exception("J060114更CL1 " & ex.Message, ex)

        Finally

            ' Runs on success and on failure; the Nothing check covers the case where ExecuteSql2
            ' threw before a reader was assigned.
            If rs IsNot Nothing Then rs.Dispose()

        End Try

    End Function


End Class
