' Clears the stored detail columns of JISY07011 rows that match one NENDO value, one TCD and an
' insurer selection. It reads the matching rows first, then issues one UPDATE per row, keyed on
' PKSEQ. The filter uses the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must
' be set before the call. The flag gikbn1 chooses between one HCD and every HCD whose 保険者マスタ row
' has SEL = 1. Each UPDATE writes the key fields back unchanged, empties the text detail groups
' and zeroes the count groups, with db.ExecuteSql2 supplying the reader and db.ExecuteSql running
' each update.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been rewritten, and any failure in the select or an
    ''' update surfaces as an exception rather than as False. With gikbn1 = 0 only HCD gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
    ''' is targeted, and with gikbn1 = 1 every row whose HCD is flagged SEL = 1 in 保険者マスタ is
    ''' targeted. Any other value matches no row, so nothing changes and True is still returned.
    ''' </summary>
    Public Function J06011Z更CL1(gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can dispose it. It stays Nothing if
        ' ExecuteSql2 throws before returning.
        Dim rs As OdbcDataReader = Nothing
        ' Assigning to the function name sets the value returned at the end. False is only a
        ' starting value, because every failing path below throws before it reaches the Return.
        J06011Z更CL1 = False

        ' Each column is aliased as tb1_ plus its name, and the update loop reads rows by those
        ' aliases. Renaming an alias here requires the same change in the matching rs(...) lookup
        ' below.
        Dim strSQL As String = "select "
        ' PKSEQ identifies the single row that each generated UPDATE touches.
        strSQL &= " tb1.PKSEQ as tb1_PKSEQ"
        strSQL &= ",tb1.NENDO as tb1_NENDO"
        strSQL &= ",tb1.TUKI as tb1_TUKI"
        strSQL &= ",tb1.TCD as tb1_TCD"
        strSQL &= ",tb1.HCD as tb1_HCD"
        strSQL &= ",tb1.DIV as tb1_DIV"
        strSQL &= ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J column groups follow a pattern of nine columns, suffixes 01 to 09. From each row
        ' the update loop reads only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY.
        strSQL &= ",tb1.J100101 as tb1_J100101"
        strSQL &= ",tb1.J100102 as tb1_J100102"
        strSQL &= ",tb1.J100103 as tb1_J100103"
        strSQL &= ",tb1.J100104 as tb1_J100104"
        strSQL &= ",tb1.J100105 as tb1_J100105"
        strSQL &= ",tb1.J100106 as tb1_J100106"
        strSQL &= ",tb1.J100107 as tb1_J100107"
        strSQL &= ",tb1.J100108 as tb1_J100108"
        strSQL &= ",tb1.J100109 as tb1_J100109"

        '2019/02/05 タブレット銀賞明細（照会登録）
        strSQL &= ",tb1.J100201 as tb1_J100201"
        strSQL &= ",tb1.J100202 as tb1_J100202"
        strSQL &= ",tb1.J100203 as tb1_J100203"
        strSQL &= ",tb1.J100204 as tb1_J100204"
        strSQL &= ",tb1.J100205 as tb1_J100205"
        strSQL &= ",tb1.J100206 as tb1_J100206"
        strSQL &= ",tb1.J100207 as tb1_J100207"
        strSQL &= ",tb1.J100208 as tb1_J100208"
        strSQL &= ",tb1.J100209 as tb1_J100209"

        '2019/03/20 タブレット銀賞明細（照会登録）
        strSQL &= ",tb1.J100301 as tb1_J100301"
        strSQL &= ",tb1.J100302 as tb1_J100302"
        strSQL &= ",tb1.J100303 as tb1_J100303"
        strSQL &= ",tb1.J100304 as tb1_J100304"
        strSQL &= ",tb1.J100305 as tb1_J100305"
        strSQL &= ",tb1.J100306 as tb1_J100306"
        strSQL &= ",tb1.J100307 as tb1_J100307"
        strSQL &= ",tb1.J100308 as tb1_J100308"
        strSQL &= ",tb1.J100309 as tb1_J100309"

        '2019/05/07 タブレット銀賞明細（照会登録）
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

        strSQL &= ",tb1.J200101 as tb1_J200101"
        strSQL &= ",tb1.J200102 as tb1_J200102"
        strSQL &= ",tb1.J200103 as tb1_J200103"
        strSQL &= ",tb1.J200104 as tb1_J200104"
        strSQL &= ",tb1.J200105 as tb1_J200105"
        strSQL &= ",tb1.J200106 as tb1_J200106"
        strSQL &= ",tb1.J200107 as tb1_J200107"
        strSQL &= ",tb1.J200108 as tb1_J200108"
        strSQL &= ",tb1.J200109 as tb1_J200109"

        '2019/02/05 タブレット銀賞明細（照会登録）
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

        '活動実績
        strSQL &= ",tb1.J204001 as tb1_J204001"
        strSQL &= ",tb1.J204002 as tb1_J204002"
        strSQL &= ",tb1.J204003 as tb1_J204003"
        strSQL &= ",tb1.J204004 as tb1_J204004"
        strSQL &= ",tb1.J204005 as tb1_J204005"
        strSQL &= ",tb1.J204006 as tb1_J204006"
        strSQL &= ",tb1.J204007 as tb1_J204007"
        strSQL &= ",tb1.J204008 as tb1_J204008"
        strSQL &= ",tb1.J204009 as tb1_J204009"

        '2019/02/05 1月人数
        strSQL &= ",tb1.J204101 as tb1_J204101"
        strSQL &= ",tb1.J204102 as tb1_J204102"
        strSQL &= ",tb1.J204103 as tb1_J204103"
        strSQL &= ",tb1.J204104 as tb1_J204104"
        strSQL &= ",tb1.J204105 as tb1_J204105"
        strSQL &= ",tb1.J204106 as tb1_J204106"
        strSQL &= ",tb1.J204107 as tb1_J204107"
        strSQL &= ",tb1.J204108 as tb1_J204108"
        strSQL &= ",tb1.J204109 as tb1_J204109"

        '2019/02/05
        strSQL &= ",tb1.J204401 as tb1_J204401"
        strSQL &= ",tb1.J204402 as tb1_J204402"
        strSQL &= ",tb1.J204403 as tb1_J204403"
        strSQL &= ",tb1.J204404 as tb1_J204404"
        strSQL &= ",tb1.J204405 as tb1_J204405"
        strSQL &= ",tb1.J204406 as tb1_J204406"
        strSQL &= ",tb1.J204407 as tb1_J204407"
        strSQL &= ",tb1.J204408 as tb1_J204408"
        strSQL &= ",tb1.J204409 as tb1_J204409"

        '2019/04/22
        strSQL &= ",tb1.J204501 as tb1_J204501"
        strSQL &= ",tb1.J204502 as tb1_J204502"
        strSQL &= ",tb1.J204503 as tb1_J204503"
        strSQL &= ",tb1.J204504 as tb1_J204504"
        strSQL &= ",tb1.J204505 as tb1_J204505"
        strSQL &= ",tb1.J204506 as tb1_J204506"
        strSQL &= ",tb1.J204507 as tb1_J204507"
        strSQL &= ",tb1.J204508 as tb1_J204508"
        strSQL &= ",tb1.J204509 as tb1_J204509"

        ' Selects from the same table that the loop later updates, so each row read here is the
        ' row reset by its own PKSEQ.
        strSQL &= " from JISY07011 as tb1"
        ' NENDO is compared as a quoted string literal built from gﾈﾝﾄﾞ. TCD and HCD below are
        ' inserted unquoted as numbers through ToString.
        strSQL &= "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' "
        strSQL &= " and  tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The outer parentheses keep the OR inside the NENDO and TCD conditions. Example: with
        ' gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 350 the text becomes (HCD = 350 and 0 = 0) or (... and 0 =
        ' 1), so only HCD 350 matches.
        strSQL &= " and  ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " "
        strSQL &= " and  " & " " & gikbn1.ToString & " = 0) or " '合算の時は、合算保険者で
        ' A correlated subquery looks up SEL for the row's own TCD and HCD. When no master row
        ' exists the subquery yields NULL, the comparison with 1 is not true, and the row is left
        ' out.
        strSQL &= " ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD "
        strSQL &= " and " & " HCD = tb1.HCD)" & "  = 1 " '本所・支所・合算
        ' gikbn1 is spliced in as a literal, so the database only evaluates a constant such as 1 =
        ' 1 or 0 = 1. With gikbn1 = 1 and a master row with SEL = 1 for HCD 410, row 410 matches
        ' whatever gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ holds.
        strSQL &= " and  " & " " & gikbn1.ToString & ""
        strSQL &= "= 1))"
        '40歳以上も表示
        strSQL &= " and  tb1.HCD between 300 and 887  "
        ' Only rows with DIV 2 are reset. Rows with other DIV values for the same NENDO, TCD and
        ' HCD are left untouched.
        strSQL &= " and  tb1.DIV = 02 "
        '検索
        Try
            ' Runs the select and returns a reader that the loop below consumes forward only, one
            ' row per Read.
            rs = db.ExecuteSql2(strSQL)
            ' When no row matches, the loop is skipped and the function still returns True.
            If rs.HasRows = True Then
                ' One UPDATE statement is built and executed per row read, so N matched rows cause
                ' N separate ExecuteSql calls.
                While rs.Read
                    ' strSQL is reused here because the select text is no longer needed once the
                    ' reader is open. Each pass rebuilds the statement from scratch, so nothing
                    ' carries over between rows.
                    strSQL = "UPDATE JISY07011 SET "
                    ' The key columns are written back with the values just read, so they stay
                    ' unchanged. Single quotes inside NENDO and CHKKEY are doubled so the text
                    ' remains a valid SQL string literal.
                    strSQL += " NENDO = " & " '" & rs("tb1_NENDO").ToString().Replace("'", "''") & "'"
                    ' TCD, HCD and DIV are concatenated as raw reader objects, which Option Strict
                    ' Off allows for the & operator. They are emitted unquoted, as numbers.
                    strSQL += ",TCD = " & " " & rs("tb1_TCD")
                    strSQL += ",HCD = " & " " & rs("tb1_HCD")
                    strSQL += ",DIV = " & " " & rs("tb1_DIV")
                    strSQL += ",CHKKEY = " & " '" & rs("tb1_CHKKEY").ToString().Replace("'", "''") & "'"
                    ' Text detail columns are set to the empty string literal, written as two
                    ' single quotes in the SQL.
                    strSQL &= ",J100101 = " & " ''"
                    strSQL &= ",J100102 = " & " ''"
                    strSQL &= ",J100103 = " & " ''"
                    strSQL &= ",J100104 = " & " ''"
                    strSQL &= ",J100105 = " & " ''"
                    strSQL &= ",J100106 = " & " ''"
                    strSQL &= ",J100107 = " & " ''"
                    strSQL &= ",J100108 = " & " ''"
                    strSQL &= ",J100109 = " & " ''"

                    '2019/02/05 タブレット銀賞明細（照会登録）
                    strSQL &= ",J100201 = " & " ''"
                    strSQL &= ",J100202 = " & " ''"
                    strSQL &= ",J100203 = " & " ''"
                    strSQL &= ",J100204 = " & " ''"
                    strSQL &= ",J100205 = " & " ''"
                    strSQL &= ",J100206 = " & " ''"
                    strSQL &= ",J100207 = " & " ''"
                    strSQL &= ",J100208 = " & " ''"
                    strSQL &= ",J100209 = " & " ''"

                    '2019/03/20 タブレット銀賞明細（照会登録）
                    strSQL &= ",J100301 = " & " ''"
                    strSQL &= ",J100302 = " & " ''"
                    strSQL &= ",J100303 = " & " ''"
                    strSQL &= ",J100304 = " & " ''"
                    strSQL &= ",J100305 = " & " ''"
                    strSQL &= ",J100306 = " & " ''"
                    strSQL &= ",J100307 = " & " ''"
                    strSQL &= ",J100308 = " & " ''"
                    strSQL &= ",J100309 = " & " ''"

                    strSQL &= ",J100401 = " & " ''"
                    strSQL &= ",J100402 = " & " ''"
                    strSQL &= ",J100403 = " & " ''"
                    strSQL &= ",J100404 = " & " ''"
                    strSQL &= ",J100405 = " & " ''"
                    strSQL &= ",J100406 = " & " ''"
                    strSQL &= ",J100407 = " & " ''"
                    strSQL &= ",J100408 = " & " ''"
                    strSQL &= ",J100409 = " & " ''"

                    ' The J1040 group is still a text group and gets the empty string, unlike the
                    ' three groups that follow.
                    strSQL &= ",J104001 = " & " ''"
                    strSQL &= ",J104002 = " & " ''"
                    strSQL &= ",J104003 = " & " ''"
                    strSQL &= ",J104004 = " & " ''"
                    strSQL &= ",J104005 = " & " ''"
                    strSQL &= ",J104006 = " & " ''"
                    strSQL &= ",J104007 = " & " ''"
                    strSQL &= ",J104008 = " & " ''"
                    strSQL &= ",J104009 = " & " ''"

                    ' The J1041, J1044 and J1045 groups get a numeric 0 instead of an empty
                    ' string. The Integer 0 is appended and becomes the text 0 in the statement.
                    strSQL &= ",J104101 = " & " " & 0
                    strSQL &= ",J104102 = " & " " & 0
                    strSQL &= ",J104103 = " & " " & 0
                    strSQL &= ",J104104 = " & " " & 0
                    strSQL &= ",J104105 = " & " " & 0
                    strSQL &= ",J104106 = " & " " & 0
                    strSQL &= ",J104107 = " & " " & 0
                    strSQL &= ",J104108 = " & " " & 0
                    strSQL &= ",J104109 = " & " " & 0

                    strSQL &= ",J104401 = " & " " & 0
                    strSQL &= ",J104402 = " & " " & 0
                    strSQL &= ",J104403 = " & " " & 0
                    strSQL &= ",J104404 = " & " " & 0
                    strSQL &= ",J104405 = " & " " & 0
                    strSQL &= ",J104406 = " & " " & 0
                    strSQL &= ",J104407 = " & " " & 0
                    strSQL &= ",J104408 = " & " " & 0
                    strSQL &= ",J104409 = " & " " & 0

                    strSQL &= ",J104501 = " & " " & 0
                    strSQL &= ",J104502 = " & " " & 0
                    strSQL &= ",J104503 = " & " " & 0
                    strSQL &= ",J104504 = " & " " & 0
                    strSQL &= ",J104505 = " & " " & 0
                    strSQL &= ",J104506 = " & " " & 0
                    strSQL &= ",J104507 = " & " " & 0
                    strSQL &= ",J104508 = " & " " & 0
                    strSQL &= ",J104509 = " & " " & 0

                    ' The J2 half mirrors the J1 half: J2001 to J2004 and J2040 get the empty
                    ' string, and J2041, J2044 and J2045 get 0.
                    strSQL &= ",J200101 = " & " ''"
                    strSQL &= ",J200102 = " & " ''"
                    strSQL &= ",J200103 = " & " ''"
                    strSQL &= ",J200104 = " & " ''"
                    strSQL &= ",J200105 = " & " ''"
                    strSQL &= ",J200106 = " & " ''"
                    strSQL &= ",J200107 = " & " ''"
                    strSQL &= ",J200108 = " & " ''"
                    strSQL &= ",J200109 = " & " ''"

                    '2019/02/05 タブレット銀賞明細（照会登録）
                    strSQL &= ",J200201 = " & " ''"
                    strSQL &= ",J200202 = " & " ''"
                    strSQL &= ",J200203 = " & " ''"
                    strSQL &= ",J200204 = " & " ''"
                    strSQL &= ",J200205 = " & " ''"
                    strSQL &= ",J200206 = " & " ''"
                    strSQL &= ",J200207 = " & " ''"
                    strSQL &= ",J200208 = " & " ''"
                    strSQL &= ",J200209 = " & " ''"


                    strSQL &= ",J200301 = " & " ''"
                    strSQL &= ",J200302 = " & " ''"
                    strSQL &= ",J200303 = " & " ''"
                    strSQL &= ",J200304 = " & " ''"
                    strSQL &= ",J200305 = " & " ''"
                    strSQL &= ",J200306 = " & " ''"
                    strSQL &= ",J200307 = " & " ''"
                    strSQL &= ",J200308 = " & " ''"
                    strSQL &= ",J200309 = " & " ''"

                    strSQL &= ",J200401 = " & " ''"
                    strSQL &= ",J200402 = " & " ''"
                    strSQL &= ",J200403 = " & " ''"
                    strSQL &= ",J200404 = " & " ''"
                    strSQL &= ",J200405 = " & " ''"
                    strSQL &= ",J200406 = " & " ''"
                    strSQL &= ",J200407 = " & " ''"
                    strSQL &= ",J200408 = " & " ''"
                    strSQL &= ",J200409 = " & " ''"

                    ' The J2040 group is the last text group in the statement. Everything after it
                    ' is set to 0.
                    strSQL &= ",J204001 = " & " ''"
                    strSQL &= ",J204002 = " & " ''"
                    strSQL &= ",J204003 = " & " ''"
                    strSQL &= ",J204004 = " & " ''"
                    strSQL &= ",J204005 = " & " ''"
                    strSQL &= ",J204006 = " & " ''"
                    strSQL &= ",J204007 = " & " ''"
                    strSQL &= ",J204008 = " & " ''"
                    strSQL &= ",J204009 = " & " ''"

                    ' Same numeric reset as the J1041 group, applied to the J2041 columns.
                    strSQL &= ",J204101 = " & " " & 0
                    strSQL &= ",J204102 = " & " " & 0
                    strSQL &= ",J204103 = " & " " & 0
                    strSQL &= ",J204104 = " & " " & 0
                    strSQL &= ",J204105 = " & " " & 0
                    strSQL &= ",J204106 = " & " " & 0
                    strSQL &= ",J204107 = " & " " & 0
                    strSQL &= ",J204108 = " & " " & 0
                    strSQL &= ",J204109 = " & " " & 0

                    strSQL &= ",J204401 = " & " " & 0
                    strSQL &= ",J204402 = " & " " & 0
                    strSQL &= ",J204403 = " & " " & 0
                    strSQL &= ",J204404 = " & " " & 0
                    strSQL &= ",J204405 = " & " " & 0
                    strSQL &= ",J204406 = " & " " & 0
                    strSQL &= ",J204407 = " & " " & 0
                    strSQL &= ",J204408 = " & " " & 0
                    strSQL &= ",J204409 = " & " " & 0

                    '2019/04/22
                    strSQL &= ",J204501 = " & " " & 0
                    strSQL &= ",J204502 = " & " " & 0
                    strSQL &= ",J204503 = " & " " & 0
                    strSQL &= ",J204504 = " & " " & 0
                    strSQL &= ",J204505 = " & " " & 0
                    strSQL &= ",J204506 = " & " " & 0
                    strSQL &= ",J204507 = " & " " & 0
                    strSQL &= ",J204508 = " & " " & 0
                    strSQL &= ",J204509 = " & " " & 0

                    ' PKSEQ is appended unquoted, and the semicolon ends the statement. This WHERE
                    ' restricts each update to the one row just read; without it, every row in
                    ' JISY07011 would be reset.
                    strSQL += " where PKSEQ = " & rs("tb1_PKSEQ") & ";"
                    ' No transaction is opened in this method. If one update fails, rows already
                    ' updated earlier in the loop keep their cleared values, and the exception
                    ' ends the loop.
                    db.ExecuteSql(strSQL)
                End While
            End If
            ' Reached only after the loop finished without any exception.
            J06011Z更CL1 = True
        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so callers can see which step failed.
            Throw New Exception("J06011Z更CL1 " & ex.Message, ex)
        Finally
            ' Disposes the reader on both success and failure. The Nothing check covers the case
            ' where ExecuteSql2 threw before rs was assigned.
            If rs IsNot Nothing Then rs.Dispose()
        End Try
        ' Returns the value held by the function name, which on this path is always True.
        Return J06011Z更CL1
    End Function

End Class
