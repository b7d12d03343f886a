' Clears most detail fields of the matching JISY07031 rows while keeping their key columns and
' some numeric column groups. The function first opens a reader on the rows chosen by year,
' prefecture number, insurer number and the gikbn1 mode. For each row it then builds and runs its
' own UPDATE, keyed by PKSEQ, so reads and writes alternate on the same db object. The shared
' values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ must be set before the call. Option Strict Off
' lets the Object values returned by rs.Item be joined straight into the SQL text with the
' ampersand operator.
Option Strict Off
Imports System.Data.Odbc

Partial Public Class ClsKousin
    '================================================================================
    ' クラス変数定義(有子処理は直接参照となる)
    '================================================================================

    ''' <summary>
    ''' 【介護】特別徴収者異動通知一覧表
    ''' </summary>
    Public Function J06031更22(gikbn1 As Integer) As Boolean
        ' The reader is declared outside the Try and starts as Nothing, so the Finally block can
        ' test it even when ExecuteSql2 throws before anything is assigned.
        Dim rs As OdbcDataReader = Nothing
        ' The result starts as False, but every exception is rethrown, so a caller only ever sees
        ' True or an exception.
        J06031更22 = False

        ' Every selected column gets a tb1_ alias, and the update loop reads values by those alias
        ' names. Renaming an alias here means changing the matching rs.Item lookup below.
        Dim sSQL As String = "select "
        sSQL += " tb1.PKSEQ as tb1_PKSEQ"
        sSQL += ",tb1.NENDO as tb1_NENDO"
        sSQL += ",tb1.TUKI as tb1_TUKI"
        sSQL += ",tb1.TCD as tb1_TCD"
        sSQL += ",tb1.HCD as tb1_HCD"
        sSQL += ",tb1.DIV as tb1_DIV"
        sSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        sSQL += ",tb1.J200101 as tb1_J200101"
        sSQL += ",tb1.J200102 as tb1_J200102"
        sSQL += ",tb1.J200103 as tb1_J200103"
        sSQL += ",tb1.J200104 as tb1_J200104"
        sSQL += ",tb1.J200105 as tb1_J200105"
        sSQL += ",tb1.J200106 as tb1_J200106"
        sSQL += ",tb1.J200107 as tb1_J200107"
        sSQL += ",tb1.J200108 as tb1_J200108"
        sSQL += ",tb1.J200109 as tb1_J200109"
        sSQL += ",tb1.J200201 as tb1_J200201"
        sSQL += ",tb1.J200202 as tb1_J200202"
        sSQL += ",tb1.J200203 as tb1_J200203"
        sSQL += ",tb1.J200204 as tb1_J200204"
        sSQL += ",tb1.J200205 as tb1_J200205"
        sSQL += ",tb1.J200206 as tb1_J200206"
        sSQL += ",tb1.J200207 as tb1_J200207"
        sSQL += ",tb1.J200208 as tb1_J200208"
        sSQL += ",tb1.J200209 as tb1_J200209"
        sSQL += ",tb1.J200301 as tb1_J200301"
        sSQL += ",tb1.J200302 as tb1_J200302"
        sSQL += ",tb1.J200303 as tb1_J200303"
        sSQL += ",tb1.J200304 as tb1_J200304"
        sSQL += ",tb1.J200305 as tb1_J200305"
        sSQL += ",tb1.J200306 as tb1_J200306"
        sSQL += ",tb1.J200307 as tb1_J200307"
        sSQL += ",tb1.J200308 as tb1_J200308"
        sSQL += ",tb1.J200309 as tb1_J200309"
        sSQL += ",tb1.J200401 as tb1_J200401"
        sSQL += ",tb1.J200402 as tb1_J200402"
        sSQL += ",tb1.J200403 as tb1_J200403"
        sSQL += ",tb1.J200404 as tb1_J200404"
        sSQL += ",tb1.J200405 as tb1_J200405"
        sSQL += ",tb1.J200406 as tb1_J200406"
        sSQL += ",tb1.J200407 as tb1_J200407"
        sSQL += ",tb1.J200408 as tb1_J200408"
        sSQL += ",tb1.J200409 as tb1_J200409"
        sSQL += ",tb1.J204001 as tb1_J204001"
        sSQL += ",tb1.J204002 as tb1_J204002"
        sSQL += ",tb1.J204003 as tb1_J204003"
        sSQL += ",tb1.J204004 as tb1_J204004"
        sSQL += ",tb1.J204005 as tb1_J204005"
        sSQL += ",tb1.J204006 as tb1_J204006"
        sSQL += ",tb1.J204007 as tb1_J204007"
        sSQL += ",tb1.J204008 as tb1_J204008"
        sSQL += ",tb1.J204009 as tb1_J204009"
        sSQL += ",tb1.J204101 as tb1_J204101"
        sSQL += ",tb1.J204102 as tb1_J204102"
        sSQL += ",tb1.J204103 as tb1_J204103"
        sSQL += ",tb1.J204104 as tb1_J204104"
        sSQL += ",tb1.J204105 as tb1_J204105"
        sSQL += ",tb1.J204106 as tb1_J204106"
        sSQL += ",tb1.J204107 as tb1_J204107"
        sSQL += ",tb1.J204108 as tb1_J204108"
        sSQL += ",tb1.J204109 as tb1_J204109"
        sSQL += ",tb1.J204201 as tb1_J204201"
        sSQL += ",tb1.J204202 as tb1_J204202"
        sSQL += ",tb1.J204203 as tb1_J204203"
        sSQL += ",tb1.J204204 as tb1_J204204"
        sSQL += ",tb1.J204205 as tb1_J204205"
        sSQL += ",tb1.J204206 as tb1_J204206"
        sSQL += ",tb1.J204207 as tb1_J204207"
        sSQL += ",tb1.J204208 as tb1_J204208"
        sSQL += ",tb1.J204209 as tb1_J204209"
        sSQL += ",tb1.J204401 as tb1_J204401"
        sSQL += ",tb1.J204402 as tb1_J204402"
        sSQL += ",tb1.J204403 as tb1_J204403"
        sSQL += ",tb1.J204404 as tb1_J204404"
        sSQL += ",tb1.J204405 as tb1_J204405"
        sSQL += ",tb1.J204406 as tb1_J204406"
        sSQL += ",tb1.J204407 as tb1_J204407"
        sSQL += ",tb1.J204408 as tb1_J204408"
        sSQL += ",tb1.J204409 as tb1_J204409"
        sSQL += ",tb1.J204501 as tb1_J204501"
        sSQL += ",tb1.J204502 as tb1_J204502"
        sSQL += ",tb1.J204503 as tb1_J204503"
        sSQL += ",tb1.J204504 as tb1_J204504"
        sSQL += ",tb1.J204505 as tb1_J204505"
        sSQL += ",tb1.J204506 as tb1_J204506"
        sSQL += ",tb1.J204507 as tb1_J204507"
        sSQL += ",tb1.J204508 as tb1_J204508"
        sSQL += ",tb1.J204509 as tb1_J204509"
        sSQL += ",tb1.J204701 as tb1_J204701"
        sSQL += ",tb1.J204702 as tb1_J204702"
        sSQL += ",tb1.J204703 as tb1_J204703"
        sSQL += ",tb1.J204704 as tb1_J204704"
        sSQL += ",tb1.J204705 as tb1_J204705"
        sSQL += ",tb1.J204706 as tb1_J204706"
        sSQL += ",tb1.J204707 as tb1_J204707"
        sSQL += ",tb1.J204708 as tb1_J204708"
        sSQL += ",tb1.J204709 as tb1_J204709"
        sSQL += ",tb1.J204801 as tb1_J204801"
        sSQL += ",tb1.J204802 as tb1_J204802"
        sSQL += ",tb1.J204803 as tb1_J204803"
        sSQL += ",tb1.J204804 as tb1_J204804"
        sSQL += ",tb1.J204805 as tb1_J204805"
        sSQL += ",tb1.J204806 as tb1_J204806"
        sSQL += ",tb1.J204807 as tb1_J204807"
        sSQL += ",tb1.J204808 as tb1_J204808"
        sSQL += ",tb1.J204809 as tb1_J204809"
        ' The table alias tb1 lets the correlated subquery in the filter refer to the outer row's
        ' TCD and HCD.
        sSQL += " from JISY07031 as tb1"
        ' The filter keeps rows for year gﾈﾝﾄﾞ, prefecture gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and DIV 0, written as
        ' the numeric literal 00. With gikbn1 = 0, only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match.
        ' With gikbn1 = 1, rows for every insurer in the prefecture match when 保険者マスタ has SEL = 1
        ' for that TCD and HCD. Any other gikbn1 value matches nothing, so no update runs and the
        ' function still returns True.
        sSQL += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
           & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() & " " _
           & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" _
           & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1 " _
           & " and   " & gikbn1.ToString() & "= 1))" _
           & "  and  tb1.DIV = 00 "
        ' The select and all per-row updates share this one Try, so a failure on any row stops the
        ' loop at that row.
        Try
            '実行
            rs = db.ExecuteSql2(sSQL)
            ' sSQL2 is rebuilt from scratch for each row, starting with the UPDATE keyword.
            Dim sSQL2 As String

            ' With no matching rows the loop is skipped, and the function still returns True.
            If rs.HasRows Then
                ' Each row read produces exactly one UPDATE statement, executed before the next
                ' row is read.
                While rs.Read()
                    '更新データ
                    sSQL2 = "UPDATE JISY07031 SET "
                    '■キーはそのまま
                    sSQL2 += " NENDO =  '" & rs.Item("tb1_NENDO") & "'"
                    ' The key columns are written back with the values just read, so they stay as
                    ' they were. TCD, HCD and DIV go in unquoted as numbers, while NENDO and
                    ' CHKKEY are quoted as text.
                    sSQL2 += ",TCD =  " & rs.Item("tb1_TCD")
                    sSQL2 += ",HCD =  " & rs.Item("tb1_HCD")
                    sSQL2 += ",DIV =  " & rs.Item("tb1_DIV")
                    sSQL2 += ",CHKKEY =  '" & rs.Item("tb1_CHKKEY") & "'"

                    '■データ共通項目クリア
                    '<< 令和版 追加 >>----------------------------------
                    sSQL2 += ",J200101 =  ''"
                    ' The J2001xx through J2004xx groups, and later J2040xx, are set to empty
                    ' strings. Their selected values are never used to build this statement.
                    sSQL2 += ",J200102 =  ''"
                    sSQL2 += ",J200103 =  ''"
                    sSQL2 += ",J200104 =  ''"
                    sSQL2 += ",J200105 =  ''"
                    sSQL2 += ",J200106 =  ''"
                    sSQL2 += ",J200107 =  ''"
                    sSQL2 += ",J200108 =  ''"
                    sSQL2 += ",J200109 =  ''"
                    '----------------------------------------------------

                    '<< 令和版 追加 >>----------------------------------
                    sSQL2 += ",J200201 =  ''"
                    sSQL2 += ",J200202 =  ''"
                    sSQL2 += ",J200203 =  ''"
                    sSQL2 += ",J200204 =  ''"
                    sSQL2 += ",J200205 =  ''"
                    sSQL2 += ",J200206 =  ''"
                    sSQL2 += ",J200207 =  ''"
                    sSQL2 += ",J200208 =  ''"
                    sSQL2 += ",J200209 =  ''"
                    '----------------------------------------------------

                    '<< 令和版 追加 >>----------------------------------
                    sSQL2 += ",J200301 =  ''"
                    sSQL2 += ",J200302 =  ''"
                    sSQL2 += ",J200303 =  ''"
                    sSQL2 += ",J200304 =  ''"
                    sSQL2 += ",J200305 =  ''"
                    sSQL2 += ",J200306 =  ''"
                    sSQL2 += ",J200307 =  ''"
                    sSQL2 += ",J200308 =  ''"
                    sSQL2 += ",J200309 =  ''"
                    '----------------------------------------------------

                    '<< 令和版 追加 >>----------------------------------
                    sSQL2 += ",J200401 =  ''"
                    sSQL2 += ",J200402 =  ''"
                    sSQL2 += ",J200403 =  ''"
                    sSQL2 += ",J200404 =  ''"
                    sSQL2 += ",J200405 =  ''"
                    sSQL2 += ",J200406 =  ''"
                    sSQL2 += ",J200407 =  ''"
                    sSQL2 += ",J200408 =  ''"
                    sSQL2 += ",J200409 =  ''"
                    '----------------------------------------------------

                    sSQL2 += ",J204001 =  ''"
                    sSQL2 += ",J204002 =  ''"
                    sSQL2 += ",J204003 =  ''"
                    sSQL2 += ",J204004 =  ''"
                    sSQL2 += ",J204005 =  ''"
                    sSQL2 += ",J204006 =  ''"
                    sSQL2 += ",J204007 =  ''"
                    sSQL2 += ",J204008 =  ''"
                    sSQL2 += ",J204009 =  ''"
                    '行番号
                    sSQL2 += ",J204101 =  " & 0
                    ' The J2041xx, J2044xx and J2045xx groups are set to numeric zero.
                    ' Concatenating the integer 0 gives the unquoted literal 0 in the SQL text.
                    sSQL2 += ",J204102 =  " & 0
                    sSQL2 += ",J204103 =  " & 0
                    sSQL2 += ",J204104 =  " & 0
                    sSQL2 += ",J204105 =  " & 0
                    sSQL2 += ",J204106 =  " & 0
                    sSQL2 += ",J204107 =  " & 0
                    sSQL2 += ",J204108 =  " & 0
                    sSQL2 += ",J204109 =  " & 0
                    ' The J2042xx values are copied back from the row just read, so those stored
                    ' values survive the clearing.
                    sSQL2 += ",J204201 =  " & rs.Item("tb1_J204201")
                    sSQL2 += ",J204202 =  " & rs.Item("tb1_J204202")
                    sSQL2 += ",J204203 =  " & rs.Item("tb1_J204203")
                    sSQL2 += ",J204204 =  " & rs.Item("tb1_J204204")
                    sSQL2 += ",J204205 =  " & rs.Item("tb1_J204205")
                    sSQL2 += ",J204206 =  " & rs.Item("tb1_J204206")
                    sSQL2 += ",J204207 =  " & rs.Item("tb1_J204207")
                    sSQL2 += ",J204208 =  " & rs.Item("tb1_J204208")
                    sSQL2 += ",J204209 =  " & rs.Item("tb1_J204209")
                    '行番号
                    sSQL2 += ",J204401 =  " & 0
                    sSQL2 += ",J204402 =  " & 0
                    sSQL2 += ",J204403 =  " & 0
                    sSQL2 += ",J204404 =  " & 0
                    sSQL2 += ",J204405 =  " & 0
                    sSQL2 += ",J204406 =  " & 0
                    sSQL2 += ",J204407 =  " & 0
                    sSQL2 += ",J204408 =  " & 0
                    sSQL2 += ",J204409 =  " & 0
                    '行番号
                    sSQL2 += ",J204501 =  " & 0
                    sSQL2 += ",J204502 =  " & 0
                    sSQL2 += ",J204503 =  " & 0
                    sSQL2 += ",J204504 =  " & 0
                    sSQL2 += ",J204505 =  " & 0
                    sSQL2 += ",J204506 =  " & 0
                    sSQL2 += ",J204507 =  " & 0
                    sSQL2 += ",J204508 =  " & 0
                    sSQL2 += ",J204509 =  " & 0
                    ' The J2047xx group, like J2042xx and the J2048xx group that follows, is
                    ' written back unchanged from the read row, unquoted.
                    sSQL2 += ",J204701 =  " & rs.Item("tb1_J204701")
                    sSQL2 += ",J204702 =  " & rs.Item("tb1_J204702")
                    sSQL2 += ",J204703 =  " & rs.Item("tb1_J204703")
                    sSQL2 += ",J204704 =  " & rs.Item("tb1_J204704")
                    sSQL2 += ",J204705 =  " & rs.Item("tb1_J204705")
                    sSQL2 += ",J204706 =  " & rs.Item("tb1_J204706")
                    sSQL2 += ",J204707 =  " & rs.Item("tb1_J204707")
                    sSQL2 += ",J204708 =  " & rs.Item("tb1_J204708")
                    sSQL2 += ",J204709 =  " & rs.Item("tb1_J204709")
                    ' J2048xx is the last group written. Its final entry is followed directly by
                    ' the WHERE clause on PKSEQ, so only the row that was read is touched.
                    sSQL2 += ",J204801 =  " & rs.Item("tb1_J204801")
                    sSQL2 += ",J204802 =  " & rs.Item("tb1_J204802")
                    sSQL2 += ",J204803 =  " & rs.Item("tb1_J204803")
                    sSQL2 += ",J204804 =  " & rs.Item("tb1_J204804")
                    sSQL2 += ",J204805 =  " & rs.Item("tb1_J204805")
                    sSQL2 += ",J204806 =  " & rs.Item("tb1_J204806")
                    sSQL2 += ",J204807 =  " & rs.Item("tb1_J204807")
                    sSQL2 += ",J204808 =  " & rs.Item("tb1_J204808")
                    sSQL2 += ",J204809 =  " & rs.Item("tb1_J204809")

                    '■キー
                    sSQL2 += " where PKSEQ = " & rs.Item("tb1_PKSEQ") & ";"
                    '実行
                    db.ExecuteSql(sSQL2)
                End While
            End If
            ' True is set only after the loop has run an update for every row the reader returned.
            J06031更22 = True
        Catch ex As Exception
            ' The message is prefixed with the method name and the original exception is kept as
            ' the inner exception. This method issues no rollback, so rows updated before the
            ' failure keep their changes unless the caller's db handling undoes them.
            Throw New Exception("J06031更22 " & ex.Message, ex)
        Finally
            ' The reader is disposed in Finally, so it is released on both success and failure.
            ' The Nothing check covers a failure before ExecuteSql2 returned.
            If rs IsNot Nothing Then
                rs.Dispose()
            End If
        End Try
    End Function

End Class
