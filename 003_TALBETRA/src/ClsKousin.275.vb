' Two passes rewrite the detail columns of JISY07011 rows with DIV 5 for the current year and
' prefecture. Each pass picks either the current insurer alone or every insurer in the prefecture
' flagged SEL = 1 in 保険者マスタ, depending on gikbn1. Each pass opens a reader on a SELECT, then
' builds one UPDATE keyed on PKSEQ for each row and sends it through db.ExecuteSql while the
' reader is still open. J060121更22 resets every column set with suffixes 01 to 07, blanking text
' and zeroing numbers, while J060121更23 fills only the suffix named by each matching JISY07WK
' row's DIV and derives amounts from a rounded per-person value. Both read the globals gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, return True once every row is processed, and rethrow any
' failure prefixed with their own name.
Option Strict Off
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.Odbc

Partial Public Class ClsKousin


    '--------------------------------------------------------------------------------
    '   説明     更新処理 国報酬明細更新SQL作成
    '   備考     20060301 (J0601)から抽出
    '--------------------------------------------------------------------------------
    Public Function J060121更22(gikbn1 As Integer) As Boolean
        ' Works row by row. Only PKSEQ, NENDO, TCD, HCD, DIV and CHKKEY are taken from each row,
        ' and the J columns are overwritten whatever they held before.
        Dim tb1 As OdbcDataReader = Nothing
        ' ret becomes True only after the loop finishes. A failure is rethrown rather than
        ' returned as False.
        Dim ret As Boolean = False

        Dim S100ss As String = ""

        Dim sql As String = ""

        '国保険者履歴、国被保険者履歴、国資格情報、国受診都道府県（国医療機関マスタ）、の整合性チェック時のWORKA/→JISY07011
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & " from JISY07011 as tb1"
        ' NENDO is compared as quoted text, while TCD, HCD and DIV are compared as bare numbers,
        ' so DIV = 05 matches the value 5. gikbn1 is pasted in as a literal, so the database
        ' evaluates conditions such as "0 = 0". With gikbn1 = 0, only rows whose HCD equals
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualify. With gikbn1 = 1, every HCD in the prefecture whose 保険者マスタ SEL is 1
        ' qualifies, and an insurer with no master row yields null and is excluded. Any other
        ' value makes both branches false, so nothing is updated and True is still returned.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" & "  and  tb1.DIV = 05 "

        Try
            tb1 = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped and no UPDATE is issued.
            If tb1.HasRows = True Then
                While tb1.Read()

                    S100ss = "UPDATE JISY07011 SET "
                    ' The key columns are set back to the values just read, so only the J columns
                    ' actually change in the row chosen by PKSEQ.
                    S100ss += " NENDO =  '" & tb1!tb1_NENDO & "'"
                    S100ss += ",TCD =  " & tb1!tb1_TCD
                    S100ss += ",HCD =  " & tb1!tb1_HCD
                    S100ss += ",DIV =  " & tb1!tb1_DIV
                    S100ss += ",CHKKEY =  '" & tb1!tb1_CHKKEY & "'"
                    ' The text columns J2001xx to J2004xx and J2040xx are emptied for each suffix
                    ' 01 to 07.
                    S100ss += ",J200101 =  ''"
                    S100ss += ",J200102 =  ''"
                    S100ss += ",J200103 =  ''"
                    S100ss += ",J200104 =  ''"
                    S100ss += ",J200105 =  ''"
                    S100ss += ",J200106 =  ''"
                    S100ss += ",J200107 =  ''"
                    S100ss += ",J200201 =  ''"
                    S100ss += ",J200202 =  ''"
                    S100ss += ",J200203 =  ''"
                    S100ss += ",J200204 =  ''"
                    S100ss += ",J200205 =  ''"
                    S100ss += ",J200206 =  ''"
                    S100ss += ",J200207 =  ''"
                    S100ss += ",J200301 =  ''"
                    S100ss += ",J200302 =  ''"
                    S100ss += ",J200303 =  ''"
                    S100ss += ",J200304 =  ''"
                    S100ss += ",J200305 =  ''"
                    S100ss += ",J200306 =  ''"
                    S100ss += ",J200307 =  ''"
                    S100ss += ",J200401 =  ''"
                    S100ss += ",J200402 =  ''"
                    S100ss += ",J200403 =  ''"
                    S100ss += ",J200404 =  ''"
                    S100ss += ",J200405 =  ''"
                    S100ss += ",J200406 =  ''"
                    S100ss += ",J200407 =  ''"
                    S100ss += ",J204001 =  ''"
                    S100ss += ",J204002 =  ''"
                    S100ss += ",J204003 =  ''"
                    S100ss += ",J204004 =  ''"
                    S100ss += ",J204005 =  ''"
                    S100ss += ",J204006 =  ''"
                    S100ss += ",J204007 =  ''"
                    ' From here the numeric columns are zeroed for each suffix: J2041, J2044 and
                    ' J2045, then J2341, J2345, J2641 and J2645. Concatenating 0 writes the bare
                    ' literal 0 into the statement.
                    S100ss += ",J204101 =  " & 0 & ""
                    S100ss += ",J204102 =  " & 0 & ""
                    S100ss += ",J204103 =  " & 0 & ""
                    S100ss += ",J204104 =  " & 0 & ""
                    S100ss += ",J204105 =  " & 0 & ""
                    S100ss += ",J204106 =  " & 0 & ""
                    S100ss += ",J204107 =  " & 0 & ""
                    S100ss += ",J204401 =  " & 0 & ""
                    S100ss += ",J204402 =  " & 0 & ""
                    S100ss += ",J204403 =  " & 0 & ""
                    S100ss += ",J204404 =  " & 0 & ""
                    S100ss += ",J204405 =  " & 0 & ""
                    S100ss += ",J204406 =  " & 0 & ""
                    S100ss += ",J204407 =  " & 0 & ""
                    S100ss += ",J204501 =  " & 0 & ""
                    S100ss += ",J204502 =  " & 0 & ""
                    S100ss += ",J204503 =  " & 0 & ""
                    S100ss += ",J204504 =  " & 0 & ""
                    S100ss += ",J204505 =  " & 0 & ""
                    S100ss += ",J204506 =  " & 0 & ""
                    S100ss += ",J204507 =  " & 0 & ""

                    S100ss += ",J234101 =  " & 0 & ""
                    S100ss += ",J234102 =  " & 0 & ""
                    S100ss += ",J234103 =  " & 0 & ""
                    S100ss += ",J234104 =  " & 0 & ""
                    S100ss += ",J234105 =  " & 0 & ""
                    S100ss += ",J234106 =  " & 0 & ""
                    S100ss += ",J234107 =  " & 0 & ""
                    S100ss += ",J234501 =  " & 0 & ""
                    S100ss += ",J234502 =  " & 0 & ""
                    S100ss += ",J234503 =  " & 0 & ""
                    S100ss += ",J234504 =  " & 0 & ""
                    S100ss += ",J234505 =  " & 0 & ""
                    S100ss += ",J234506 =  " & 0 & ""
                    S100ss += ",J234507 =  " & 0 & ""

                    S100ss += ",J264101 =  " & 0 & ""
                    S100ss += ",J264102 =  " & 0 & ""
                    S100ss += ",J264103 =  " & 0 & ""
                    S100ss += ",J264104 =  " & 0 & ""
                    S100ss += ",J264105 =  " & 0 & ""
                    S100ss += ",J264106 =  " & 0 & ""
                    S100ss += ",J264107 =  " & 0 & ""
                    S100ss += ",J264501 =  " & 0 & ""
                    S100ss += ",J264502 =  " & 0 & ""
                    S100ss += ",J264503 =  " & 0 & ""
                    S100ss += ",J264504 =  " & 0 & ""
                    S100ss += ",J264505 =  " & 0 & ""
                    S100ss += ",J264506 =  " & 0 & ""
                    S100ss += ",J264507 =  " & 0 & ""

                    ' PKSEQ from the current row identifies the single record to overwrite.
                    S100ss += " where PKSEQ = " & tb1!tb1_PKSEQ & ";"

                    ' Each row gets its own statement, executed while the reader over the same
                    ' table is still open.
                    db.ExecuteSql(S100ss)
                End While
            End If
            ret = True
        Catch ex As System.Exception
            ' The method name is prefixed to the message so the caller can tell which pass failed,
            ' and the original exception is kept as the inner exception.
            Throw New System.Exception("J060121更22 " & ex.Message, ex)
        Finally
            ' The reader is disposed on success and on failure. The Nothing check covers
            ' ExecuteSql2 throwing before tb1 is assigned.
            If tb1 IsNot Nothing Then tb1.Dispose()
        End Try

        Return ret
    End Function

    '--------------------------------------------------------------------------------
    '   説明     更新処理 国点検対象者レセ電更新SQL作成
    '   備考     20060301 (J0601)から抽出
    '--------------------------------------------------------------------------------
    Public Function J060121更23(gikbn1 As Integer) As Boolean
        ' The query joins each DIV-5 row to every JISY07WK row with the same NENDO, TCD and HCD
        ' and a DIV of at most 7. Each joined row writes one column set, whose suffix is that work
        ' row's DIV. A record joined to several work rows is therefore updated once per work row,
        ' each time touching a different suffix. Suffixes with no work row keep their previous
        ' values, which are empty or 0 if J060121更22 ran first.
        Dim tb1 As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        Dim S110ss As String = ""

        Dim sql As String = ""

        '国点検対象連絡、国資格情報、国医療機関マスタの整合性チェック時のWORKA/→JISY07011
        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        ' From the work table, DIV selects the column suffix. J0001 to J0004 and J0040 are copied
        ' as text, and J0041, J0044, J0341 and J0641 feed the numeric columns.
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0001 as tb2_J0001"
        sql = sql & ",tb2.J0002 as tb2_J0002"
        sql = sql & ",tb2.J0003 as tb2_J0003"
        sql = sql & ",tb2.J0004 as tb2_J0004"
        sql = sql & ",tb2.J0040 as tb2_J0040"
        sql = sql & ",tb2.J0041 as tb2_J0041"
        sql = sql & ",tb2.J0044 as tb2_J0044"
        sql = sql & ",tb2.J0341 as tb2_J0341"
        sql = sql & ",tb2.J0641 as tb2_J0641"
        sql = sql & " from JISY07011 as tb1"
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The selection is the same as in J060121更22, with the join conditions repeated. tb2.DIV
        ' <= 7 caps the suffix at 07, the highest suffix in the JISY07011 column set.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " & "  " & gikbn1.ToString & " = 0)" & " or " & "( (select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " & "  " & gikbn1.ToString & "= 1))" & " and  tb1.NENDO = tb2.NENDO " & " and " & " tb1.TCD = tb2.TCD " & " and " & " tb1.HCD = tb2.HCD " & " and  tb2.DIV <= 7 " & " and  tb1.DIV = 05"
        Try
            tb1 = db.ExecuteSql2(sql)
            If tb1.HasRows = True Then
                While tb1.Read()
                    ' These are declared inside the loop but assigned afresh for every row before
                    ' use.
                    Dim J2041 As Decimal '点検対象者数
                    Dim J2044 As Decimal '1人当り点検額（円）
                    Dim J2341 As Decimal '再審査
                    Dim J2641 As Decimal 'その他

                    ' These values are converted straight to Decimal under Option Strict Off, so a
                    ' null in the work table raises an exception, which the Catch rethrows with
                    ' the method name. The text columns below avoid this by appending an empty
                    ' string.
                    J2041 = tb1!tb2_J0041
                    ' The unit value passes through cm.Round with 4 and 0 first. All three amounts
                    ' below multiply this rounded value, not the raw J0044.
                    J2044 = cm.Round(tb1!tb2_J0044, 4, 0)
                    J2341 = tb1!tb2_J0341
                    J2641 = tb1!tb2_J0641

                    S110ss = "UPDATE JISY07011 SET "
                    S110ss += " NENDO =  '" & tb1!tb1_NENDO & "'"
                    S110ss += ",TCD =  " & tb1!tb1_TCD
                    S110ss += ",HCD =  " & tb1!tb1_HCD
                    S110ss += ",DIV =  " & tb1!tb1_DIV
                    S110ss += ",CHKKEY =  '" & tb1!tb1_CHKKEY & "'"

                    Dim J As Integer
                    ' Formatting J with "d2" gives a two-digit suffix. For example, DIV 3 becomes
                    ' "03", so J2001 becomes J200103 and J2045 becomes J204503.
                    J = tb1!tb2_DIV

                    ' Appending an empty string turns a null into empty text. Replace doubles each
                    ' single quote so the value stays inside the SQL literal: a value ab'c is
                    ' written as 'ab''c'.
                    S110ss += ",J2001" & J.ToString("d2") & "='" & Replace(tb1!tb2_J0001 & "", "'", "''") & "'"
                    S110ss += ",J2002" & J.ToString("d2") & "='" & Replace(tb1!tb2_J0002 & "", "'", "''") & "'"
                    S110ss += ",J2003" & J.ToString("d2") & "='" & Replace(tb1!tb2_J0003 & "", "'", "''") & "'"
                    S110ss += ",J2004" & J.ToString("d2") & "='" & Replace(tb1!tb2_J0004 & "", "'", "''") & "'"
                    S110ss += ",J2040" & J.ToString("d2") & "='" & Replace(tb1!tb2_J0040 & "", "'", "''") & "'"
                    ' Numeric columns are written unquoted, with the count taken as read and the
                    ' unit value already rounded.
                    S110ss += ",J2041" & J.ToString("d2") & "=" & J2041 & ""
                    S110ss += ",J2044" & J.ToString("d2") & "=" & J2044 & ""

                    ' The amount is the count times the unit value, passed through cm.Round with 0
                    ' and 1. Example: J0041 = 12 and a rounded unit value of 150.25 give a product
                    ' of 1803.00. That product is rounded and written to J204503 when DIV is 3.
                    S110ss += ",J2045" & J.ToString("d2") & "=" & cm.Round(J2041 * J2044, 0, 1) & ""
                    S110ss += ",J2341" & J.ToString("d2") & "=" & J2341 & ""
                    ' The same rounded unit value prices the J0341 count, giving the J2345 amount
                    ' for the same suffix.
                    S110ss += ",J2345" & J.ToString("d2") & "=" & cm.Round(J2341 * J2044, 0, 1) & ""
                    S110ss += ",J2641" & J.ToString("d2") & "=" & J2641 & ""
                    ' The J0641 count is priced the same way, giving the J2645 amount.
                    S110ss += ",J2645" & J.ToString("d2") & "=" & cm.Round(J2641 * J2044, 0, 1) & ""

                    ' PKSEQ comes from the JISY07011 side of the join, so every work row for a
                    ' record updates that one record.
                    S110ss += " where PKSEQ = " & tb1!tb1_PKSEQ & ";"

                    ' One statement runs per joined row while the reader is still open.
                    db.ExecuteSql(S110ss)

                End While
            End If
            ret = True
        Catch ex As System.Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception.
            Throw New System.Exception("J060121更23 " & ex.Message, ex)
        Finally
            ' The reader is released whether or not the loop completed.
            If tb1 IsNot Nothing Then tb1.Dispose()
        End Try

        ' Returns True after all joined rows are written, and also when the join produced no rows.
        Return ret
    End Function

End Class
