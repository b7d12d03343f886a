' Clears one block of figures in the JISY07011 rows that have DIV 04, for year gﾈﾝﾄﾞ and TCD
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ. A SELECT picks the target rows, then each row is rewritten by its own UPDATE
' keyed on PKSEQ. gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are not parameters, so they must already
' hold the wanted values before the call. The mode argument decides whether only the gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
' row is cleared, or every row whose 保険者マスタ entry has SEL = 1. Option Strict Off lets the Object
' values from the reader be joined into SQL text with &.
Option Strict Off
Option Explicit On

Imports System.Data.Odbc

Partial Public Class ClsKousin

    '当年度と翌年度や前年度など共通の条件があれば設定

    '-------------------------------------------------------------------------------
    '　機能：更新処理　前期高齢者交付金　内訳保険者②
    '  引数：ikbn1 00=更新,1=訂正
    ' 返送値：True=正常,False=エラー
    '-------------------------------------------------------------------------------
    Function J060111Z更22(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside Try so the Finally block can dispose it even when
        ' ExecuteSql2 or a later update throws; Nothing means no reader was obtained.
        Dim RS As OdbcDataReader = Nothing
        ' Holds the SELECT first, then is overwritten with a fresh UPDATE for each row read; the
        ' SELECT text is no longer needed once ExecuteSql2 has run.
        Dim SQL As String '更新用

        ' Starts as False and becomes True only after the loop ends; an error leaves through the
        ' rethrow below rather than by returning this False.
        J060111Z更22 = False

        'SELECT
        SQL = "select "
        ' Besides the row key PKSEQ, the loop reads only NENDO, TCD, HCD, DIV and CHKKEY from this
        ' result; the J columns listed here are the same ones the update clears.
        SQL = SQL & " tb1.PKSEQ as tb1_PKSEQ"
        SQL = SQL & ",tb1.NENDO as tb1_NENDO"
        SQL = SQL & ",tb1.TUKI as tb1_TUKI"
        SQL = SQL & ",tb1.TCD as tb1_TCD"
        SQL = SQL & ",tb1.HCD as tb1_HCD"
        SQL = SQL & ",tb1.DIV as tb1_DIV"
        SQL = SQL & ",tb1.CHKKEY as tb1_CHKKEY"
        SQL = SQL & ",tb1.J200101 as tb1_J200101"
        SQL = SQL & ",tb1.J200102 as tb1_J200102"
        SQL = SQL & ",tb1.J200103 as tb1_J200103"
        SQL = SQL & ",tb1.J200104 as tb1_J200104"
        SQL = SQL & ",tb1.J200105 as tb1_J200105"
        SQL = SQL & ",tb1.J200106 as tb1_J200106"
        SQL = SQL & ",tb1.J200107 as tb1_J200107"
        SQL = SQL & ",tb1.J200108 as tb1_J200108"
        SQL = SQL & ",tb1.J200109 as tb1_J200109"
        SQL = SQL & ",tb1.J200201 as tb1_J200201"
        SQL = SQL & ",tb1.J200202 as tb1_J200202"
        SQL = SQL & ",tb1.J200203 as tb1_J200203"
        SQL = SQL & ",tb1.J200204 as tb1_J200204"
        SQL = SQL & ",tb1.J200205 as tb1_J200205"
        SQL = SQL & ",tb1.J200206 as tb1_J200206"
        SQL = SQL & ",tb1.J200207 as tb1_J200207"
        SQL = SQL & ",tb1.J200208 as tb1_J200208"
        SQL = SQL & ",tb1.J200209 as tb1_J200209"
        SQL = SQL & ",tb1.J200301 as tb1_J200301"
        SQL = SQL & ",tb1.J200302 as tb1_J200302"
        SQL = SQL & ",tb1.J200303 as tb1_J200303"
        SQL = SQL & ",tb1.J200304 as tb1_J200304"
        SQL = SQL & ",tb1.J200305 as tb1_J200305"
        SQL = SQL & ",tb1.J200306 as tb1_J200306"
        SQL = SQL & ",tb1.J200307 as tb1_J200307"
        SQL = SQL & ",tb1.J200308 as tb1_J200308"
        SQL = SQL & ",tb1.J200309 as tb1_J200309"
        SQL = SQL & ",tb1.J200401 as tb1_J200401"
        SQL = SQL & ",tb1.J200402 as tb1_J200402"
        SQL = SQL & ",tb1.J200403 as tb1_J200403"
        SQL = SQL & ",tb1.J200404 as tb1_J200404"
        SQL = SQL & ",tb1.J200405 as tb1_J200405"
        SQL = SQL & ",tb1.J200406 as tb1_J200406"
        SQL = SQL & ",tb1.J200407 as tb1_J200407"
        SQL = SQL & ",tb1.J200408 as tb1_J200408"
        SQL = SQL & ",tb1.J200409 as tb1_J200409"
        SQL = SQL & ",tb1.J204001 as tb1_J204001"
        SQL = SQL & ",tb1.J204002 as tb1_J204002"
        SQL = SQL & ",tb1.J204003 as tb1_J204003"
        SQL = SQL & ",tb1.J204004 as tb1_J204004"
        SQL = SQL & ",tb1.J204005 as tb1_J204005"
        SQL = SQL & ",tb1.J204006 as tb1_J204006"
        SQL = SQL & ",tb1.J204007 as tb1_J204007"
        SQL = SQL & ",tb1.J204008 as tb1_J204008"
        SQL = SQL & ",tb1.J204009 as tb1_J204009"
        SQL = SQL & ",tb1.J204101 as tb1_J204101"
        SQL = SQL & ",tb1.J204102 as tb1_J204102"
        SQL = SQL & ",tb1.J204103 as tb1_J204103"
        SQL = SQL & ",tb1.J204104 as tb1_J204104"
        SQL = SQL & ",tb1.J204105 as tb1_J204105"
        SQL = SQL & ",tb1.J204106 as tb1_J204106"
        SQL = SQL & ",tb1.J204107 as tb1_J204107"
        SQL = SQL & ",tb1.J204108 as tb1_J204108"
        SQL = SQL & ",tb1.J204109 as tb1_J204109"
        SQL = SQL & ",tb1.J204401 as tb1_J204401"
        SQL = SQL & ",tb1.J204402 as tb1_J204402"
        SQL = SQL & ",tb1.J204403 as tb1_J204403"
        SQL = SQL & ",tb1.J204404 as tb1_J204404"
        SQL = SQL & ",tb1.J204405 as tb1_J204405"
        SQL = SQL & ",tb1.J204406 as tb1_J204406"
        SQL = SQL & ",tb1.J204407 as tb1_J204407"
        SQL = SQL & ",tb1.J204408 as tb1_J204408"
        SQL = SQL & ",tb1.J204409 as tb1_J204409"
        SQL = SQL & ",tb1.J204501 as tb1_J204501"
        SQL = SQL & ",tb1.J204502 as tb1_J204502"
        SQL = SQL & ",tb1.J204503 as tb1_J204503"
        SQL = SQL & ",tb1.J204504 as tb1_J204504"
        SQL = SQL & ",tb1.J204505 as tb1_J204505"
        SQL = SQL & ",tb1.J204506 as tb1_J204506"
        SQL = SQL & ",tb1.J204507 as tb1_J204507"
        SQL = SQL & ",tb1.J204508 as tb1_J204508"
        SQL = SQL & ",tb1.J204509 as tb1_J204509"
        SQL = SQL & ",tb1.J234101 as tb1_J234101"
        SQL = SQL & ",tb1.J234102 as tb1_J234102"
        SQL = SQL & ",tb1.J234103 as tb1_J234103"
        SQL = SQL & ",tb1.J234104 as tb1_J234104"
        SQL = SQL & ",tb1.J234105 as tb1_J234105"
        SQL = SQL & ",tb1.J234106 as tb1_J234106"
        SQL = SQL & ",tb1.J234107 as tb1_J234107"
        SQL = SQL & ",tb1.J234108 as tb1_J234108"
        SQL = SQL & ",tb1.J234109 as tb1_J234109"
        SQL = SQL & ",tb1.J234501 as tb1_J234501"
        SQL = SQL & ",tb1.J234502 as tb1_J234502"
        SQL = SQL & ",tb1.J234503 as tb1_J234503"
        SQL = SQL & ",tb1.J234504 as tb1_J234504"
        SQL = SQL & ",tb1.J234505 as tb1_J234505"
        SQL = SQL & ",tb1.J234506 as tb1_J234506"
        SQL = SQL & ",tb1.J234507 as tb1_J234507"
        SQL = SQL & ",tb1.J234508 as tb1_J234508"
        SQL = SQL & ",tb1.J234509 as tb1_J234509"
        SQL = SQL & ",tb1.J264101 as tb1_J264101"
        SQL = SQL & ",tb1.J264102 as tb1_J264102"
        SQL = SQL & ",tb1.J264103 as tb1_J264103"
        SQL = SQL & ",tb1.J264104 as tb1_J264104"
        SQL = SQL & ",tb1.J264105 as tb1_J264105"
        SQL = SQL & ",tb1.J264106 as tb1_J264106"
        SQL = SQL & ",tb1.J264107 as tb1_J264107"
        SQL = SQL & ",tb1.J264108 as tb1_J264108"
        SQL = SQL & ",tb1.J264109 as tb1_J264109"
        SQL = SQL & ",tb1.J264501 as tb1_J264501"
        SQL = SQL & ",tb1.J264502 as tb1_J264502"
        SQL = SQL & ",tb1.J264503 as tb1_J264503"
        SQL = SQL & ",tb1.J264504 as tb1_J264504"
        SQL = SQL & ",tb1.J264505 as tb1_J264505"
        SQL = SQL & ",tb1.J264506 as tb1_J264506"
        SQL = SQL & ",tb1.J264507 as tb1_J264507"
        SQL = SQL & ",tb1.J264508 as tb1_J264508"
        SQL = SQL & ",tb1.J264509 as tb1_J264509"
        'FROM
        SQL = SQL & " from JISY07011 as tb1"
        'WHERE
        SQL = SQL & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' "
        ' TCD and HCD go in unquoted, unlike the quoted NENDO above, so gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are placed in the text as bare values.
        SQL = SQL & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The mode test runs inside SQL because gikbn1 is written in literally. With 0 the text
        ' reads 0 = 0, so only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With 1 this branch becomes 1 = 0
        ' and the second branch applies. Any other value, say 2, makes both branches false, so
        ' nothing is selected and the function still returns True.
        SQL = SQL & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        ' In mode 1 each row's own TCD and HCD are looked up in 保険者マスタ; a row with no matching
        ' entry yields NULL, which never equals 1, so that row is skipped.
        SQL = SQL & " or ( (select SEL from 保険者マスタ where "
        SQL = SQL & " TCD = tb1.TCD"
        SQL = SQL & "  and  HCD = tb1.HCD)  = 1"
        SQL = SQL & "  and   " & gikbn1.ToString & "= 1))"
        ' Only rows with DIV equal to 04 are touched, in both modes, because this condition sits
        ' outside the OR.
        SQL = SQL & "  and  tb1.DIV = 04 "
        Try
            ' ExecuteSql2 supplies a reader over the matching rows; HasRows lets an empty result
            ' skip the loop and go straight to returning True.
            RS = db.ExecuteSql2(SQL)
            If RS.HasRows = True Then
                Do While RS.Read
                    'UPDATE文
                    SQL = "UPDATE JISY07011 SET "
                    ' Key columns are written back with the values just read, so they stay
                    ' unchanged; NENDO and CHKKEY are quoted as text, while TCD, HCD and DIV are
                    ' not.
                    SQL = SQL & " NENDO =  '" & RS("tb1_NENDO") & "'"
                    SQL = SQL & ",TCD =  " & RS("tb1_TCD")
                    SQL = SQL & ",HCD =  " & RS("tb1_HCD")
                    SQL = SQL & ",DIV =  " & RS("tb1_DIV")
                    SQL = SQL & ",CHKKEY =  '" & RS("tb1_CHKKEY") & "'"
                    ' The J2001xx to J2004xx groups and the J2040xx group are set to empty
                    ' strings, while every group from J2041xx onward is set to the number 0.
                    SQL = SQL & ",J200101 =  ''"
                    SQL = SQL & ",J200102 =  ''"
                    SQL = SQL & ",J200103 =  ''"
                    SQL = SQL & ",J200104 =  ''"
                    SQL = SQL & ",J200105 =  ''"
                    SQL = SQL & ",J200106 =  ''"
                    SQL = SQL & ",J200107 =  ''"
                    SQL = SQL & ",J200108 =  ''"
                    SQL = SQL & ",J200109 =  ''"
                    SQL = SQL & ",J200201 =  ''"
                    SQL = SQL & ",J200202 =  ''"
                    SQL = SQL & ",J200203 =  ''"
                    SQL = SQL & ",J200204 =  ''"
                    SQL = SQL & ",J200205 =  ''"
                    SQL = SQL & ",J200206 =  ''"
                    SQL = SQL & ",J200207 =  ''"
                    SQL = SQL & ",J200208 =  ''"
                    SQL = SQL & ",J200209 =  ''"
                    SQL = SQL & ",J200301 =  ''"
                    SQL = SQL & ",J200302 =  ''"
                    SQL = SQL & ",J200303 =  ''"
                    SQL = SQL & ",J200304 =  ''"
                    SQL = SQL & ",J200305 =  ''"
                    SQL = SQL & ",J200306 =  ''"
                    SQL = SQL & ",J200307 =  ''"
                    SQL = SQL & ",J200308 =  ''"
                    SQL = SQL & ",J200309 =  ''"
                    SQL = SQL & ",J200401 =  ''"
                    SQL = SQL & ",J200402 =  ''"
                    SQL = SQL & ",J200403 =  ''"
                    SQL = SQL & ",J200404 =  ''"
                    SQL = SQL & ",J200405 =  ''"
                    SQL = SQL & ",J200406 =  ''"
                    SQL = SQL & ",J200407 =  ''"
                    SQL = SQL & ",J200408 =  ''"
                    SQL = SQL & ",J200409 =  ''"
                    SQL = SQL & ",J204001 =  ''"
                    SQL = SQL & ",J204002 =  ''"
                    SQL = SQL & ",J204003 =  ''"
                    SQL = SQL & ",J204004 =  ''"
                    SQL = SQL & ",J204005 =  ''"
                    SQL = SQL & ",J204006 =  ''"
                    SQL = SQL & ",J204007 =  ''"
                    SQL = SQL & ",J204008 =  ''"
                    SQL = SQL & ",J204009 =  ''"
                    ' Concatenating the integer 0 yields the text 0, so these columns get a
                    ' numeric zero rather than ''.
                    SQL = SQL & ",J204101 =  " & 0
                    SQL = SQL & ",J204102 =  " & 0
                    SQL = SQL & ",J204103 =  " & 0
                    SQL = SQL & ",J204104 =  " & 0
                    SQL = SQL & ",J204105 =  " & 0
                    SQL = SQL & ",J204106 =  " & 0
                    SQL = SQL & ",J204107 =  " & 0
                    SQL = SQL & ",J204108 =  " & 0
                    SQL = SQL & ",J204109 =  " & 0
                    SQL = SQL & ",J204401 =  " & 0
                    SQL = SQL & ",J204402 =  " & 0
                    SQL = SQL & ",J204403 =  " & 0
                    SQL = SQL & ",J204404 =  " & 0
                    SQL = SQL & ",J204405 =  " & 0
                    SQL = SQL & ",J204406 =  " & 0
                    SQL = SQL & ",J204407 =  " & 0
                    SQL = SQL & ",J204408 =  " & 0
                    SQL = SQL & ",J204409 =  " & 0
                    SQL = SQL & ",J204501 =  " & 0
                    SQL = SQL & ",J204502 =  " & 0
                    SQL = SQL & ",J204503 =  " & 0
                    SQL = SQL & ",J204504 =  " & 0
                    SQL = SQL & ",J204505 =  " & 0
                    SQL = SQL & ",J204506 =  " & 0
                    SQL = SQL & ",J204507 =  " & 0
                    SQL = SQL & ",J204508 =  " & 0
                    SQL = SQL & ",J204509 =  " & 0
                    SQL = SQL & ",J234101 =  " & 0
                    SQL = SQL & ",J234102 =  " & 0
                    SQL = SQL & ",J234103 =  " & 0
                    SQL = SQL & ",J234104 =  " & 0
                    SQL = SQL & ",J234105 =  " & 0
                    SQL = SQL & ",J234106 =  " & 0
                    SQL = SQL & ",J234107 =  " & 0
                    SQL = SQL & ",J234108 =  " & 0
                    SQL = SQL & ",J234109 =  " & 0
                    SQL = SQL & ",J234501 =  " & 0
                    SQL = SQL & ",J234502 =  " & 0
                    SQL = SQL & ",J234503 =  " & 0
                    SQL = SQL & ",J234504 =  " & 0
                    SQL = SQL & ",J234505 =  " & 0
                    SQL = SQL & ",J234506 =  " & 0
                    SQL = SQL & ",J234507 =  " & 0
                    SQL = SQL & ",J234508 =  " & 0
                    SQL = SQL & ",J234509 =  " & 0
                    SQL = SQL & ",J264101 =  " & 0
                    SQL = SQL & ",J264102 =  " & 0
                    SQL = SQL & ",J264103 =  " & 0
                    SQL = SQL & ",J264104 =  " & 0
                    SQL = SQL & ",J264105 =  " & 0
                    SQL = SQL & ",J264106 =  " & 0
                    SQL = SQL & ",J264107 =  " & 0
                    SQL = SQL & ",J264108 =  " & 0
                    SQL = SQL & ",J264109 =  " & 0
                    SQL = SQL & ",J264501 =  " & 0
                    SQL = SQL & ",J264502 =  " & 0
                    SQL = SQL & ",J264503 =  " & 0
                    SQL = SQL & ",J264504 =  " & 0
                    SQL = SQL & ",J264505 =  " & 0
                    SQL = SQL & ",J264506 =  " & 0
                    SQL = SQL & ",J264507 =  " & 0
                    SQL = SQL & ",J264508 =  " & 0
                    SQL = SQL & ",J264509 =  " & 0

                    ' Each UPDATE targets exactly the row just read, through its PKSEQ, and is
                    ' issued while the reader is still open on the SELECT.
                    SQL = SQL & " where PKSEQ = " & RS("tb1_PKSEQ") & ";"
                    ' Updates run one at a time; if one fails, rows already updated earlier in the
                    ' loop are not undone by this method.
                    db.ExecuteSql(SQL)
                Loop
            End If

            ' Reached only after the loop finishes, including the case where no row matched.
            J060111Z更22 = True
        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception, so the caller can see which step failed.
            Throw New System.Exception("J060111Z更22 " & ex.Message, ex)
        Finally
            ' Covers the case where ExecuteSql2 threw before RS was assigned.
            If RS IsNot Nothing Then
                RS.Dispose()
            End If
        End Try
    End Function

End Class
