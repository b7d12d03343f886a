' Blanks a fixed set of J1 and J2 value columns in table JISY07001B for each row that matches the
' current year, a TCD value and an insurer selection. The NENDO, TUKI, TCD, HCD, DIV and CHKKEY
' columns are left as they are. The single function first reads the matching rows through
' db.ExecuteSql2. It then issues one UPDATE per row read through db.ExecuteSql, keyed by that
' row's PKSEQ. The filter depends on gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which are held
' outside the function, so they must be set before calling it.
Option Strict Off
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every matched row has been updated, including when nothing matches. On any
    ''' failure it throws instead, so a caller never sees False. gikbn1 picks the mode: 0 limits the
    ''' update to the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers every HCD whose 保険者マスタ row has SEL =
    ''' 1. Any other value makes both branches of the filter false, so no row is touched and True is
    ''' still returned.
    ''' </summary>
    Public Function J06006更CL1(gikbn1 As Integer) As Boolean

        ' Starts as Nothing so the Finally block can tell whether ExecuteSql2 ever produced a
        ' reader before disposing it.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Stays False only on the paths that end in an exception, so in practice it is returned
        ' only as True.
        Dim ret As Boolean = False
        ' Holds the SELECT text first, then is overwritten with a fresh UPDATE statement for each
        ' row read.
        Dim strSQL As String

        ' Every selected column gets a tb1_ alias, but only tb1_PKSEQ is read below. The remaining
        ' columns are fetched without being used by this function, so trimming the list would not
        ' change its result.
        strSQL = "select "
        strSQL = strSQL & " tb1.PKSEQ as tb1_PKSEQ"
        strSQL = strSQL & ",tb1.NENDO as tb1_NENDO"
        strSQL = strSQL & ",tb1.TUKI as tb1_TUKI"
        strSQL = strSQL & ",tb1.TCD as tb1_TCD"
        strSQL = strSQL & ",tb1.HCD as tb1_HCD"
        strSQL = strSQL & ",tb1.DIV as tb1_DIV"
        strSQL = strSQL & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The J1 block starts here: groups J1001 to J1004 hold fifteen columns each (suffixes 01
        ' to 15). The J1040, J1041, J1044 and J1045 groups that follow have fifteen each as well,
        ' giving 120 J1 columns.
        strSQL = strSQL & ",tb1.J100101 as tb1_J100101"
        strSQL = strSQL & ",tb1.J100102 as tb1_J100102"
        strSQL = strSQL & ",tb1.J100103 as tb1_J100103"
        strSQL = strSQL & ",tb1.J100104 as tb1_J100104"
        strSQL = strSQL & ",tb1.J100105 as tb1_J100105"
        strSQL = strSQL & ",tb1.J100106 as tb1_J100106"
        strSQL = strSQL & ",tb1.J100107 as tb1_J100107"
        strSQL = strSQL & ",tb1.J100108 as tb1_J100108"
        strSQL = strSQL & ",tb1.J100109 as tb1_J100109"
        strSQL = strSQL & ",tb1.J100110 as tb1_J100110"
        strSQL = strSQL & ",tb1.J100111 as tb1_J100111"
        strSQL = strSQL & ",tb1.J100112 as tb1_J100112"
        strSQL = strSQL & ",tb1.J100113 as tb1_J100113"
        strSQL = strSQL & ",tb1.J100114 as tb1_J100114"
        strSQL = strSQL & ",tb1.J100115 as tb1_J100115"
        strSQL = strSQL & ",tb1.J100201 as tb1_J100201"
        strSQL = strSQL & ",tb1.J100202 as tb1_J100202"
        strSQL = strSQL & ",tb1.J100203 as tb1_J100203"
        strSQL = strSQL & ",tb1.J100204 as tb1_J100204"
        strSQL = strSQL & ",tb1.J100205 as tb1_J100205"
        strSQL = strSQL & ",tb1.J100206 as tb1_J100206"
        strSQL = strSQL & ",tb1.J100207 as tb1_J100207"
        strSQL = strSQL & ",tb1.J100208 as tb1_J100208"
        strSQL = strSQL & ",tb1.J100209 as tb1_J100209"
        strSQL = strSQL & ",tb1.J100210 as tb1_J100210"
        strSQL = strSQL & ",tb1.J100211 as tb1_J100211"
        strSQL = strSQL & ",tb1.J100212 as tb1_J100212"
        strSQL = strSQL & ",tb1.J100213 as tb1_J100213"
        strSQL = strSQL & ",tb1.J100214 as tb1_J100214"
        strSQL = strSQL & ",tb1.J100215 as tb1_J100215"
        strSQL = strSQL & ",tb1.J100301 as tb1_J100301"
        strSQL = strSQL & ",tb1.J100302 as tb1_J100302"
        strSQL = strSQL & ",tb1.J100303 as tb1_J100303"
        strSQL = strSQL & ",tb1.J100304 as tb1_J100304"
        strSQL = strSQL & ",tb1.J100305 as tb1_J100305"
        strSQL = strSQL & ",tb1.J100306 as tb1_J100306"
        strSQL = strSQL & ",tb1.J100307 as tb1_J100307"
        strSQL = strSQL & ",tb1.J100308 as tb1_J100308"
        strSQL = strSQL & ",tb1.J100309 as tb1_J100309"
        strSQL = strSQL & ",tb1.J100310 as tb1_J100310"
        strSQL = strSQL & ",tb1.J100311 as tb1_J100311"
        strSQL = strSQL & ",tb1.J100312 as tb1_J100312"
        strSQL = strSQL & ",tb1.J100313 as tb1_J100313"
        strSQL = strSQL & ",tb1.J100314 as tb1_J100314"
        strSQL = strSQL & ",tb1.J100315 as tb1_J100315"
        strSQL = strSQL & ",tb1.J100401 as tb1_J100401"
        strSQL = strSQL & ",tb1.J100402 as tb1_J100402"
        strSQL = strSQL & ",tb1.J100403 as tb1_J100403"
        strSQL = strSQL & ",tb1.J100404 as tb1_J100404"
        strSQL = strSQL & ",tb1.J100405 as tb1_J100405"
        strSQL = strSQL & ",tb1.J100406 as tb1_J100406"
        strSQL = strSQL & ",tb1.J100407 as tb1_J100407"
        strSQL = strSQL & ",tb1.J100408 as tb1_J100408"
        strSQL = strSQL & ",tb1.J100409 as tb1_J100409"
        strSQL = strSQL & ",tb1.J100410 as tb1_J100410"
        strSQL = strSQL & ",tb1.J100411 as tb1_J100411"
        strSQL = strSQL & ",tb1.J100412 as tb1_J100412"
        strSQL = strSQL & ",tb1.J100413 as tb1_J100413"
        strSQL = strSQL & ",tb1.J100414 as tb1_J100414"
        strSQL = strSQL & ",tb1.J100415 as tb1_J100415"
        ' J1040 through J1045 groups, fifteen columns each. The UPDATE below clears J1040 with
        ' empty text and J1041, J1044 and J1045 with 0, so the column types must accept those
        ' literals.
        strSQL = strSQL & ",tb1.J104001 as tb1_J104001"
        strSQL = strSQL & ",tb1.J104002 as tb1_J104002"
        strSQL = strSQL & ",tb1.J104003 as tb1_J104003"
        strSQL = strSQL & ",tb1.J104004 as tb1_J104004"
        strSQL = strSQL & ",tb1.J104005 as tb1_J104005"
        strSQL = strSQL & ",tb1.J104006 as tb1_J104006"
        strSQL = strSQL & ",tb1.J104007 as tb1_J104007"
        strSQL = strSQL & ",tb1.J104008 as tb1_J104008"
        strSQL = strSQL & ",tb1.J104009 as tb1_J104009"
        strSQL = strSQL & ",tb1.J104010 as tb1_J104010"
        strSQL = strSQL & ",tb1.J104011 as tb1_J104011"
        strSQL = strSQL & ",tb1.J104012 as tb1_J104012"
        strSQL = strSQL & ",tb1.J104013 as tb1_J104013"
        strSQL = strSQL & ",tb1.J104014 as tb1_J104014"
        strSQL = strSQL & ",tb1.J104015 as tb1_J104015"
        strSQL = strSQL & ",tb1.J104101 as tb1_J104101"
        strSQL = strSQL & ",tb1.J104102 as tb1_J104102"
        strSQL = strSQL & ",tb1.J104103 as tb1_J104103"
        strSQL = strSQL & ",tb1.J104104 as tb1_J104104"
        strSQL = strSQL & ",tb1.J104105 as tb1_J104105"
        strSQL = strSQL & ",tb1.J104106 as tb1_J104106"
        strSQL = strSQL & ",tb1.J104107 as tb1_J104107"
        strSQL = strSQL & ",tb1.J104108 as tb1_J104108"
        strSQL = strSQL & ",tb1.J104109 as tb1_J104109"
        strSQL = strSQL & ",tb1.J104110 as tb1_J104110"
        strSQL = strSQL & ",tb1.J104111 as tb1_J104111"
        strSQL = strSQL & ",tb1.J104112 as tb1_J104112"
        strSQL = strSQL & ",tb1.J104113 as tb1_J104113"
        strSQL = strSQL & ",tb1.J104114 as tb1_J104114"
        strSQL = strSQL & ",tb1.J104115 as tb1_J104115"
        strSQL = strSQL & ",tb1.J104401 as tb1_J104401"
        strSQL = strSQL & ",tb1.J104402 as tb1_J104402"
        strSQL = strSQL & ",tb1.J104403 as tb1_J104403"
        strSQL = strSQL & ",tb1.J104404 as tb1_J104404"
        strSQL = strSQL & ",tb1.J104405 as tb1_J104405"
        strSQL = strSQL & ",tb1.J104406 as tb1_J104406"
        strSQL = strSQL & ",tb1.J104407 as tb1_J104407"
        strSQL = strSQL & ",tb1.J104408 as tb1_J104408"
        strSQL = strSQL & ",tb1.J104409 as tb1_J104409"
        strSQL = strSQL & ",tb1.J104410 as tb1_J104410"
        strSQL = strSQL & ",tb1.J104411 as tb1_J104411"
        strSQL = strSQL & ",tb1.J104412 as tb1_J104412"
        strSQL = strSQL & ",tb1.J104413 as tb1_J104413"
        strSQL = strSQL & ",tb1.J104414 as tb1_J104414"
        strSQL = strSQL & ",tb1.J104415 as tb1_J104415"
        strSQL = strSQL & ",tb1.J104501 as tb1_J104501"
        strSQL = strSQL & ",tb1.J104502 as tb1_J104502"
        strSQL = strSQL & ",tb1.J104503 as tb1_J104503"
        strSQL = strSQL & ",tb1.J104504 as tb1_J104504"
        strSQL = strSQL & ",tb1.J104505 as tb1_J104505"
        strSQL = strSQL & ",tb1.J104506 as tb1_J104506"
        strSQL = strSQL & ",tb1.J104507 as tb1_J104507"
        strSQL = strSQL & ",tb1.J104508 as tb1_J104508"
        strSQL = strSQL & ",tb1.J104509 as tb1_J104509"
        strSQL = strSQL & ",tb1.J104510 as tb1_J104510"
        strSQL = strSQL & ",tb1.J104511 as tb1_J104511"
        strSQL = strSQL & ",tb1.J104512 as tb1_J104512"
        strSQL = strSQL & ",tb1.J104513 as tb1_J104513"
        strSQL = strSQL & ",tb1.J104514 as tb1_J104514"
        strSQL = strSQL & ",tb1.J104515 as tb1_J104515"
        ' The J2 block mirrors the J1 layout, but with nine columns per group (suffixes 01 to 09).
        ' That gives 72 J2 columns across J2001 to J2004 and J2040, J2041, J2044 and J2045.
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
        ' All filtering and updating happens on this one table. 保険者マスタ is consulted only inside
        ' the WHERE clause.
        strSQL = strSQL & " from JISY07001B as tb1"

        ' The year is wrapped in quotes and compared as text, while the TCD, HCD and gikbn1 values
        ' are inserted bare as numbers. gikbn1 is placed into the SQL itself, so the database
        ' evaluates the mode switch. Example: with gikbn1 = 0 and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5, the clause
        ' becomes "(tb1.HCD = 5 and 0 = 0) or (... and 0= 1)", keeping only HCD 5. With gikbn1 =
        ' 1, the first branch reads "1 = 0" and only the SEL = 1 branch can match.
        strSQL = strSQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " _
                                    & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & "  and " _
                                    & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0) or " _
                                    & "( (select SEL from 保険者マスタ where " _
                                    &                " TCD = tb1.TCD " _
                                    &           " and  HCD = tb1.HCD)  = 1  " _
                                    & "and   " & gikbn1.ToString() & "= 1))" _
                                    & "  and " _
                                    & " tb1.HCD between 001 and 299 "

        Try
            ' The reader returned here stays open for the whole loop below, while each UPDATE is
            ' sent through the separate db.ExecuteSql call.
            dr = db.ExecuteSql2(strSQL)

            ' When nothing matches, the loop is skipped and execution goes straight to setting
            ' ret, so an empty result still counts as success.
            If dr.HasRows = True Then

                ' Each Read moves to the next matched row. The loop ends when the reader is
                ' exhausted, giving exactly one UPDATE per selected row.
                While dr.Read

                    ' Overwriting strSQL is harmless here because the SELECT has already been
                    ' executed and the reader no longer needs its text.
                    strSQL = "UPDATE JISY07001B SET "

                    ' J1001 to J1004 (60 columns) and then J1040 (15 columns) are set to empty
                    ' text, 75 in all.
                    strSQL = strSQL & " J100101 = ''"
                    strSQL = strSQL & ",J100102 = ''"
                    strSQL = strSQL & ",J100103 = ''"
                    strSQL = strSQL & ",J100104 = ''"
                    strSQL = strSQL & ",J100105 = ''"
                    strSQL = strSQL & ",J100106 = ''"
                    strSQL = strSQL & ",J100107 = ''"
                    strSQL = strSQL & ",J100108 = ''"
                    strSQL = strSQL & ",J100109 = ''"
                    strSQL = strSQL & ",J100110 = ''"
                    strSQL = strSQL & ",J100111 = ''"
                    strSQL = strSQL & ",J100112 = ''"
                    strSQL = strSQL & ",J100113 = ''"
                    strSQL = strSQL & ",J100114 = ''"
                    strSQL = strSQL & ",J100115 = ''"
                    strSQL = strSQL & ",J100201 = ''"
                    strSQL = strSQL & ",J100202 = ''"
                    strSQL = strSQL & ",J100203 = ''"
                    strSQL = strSQL & ",J100204 = ''"
                    strSQL = strSQL & ",J100205 = ''"
                    strSQL = strSQL & ",J100206 = ''"
                    strSQL = strSQL & ",J100207 = ''"
                    strSQL = strSQL & ",J100208 = ''"
                    strSQL = strSQL & ",J100209 = ''"
                    strSQL = strSQL & ",J100210 = ''"
                    strSQL = strSQL & ",J100211 = ''"
                    strSQL = strSQL & ",J100212 = ''"
                    strSQL = strSQL & ",J100213 = ''"
                    strSQL = strSQL & ",J100214 = ''"
                    strSQL = strSQL & ",J100215 = ''"
                    strSQL = strSQL & ",J100301 = ''"
                    strSQL = strSQL & ",J100302 = ''"
                    strSQL = strSQL & ",J100303 = ''"
                    strSQL = strSQL & ",J100304 = ''"
                    strSQL = strSQL & ",J100305 = ''"
                    strSQL = strSQL & ",J100306 = ''"
                    strSQL = strSQL & ",J100307 = ''"
                    strSQL = strSQL & ",J100308 = ''"
                    strSQL = strSQL & ",J100309 = ''"
                    strSQL = strSQL & ",J100310 = ''"
                    strSQL = strSQL & ",J100311 = ''"
                    strSQL = strSQL & ",J100312 = ''"
                    strSQL = strSQL & ",J100313 = ''"
                    strSQL = strSQL & ",J100314 = ''"
                    strSQL = strSQL & ",J100315 = ''"
                    strSQL = strSQL & ",J100401 = ''"
                    strSQL = strSQL & ",J100402 = ''"
                    strSQL = strSQL & ",J100403 = ''"
                    strSQL = strSQL & ",J100404 = ''"
                    strSQL = strSQL & ",J100405 = ''"
                    strSQL = strSQL & ",J100406 = ''"
                    strSQL = strSQL & ",J100407 = ''"
                    strSQL = strSQL & ",J100408 = ''"
                    strSQL = strSQL & ",J100409 = ''"
                    strSQL = strSQL & ",J100410 = ''"
                    strSQL = strSQL & ",J100411 = ''"
                    strSQL = strSQL & ",J100412 = ''"
                    strSQL = strSQL & ",J100413 = ''"
                    strSQL = strSQL & ",J100414 = ''"
                    strSQL = strSQL & ",J100415 = ''"
                    strSQL = strSQL & ",J104001 = ''"
                    strSQL = strSQL & ",J104002 = ''"
                    strSQL = strSQL & ",J104003 = ''"
                    strSQL = strSQL & ",J104004 = ''"
                    strSQL = strSQL & ",J104005 = ''"
                    strSQL = strSQL & ",J104006 = ''"
                    strSQL = strSQL & ",J104007 = ''"
                    strSQL = strSQL & ",J104008 = ''"
                    strSQL = strSQL & ",J104009 = ''"
                    strSQL = strSQL & ",J104010 = ''"
                    strSQL = strSQL & ",J104011 = ''"
                    strSQL = strSQL & ",J104012 = ''"
                    strSQL = strSQL & ",J104013 = ''"
                    strSQL = strSQL & ",J104014 = ''"
                    strSQL = strSQL & ",J104015 = ''"
                    ' J1041, J1044 and J1045 are set to zero, 45 columns in all. Concatenating the
                    ' Integer 0 with & yields the text "0", so the SQL gets an unquoted numeric
                    ' literal.
                    strSQL = strSQL & ",J104101 =  " & 0
                    strSQL = strSQL & ",J104102 =  " & 0
                    strSQL = strSQL & ",J104103 =  " & 0
                    strSQL = strSQL & ",J104104 =  " & 0
                    strSQL = strSQL & ",J104105 =  " & 0
                    strSQL = strSQL & ",J104106 =  " & 0
                    strSQL = strSQL & ",J104107 =  " & 0
                    strSQL = strSQL & ",J104108 =  " & 0
                    strSQL = strSQL & ",J104109 =  " & 0
                    strSQL = strSQL & ",J104110 =  " & 0
                    strSQL = strSQL & ",J104111 =  " & 0
                    strSQL = strSQL & ",J104112 =  " & 0
                    strSQL = strSQL & ",J104113 =  " & 0
                    strSQL = strSQL & ",J104114 =  " & 0
                    strSQL = strSQL & ",J104115 =  " & 0
                    strSQL = strSQL & ",J104401 =  " & 0
                    strSQL = strSQL & ",J104402 =  " & 0
                    strSQL = strSQL & ",J104403 =  " & 0
                    strSQL = strSQL & ",J104404 =  " & 0
                    strSQL = strSQL & ",J104405 =  " & 0
                    strSQL = strSQL & ",J104406 =  " & 0
                    strSQL = strSQL & ",J104407 =  " & 0
                    strSQL = strSQL & ",J104408 =  " & 0
                    strSQL = strSQL & ",J104409 =  " & 0
                    strSQL = strSQL & ",J104410 =  " & 0
                    strSQL = strSQL & ",J104411 =  " & 0
                    strSQL = strSQL & ",J104412 =  " & 0
                    strSQL = strSQL & ",J104413 =  " & 0
                    strSQL = strSQL & ",J104414 =  " & 0
                    strSQL = strSQL & ",J104415 =  " & 0
                    strSQL = strSQL & ",J104501 =  " & 0
                    strSQL = strSQL & ",J104502 =  " & 0
                    strSQL = strSQL & ",J104503 =  " & 0
                    strSQL = strSQL & ",J104504 =  " & 0
                    strSQL = strSQL & ",J104505 =  " & 0
                    strSQL = strSQL & ",J104506 =  " & 0
                    strSQL = strSQL & ",J104507 =  " & 0
                    strSQL = strSQL & ",J104508 =  " & 0
                    strSQL = strSQL & ",J104509 =  " & 0
                    strSQL = strSQL & ",J104510 =  " & 0
                    strSQL = strSQL & ",J104511 =  " & 0
                    strSQL = strSQL & ",J104512 =  " & 0
                    strSQL = strSQL & ",J104513 =  " & 0
                    strSQL = strSQL & ",J104514 =  " & 0
                    strSQL = strSQL & ",J104515 =  " & 0
                    ' J2001 to J2004 (36 columns) and J2040 (9 columns) are set to empty text, 45
                    ' in all. This mirrors the J1 text columns but with nine per group.
                    strSQL = strSQL & ",J200101 = ''"
                    strSQL = strSQL & ",J200102 = ''"
                    strSQL = strSQL & ",J200103 = ''"
                    strSQL = strSQL & ",J200104 = ''"
                    strSQL = strSQL & ",J200105 = ''"
                    strSQL = strSQL & ",J200106 = ''"
                    strSQL = strSQL & ",J200107 = ''"
                    strSQL = strSQL & ",J200108 = ''"
                    strSQL = strSQL & ",J200109 = ''"
                    strSQL = strSQL & ",J200201 = ''"
                    strSQL = strSQL & ",J200202 = ''"
                    strSQL = strSQL & ",J200203 = ''"
                    strSQL = strSQL & ",J200204 = ''"
                    strSQL = strSQL & ",J200205 = ''"
                    strSQL = strSQL & ",J200206 = ''"
                    strSQL = strSQL & ",J200207 = ''"
                    strSQL = strSQL & ",J200208 = ''"
                    strSQL = strSQL & ",J200209 = ''"
                    strSQL = strSQL & ",J200301 = ''"
                    strSQL = strSQL & ",J200302 = ''"
                    strSQL = strSQL & ",J200303 = ''"
                    strSQL = strSQL & ",J200304 = ''"
                    strSQL = strSQL & ",J200305 = ''"
                    strSQL = strSQL & ",J200306 = ''"
                    strSQL = strSQL & ",J200307 = ''"
                    strSQL = strSQL & ",J200308 = ''"
                    strSQL = strSQL & ",J200309 = ''"
                    strSQL = strSQL & ",J200401 = ''"
                    strSQL = strSQL & ",J200402 = ''"
                    strSQL = strSQL & ",J200403 = ''"
                    strSQL = strSQL & ",J200404 = ''"
                    strSQL = strSQL & ",J200405 = ''"
                    strSQL = strSQL & ",J200406 = ''"
                    strSQL = strSQL & ",J200407 = ''"
                    strSQL = strSQL & ",J200408 = ''"
                    strSQL = strSQL & ",J200409 = ''"
                    strSQL = strSQL & ",J204001 = ''"
                    strSQL = strSQL & ",J204002 = ''"
                    strSQL = strSQL & ",J204003 = ''"
                    strSQL = strSQL & ",J204004 = ''"
                    strSQL = strSQL & ",J204005 = ''"
                    strSQL = strSQL & ",J204006 = ''"
                    strSQL = strSQL & ",J204007 = ''"
                    strSQL = strSQL & ",J204008 = ''"
                    strSQL = strSQL & ",J204009 = ''"
                    ' J2041 and J2044 are zeroed here, nine columns each. J2045 follows after the
                    ' gap, making 27 numeric J2 columns.
                    strSQL = strSQL & ",J204101 =  " & 0
                    strSQL = strSQL & ",J204102 =  " & 0
                    strSQL = strSQL & ",J204103 =  " & 0
                    strSQL = strSQL & ",J204104 =  " & 0
                    strSQL = strSQL & ",J204105 =  " & 0
                    strSQL = strSQL & ",J204106 =  " & 0
                    strSQL = strSQL & ",J204107 =  " & 0
                    strSQL = strSQL & ",J204108 =  " & 0
                    strSQL = strSQL & ",J204109 =  " & 0
                    strSQL = strSQL & ",J204401 =  " & 0
                    strSQL = strSQL & ",J204402 =  " & 0
                    strSQL = strSQL & ",J204403 =  " & 0
                    strSQL = strSQL & ",J204404 =  " & 0
                    strSQL = strSQL & ",J204405 =  " & 0
                    strSQL = strSQL & ",J204406 =  " & 0
                    strSQL = strSQL & ",J204407 =  " & 0
                    strSQL = strSQL & ",J204408 =  " & 0
                    strSQL = strSQL & ",J204409 =  " & 0

                    ' J2045 completes the list. In total 192 columns are written: 120 empty
                    ' strings and 72 zeros, exactly the selected J columns, with the seven key and
                    ' header columns left unchanged.
                    strSQL = strSQL & ",J204501 =  " & 0
                    strSQL = strSQL & ",J204502 =  " & 0
                    strSQL = strSQL & ",J204503 =  " & 0
                    strSQL = strSQL & ",J204504 =  " & 0
                    strSQL = strSQL & ",J204505 =  " & 0
                    strSQL = strSQL & ",J204506 =  " & 0
                    strSQL = strSQL & ",J204507 =  " & 0
                    strSQL = strSQL & ",J204508 =  " & 0
                    strSQL = strSQL & ",J204509 =  " & 0

                    ' PKSEQ comes from the current reader row and is inserted unquoted, so each
                    ' statement targets one row by that key. Example: a row with PKSEQ 42 ends the
                    ' statement with " where PKSEQ = 42;".
                    strSQL += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs as soon as it is built. This function opens no transaction
                    ' of its own, so rows cleared before a failure are not undone here.
                    db.ExecuteSql(strSQL)

                End While

            End If

            ' Reached only after every read row has been updated, or when none matched. It is the
            ' single place where the result becomes True.
            ret = True

        Catch ex As Exception

            ' Rethrows with the function name prefixed to the original message and the original
            ' exception kept as InnerException. Example: a database error "timeout" surfaces as
            ' "J06006更CL1 timeout".
            Throw New Exception("J06006更CL1 " + ex.Message, ex)

        Finally

            ' Runs on both the success and the failure path, so the reader is closed even when an
            ' UPDATE throws partway through the loop. The Nothing check covers the case where
            ' ExecuteSql2 itself failed.
            If dr IsNot Nothing Then dr.Dispose()

        End Try


        ' Only the success path gets here, so the value returned is always True.
        Return ret

    End Function

End Class
