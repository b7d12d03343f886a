' Clears a fixed set of J columns in JISY07011 rows chosen by the current year, the TCD value and
' an HCD selection mode. The single function builds a SELECT from the shared values gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ plus its gikbn1 argument, and runs it through db.ExecuteSql2.
' Then, for each row read, it sends a separate UPDATE through db.ExecuteSql keyed on that row's
' PKSEQ. Each UPDATE writes the row's own NENDO, TCD, HCD, DIV and CHKKEY back, sets some J
' columns to '' and the rest to 0. Option Strict Off lets the Object values from the reader be
' joined into SQL text with & without explicit conversion.
Option Strict Off
Partial Public Class ClsKousin
#Region "介護給付張データの更新"

    ''' <summary>
    ''' データ更新
    ''' </summary>
    ''' <param name="gikbn1">機能区分</param>
    ''' <returns>True False</returns>
    ''' <remarks></remarks>
    Public Function J060113更CL1(ByVal gikbn1 As Integer) As Boolean

        ' Starts as False, but every failure path below rethrows, so a caller receives either True
        ' or an exception.
        J060113更CL1 = False

        ' Declared before the Try and set to Nothing so the Finally block can see it and tell
        ' whether ExecuteSql2 ever returned a reader.
        Dim OdrR As Odbc.OdbcDataReader = Nothing
        ' Reused: it first holds the SELECT, then is overwritten at the start of each loop pass
        ' with that row's UPDATE, so the SELECT text is gone once reading begins.
        Dim strsql As String

        '*表示用データ取得
        strsql = "select "
        ' Every selected column carries a tb1_ alias, and the loop reads PKSEQ, NENDO, TCD, HCD,
        ' DIV and CHKKEY back only through these aliased names. Renaming an alias here requires
        ' changing the matching OdrR.Item key below, otherwise the reader's Item lookup throws at
        ' run time.
        strsql += " tb1.PKSEQ as tb1_PKSEQ"
        strsql += ",tb1.NENDO as tb1_NENDO"
        strsql += ",tb1.TUKI as tb1_TUKI"
        strsql += ",tb1.TCD as tb1_TCD"
        strsql += ",tb1.HCD as tb1_HCD"
        strsql += ",tb1.DIV as tb1_DIV"
        strsql += ",tb1.CHKKEY as tb1_CHKKEY"
        strsql += ",tb1.J100101 as tb1_J100101"
        strsql += ",tb1.J100102 as tb1_J100102"
        strsql += ",tb1.J100103 as tb1_J100103"
        strsql += ",tb1.J100104 as tb1_J100104"
        strsql += ",tb1.J100105 as tb1_J100105"
        strsql += ",tb1.J100106 as tb1_J100106"
        strsql += ",tb1.J100107 as tb1_J100107"
        strsql += ",tb1.J100108 as tb1_J100108"
        strsql += ",tb1.J100109 as tb1_J100109"
        strsql += ",tb1.J100201 as tb1_J100201"
        strsql += ",tb1.J100202 as tb1_J100202"
        strsql += ",tb1.J100203 as tb1_J100203"
        strsql += ",tb1.J100204 as tb1_J100204"
        strsql += ",tb1.J100205 as tb1_J100205"
        strsql += ",tb1.J100206 as tb1_J100206"
        strsql += ",tb1.J100207 as tb1_J100207"
        strsql += ",tb1.J100208 as tb1_J100208"
        strsql += ",tb1.J100209 as tb1_J100209"
        strsql += ",tb1.J100301 as tb1_J100301"
        strsql += ",tb1.J100302 as tb1_J100302"
        strsql += ",tb1.J100303 as tb1_J100303"
        strsql += ",tb1.J100304 as tb1_J100304"
        strsql += ",tb1.J100305 as tb1_J100305"
        strsql += ",tb1.J100306 as tb1_J100306"
        strsql += ",tb1.J100307 as tb1_J100307"
        strsql += ",tb1.J100308 as tb1_J100308"
        strsql += ",tb1.J100309 as tb1_J100309"
        strsql += ",tb1.J100401 as tb1_J100401"
        strsql += ",tb1.J100402 as tb1_J100402"
        strsql += ",tb1.J100403 as tb1_J100403"
        strsql += ",tb1.J100404 as tb1_J100404"
        strsql += ",tb1.J100405 as tb1_J100405"
        strsql += ",tb1.J100406 as tb1_J100406"
        strsql += ",tb1.J100407 as tb1_J100407"
        strsql += ",tb1.J100408 as tb1_J100408"
        strsql += ",tb1.J100409 as tb1_J100409"
        strsql += ",tb1.J104001 as tb1_J104001"
        strsql += ",tb1.J104002 as tb1_J104002"
        strsql += ",tb1.J104003 as tb1_J104003"
        strsql += ",tb1.J104004 as tb1_J104004"
        strsql += ",tb1.J104005 as tb1_J104005"
        strsql += ",tb1.J104006 as tb1_J104006"
        strsql += ",tb1.J104007 as tb1_J104007"
        strsql += ",tb1.J104008 as tb1_J104008"
        strsql += ",tb1.J104009 as tb1_J104009"
        strsql += ",tb1.J104101 as tb1_J104101"
        strsql += ",tb1.J104102 as tb1_J104102"
        strsql += ",tb1.J104103 as tb1_J104103"
        strsql += ",tb1.J104104 as tb1_J104104"
        strsql += ",tb1.J104105 as tb1_J104105"
        strsql += ",tb1.J104106 as tb1_J104106"
        strsql += ",tb1.J104107 as tb1_J104107"
        strsql += ",tb1.J104108 as tb1_J104108"
        strsql += ",tb1.J104109 as tb1_J104109"
        strsql += ",tb1.J104401 as tb1_J104401"
        strsql += ",tb1.J104402 as tb1_J104402"
        strsql += ",tb1.J104403 as tb1_J104403"
        strsql += ",tb1.J104404 as tb1_J104404"
        strsql += ",tb1.J104405 as tb1_J104405"
        strsql += ",tb1.J104406 as tb1_J104406"
        strsql += ",tb1.J104407 as tb1_J104407"
        strsql += ",tb1.J104408 as tb1_J104408"
        strsql += ",tb1.J104409 as tb1_J104409"
        strsql += ",tb1.J104501 as tb1_J104501"
        strsql += ",tb1.J104502 as tb1_J104502"
        strsql += ",tb1.J104503 as tb1_J104503"
        strsql += ",tb1.J104504 as tb1_J104504"
        strsql += ",tb1.J104505 as tb1_J104505"
        strsql += ",tb1.J104506 as tb1_J104506"
        strsql += ",tb1.J104507 as tb1_J104507"
        strsql += ",tb1.J104508 as tb1_J104508"
        strsql += ",tb1.J104509 as tb1_J104509"
        strsql += ",tb1.J134101 as tb1_J134101"
        strsql += ",tb1.J134102 as tb1_J134102"
        strsql += ",tb1.J134103 as tb1_J134103"
        strsql += ",tb1.J134104 as tb1_J134104"
        strsql += ",tb1.J134105 as tb1_J134105"
        strsql += ",tb1.J134106 as tb1_J134106"
        strsql += ",tb1.J134107 as tb1_J134107"
        strsql += ",tb1.J134108 as tb1_J134108"
        strsql += ",tb1.J134109 as tb1_J134109"
        strsql += ",tb1.J134501 as tb1_J134501"
        strsql += ",tb1.J134502 as tb1_J134502"
        strsql += ",tb1.J134503 as tb1_J134503"
        strsql += ",tb1.J134504 as tb1_J134504"
        strsql += ",tb1.J134505 as tb1_J134505"
        strsql += ",tb1.J134506 as tb1_J134506"
        strsql += ",tb1.J134507 as tb1_J134507"
        strsql += ",tb1.J134508 as tb1_J134508"
        strsql += ",tb1.J134509 as tb1_J134509"
        strsql += ",tb1.J164101 as tb1_J164101"
        strsql += ",tb1.J164102 as tb1_J164102"
        strsql += ",tb1.J164103 as tb1_J164103"
        strsql += ",tb1.J164104 as tb1_J164104"
        strsql += ",tb1.J164105 as tb1_J164105"
        strsql += ",tb1.J164106 as tb1_J164106"
        strsql += ",tb1.J164107 as tb1_J164107"
        strsql += ",tb1.J164108 as tb1_J164108"
        strsql += ",tb1.J164109 as tb1_J164109"
        strsql += ",tb1.J164501 as tb1_J164501"
        strsql += ",tb1.J164502 as tb1_J164502"
        strsql += ",tb1.J164503 as tb1_J164503"
        strsql += ",tb1.J164504 as tb1_J164504"
        strsql += ",tb1.J164505 as tb1_J164505"
        strsql += ",tb1.J164506 as tb1_J164506"
        strsql += ",tb1.J164507 as tb1_J164507"
        strsql += ",tb1.J164508 as tb1_J164508"
        strsql += ",tb1.J164509 as tb1_J164509"
        strsql += ",tb1.J200101 as tb1_J200101"
        strsql += ",tb1.J200102 as tb1_J200102"
        strsql += ",tb1.J200103 as tb1_J200103"
        strsql += ",tb1.J200104 as tb1_J200104"
        strsql += ",tb1.J200105 as tb1_J200105"
        strsql += ",tb1.J200106 as tb1_J200106"
        strsql += ",tb1.J200107 as tb1_J200107"
        strsql += ",tb1.J200108 as tb1_J200108"
        strsql += ",tb1.J200109 as tb1_J200109"
        strsql += ",tb1.J200201 as tb1_J200201"
        strsql += ",tb1.J200202 as tb1_J200202"
        strsql += ",tb1.J200203 as tb1_J200203"
        strsql += ",tb1.J200204 as tb1_J200204"
        strsql += ",tb1.J200205 as tb1_J200205"
        strsql += ",tb1.J200206 as tb1_J200206"
        strsql += ",tb1.J200207 as tb1_J200207"
        strsql += ",tb1.J200208 as tb1_J200208"
        strsql += ",tb1.J200209 as tb1_J200209"
        strsql += ",tb1.J200301 as tb1_J200301"
        strsql += ",tb1.J200302 as tb1_J200302"
        strsql += ",tb1.J200303 as tb1_J200303"
        strsql += ",tb1.J200304 as tb1_J200304"
        strsql += ",tb1.J200305 as tb1_J200305"
        strsql += ",tb1.J200306 as tb1_J200306"
        strsql += ",tb1.J200307 as tb1_J200307"
        strsql += ",tb1.J200308 as tb1_J200308"
        strsql += ",tb1.J200309 as tb1_J200309"
        strsql += ",tb1.J200401 as tb1_J200401"
        strsql += ",tb1.J200402 as tb1_J200402"
        strsql += ",tb1.J200403 as tb1_J200403"
        strsql += ",tb1.J200404 as tb1_J200404"
        strsql += ",tb1.J200405 as tb1_J200405"
        strsql += ",tb1.J200406 as tb1_J200406"
        strsql += ",tb1.J200407 as tb1_J200407"
        strsql += ",tb1.J200408 as tb1_J200408"
        strsql += ",tb1.J200409 as tb1_J200409"
        strsql += ",tb1.J204001 as tb1_J204001"
        strsql += ",tb1.J204002 as tb1_J204002"
        strsql += ",tb1.J204003 as tb1_J204003"
        strsql += ",tb1.J204004 as tb1_J204004"
        strsql += ",tb1.J204005 as tb1_J204005"
        strsql += ",tb1.J204006 as tb1_J204006"
        strsql += ",tb1.J204007 as tb1_J204007"
        strsql += ",tb1.J204008 as tb1_J204008"
        strsql += ",tb1.J204009 as tb1_J204009"
        strsql += ",tb1.J204101 as tb1_J204101"
        strsql += ",tb1.J204102 as tb1_J204102"
        strsql += ",tb1.J204103 as tb1_J204103"
        strsql += ",tb1.J204104 as tb1_J204104"
        strsql += ",tb1.J204105 as tb1_J204105"
        strsql += ",tb1.J204106 as tb1_J204106"
        strsql += ",tb1.J204107 as tb1_J204107"
        strsql += ",tb1.J204108 as tb1_J204108"
        strsql += ",tb1.J204109 as tb1_J204109"
        strsql += ",tb1.J204401 as tb1_J204401"
        strsql += ",tb1.J204402 as tb1_J204402"
        strsql += ",tb1.J204403 as tb1_J204403"
        strsql += ",tb1.J204404 as tb1_J204404"
        strsql += ",tb1.J204405 as tb1_J204405"
        strsql += ",tb1.J204406 as tb1_J204406"
        strsql += ",tb1.J204407 as tb1_J204407"
        strsql += ",tb1.J204408 as tb1_J204408"
        strsql += ",tb1.J204409 as tb1_J204409"
        strsql += ",tb1.J204501 as tb1_J204501"
        strsql += ",tb1.J204502 as tb1_J204502"
        strsql += ",tb1.J204503 as tb1_J204503"
        strsql += ",tb1.J204504 as tb1_J204504"
        strsql += ",tb1.J204505 as tb1_J204505"
        strsql += ",tb1.J204506 as tb1_J204506"
        strsql += ",tb1.J204507 as tb1_J204507"
        strsql += ",tb1.J204508 as tb1_J204508"
        strsql += ",tb1.J204509 as tb1_J204509"
        strsql += ",tb1.J234101 as tb1_J234101"
        strsql += ",tb1.J234102 as tb1_J234102"
        strsql += ",tb1.J234103 as tb1_J234103"
        strsql += ",tb1.J234104 as tb1_J234104"
        strsql += ",tb1.J234105 as tb1_J234105"
        strsql += ",tb1.J234106 as tb1_J234106"
        strsql += ",tb1.J234107 as tb1_J234107"
        strsql += ",tb1.J234108 as tb1_J234108"
        strsql += ",tb1.J234109 as tb1_J234109"
        strsql += ",tb1.J234501 as tb1_J234501"
        strsql += ",tb1.J234502 as tb1_J234502"
        strsql += ",tb1.J234503 as tb1_J234503"
        strsql += ",tb1.J234504 as tb1_J234504"
        strsql += ",tb1.J234505 as tb1_J234505"
        strsql += ",tb1.J234506 as tb1_J234506"
        strsql += ",tb1.J234507 as tb1_J234507"
        strsql += ",tb1.J234508 as tb1_J234508"
        strsql += ",tb1.J234509 as tb1_J234509"
        strsql += ",tb1.J264101 as tb1_J264101"
        strsql += ",tb1.J264102 as tb1_J264102"
        strsql += ",tb1.J264103 as tb1_J264103"
        strsql += ",tb1.J264104 as tb1_J264104"
        strsql += ",tb1.J264105 as tb1_J264105"
        strsql += ",tb1.J264106 as tb1_J264106"
        strsql += ",tb1.J264107 as tb1_J264107"
        strsql += ",tb1.J264108 as tb1_J264108"
        strsql += ",tb1.J264109 as tb1_J264109"
        strsql += ",tb1.J264501 as tb1_J264501"
        strsql += ",tb1.J264502 as tb1_J264502"
        strsql += ",tb1.J264503 as tb1_J264503"
        strsql += ",tb1.J264504 as tb1_J264504"
        strsql += ",tb1.J264505 as tb1_J264505"
        strsql += ",tb1.J264506 as tb1_J264506"
        strsql += ",tb1.J264507 as tb1_J264507"
        strsql += ",tb1.J264508 as tb1_J264508"
        strsql += ",tb1.J264509 as tb1_J264509"
        ' Reads from JISY07011. The filter appended next keeps rows where NENDO equals gﾈﾝﾄﾞ
        ' (compared as quoted text with single quotes doubled), TCD equals gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, HCD is
        ' between 300 and 887 inclusive, and DIV equals 09. A gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ outside 300–887
        ' therefore matches nothing when gikbn1 is 0. For gikbn1 = 1, a row with no 保険者マスタ entry
        ' for its TCD and HCD gets NULL from the subquery; that never equals 1, so the row is
        ' skipped.
        strsql += " from JISY07011 as tb1"

        '条件（パラメータ）
        strsql += "  where tb1.NENDO =  '" & Replace(CStr(gﾈﾝﾄﾞ), "'", "''") & "' " _
                & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                & "  and   " & gikbn1.ToString & " = 0)" _
                & " or ( (select SEL from 保険者マスタ" _
                & " where  TCD = tb1.TCD " _
                & " and  HCD = tb1.HCD)" _
                & "  = 1 " _
                & " and   " & gikbn1.ToString & "= 1))" _
                & "  and  tb1.HCD between 300 and 887 " _
                & "  and  tb1.DIV = 09 "

        ' gikbn1 is pasted into the WHERE clause as a literal, so it acts as a switch. With gikbn1
        ' = 0 the test reads (HCD = 301 and 0 = 0) or (... and 0= 1) for a gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ of 301,
        ' keeping only HCD 301. With gikbn1 = 1 the first branch is false, and a row stays only if
        ' its 保険者マスタ SEL is 1. Any other value makes both branches false: nothing is read, nothing
        ' is updated, and the function still returns True.
        Try
            ' ExecuteSql2 returns an open reader whose rows are consumed while each UPDATE runs
            ' through db.ExecuteSql, so the update for one row is issued before the next row is
            ' read.
            OdrR = db.ExecuteSql2(strsql)

            '*取得データあり*
            If OdrR.HasRows = True Then
                ' Each pass builds and runs exactly one UPDATE for the current row. With no
                ' matching rows the If is skipped and the function goes straight to setting its
                ' True result.
                Do While OdrR.Read = True

                    'SQL文作成
                    '※クラス毎の処理クラスでSQL文が未作成であればここで初期化※
                    strsql = ("UPDATE JISY07011 SET ")
                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from the same row, so they keep their contents; only the J columns listed
                    ' after them change. NENDO is quoted with doubled single quotes, the same way
                    ' the SELECT filter compares it.
                    strsql += " NENDO =  '" & Replace(OdrR.Item("tb1_NENDO").ToString, "'", "''") & "'"
                    ' TCD, HCD and DIV are joined unquoted straight from the reader's Object
                    ' values, so they enter the SQL as literals in whatever text form those values
                    ' convert to.
                    strsql += ",TCD =  " & OdrR.Item("tb1_TCD")
                    strsql += ",HCD =  " & OdrR.Item("tb1_HCD")
                    strsql += ",DIV =  " & OdrR.Item("tb1_DIV")
                    ' CHKKEY is re-quoted like NENDO, so a single quote inside the stored value is
                    ' doubled and reaches the table unchanged.
                    strsql += ",CHKKEY =  '" & Replace(OdrR.Item("tb1_CHKKEY").ToString, "'", "''") & "'"

                    ' Each column of the J1001, J1002, J1003, J1004 and J1040 families (suffixes
                    ' 01–09, nine per family) is set to the literal '', so the SQL carries two
                    ' single quotes and not NULL.
                    strsql += ",J100101 =  ''"
                    strsql += ",J100102 =  ''"
                    strsql += ",J100103 =  ''"
                    strsql += ",J100104 =  ''"
                    strsql += ",J100105 =  ''"
                    strsql += ",J100106 =  ''"
                    strsql += ",J100107 =  ''"
                    strsql += ",J100108 =  ''"
                    strsql += ",J100109 =  ''"
                    strsql += ",J100201 =  ''"
                    strsql += ",J100202 =  ''"
                    strsql += ",J100203 =  ''"
                    strsql += ",J100204 =  ''"
                    strsql += ",J100205 =  ''"
                    strsql += ",J100206 =  ''"
                    strsql += ",J100207 =  ''"
                    strsql += ",J100208 =  ''"
                    strsql += ",J100209 =  ''"
                    strsql += ",J100301 =  ''"
                    strsql += ",J100302 =  ''"
                    strsql += ",J100303 =  ''"
                    strsql += ",J100304 =  ''"
                    strsql += ",J100305 =  ''"
                    strsql += ",J100306 =  ''"
                    strsql += ",J100307 =  ''"
                    strsql += ",J100308 =  ''"
                    strsql += ",J100309 =  ''"
                    strsql += ",J100401 =  ''"
                    strsql += ",J100402 =  ''"
                    strsql += ",J100403 =  ''"
                    strsql += ",J100404 =  ''"
                    strsql += ",J100405 =  ''"
                    strsql += ",J100406 =  ''"
                    strsql += ",J100407 =  ''"
                    strsql += ",J100408 =  ''"
                    strsql += ",J100409 =  ''"
                    strsql += ",J104001 =  ''"
                    strsql += ",J104002 =  ''"
                    strsql += ",J104003 =  ''"
                    strsql += ",J104004 =  ''"
                    strsql += ",J104005 =  ''"
                    strsql += ",J104006 =  ''"
                    strsql += ",J104007 =  ''"
                    strsql += ",J104008 =  ''"
                    strsql += ",J104009 =  ''"
                    ' From here the J1041, J1044, J1045, J1341, J1345, J1641 and J1645 families,
                    ' nine columns each, are set to 0. The & 0 appends the digit to the text,
                    ' producing for example ",J104101 =  0".
                    strsql += ",J104101 =  " & 0
                    strsql += ",J104102 =  " & 0
                    strsql += ",J104103 =  " & 0
                    strsql += ",J104104 =  " & 0
                    strsql += ",J104105 =  " & 0
                    strsql += ",J104106 =  " & 0
                    strsql += ",J104107 =  " & 0
                    strsql += ",J104108 =  " & 0
                    strsql += ",J104109 =  " & 0
                    strsql += ",J104401 =  " & 0
                    strsql += ",J104402 =  " & 0
                    strsql += ",J104403 =  " & 0
                    strsql += ",J104404 =  " & 0
                    strsql += ",J104405 =  " & 0
                    strsql += ",J104406 =  " & 0
                    strsql += ",J104407 =  " & 0
                    strsql += ",J104408 =  " & 0
                    strsql += ",J104409 =  " & 0
                    strsql += ",J104501 =  " & 0
                    strsql += ",J104502 =  " & 0
                    strsql += ",J104503 =  " & 0
                    strsql += ",J104504 =  " & 0
                    strsql += ",J104505 =  " & 0
                    strsql += ",J104506 =  " & 0
                    strsql += ",J104507 =  " & 0
                    strsql += ",J104508 =  " & 0
                    strsql += ",J104509 =  " & 0
                    strsql += ",J134101 =  " & 0
                    strsql += ",J134102 =  " & 0
                    strsql += ",J134103 =  " & 0
                    strsql += ",J134104 =  " & 0
                    strsql += ",J134105 =  " & 0
                    strsql += ",J134106 =  " & 0
                    strsql += ",J134107 =  " & 0
                    strsql += ",J134108 =  " & 0
                    strsql += ",J134109 =  " & 0
                    strsql += ",J134501 =  " & 0
                    strsql += ",J134502 =  " & 0
                    strsql += ",J134503 =  " & 0
                    strsql += ",J134504 =  " & 0
                    strsql += ",J134505 =  " & 0
                    strsql += ",J134506 =  " & 0
                    strsql += ",J134507 =  " & 0
                    strsql += ",J134508 =  " & 0
                    strsql += ",J134509 =  " & 0
                    strsql += ",J164101 =  " & 0
                    strsql += ",J164102 =  " & 0
                    strsql += ",J164103 =  " & 0
                    strsql += ",J164104 =  " & 0
                    strsql += ",J164105 =  " & 0
                    strsql += ",J164106 =  " & 0
                    strsql += ",J164107 =  " & 0
                    strsql += ",J164108 =  " & 0
                    strsql += ",J164109 =  " & 0
                    strsql += ",J164501 =  " & 0
                    strsql += ",J164502 =  " & 0
                    strsql += ",J164503 =  " & 0
                    strsql += ",J164504 =  " & 0
                    strsql += ",J164505 =  " & 0
                    strsql += ",J164506 =  " & 0
                    strsql += ",J164507 =  " & 0
                    strsql += ",J164508 =  " & 0
                    strsql += ",J164509 =  " & 0

                    ' Mirrors the J1 side: the J2001–J2004 and J2040 families get '', and the
                    ' J2041, J2044, J2045, J2341, J2345, J2641 and J2645 families get 0. The
                    ' text-versus-zero split is the same as for the J1 columns.
                    strsql += ",J200101 =  ''"
                    strsql += ",J200102 =  ''"
                    strsql += ",J200103 =  ''"
                    strsql += ",J200104 =  ''"
                    strsql += ",J200105 =  ''"
                    strsql += ",J200106 =  ''"
                    strsql += ",J200107 =  ''"
                    strsql += ",J200108 =  ''"
                    strsql += ",J200109 =  ''"
                    strsql += ",J200201 =  ''"
                    strsql += ",J200202 =  ''"
                    strsql += ",J200203 =  ''"
                    strsql += ",J200204 =  ''"
                    strsql += ",J200205 =  ''"
                    strsql += ",J200206 =  ''"
                    strsql += ",J200207 =  ''"
                    strsql += ",J200208 =  ''"
                    strsql += ",J200209 =  ''"


                    ' Continues the '' assignments for the J2003 and J2004 families. Every item
                    ' after NENDO begins with its own comma, so lines can be added or removed here
                    ' without breaking the separators, as long as the first item after SET stays
                    ' without one.
                    strsql += ",J200301 =  ''"
                    strsql += ",J200302 =  ''"
                    strsql += ",J200303 =  ''"
                    strsql += ",J200304 =  ''"
                    strsql += ",J200305 =  ''"
                    strsql += ",J200306 =  ''"
                    strsql += ",J200307 =  ''"
                    strsql += ",J200308 =  ''"
                    strsql += ",J200309 =  ''"
                    strsql += ",J200401 =  ''"
                    strsql += ",J200402 =  ''"
                    strsql += ",J200403 =  ''"
                    strsql += ",J200404 =  ''"
                    strsql += ",J200405 =  ''"
                    strsql += ",J200406 =  ''"
                    strsql += ",J200407 =  ''"
                    strsql += ",J200408 =  ''"
                    strsql += ",J200409 =  ''"
                    strsql += ",J204001 =  ''"
                    strsql += ",J204002 =  ''"
                    strsql += ",J204003 =  ''"
                    strsql += ",J204004 =  ''"
                    strsql += ",J204005 =  ''"
                    strsql += ",J204006 =  ''"
                    strsql += ",J204007 =  ''"
                    strsql += ",J204008 =  ''"
                    strsql += ",J204009 =  ''"
                    ' The J2041, J2044 and J2045 families are reset to 0, matching their J1
                    ' counterparts.
                    strsql += ",J204101 =  " & 0
                    strsql += ",J204102 =  " & 0
                    strsql += ",J204103 =  " & 0
                    strsql += ",J204104 =  " & 0
                    strsql += ",J204105 =  " & 0
                    strsql += ",J204106 =  " & 0
                    strsql += ",J204107 =  " & 0
                    strsql += ",J204108 =  " & 0
                    strsql += ",J204109 =  " & 0
                    strsql += ",J204401 =  " & 0
                    strsql += ",J204402 =  " & 0
                    strsql += ",J204403 =  " & 0
                    strsql += ",J204404 =  " & 0
                    strsql += ",J204405 =  " & 0
                    strsql += ",J204406 =  " & 0
                    strsql += ",J204407 =  " & 0
                    strsql += ",J204408 =  " & 0
                    strsql += ",J204409 =  " & 0
                    strsql += ",J204501 =  " & 0
                    strsql += ",J204502 =  " & 0
                    strsql += ",J204503 =  " & 0
                    strsql += ",J204504 =  " & 0
                    strsql += ",J204505 =  " & 0
                    strsql += ",J204506 =  " & 0
                    strsql += ",J204507 =  " & 0
                    strsql += ",J204508 =  " & 0
                    strsql += ",J204509 =  " & 0

                    ' The J2341, J2345, J2641 and J2645 families are reset to 0. The last of these
                    ' is the final SET item, and the WHERE clause follows directly after it.
                    strsql += ",J234101 =  " & 0
                    strsql += ",J234102 =  " & 0
                    strsql += ",J234103 =  " & 0
                    strsql += ",J234104 =  " & 0
                    strsql += ",J234105 =  " & 0
                    strsql += ",J234106 =  " & 0
                    strsql += ",J234107 =  " & 0
                    strsql += ",J234108 =  " & 0
                    strsql += ",J234109 =  " & 0
                    strsql += ",J234501 =  " & 0
                    strsql += ",J234502 =  " & 0
                    strsql += ",J234503 =  " & 0
                    strsql += ",J234504 =  " & 0
                    strsql += ",J234505 =  " & 0
                    strsql += ",J234506 =  " & 0
                    strsql += ",J234507 =  " & 0
                    strsql += ",J234508 =  " & 0
                    strsql += ",J234509 =  " & 0
                    strsql += ",J264101 =  " & 0
                    strsql += ",J264102 =  " & 0
                    strsql += ",J264103 =  " & 0
                    strsql += ",J264104 =  " & 0
                    strsql += ",J264105 =  " & 0
                    strsql += ",J264106 =  " & 0
                    strsql += ",J264107 =  " & 0
                    strsql += ",J264108 =  " & 0
                    strsql += ",J264109 =  " & 0
                    strsql += ",J264501 =  " & 0
                    strsql += ",J264502 =  " & 0
                    strsql += ",J264503 =  " & 0
                    strsql += ",J264504 =  " & 0
                    strsql += ",J264505 =  " & 0
                    strsql += ",J264506 =  " & 0
                    strsql += ",J264507 =  " & 0
                    strsql += ",J264508 =  " & 0
                    strsql += ",J264509 =  " & 0

                    ' The current row's PKSEQ, joined unquoted as a numeric literal, restricts the
                    ' UPDATE to rows sharing that key. The trailing semicolon closes the single
                    ' statement.
                    strsql += " where PKSEQ = " & OdrR.Item("tb1_PKSEQ") & ";"

                    ' Each UPDATE runs immediately, one statement per row. An exception from any
                    ' of them ends the loop, so rows already updated stay updated, later rows are
                    ' not reached, and nothing in this function undoes the earlier statements.
                    db.ExecuteSql(strsql)

                Loop
            End If

            ' Reached only after every selected row has been updated, or when none matched; this
            ' is the only place the result becomes True.
            J060113更CL1 = True
        Catch ex As Exception
            ' A failure from the SELECT, a reader access or an UPDATE is rethrown with the
            ' function name prefixed to the message. The original exception is kept as
            ' InnerException so its stack trace remains available to the caller.
            Throw New Exception("J060113更CL1 " + ex.Message, ex)
        Finally
            ' Disposes the reader whether the loop finished or threw. The Nothing check covers the
            ' case where ExecuteSql2 failed before OdrR was assigned.
            If OdrR IsNot Nothing Then
                OdrR.Dispose()
            End If
        End Try

    End Function

#End Region

End Class
