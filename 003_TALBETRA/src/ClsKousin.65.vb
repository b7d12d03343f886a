' Clears a fixed set of figures in JISY07011 for one year and prefecture. For each DIV 13 row the
' select finds, 90 J columns are set to an empty string and 108 to 0. J060114Z更CL1 works in two
' phases on the same db object: ExecuteSql2 returns a reader over the matching rows, then
' ExecuteSql runs one UPDATE, keyed by PKSEQ, for each row read. The year, prefecture and insurer
' come from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, not from parameters, so they must already hold
' the intended values before the call. Only gikbn1 is passed in, and it chooses between one
' insurer and every selected insurer of the prefecture.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports TALBETRA.ClsComFnc
Imports TALBETRA.ClsSejoshoInfo

Partial Public Class ClsKousin

    ''' <summary>
    ''' 資料出力記録テーブル13 No.1
    ''' </summary>
    ''' <param name="gikbn1">組織区分 1:組織</param>
    Public Function J060114Z更CL1(gikbn1 As Integer) As Boolean
        ' The reader starts as Nothing so the Finally block can tell whether ExecuteSql2 returned
        ' before it failed.
        Dim myDr As OdbcDataReader = Nothing
        ' ret2 starts False, and only the assignment after the loop changes it. The Catch block
        ' always leaves by throwing, so a caller never receives this starting value. The only
        ' value a normal return can carry is True.
        Dim ret2 As Boolean = False

        ' strSQL selects the rows to reset, and updsql is rebuilt for each of those rows.
        Dim strSQL As String
        ' The loop assigns updsql afresh with "UPDATE JISY07011 SET " at the top of each pass,
        ' rather than appending to it. Each statement therefore holds exactly one row's SET list
        ' and WHERE clause, and nothing carries over from the row before.
        Dim updsql As String

        ' The select lists the key columns and every J column of the table, but the loop reads
        ' only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY.
        strSQL = "select "
        ' Every column gets an alias starting with tb1_, and the loop reads values only through
        ' those aliases with myDr.Item. If an alias is renamed here but the matching Item call is
        ' not changed, that call fails at run time inside the Try and comes out as the wrapped
        ' exception. The first column has no leading comma and every later line starts with one,
        ' so lines can be added after it without breaking the list.
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        ' NENDO is turned into text with ToString before it is written back. The stored value
        ' after the update is therefore whatever text that conversion gives for the value the
        ' reader returned.
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        ' TUKI is selected, but the loop never reads it and the UPDATE never names it. Its stored
        ' value stays as it is on every cleared row.
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        ' The WHERE clause keeps only rows whose TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, so the TCD read here
        ' always matches that value.
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"

        ' The J columns come in nine-column groups with suffixes 01 to 09: ten groups starting
        ' with J1 and twelve starting with J2. The UPDATE below names the same columns in the same
        ' order. A column added to or removed from one list must be matched in the other to keep
        ' the two in step.
        strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
        strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
        strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
        strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
        strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
        strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
        strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
        strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
        strSQL = strSQL & ",tb1.J100109 as tb1_J100109"

        strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
        strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
        strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
        strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
        strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
        strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
        strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
        strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
        strSQL = strSQL & ",tb1.J100209 as tb1_J100209"

        strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
        strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
        strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
        strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
        strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
        strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
        strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
        strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
        strSQL = strSQL & ",tb1.J100309 as tb1_J100309"

        strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
        strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
        strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
        strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
        strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
        strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
        strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
        strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
        strSQL = strSQL & ",tb1.J100409 as tb1_J100409"

        ' J1040 is the last J1 group that the UPDATE blanks with an empty string. From J1041
        ' onward, every J1 group is set to 0.
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"

        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"

        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"

        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"

        strSQL = strSQL & ",tb1.J134101 as tb1_J134101"
        strSQL = strSQL & ",tb1.J134102 as tb1_J134102"
        strSQL = strSQL & ",tb1.J134103 as tb1_J134103"
        strSQL = strSQL & ",tb1.J134104 as tb1_J134104"
        strSQL = strSQL & ",tb1.J134105 as tb1_J134105"
        strSQL = strSQL & ",tb1.J134106 as tb1_J134106"
        strSQL = strSQL & ",tb1.J134107 as tb1_J134107"
        strSQL = strSQL & ",tb1.J134108 as tb1_J134108"
        strSQL = strSQL & ",tb1.J134109 as tb1_J134109"

        strSQL = strSQL & ",tb1.J134501 as tb1_J134501"
        strSQL = strSQL & ",tb1.J134502 as tb1_J134502"
        strSQL = strSQL & ",tb1.J134503 as tb1_J134503"
        strSQL = strSQL & ",tb1.J134504 as tb1_J134504"
        strSQL = strSQL & ",tb1.J134505 as tb1_J134505"
        strSQL = strSQL & ",tb1.J134506 as tb1_J134506"
        strSQL = strSQL & ",tb1.J134507 as tb1_J134507"
        strSQL = strSQL & ",tb1.J134508 as tb1_J134508"
        strSQL = strSQL & ",tb1.J134509 as tb1_J134509"

        ' The J2 groups repeat the J1 layout with the leading 1 changed to 2. For example, J200101
        ' mirrors J100101 and J204501 mirrors J104501.
        strSQL = strSQL & ",tb1.J200101 as tb1_J200101"
        strSQL = strSQL & ",tb1.J200102 as tb1_J200102"
        strSQL = strSQL & ",tb1.J200103 as tb1_J200103"
        strSQL = strSQL & ",tb1.J200104 as tb1_J200104"
        strSQL = strSQL & ",tb1.J200105 as tb1_J200105"
        strSQL = strSQL & ",tb1.J200106 as tb1_J200106"
        strSQL = strSQL & ",tb1.J200107 as tb1_J200107"
        strSQL = strSQL & ",tb1.J200108 as tb1_J200108"
        strSQL = strSQL & ",tb1.J200109 as tb1_J200109"

        strSQL = strSQL & ",tb1.J200201 as tb1_J200201"
        strSQL = strSQL & ",tb1.J200202 as tb1_J200202"
        strSQL = strSQL & ",tb1.J200203 as tb1_J200203"
        strSQL = strSQL & ",tb1.J200204 as tb1_J200204"
        strSQL = strSQL & ",tb1.J200205 as tb1_J200205"
        strSQL = strSQL & ",tb1.J200206 as tb1_J200206"
        strSQL = strSQL & ",tb1.J200207 as tb1_J200207"
        strSQL = strSQL & ",tb1.J200208 as tb1_J200208"
        strSQL = strSQL & ",tb1.J200209 as tb1_J200209"

        strSQL = strSQL & ",tb1.J200301 as tb1_J200301"
        strSQL = strSQL & ",tb1.J200302 as tb1_J200302"
        strSQL = strSQL & ",tb1.J200303 as tb1_J200303"
        strSQL = strSQL & ",tb1.J200304 as tb1_J200304"
        strSQL = strSQL & ",tb1.J200305 as tb1_J200305"
        strSQL = strSQL & ",tb1.J200306 as tb1_J200306"
        strSQL = strSQL & ",tb1.J200307 as tb1_J200307"
        strSQL = strSQL & ",tb1.J200308 as tb1_J200308"
        strSQL = strSQL & ",tb1.J200309 as tb1_J200309"

        strSQL = strSQL & ",tb1.J200401 as tb1_J200401"
        strSQL = strSQL & ",tb1.J200402 as tb1_J200402"
        strSQL = strSQL & ",tb1.J200403 as tb1_J200403"
        strSQL = strSQL & ",tb1.J200404 as tb1_J200404"
        strSQL = strSQL & ",tb1.J200405 as tb1_J200405"
        strSQL = strSQL & ",tb1.J200406 as tb1_J200406"
        strSQL = strSQL & ",tb1.J200407 as tb1_J200407"
        strSQL = strSQL & ",tb1.J200408 as tb1_J200408"
        strSQL = strSQL & ",tb1.J200409 as tb1_J200409"

        strSQL = strSQL & ",tb1.J204001 as tb1_J204001"
        strSQL = strSQL & ",tb1.J204002 as tb1_J204002"
        strSQL = strSQL & ",tb1.J204003 as tb1_J204003"
        strSQL = strSQL & ",tb1.J204004 as tb1_J204004"
        strSQL = strSQL & ",tb1.J204005 as tb1_J204005"
        strSQL = strSQL & ",tb1.J204006 as tb1_J204006"
        strSQL = strSQL & ",tb1.J204007 as tb1_J204007"
        strSQL = strSQL & ",tb1.J204008 as tb1_J204008"
        strSQL = strSQL & ",tb1.J204009 as tb1_J204009"

        strSQL = strSQL & ",tb1.J204101 as tb1_J204101"
        strSQL = strSQL & ",tb1.J204102 as tb1_J204102"
        strSQL = strSQL & ",tb1.J204103 as tb1_J204103"
        strSQL = strSQL & ",tb1.J204104 as tb1_J204104"
        strSQL = strSQL & ",tb1.J204105 as tb1_J204105"
        strSQL = strSQL & ",tb1.J204106 as tb1_J204106"
        strSQL = strSQL & ",tb1.J204107 as tb1_J204107"
        strSQL = strSQL & ",tb1.J204108 as tb1_J204108"
        strSQL = strSQL & ",tb1.J204109 as tb1_J204109"

        strSQL = strSQL & ",tb1.J204401 as tb1_J204401"
        strSQL = strSQL & ",tb1.J204402 as tb1_J204402"
        strSQL = strSQL & ",tb1.J204403 as tb1_J204403"
        strSQL = strSQL & ",tb1.J204404 as tb1_J204404"
        strSQL = strSQL & ",tb1.J204405 as tb1_J204405"
        strSQL = strSQL & ",tb1.J204406 as tb1_J204406"
        strSQL = strSQL & ",tb1.J204407 as tb1_J204407"
        strSQL = strSQL & ",tb1.J204408 as tb1_J204408"
        strSQL = strSQL & ",tb1.J204409 as tb1_J204409"

        strSQL = strSQL & ",tb1.J204501 as tb1_J204501"
        strSQL = strSQL & ",tb1.J204502 as tb1_J204502"
        strSQL = strSQL & ",tb1.J204503 as tb1_J204503"
        strSQL = strSQL & ",tb1.J204504 as tb1_J204504"
        strSQL = strSQL & ",tb1.J204505 as tb1_J204505"
        strSQL = strSQL & ",tb1.J204506 as tb1_J204506"
        strSQL = strSQL & ",tb1.J204507 as tb1_J204507"
        strSQL = strSQL & ",tb1.J204508 as tb1_J204508"
        strSQL = strSQL & ",tb1.J204509 as tb1_J204509"

        strSQL = strSQL & ",tb1.J234101 as tb1_J234101"
        strSQL = strSQL & ",tb1.J234102 as tb1_J234102"
        strSQL = strSQL & ",tb1.J234103 as tb1_J234103"
        strSQL = strSQL & ",tb1.J234104 as tb1_J234104"
        strSQL = strSQL & ",tb1.J234105 as tb1_J234105"
        strSQL = strSQL & ",tb1.J234106 as tb1_J234106"
        strSQL = strSQL & ",tb1.J234107 as tb1_J234107"
        strSQL = strSQL & ",tb1.J234108 as tb1_J234108"
        strSQL = strSQL & ",tb1.J234109 as tb1_J234109"

        strSQL = strSQL & ",tb1.J234501 as tb1_J234501"
        strSQL = strSQL & ",tb1.J234502 as tb1_J234502"
        strSQL = strSQL & ",tb1.J234503 as tb1_J234503"
        strSQL = strSQL & ",tb1.J234504 as tb1_J234504"
        strSQL = strSQL & ",tb1.J234505 as tb1_J234505"
        strSQL = strSQL & ",tb1.J234506 as tb1_J234506"
        strSQL = strSQL & ",tb1.J234507 as tb1_J234507"
        strSQL = strSQL & ",tb1.J234508 as tb1_J234508"
        strSQL = strSQL & ",tb1.J234509 as tb1_J234509"

        ' J2641 and J2645 have no J1 counterpart in this list, which is why the J2 half has twelve
        ' groups against ten for J1. The UPDATE sets both of them to 0.
        strSQL = strSQL & ",tb1.J264101 as tb1_J264101"
        strSQL = strSQL & ",tb1.J264102 as tb1_J264102"
        strSQL = strSQL & ",tb1.J264103 as tb1_J264103"
        strSQL = strSQL & ",tb1.J264104 as tb1_J264104"
        strSQL = strSQL & ",tb1.J264105 as tb1_J264105"
        strSQL = strSQL & ",tb1.J264106 as tb1_J264106"
        strSQL = strSQL & ",tb1.J264107 as tb1_J264107"
        strSQL = strSQL & ",tb1.J264108 as tb1_J264108"
        strSQL = strSQL & ",tb1.J264109 as tb1_J264109"

        strSQL = strSQL & ",tb1.J264501 as tb1_J264501"
        strSQL = strSQL & ",tb1.J264502 as tb1_J264502"
        strSQL = strSQL & ",tb1.J264503 as tb1_J264503"
        strSQL = strSQL & ",tb1.J264504 as tb1_J264504"
        strSQL = strSQL & ",tb1.J264505 as tb1_J264505"
        strSQL = strSQL & ",tb1.J264506 as tb1_J264506"
        strSQL = strSQL & ",tb1.J264507 as tb1_J264507"
        strSQL = strSQL & ",tb1.J264508 as tb1_J264508"
        strSQL = strSQL & ",tb1.J264509 as tb1_J264509"

        ' The alias tb1 lets the subquery on 保険者マスタ refer back to the outer row as tb1.TCD and
        ' tb1.HCD. Inside that subquery, a bare TCD or HCD names the master table's own column, so
        ' the link to the outer row would be lost without the prefix.
        strSQL = strSQL & " from JISY07011 as tb1"
        ' gﾈﾝﾄﾞ is a Date turned into text by the concatenation, so the literal follows the
        ' current culture's date format and is compared to NENDO as a quoted string.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD and HCD are compared as bare numbers, with no quotes.
        strSQL = strSQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The OR joins two branches, and each ends in a constant test on gikbn1. With gikbn1 = 1
        ' and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 305, the text reads "((tb1.HCD = 305 and 1 = 0) or ((select SEL ...)
        ' = 1 and 1= 1))". The first branch is then false for every row, and 305 plays no part.
        ' Only rows whose master SEL equals exactly 1 qualify, so a SEL of 0, 2 or any other value
        ' drops the row.
        strSQL = strSQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        ' The gikbn1 value is compared as a constant inside the SQL, so it picks the branch. 0
        ' keeps only the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ. 1 ignores gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and takes every insurer
        ' of the prefecture whose master row has SEL = 1. Any other value matches no row, and the
        ' method still returns True.
        strSQL = strSQL & " and   " & gikbn1.ToString & " = 0)"
        ' The subquery must give at most one 保険者マスタ row per TCD and HCD, or the database rejects
        ' the statement. An insurer with no master row gives NULL here, so it is left out when
        ' gikbn1 is 1.
        strSQL = strSQL & " or ( (select SEL from 保険者マスタ where  TCD = tb1" & ".TCD " & " and  HCD = tb1.HCD)  = 1 " & " and   " & gikbn1.ToString & "= 1))"
        ' This range check sits outside the OR, so it binds both branches. With gikbn1 = 0, an
        ' insurer number below 300 or above 887 selects nothing, and no row is cleared. Both ends
        ' are inclusive.
        strSQL = strSQL & "  and  tb1.HCD between 300 and 887  "
        ' Only rows with DIV 13 are reset. Rows for other DIV values in JISY07011 are not touched.
        strSQL = strSQL & " and  tb1.DIV = 13 "

        ' Everything from running the select to sending the last UPDATE sits inside this Try. An
        ' exception from ExecuteSql2, HasRows, Read, Item or ExecuteSql therefore reaches the
        ' Catch below and is thrown again with the method name at the front of its message.
        Try
            ' db is declared As Object with Option Strict Off, so ExecuteSql2 and ExecuteSql are
            ' bound at run time. A missing or mismatched method fails only when this line runs.
            myDr = db.ExecuteSql2(strSQL)
            'データ更新
            If myDr.HasRows = True Then
                '合計欄等の値をクリア、再集計部の値もクリア
                Do While myDr.Read

                    ' One UPDATE is built and sent per row read, while the reader is still open on
                    ' the same db object.
                    updsql = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so NENDO, TCD,
                    ' HCD, DIV and CHKKEY stay as they were. Text values have single quotes
                    ' doubled, so a CHKKEY of A'B is written as 'A''B'. TCD, HCD and DIV go in
                    ' unquoted.
                    updsql = updsql & " NENDO =  '" & myDr.Item("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' myDr.Item returns Object, and with Option Strict Off the & operator turns it
                    ' into text. The text goes into the statement without quotes, so the SQL is
                    ' valid only while the value reads as a number.
                    updsql = updsql & ",TCD =  " & myDr.Item("tb1_TCD")
                    ' The range filter keeps HCD between 300 and 887, and with gikbn1 = 0 it also
                    ' equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so the insurer written back is the one the row already
                    ' had.
                    updsql = updsql & ",HCD =  " & myDr.Item("tb1_HCD")
                    ' The select kept only rows with DIV = 13, so this line always writes DIV =
                    ' 13. The row stays within the set that this method clears.
                    updsql = updsql & ",DIV =  " & myDr.Item("tb1_DIV")

                    ' If CHKKEY or NENDO is NULL, the reader returns DBNull, and DBNull.ToString
                    ' gives an empty string. The column is then written back as '' rather than as
                    ' NULL.
                    updsql = updsql & ",CHKKEY =  " & "'" & myDr.Item("tb1_CHKKEY").ToString().Replace("'", "''") & "'"

                    ' The J1001 to J1004 and J1040 groups, items 01 to 09 each, are set to an
                    ' empty string, not NULL.
                    updsql = updsql & ",J100101 =  ''"
                    ' Every SET item after the first starts with a comma, so the list stays valid
                    ' as long as NENDO remains first. The order of the assignments inside SET does
                    ' not change the result.
                    updsql = updsql & ",J100102 =  ''"
                    updsql = updsql & ",J100103 =  ''"
                    updsql = updsql & ",J100104 =  ''"
                    updsql = updsql & ",J100105 =  ''"
                    updsql = updsql & ",J100106 =  ''"
                    updsql = updsql & ",J100107 =  ''"
                    updsql = updsql & ",J100108 =  ''"
                    updsql = updsql & ",J100109 =  ''"
                    updsql = updsql & ",J100201 =  ''"
                    updsql = updsql & ",J100202 =  ''"
                    updsql = updsql & ",J100203 =  ''"
                    updsql = updsql & ",J100204 =  ''"
                    updsql = updsql & ",J100205 =  ''"
                    updsql = updsql & ",J100206 =  ''"
                    updsql = updsql & ",J100207 =  ''"
                    updsql = updsql & ",J100208 =  ''"
                    updsql = updsql & ",J100209 =  ''"
                    updsql = updsql & ",J100301 =  ''"
                    updsql = updsql & ",J100302 =  ''"
                    updsql = updsql & ",J100303 =  ''"
                    updsql = updsql & ",J100304 =  ''"
                    updsql = updsql & ",J100305 =  ''"
                    updsql = updsql & ",J100306 =  ''"
                    updsql = updsql & ",J100307 =  ''"
                    updsql = updsql & ",J100308 =  ''"
                    updsql = updsql & ",J100309 =  ''"
                    updsql = updsql & ",J100401 =  ''"
                    updsql = updsql & ",J100402 =  ''"
                    updsql = updsql & ",J100403 =  ''"
                    updsql = updsql & ",J100404 =  ''"
                    updsql = updsql & ",J100405 =  ''"
                    updsql = updsql & ",J100406 =  ''"
                    updsql = updsql & ",J100407 =  ''"
                    updsql = updsql & ",J100408 =  ''"
                    updsql = updsql & ",J100409 =  ''"
                    updsql = updsql & ",J104001 =  ''"
                    updsql = updsql & ",J104002 =  ''"
                    updsql = updsql & ",J104003 =  ''"
                    updsql = updsql & ",J104004 =  ''"
                    updsql = updsql & ",J104005 =  ''"
                    updsql = updsql & ",J104006 =  ''"
                    updsql = updsql & ",J104007 =  ''"
                    updsql = updsql & ",J104008 =  ''"
                    updsql = updsql & ",J104009 =  ''"

                    ' The J1041, J1044, J1045, J1341 and J1345 groups are set to 0. The integer 0
                    ' is joined in as the text 0.
                    updsql = updsql & ",J104101 =  " & 0
                    ' Joining the integer 0 with & gives the single character 0 whatever the
                    ' culture. Every zeroed column therefore receives the same unquoted numeric
                    ' literal.
                    updsql = updsql & ",J104102 =  " & 0
                    updsql = updsql & ",J104103 =  " & 0
                    updsql = updsql & ",J104104 =  " & 0
                    updsql = updsql & ",J104105 =  " & 0
                    updsql = updsql & ",J104106 =  " & 0
                    updsql = updsql & ",J104107 =  " & 0
                    updsql = updsql & ",J104108 =  " & 0
                    updsql = updsql & ",J104109 =  " & 0
                    updsql = updsql & ",J104401 =  " & 0
                    updsql = updsql & ",J104402 =  " & 0
                    updsql = updsql & ",J104403 =  " & 0
                    updsql = updsql & ",J104404 =  " & 0
                    updsql = updsql & ",J104405 =  " & 0
                    updsql = updsql & ",J104406 =  " & 0
                    updsql = updsql & ",J104407 =  " & 0
                    updsql = updsql & ",J104408 =  " & 0
                    updsql = updsql & ",J104409 =  " & 0

                    ' J1045 is set to 0 exactly like J1041 and J1044; only a blank line separates
                    ' the blocks.
                    updsql = updsql & ",J104501 =  " & 0
                    updsql = updsql & ",J104502 =  " & 0
                    updsql = updsql & ",J104503 =  " & 0
                    updsql = updsql & ",J104504 =  " & 0
                    updsql = updsql & ",J104505 =  " & 0
                    updsql = updsql & ",J104506 =  " & 0
                    updsql = updsql & ",J104507 =  " & 0
                    updsql = updsql & ",J104508 =  " & 0
                    updsql = updsql & ",J104509 =  " & 0
                    ' J1341 and J1345 close the J1 half. The J2 half then starts again with
                    ' blanked groups, so the empty-string and zero assignments alternate between
                    ' the halves rather than forming one run each.
                    updsql = updsql & ",J134101 =  " & 0
                    updsql = updsql & ",J134102 =  " & 0
                    updsql = updsql & ",J134103 =  " & 0
                    updsql = updsql & ",J134104 =  " & 0
                    updsql = updsql & ",J134105 =  " & 0
                    updsql = updsql & ",J134106 =  " & 0
                    updsql = updsql & ",J134107 =  " & 0
                    updsql = updsql & ",J134108 =  " & 0
                    updsql = updsql & ",J134109 =  " & 0

                    updsql = updsql & ",J134501 =  " & 0
                    updsql = updsql & ",J134502 =  " & 0
                    updsql = updsql & ",J134503 =  " & 0
                    updsql = updsql & ",J134504 =  " & 0
                    updsql = updsql & ",J134505 =  " & 0
                    updsql = updsql & ",J134506 =  " & 0
                    updsql = updsql & ",J134507 =  " & 0
                    updsql = updsql & ",J134508 =  " & 0
                    updsql = updsql & ",J134509 =  " & 0

                    ' The J2 groups follow the same split as the J1 groups. J2001 to J2004 and
                    ' J2040 are blanked, and J2041, J2044, J2045, J2341, J2345 and J2641 are
                    ' zeroed.
                    updsql = updsql & ",J200101 =  ''"
                    ' J2001 to J2004 and J2040 get an empty string, just as their J1 mirrors do,
                    ' which makes 45 columns in all.
                    updsql = updsql & ",J200102 =  ''"
                    updsql = updsql & ",J200103 =  ''"
                    updsql = updsql & ",J200104 =  ''"
                    updsql = updsql & ",J200105 =  ''"
                    updsql = updsql & ",J200106 =  ''"
                    updsql = updsql & ",J200107 =  ''"
                    updsql = updsql & ",J200108 =  ''"
                    updsql = updsql & ",J200109 =  ''"
                    updsql = updsql & ",J200201 =  ''"
                    updsql = updsql & ",J200202 =  ''"
                    updsql = updsql & ",J200203 =  ''"
                    updsql = updsql & ",J200204 =  ''"
                    updsql = updsql & ",J200205 =  ''"
                    updsql = updsql & ",J200206 =  ''"
                    updsql = updsql & ",J200207 =  ''"
                    updsql = updsql & ",J200208 =  ''"
                    updsql = updsql & ",J200209 =  ''"
                    updsql = updsql & ",J200301 =  ''"
                    updsql = updsql & ",J200302 =  ''"
                    updsql = updsql & ",J200303 =  ''"
                    updsql = updsql & ",J200304 =  ''"
                    updsql = updsql & ",J200305 =  ''"
                    updsql = updsql & ",J200306 =  ''"
                    updsql = updsql & ",J200307 =  ''"
                    updsql = updsql & ",J200308 =  ''"
                    updsql = updsql & ",J200309 =  ''"
                    updsql = updsql & ",J200401 =  ''"
                    updsql = updsql & ",J200402 =  ''"
                    updsql = updsql & ",J200403 =  ''"
                    updsql = updsql & ",J200404 =  ''"
                    updsql = updsql & ",J200405 =  ''"
                    updsql = updsql & ",J200406 =  ''"
                    updsql = updsql & ",J200407 =  ''"
                    updsql = updsql & ",J200408 =  ''"
                    updsql = updsql & ",J200409 =  ''"
                    updsql = updsql & ",J204001 =  ''"
                    updsql = updsql & ",J204002 =  ''"
                    updsql = updsql & ",J204003 =  ''"
                    updsql = updsql & ",J204004 =  ''"
                    updsql = updsql & ",J204005 =  ''"
                    updsql = updsql & ",J204006 =  ''"
                    updsql = updsql & ",J204007 =  ''"
                    updsql = updsql & ",J204008 =  ''"
                    updsql = updsql & ",J204009 =  ''"
                    ' J204101 is the first J2 column set to 0. From here to the end of the SET
                    ' list, every assignment is a 0.
                    updsql = updsql & ",J204101 =  " & 0
                    updsql = updsql & ",J204102 =  " & 0
                    updsql = updsql & ",J204103 =  " & 0
                    updsql = updsql & ",J204104 =  " & 0
                    updsql = updsql & ",J204105 =  " & 0
                    updsql = updsql & ",J204106 =  " & 0
                    updsql = updsql & ",J204107 =  " & 0
                    updsql = updsql & ",J204108 =  " & 0
                    updsql = updsql & ",J204109 =  " & 0
                    updsql = updsql & ",J204401 =  " & 0
                    updsql = updsql & ",J204402 =  " & 0
                    updsql = updsql & ",J204403 =  " & 0
                    updsql = updsql & ",J204404 =  " & 0
                    updsql = updsql & ",J204405 =  " & 0
                    updsql = updsql & ",J204406 =  " & 0
                    updsql = updsql & ",J204407 =  " & 0
                    updsql = updsql & ",J204408 =  " & 0
                    updsql = updsql & ",J204409 =  " & 0

                    updsql = updsql & ",J204501 =  " & 0
                    updsql = updsql & ",J204502 =  " & 0
                    updsql = updsql & ",J204503 =  " & 0
                    updsql = updsql & ",J204504 =  " & 0
                    updsql = updsql & ",J204505 =  " & 0
                    updsql = updsql & ",J204506 =  " & 0
                    updsql = updsql & ",J204507 =  " & 0
                    updsql = updsql & ",J204508 =  " & 0
                    updsql = updsql & ",J204509 =  " & 0
                    ' J2341 and J2345 mirror J1341 and J1345 and are set to 0 in the same way.
                    updsql = updsql & ",J234101 =  " & 0
                    updsql = updsql & ",J234102 =  " & 0
                    updsql = updsql & ",J234103 =  " & 0
                    updsql = updsql & ",J234104 =  " & 0
                    updsql = updsql & ",J234105 =  " & 0
                    updsql = updsql & ",J234106 =  " & 0
                    updsql = updsql & ",J234107 =  " & 0
                    updsql = updsql & ",J234108 =  " & 0
                    updsql = updsql & ",J234109 =  " & 0

                    updsql = updsql & ",J234501 =  " & 0
                    updsql = updsql & ",J234502 =  " & 0
                    updsql = updsql & ",J234503 =  " & 0
                    updsql = updsql & ",J234504 =  " & 0
                    updsql = updsql & ",J234505 =  " & 0
                    updsql = updsql & ",J234506 =  " & 0
                    updsql = updsql & ",J234507 =  " & 0
                    updsql = updsql & ",J234508 =  " & 0
                    updsql = updsql & ",J234509 =  " & 0
                    ' J264101 to J264109 are zeroed here. J264501 to J264509 follow.
                    updsql = updsql & ",J264101 =  " & 0
                    updsql = updsql & ",J264102 =  " & 0
                    updsql = updsql & ",J264103 =  " & 0
                    updsql = updsql & ",J264104 =  " & 0
                    updsql = updsql & ",J264105 =  " & 0
                    updsql = updsql & ",J264106 =  " & 0
                    updsql = updsql & ",J264107 =  " & 0
                    updsql = updsql & ",J264108 =  " & 0
                    updsql = updsql & ",J264109 =  " & 0

                    ' J264509 is the last SET item. The PKSEQ WHERE clause and the closing
                    ' semicolon are joined right after this block, so any new assignment must go
                    ' before that join and start with a comma.
                    updsql = updsql & ",J264501 =  " & 0
                    updsql = updsql & ",J264502 =  " & 0
                    updsql = updsql & ",J264503 =  " & 0
                    updsql = updsql & ",J264504 =  " & 0
                    updsql = updsql & ",J264505 =  " & 0
                    updsql = updsql & ",J264506 =  " & 0
                    updsql = updsql & ",J264507 =  " & 0
                    updsql = updsql & ",J264508 =  " & 0
                    updsql = updsql & ",J264509 =  " & 0

                    ' Only PKSEQ picks the row to update, so each statement changes just the row
                    ' it was built from.
                    updsql = updsql & " where PKSEQ = " & myDr.Item("tb1_PKSEQ") & ";"
                    'SQL実行 
                    Call db.ExecuteSql(updsql)

                Loop
            End If

            ' True is set once the loop ends, whether no rows or many were cleared.
            ret2 = True

        Catch ex As Exception
            ' The catch always throws, so a failure never returns False. The message is prefixed
            ' with the method name, and the original exception is kept as InnerException. This
            ' method opens no transaction, so rows cleared before a failing UPDATE stay cleared.
            Throw New Exception("J060114Z更CL1 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure alike.
            If Not myDr Is Nothing Then
                ' Disposing an OdbcDataReader also closes it, so no separate Close call is needed.
                ' The reader is released before the method returns or the rewrapped exception
                ' leaves.
                myDr.Dispose()
            End If
        End Try
        ' Because a failure always leaves as an exception, the returned value never varies. A
        ' caller can treat a normal return as success and must catch exceptions to learn of a
        ' failure.
        Return ret2

    End Function

End Class
