' Rewrites the slot columns of the DIV 08 rows of JISY07011 that match gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' the insurer filter chosen by gikbn1. J060122更22 blanks every slot 01 to 07 of those rows,
' writing empty strings to the text groups and 0 to the numeric ones. J060122更23 then copies each
' matching JISY07WK row with DIV 7 or less into the slot whose two-digit suffix equals that DIV,
' deriving the amount columns through cm.Round. Slots with no work row keep whatever they held, so
' they come out blank only when J060122更22 runs before J060122更23. Both methods read rows through
' an OdbcDataReader, build one UPDATE per row keyed by PKSEQ, quote strings with QuoteText and
' wrap failures the same way.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin

    ''' <summary>
    ''' Builds a SQL string literal by hand. Nothing becomes '' through the &amp; "" concatenation,
    ''' and each embedded apostrophe is doubled, so ab'c becomes 'ab''c'. It is used for NENDO,
    ''' CHKKEY and the text columns copied from JISY07WK, while numeric values are concatenated
    ''' without it.
    ''' </summary>
    Private Shared Function QuoteText(ByVal value As Object) As String
        Return "'" & (value & "").Replace("'", "''") & "'"
    End Function
#Region "年度更新"
    ''' <summary>
    ''' Clears slots 01 to 07 of every selected DIV 08 row. The result is True after the loop
    ''' finishes, even when no row matched. Any failure is rethrown wrapped, so a caller never
    ''' receives False.
    ''' </summary>
    Public Function J060122更22(ByVal gikbn1 As Integer) As Boolean
        Dim Jsql As String = ""
        Dim gsql As String = ""
        Dim DtReader As OdbcDataReader = Nothing

        J060122更22 = False
        '-------------------------------------------------------------------------------
        '       件数データ取得(JISY07011)
        '-------------------------------------------------------------------------------
        Jsql = "select "
        ' Every column carries a tb1_ alias, and the loop reads values back by these alias names.
        ' Renaming one here therefore needs the matching DtReader lookup changed as well.
        Jsql += " tb1.PKSEQ as tb1_PKSEQ"
        Jsql += ",tb1.NENDO as tb1_NENDO"
        Jsql += ",tb1.TUKI as tb1_TUKI"
        Jsql += ",tb1.TCD as tb1_TCD"
        Jsql += ",tb1.HCD as tb1_HCD"
        Jsql += ",tb1.DIV as tb1_DIV"
        Jsql += ",tb1.CHKKEY as tb1_CHKKEY"
        Jsql += ",tb1.J200101 as tb1_J200101"
        Jsql += ",tb1.J200102 as tb1_J200102"
        Jsql += ",tb1.J200103 as tb1_J200103"
        Jsql += ",tb1.J200104 as tb1_J200104"
        Jsql += ",tb1.J200105 as tb1_J200105"
        Jsql += ",tb1.J200106 as tb1_J200106"
        Jsql += ",tb1.J200107 as tb1_J200107"
        Jsql += ",tb1.J200201 as tb1_J200201"
        Jsql += ",tb1.J200202 as tb1_J200202"
        Jsql += ",tb1.J200203 as tb1_J200203"
        Jsql += ",tb1.J200204 as tb1_J200204"
        Jsql += ",tb1.J200205 as tb1_J200205"
        Jsql += ",tb1.J200206 as tb1_J200206"
        Jsql += ",tb1.J200207 as tb1_J200207"
        Jsql += ",tb1.J200301 as tb1_J200301"
        Jsql += ",tb1.J200302 as tb1_J200302"
        Jsql += ",tb1.J200303 as tb1_J200303"
        Jsql += ",tb1.J200304 as tb1_J200304"
        Jsql += ",tb1.J200305 as tb1_J200305"
        Jsql += ",tb1.J200306 as tb1_J200306"
        Jsql += ",tb1.J200307 as tb1_J200307"
        Jsql += ",tb1.J200401 as tb1_J200401"
        Jsql += ",tb1.J200402 as tb1_J200402"
        Jsql += ",tb1.J200403 as tb1_J200403"
        Jsql += ",tb1.J200404 as tb1_J200404"
        Jsql += ",tb1.J200405 as tb1_J200405"
        Jsql += ",tb1.J200406 as tb1_J200406"
        Jsql += ",tb1.J200407 as tb1_J200407"
        Jsql += ",tb1.J204001 as tb1_J204001"
        Jsql += ",tb1.J204002 as tb1_J204002"
        Jsql += ",tb1.J204003 as tb1_J204003"
        Jsql += ",tb1.J204004 as tb1_J204004"
        Jsql += ",tb1.J204005 as tb1_J204005"
        Jsql += ",tb1.J204006 as tb1_J204006"
        Jsql += ",tb1.J204007 as tb1_J204007"
        Jsql += ",tb1.J204101 as tb1_J204101"
        Jsql += ",tb1.J204102 as tb1_J204102"
        Jsql += ",tb1.J204103 as tb1_J204103"
        Jsql += ",tb1.J204104 as tb1_J204104"
        Jsql += ",tb1.J204105 as tb1_J204105"
        Jsql += ",tb1.J204106 as tb1_J204106"
        Jsql += ",tb1.J204107 as tb1_J204107"
        Jsql += ",tb1.J204401 as tb1_J204401"
        Jsql += ",tb1.J204402 as tb1_J204402"
        Jsql += ",tb1.J204403 as tb1_J204403"
        Jsql += ",tb1.J204404 as tb1_J204404"
        Jsql += ",tb1.J204405 as tb1_J204405"
        Jsql += ",tb1.J204406 as tb1_J204406"
        Jsql += ",tb1.J204407 as tb1_J204407"
        Jsql += ",tb1.J204501 as tb1_J204501"
        Jsql += ",tb1.J204502 as tb1_J204502"
        Jsql += ",tb1.J204503 as tb1_J204503"
        Jsql += ",tb1.J204504 as tb1_J204504"
        Jsql += ",tb1.J204505 as tb1_J204505"
        Jsql += ",tb1.J204506 as tb1_J204506"
        Jsql += ",tb1.J204507 as tb1_J204507"
        Jsql += ",tb1.J234101 as tb1_J234101"
        Jsql += ",tb1.J234102 as tb1_J234102"
        Jsql += ",tb1.J234103 as tb1_J234103"
        Jsql += ",tb1.J234104 as tb1_J234104"
        Jsql += ",tb1.J234105 as tb1_J234105"
        Jsql += ",tb1.J234106 as tb1_J234106"
        Jsql += ",tb1.J234107 as tb1_J234107"
        Jsql += ",tb1.J234501 as tb1_J234501"
        Jsql += ",tb1.J234502 as tb1_J234502"
        Jsql += ",tb1.J234503 as tb1_J234503"
        Jsql += ",tb1.J234504 as tb1_J234504"
        Jsql += ",tb1.J234505 as tb1_J234505"
        Jsql += ",tb1.J234506 as tb1_J234506"
        Jsql += ",tb1.J234507 as tb1_J234507"
        Jsql += ",tb1.J264101 as tb1_J264101"
        Jsql += ",tb1.J264102 as tb1_J264102"
        Jsql += ",tb1.J264103 as tb1_J264103"
        Jsql += ",tb1.J264104 as tb1_J264104"
        Jsql += ",tb1.J264105 as tb1_J264105"
        Jsql += ",tb1.J264106 as tb1_J264106"
        Jsql += ",tb1.J264107 as tb1_J264107"
        Jsql += ",tb1.J264501 as tb1_J264501"
        Jsql += ",tb1.J264502 as tb1_J264502"
        Jsql += ",tb1.J264503 as tb1_J264503"
        Jsql += ",tb1.J264504 as tb1_J264504"
        Jsql += ",tb1.J264505 as tb1_J264505"
        Jsql += ",tb1.J264506 as tb1_J264506"
        Jsql += ",tb1.J264507 as tb1_J264507"
        Jsql += " from JISY07011 as tb1"

        '2020/5/6現在歯科データは全て退避ワークdivは2~となっているので2019データは対象外
        gsql = "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1 " _
            & " and   " & gikbn1.ToString & "= 1)) " _
            & " and  tb1.DIV = 08 "

        ' The appended filter chooses rows by gikbn1. With 0, only the HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' matches, because the literal test 0 = 0 holds and 0 = 1 fails. With 1, every HCD whose
        ' 保険者マスタ row for the same TCD and HCD has SEL = 1 matches. Any other value makes both
        ' branches false, so nothing is selected. A missing master row yields NULL and drops the
        ' row, and more than one master row makes the scalar subquery fail.
        Jsql = Jsql & gsql

        Try
            ' The reader stays open for the whole loop, and each row's UPDATE is issued while
            ' reading continues.
            DtReader = db.ExecuteSql2(Jsql)
            ' With no matching rows the loop is skipped and the method still reports success.
            If DtReader.HasRows Then
                While DtReader.Read
                    ' One UPDATE is built per selected row. NENDO, TCD, HCD, DIV and CHKKEY are
                    ' written back with the values just read, so the key fields stay as they were.
                    ' TCD, HCD and DIV are concatenated unquoted and have to be numeric for the
                    ' statement to parse.
                    Dim aSQL = "UPDATE JISY07011 SET "
                    aSQL += " NENDO =  " & QuoteText(DtReader("tb1_NENDO"))
                    aSQL += ",TCD =  " & DtReader("tb1_TCD")
                    aSQL += ",HCD =  " & DtReader("tb1_HCD")
                    aSQL += ",DIV =  " & DtReader("tb1_DIV")
                    aSQL += ",CHKKEY =  " & QuoteText(DtReader("tb1_CHKKEY"))

                    'UPDATE CEATE------------------------------------------------

                    aSQL += ",J200101 =  ''"
                    aSQL += ",J200102 =  ''"
                    aSQL += ",J200103 =  ''"
                    aSQL += ",J200104 =  ''"
                    aSQL += ",J200105 =  ''"
                    aSQL += ",J200106 =  ''"
                    aSQL += ",J200107 =  ''"

                    aSQL += ",J200201 =  ''"
                    aSQL += ",J200202 =  ''"
                    aSQL += ",J200203 =  ''"
                    aSQL += ",J200204 =  ''"
                    aSQL += ",J200205 =  ''"
                    aSQL += ",J200206 =  ''"
                    aSQL += ",J200207 =  ''"

                    aSQL += ",J200301 =  ''"
                    aSQL += ",J200302 =  ''"
                    aSQL += ",J200303 =  ''"
                    aSQL += ",J200304 =  ''"
                    aSQL += ",J200305 =  ''"
                    aSQL += ",J200306 =  ''"
                    aSQL += ",J200307 =  ''"

                    aSQL += ",J200401 =  ''"
                    aSQL += ",J200402 =  ''"
                    aSQL += ",J200403 =  ''"
                    aSQL += ",J200404 =  ''"
                    aSQL += ",J200405 =  ''"
                    aSQL += ",J200406 =  ''"
                    aSQL += ",J200407 =  ''"

                    aSQL += ",J204001 =  ''"
                    aSQL += ",J204002 =  ''"
                    aSQL += ",J204003 =  ''"
                    aSQL += ",J204004 =  ''"
                    aSQL += ",J204005 =  ''"
                    aSQL += ",J204006 =  ''"
                    aSQL += ",J204007 =  ''"

                    ' From here the numeric groups J2041, J2044, J2045, J2341, J2345, J2641 and
                    ' J2645 are set to 0 for suffixes 01 to 07. These are the columns J060122更23
                    ' fills with counts and rounded amounts. The text groups above are the ones
                    ' that receive the J0001–J0004 and J0040 strings.
                    aSQL += ",J204101 =  " & 0
                    aSQL += ",J204102 =  " & 0
                    aSQL += ",J204103 =  " & 0
                    aSQL += ",J204104 =  " & 0
                    aSQL += ",J204105 =  " & 0
                    aSQL += ",J204106 =  " & 0
                    aSQL += ",J204107 =  " & 0
                    aSQL += ",J204401 =  " & 0
                    aSQL += ",J204402 =  " & 0
                    aSQL += ",J204403 =  " & 0
                    aSQL += ",J204404 =  " & 0
                    aSQL += ",J204405 =  " & 0
                    aSQL += ",J204406 =  " & 0
                    aSQL += ",J204407 =  " & 0

                    aSQL += ",J204501 =  " & 0
                    aSQL += ",J204502 =  " & 0
                    aSQL += ",J204503 =  " & 0
                    aSQL += ",J204504 =  " & 0
                    aSQL += ",J204505 =  " & 0
                    aSQL += ",J204506 =  " & 0
                    aSQL += ",J204507 =  " & 0

                    aSQL += ",J234101 =  " & 0
                    aSQL += ",J234102 =  " & 0
                    aSQL += ",J234103 =  " & 0
                    aSQL += ",J234104 =  " & 0
                    aSQL += ",J234105 =  " & 0
                    aSQL += ",J234106 =  " & 0
                    aSQL += ",J234107 =  " & 0

                    aSQL += ",J234501 =  " & 0
                    aSQL += ",J234502 =  " & 0
                    aSQL += ",J234503 =  " & 0
                    aSQL += ",J234504 =  " & 0
                    aSQL += ",J234505 =  " & 0
                    aSQL += ",J234506 =  " & 0
                    aSQL += ",J234507 =  " & 0

                    aSQL += ",J264101 =  " & 0
                    aSQL += ",J264102 =  " & 0
                    aSQL += ",J264103 =  " & 0
                    aSQL += ",J264104 =  " & 0
                    aSQL += ",J264105 =  " & 0
                    aSQL += ",J264106 =  " & 0
                    aSQL += ",J264107 =  " & 0
                    aSQL += ",J264501 =  " & 0
                    aSQL += ",J264502 =  " & 0
                    aSQL += ",J264503 =  " & 0
                    aSQL += ",J264504 =  " & 0
                    aSQL += ",J264505 =  " & 0
                    aSQL += ",J264506 =  " & 0
                    aSQL += ",J264507 =  " & 0

                    '------------------------------------------------------------

                    aSQL += " where PKSEQ = " & DtReader("tb1_PKSEQ") & ";"

                    ' An exception from any statement leaves the loop for the Catch, after the
                    ' rows before it have already had their UPDATE issued.
                    db.ExecuteSql(aSQL)
                End While
            End If
            ' Reached only after the loop completes, including the zero-row case.
            J060122更22 = True
        Catch ex As Exception
            ' Prefixing the method name keeps the origin visible in the message, and the original
            ' exception is kept as InnerException.
            Throw New Exception("J060122更22 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike. The null check covers a failure inside
            ' db.ExecuteSql2 before the reader was assigned.
            If DtReader IsNot Nothing Then
                DtReader.Dispose()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Fills slots from JISY07WK. Each DIV 08 row of JISY07011 is joined to the work rows with the
    ''' same NENDO, TCD and HCD and a DIV of 7 or less. A tb1 row matched by several work rows comes
    ''' back once per work row and is updated once per pair, each time in the slot named by that
    ''' work row's DIV. For example, work rows with DIV 2 and DIV 5 fill the ...02 and ...05 columns
    ''' of the same PKSEQ. Return value and error handling follow J060122更22.
    ''' </summary>
    Public Function J060122更23(ByVal gikbn1 As Integer) As Boolean
        Dim Jsql As String = ""
        Dim gsql As String = ""
        Dim DtReader As OdbcDataReader = Nothing

        J060122更23 = False
        '-------------------------------------------------------------------------------
        '       件数データ取得(JISY07011)
        '-------------------------------------------------------------------------------
        Jsql = "select "
        Jsql += " tb1.PKSEQ as tb1_PKSEQ"
        Jsql += ",tb1.NENDO as tb1_NENDO"
        Jsql += ",tb1.TUKI as tb1_TUKI"
        Jsql += ",tb1.TCD as tb1_TCD"
        Jsql += ",tb1.HCD as tb1_HCD"
        Jsql += ",tb1.DIV as tb1_DIV"
        Jsql += ",tb1.CHKKEY as tb1_CHKKEY"
        Jsql += ",tb1.J200101 as tb1_J200101"
        Jsql += ",tb1.J200102 as tb1_J200102"
        Jsql += ",tb1.J200103 as tb1_J200103"
        Jsql += ",tb1.J200104 as tb1_J200104"
        Jsql += ",tb1.J200105 as tb1_J200105"
        Jsql += ",tb1.J200106 as tb1_J200106"
        Jsql += ",tb1.J200107 as tb1_J200107"
        Jsql += ",tb1.J200201 as tb1_J200201"
        Jsql += ",tb1.J200202 as tb1_J200202"
        Jsql += ",tb1.J200203 as tb1_J200203"
        Jsql += ",tb1.J200204 as tb1_J200204"
        Jsql += ",tb1.J200205 as tb1_J200205"
        Jsql += ",tb1.J200206 as tb1_J200206"
        Jsql += ",tb1.J200207 as tb1_J200207"
        Jsql += ",tb1.J200301 as tb1_J200301"
        Jsql += ",tb1.J200302 as tb1_J200302"
        Jsql += ",tb1.J200303 as tb1_J200303"
        Jsql += ",tb1.J200304 as tb1_J200304"
        Jsql += ",tb1.J200305 as tb1_J200305"
        Jsql += ",tb1.J200306 as tb1_J200306"
        Jsql += ",tb1.J200307 as tb1_J200307"
        Jsql += ",tb1.J200401 as tb1_J200401"
        Jsql += ",tb1.J200402 as tb1_J200402"
        Jsql += ",tb1.J200403 as tb1_J200403"
        Jsql += ",tb1.J200404 as tb1_J200404"
        Jsql += ",tb1.J200405 as tb1_J200405"
        Jsql += ",tb1.J200406 as tb1_J200406"
        Jsql += ",tb1.J200407 as tb1_J200407"
        Jsql += ",tb1.J204001 as tb1_J204001"
        Jsql += ",tb1.J204002 as tb1_J204002"
        Jsql += ",tb1.J204003 as tb1_J204003"
        Jsql += ",tb1.J204004 as tb1_J204004"
        Jsql += ",tb1.J204005 as tb1_J204005"
        Jsql += ",tb1.J204006 as tb1_J204006"
        Jsql += ",tb1.J204007 as tb1_J204007"
        Jsql += ",tb1.J204101 as tb1_J204101"
        Jsql += ",tb1.J204102 as tb1_J204102"
        Jsql += ",tb1.J204103 as tb1_J204103"
        Jsql += ",tb1.J204104 as tb1_J204104"
        Jsql += ",tb1.J204105 as tb1_J204105"
        Jsql += ",tb1.J204106 as tb1_J204106"
        Jsql += ",tb1.J204107 as tb1_J204107"
        Jsql += ",tb1.J204401 as tb1_J204401"
        Jsql += ",tb1.J204402 as tb1_J204402"
        Jsql += ",tb1.J204403 as tb1_J204403"
        Jsql += ",tb1.J204404 as tb1_J204404"
        Jsql += ",tb1.J204405 as tb1_J204405"
        Jsql += ",tb1.J204406 as tb1_J204406"
        Jsql += ",tb1.J204407 as tb1_J204407"
        Jsql += ",tb1.J204501 as tb1_J204501"
        Jsql += ",tb1.J204502 as tb1_J204502"
        Jsql += ",tb1.J204503 as tb1_J204503"
        Jsql += ",tb1.J204504 as tb1_J204504"
        Jsql += ",tb1.J204505 as tb1_J204505"
        Jsql += ",tb1.J204506 as tb1_J204506"
        Jsql += ",tb1.J204507 as tb1_J204507"
        Jsql += ",tb1.J234101 as tb1_J234101"
        Jsql += ",tb1.J234102 as tb1_J234102"
        Jsql += ",tb1.J234103 as tb1_J234103"
        Jsql += ",tb1.J234104 as tb1_J234104"
        Jsql += ",tb1.J234105 as tb1_J234105"
        Jsql += ",tb1.J234106 as tb1_J234106"
        Jsql += ",tb1.J234107 as tb1_J234107"
        Jsql += ",tb1.J234501 as tb1_J234501"
        Jsql += ",tb1.J234502 as tb1_J234502"
        Jsql += ",tb1.J234503 as tb1_J234503"
        Jsql += ",tb1.J234504 as tb1_J234504"
        Jsql += ",tb1.J234505 as tb1_J234505"
        Jsql += ",tb1.J234506 as tb1_J234506"
        Jsql += ",tb1.J234507 as tb1_J234507"
        Jsql += ",tb1.J264101 as tb1_J264101"
        Jsql += ",tb1.J264102 as tb1_J264102"
        Jsql += ",tb1.J264103 as tb1_J264103"
        Jsql += ",tb1.J264104 as tb1_J264104"
        Jsql += ",tb1.J264105 as tb1_J264105"
        Jsql += ",tb1.J264106 as tb1_J264106"
        Jsql += ",tb1.J264107 as tb1_J264107"
        Jsql += ",tb1.J264501 as tb1_J264501"
        Jsql += ",tb1.J264502 as tb1_J264502"
        Jsql += ",tb1.J264503 as tb1_J264503"
        Jsql += ",tb1.J264504 as tb1_J264504"
        Jsql += ",tb1.J264505 as tb1_J264505"
        Jsql += ",tb1.J264506 as tb1_J264506"
        Jsql += ",tb1.J264507 as tb1_J264507"
        Jsql += ",tb2.DIV as tb2_DIV"
        Jsql += ",tb2.J0001 as tb2_J0001"
        Jsql += ",tb2.J0002 as tb2_J0002"
        Jsql += ",tb2.J0003 as tb2_J0003"
        Jsql += ",tb2.J0004 as tb2_J0004"
        Jsql += ",tb2.J0040 as tb2_J0040"
        Jsql += ",tb2.J0041 as tb2_J0041"
        Jsql += ",tb2.J0044 as tb2_J0044"
        Jsql += ",tb2.J0341 as tb2_J0341"
        Jsql += ",tb2.J0641 as tb2_J0641"
        Jsql += " from JISY07011 as tb1"
        ' The inner join drops tb1 rows that have no work row, so this method leaves their slots
        ' untouched.
        Jsql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        gsql = "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and   " & gikbn1.ToString & " = 0)" _
            & " or ( (select SEL from 保険者マスタ where " _
            & " TCD = tb1.TCD " _
            & " and  HCD = tb1.HCD)  = 1 " _
            & " and   " & gikbn1.ToString & "= 1))" _
            & " and  tb1.NENDO = tb2.NENDO " _
            & " and  tb1.TCD = tb2.TCD " _
            & " and  tb1.HCD = tb2.HCD " _
            & " and  tb2.DIV <= 7 " _
            & " and  tb1.DIV = 08" '集計ヘッダが1行(DIV=7で作成)のため。

        ' The filter repeats the gikbn1 selection of J060122更22 and restates the join keys. The
        ' tb2.DIV <= 7 test caps the column suffix at 07.
        Jsql = Jsql & gsql

        Try
            DtReader = db.ExecuteSql2(Jsql)
            If DtReader.HasRows Then
                While DtReader.Read
                    ' The numeric work values are converted implicitly to Decimal under Option
                    ' Strict Off. A null column fails that conversion and reaches the Catch.
                    Dim aTanMd As Decimal = DtReader("tb2_J0041")


                    ' J0044 goes through cm.Round with arguments 4 and 0 once here. This rounded
                    ' value, not the raw column, is the multiplier for all three amount columns
                    ' below.
                    Dim aTanMkei As Decimal = cm.Round(DtReader("tb2_J0044"), 4, 0)
                    Dim aT30mcnt As Decimal = DtReader("tb2_J0341")
                    Dim aHkaiMcnt As Decimal = DtReader("tb2_J0641")

                    Dim aSQL = "UPDATE JISY07011 SET "
                    aSQL += " NENDO =  " & QuoteText(DtReader("tb1_NENDO"))
                    aSQL += ",TCD =  " & DtReader("tb1_TCD")
                    aSQL += ",HCD =  " & DtReader("tb1_HCD")
                    aSQL += ",DIV =  " & DtReader("tb1_DIV")
                    aSQL += ",CHKKEY =  " & QuoteText(DtReader("tb1_CHKKEY"))

                    'UPDATE CEATE------------------------------------------------
                    Dim DIV As Integer
                    ' DIV picks the column suffix. ToString("d2") pads it to two digits, so DIV 3
                    ' builds J200103, J204103, J234503 and so on for this statement.
                    DIV = DtReader("tb2_DIV")
                    ' The five text columns are copied through QuoteText, so embedded apostrophes
                    ' survive.
                    aSQL += ",J2001" & DIV.ToString("d2") & "=" & QuoteText(DtReader("tb2_J0001"))
                    aSQL += ",J2002" & DIV.ToString("d2") & "=" & QuoteText(DtReader("tb2_J0002"))
                    aSQL += ",J2003" & DIV.ToString("d2") & "=" & QuoteText(DtReader("tb2_J0003"))
                    aSQL += ",J2004" & DIV.ToString("d2") & "=" & QuoteText(DtReader("tb2_J0004"))
                    aSQL += ",J2040" & DIV.ToString("d2") & "=" & QuoteText(DtReader("tb2_J0040"))

                    ' Counts and unit values are written as Decimal text without quotes.
                    aSQL += ",J2041" & DIV.ToString("d2") & "=" & aTanMd

                    '単価マスタより取得した３桁単価をT30サブに移送
                    '１０分点数単価の少数点第4位は、次の処理をせず切捨て設定とする
                    aSQL += ",J2044" & DIV.ToString("d2") & "=" & aTanMkei

                    '単価*診療年月（単価付け替え）をＴ３０サブに移送
                    aSQL += ",J2045" & DIV.ToString("d2") & "=" & cm.Round((aTanMd * aTanMkei), 0, 1)
                    ' Worked example with multiplier m: for J0041 = 2, J0341 = 3 and J0641 = 1,
                    ' the statement sets J2041xx to 2, J2341xx to 3 and J2641xx to 1. The three
                    ' amount columns get cm.Round(2m, 0, 1), cm.Round(3m, 0, 1) and cm.Round(m, 0,
                    ' 1).
                    aSQL += ",J2341" & DIV.ToString("d2") & "=" & aT30mcnt
                    'Ｔ３０サブＴ３０（修正後／再請求後）単価付け替え計算
                    '単価（修正後）* Ｔ３０サブの診療年月の通常算定日数(J2341)
                    aSQL += ",J2345" & DIV.ToString("d2") & "=" & cm.Round((aT30mcnt * aTanMkei), 0, 1)
                    ' The J2641 count and its J2645 amount mirror the J2341 and J2345 pair, using
                    ' the same multiplier.
                    aSQL += ",J2641" & DIV.ToString("d2") & "=" & aHkaiMcnt
                    aSQL += ",J2645" & DIV.ToString("d2") & "=" & cm.Round((aHkaiMcnt * aTanMkei), 0, 1)

                    '------------------------------------------------------------

                    aSQL += " where PKSEQ = " & DtReader("tb1_PKSEQ") & ";"

                    ' One statement is issued per joined pair. Because several pairs can share a
                    ' PKSEQ, the same row may be updated several times, each time in a different
                    ' slot.
                    db.ExecuteSql(aSQL)
                End While
            End If
            ' Reached after every pair has been written, or straight away when the join returned
            ' nothing.
            J060122更23 = True

        Catch ex As Exception
            ' Same wrapping as J060122更22, with this method's name as the prefix.
            Throw New Exception("J060122更23 " & ex.Message, ex)
        Finally
            ' The reader is released here whether the loop ended normally or by an exception.
            If DtReader IsNot Nothing Then
                DtReader.Dispose()
            End If
        End Try
    End Function
#End Region

End Class
