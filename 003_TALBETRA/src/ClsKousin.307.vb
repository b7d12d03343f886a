' Clears and zeroes selected columns of the DIV = 02 rows in JISY07031 for the current year and
' prefecture. It first selects the matching rows, with gikbn1 choosing between matching a single
' insurer number and matching every insurer flagged in 保険者マスタ. It then walks the reader and sends
' one UPDATE per row, keyed by PKSEQ. Each UPDATE blanks the J2001 to J2004 and J2040 text groups
' and zeroes the J2041, J2044 and J2045 numeric groups. It writes the key columns and the J2042,
' J2047 and J2048 groups back with the values just read. The filters come from the shared globals
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before the call.
Imports TALBETRA.ClsComFnc
Partial Public Class ClsKousin

    '==========================================================================================
    '   J06031Z更22    : JISY07031  計算処理テーブル（加入者）　Update  (更正２)
    '==========================================================================================
    '   戻り値      : True = 正常、False = エラー
    '==========================================================================================
    Public Function J06031Z更22(ByVal gikbn1 As Integer) As Boolean
        ' The reader is declared outside the Try so the Finally block can dispose it even when
        ' ExecuteSql2 itself throws.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' The result stays False until every selected row has been updated.
        J06031Z更22 = False

        '------------------------------------------------------------------------------------------
        ' ＳＱＬ文の編集
        '------------------------------------------------------------------------------------------
        Dim SQLcmd As String

        ' Every column is aliased with a tb1_ prefix, and the update loop reads values back by
        ' those alias names, so renaming an alias here means changing the matching dr("tb1_...")
        ' key below.
        SQLcmd = "select "
        SQLcmd = SQLcmd & " tb1.PKSEQ as tb1_PKSEQ"
        SQLcmd = SQLcmd & ",tb1.NENDO as tb1_NENDO"
        SQLcmd = SQLcmd & ",tb1.TUKI as tb1_TUKI"
        SQLcmd = SQLcmd & ",tb1.TCD as tb1_TCD"
        SQLcmd = SQLcmd & ",tb1.HCD as tb1_HCD"
        SQLcmd = SQLcmd & ",tb1.DIV as tb1_DIV"
        SQLcmd = SQLcmd & ",tb1.CHKKEY as tb1_CHKKEY"
        SQLcmd = SQLcmd & ",tb1.J200101 as tb1_J200101"
        SQLcmd = SQLcmd & ",tb1.J200102 as tb1_J200102"
        SQLcmd = SQLcmd & ",tb1.J200103 as tb1_J200103"
        SQLcmd = SQLcmd & ",tb1.J200104 as tb1_J200104"
        SQLcmd = SQLcmd & ",tb1.J200105 as tb1_J200105"
        SQLcmd = SQLcmd & ",tb1.J200106 as tb1_J200106"
        SQLcmd = SQLcmd & ",tb1.J200107 as tb1_J200107"
        SQLcmd = SQLcmd & ",tb1.J200108 as tb1_J200108"
        SQLcmd = SQLcmd & ",tb1.J200109 as tb1_J200109"
        SQLcmd = SQLcmd & ",tb1.J200201 as tb1_J200201"
        SQLcmd = SQLcmd & ",tb1.J200202 as tb1_J200202"
        SQLcmd = SQLcmd & ",tb1.J200203 as tb1_J200203"
        SQLcmd = SQLcmd & ",tb1.J200204 as tb1_J200204"
        SQLcmd = SQLcmd & ",tb1.J200205 as tb1_J200205"
        SQLcmd = SQLcmd & ",tb1.J200206 as tb1_J200206"
        SQLcmd = SQLcmd & ",tb1.J200207 as tb1_J200207"
        SQLcmd = SQLcmd & ",tb1.J200208 as tb1_J200208"
        SQLcmd = SQLcmd & ",tb1.J200209 as tb1_J200209"
        SQLcmd = SQLcmd & ",tb1.J200301 as tb1_J200301"
        SQLcmd = SQLcmd & ",tb1.J200302 as tb1_J200302"
        SQLcmd = SQLcmd & ",tb1.J200303 as tb1_J200303"
        SQLcmd = SQLcmd & ",tb1.J200304 as tb1_J200304"
        SQLcmd = SQLcmd & ",tb1.J200305 as tb1_J200305"
        SQLcmd = SQLcmd & ",tb1.J200306 as tb1_J200306"
        SQLcmd = SQLcmd & ",tb1.J200307 as tb1_J200307"
        SQLcmd = SQLcmd & ",tb1.J200308 as tb1_J200308"
        SQLcmd = SQLcmd & ",tb1.J200309 as tb1_J200309"
        SQLcmd = SQLcmd & ",tb1.J200401 as tb1_J200401"
        SQLcmd = SQLcmd & ",tb1.J200402 as tb1_J200402"
        SQLcmd = SQLcmd & ",tb1.J200403 as tb1_J200403"
        SQLcmd = SQLcmd & ",tb1.J200404 as tb1_J200404"
        SQLcmd = SQLcmd & ",tb1.J200405 as tb1_J200405"
        SQLcmd = SQLcmd & ",tb1.J200406 as tb1_J200406"
        SQLcmd = SQLcmd & ",tb1.J200407 as tb1_J200407"
        SQLcmd = SQLcmd & ",tb1.J200408 as tb1_J200408"
        SQLcmd = SQLcmd & ",tb1.J200409 as tb1_J200409"
        SQLcmd = SQLcmd & ",tb1.J204001 as tb1_J204001"
        SQLcmd = SQLcmd & ",tb1.J204002 as tb1_J204002"
        SQLcmd = SQLcmd & ",tb1.J204003 as tb1_J204003"
        SQLcmd = SQLcmd & ",tb1.J204004 as tb1_J204004"
        SQLcmd = SQLcmd & ",tb1.J204005 as tb1_J204005"
        SQLcmd = SQLcmd & ",tb1.J204006 as tb1_J204006"
        SQLcmd = SQLcmd & ",tb1.J204007 as tb1_J204007"
        SQLcmd = SQLcmd & ",tb1.J204008 as tb1_J204008"
        SQLcmd = SQLcmd & ",tb1.J204009 as tb1_J204009"
        SQLcmd = SQLcmd & ",tb1.J204101 as tb1_J204101"
        SQLcmd = SQLcmd & ",tb1.J204102 as tb1_J204102"
        SQLcmd = SQLcmd & ",tb1.J204103 as tb1_J204103"
        SQLcmd = SQLcmd & ",tb1.J204104 as tb1_J204104"
        SQLcmd = SQLcmd & ",tb1.J204105 as tb1_J204105"
        SQLcmd = SQLcmd & ",tb1.J204106 as tb1_J204106"
        SQLcmd = SQLcmd & ",tb1.J204107 as tb1_J204107"
        SQLcmd = SQLcmd & ",tb1.J204108 as tb1_J204108"
        SQLcmd = SQLcmd & ",tb1.J204109 as tb1_J204109"
        SQLcmd = SQLcmd & ",tb1.J204201 as tb1_J204201"
        SQLcmd = SQLcmd & ",tb1.J204202 as tb1_J204202"
        SQLcmd = SQLcmd & ",tb1.J204203 as tb1_J204203"
        SQLcmd = SQLcmd & ",tb1.J204204 as tb1_J204204"
        SQLcmd = SQLcmd & ",tb1.J204205 as tb1_J204205"
        SQLcmd = SQLcmd & ",tb1.J204206 as tb1_J204206"
        SQLcmd = SQLcmd & ",tb1.J204207 as tb1_J204207"
        SQLcmd = SQLcmd & ",tb1.J204208 as tb1_J204208"
        SQLcmd = SQLcmd & ",tb1.J204209 as tb1_J204209"
        SQLcmd = SQLcmd & ",tb1.J204401 as tb1_J204401"
        SQLcmd = SQLcmd & ",tb1.J204402 as tb1_J204402"
        SQLcmd = SQLcmd & ",tb1.J204403 as tb1_J204403"
        SQLcmd = SQLcmd & ",tb1.J204404 as tb1_J204404"
        SQLcmd = SQLcmd & ",tb1.J204405 as tb1_J204405"
        SQLcmd = SQLcmd & ",tb1.J204406 as tb1_J204406"
        SQLcmd = SQLcmd & ",tb1.J204407 as tb1_J204407"
        SQLcmd = SQLcmd & ",tb1.J204408 as tb1_J204408"
        SQLcmd = SQLcmd & ",tb1.J204409 as tb1_J204409"
        SQLcmd = SQLcmd & ",tb1.J204501 as tb1_J204501"
        SQLcmd = SQLcmd & ",tb1.J204502 as tb1_J204502"
        SQLcmd = SQLcmd & ",tb1.J204503 as tb1_J204503"
        SQLcmd = SQLcmd & ",tb1.J204504 as tb1_J204504"
        SQLcmd = SQLcmd & ",tb1.J204505 as tb1_J204505"
        SQLcmd = SQLcmd & ",tb1.J204506 as tb1_J204506"
        SQLcmd = SQLcmd & ",tb1.J204507 as tb1_J204507"
        SQLcmd = SQLcmd & ",tb1.J204508 as tb1_J204508"
        SQLcmd = SQLcmd & ",tb1.J204509 as tb1_J204509"
        SQLcmd = SQLcmd & ",tb1.J204701 as tb1_J204701"
        SQLcmd = SQLcmd & ",tb1.J204702 as tb1_J204702"
        SQLcmd = SQLcmd & ",tb1.J204703 as tb1_J204703"
        SQLcmd = SQLcmd & ",tb1.J204704 as tb1_J204704"
        SQLcmd = SQLcmd & ",tb1.J204705 as tb1_J204705"
        SQLcmd = SQLcmd & ",tb1.J204706 as tb1_J204706"
        SQLcmd = SQLcmd & ",tb1.J204707 as tb1_J204707"
        SQLcmd = SQLcmd & ",tb1.J204708 as tb1_J204708"
        SQLcmd = SQLcmd & ",tb1.J204709 as tb1_J204709"
        SQLcmd = SQLcmd & ",tb1.J204801 as tb1_J204801"
        SQLcmd = SQLcmd & ",tb1.J204802 as tb1_J204802"
        SQLcmd = SQLcmd & ",tb1.J204803 as tb1_J204803"
        SQLcmd = SQLcmd & ",tb1.J204804 as tb1_J204804"
        SQLcmd = SQLcmd & ",tb1.J204805 as tb1_J204805"
        SQLcmd = SQLcmd & ",tb1.J204806 as tb1_J204806"
        SQLcmd = SQLcmd & ",tb1.J204807 as tb1_J204807"
        SQLcmd = SQLcmd & ",tb1.J204808 as tb1_J204808"
        SQLcmd = SQLcmd & ",tb1.J204809 as tb1_J204809"
        SQLcmd = SQLcmd & " from JISY07031 as tb1"
        ' gikbn1 is pasted in as a literal, so each branch collapses to a constant test. With
        ' gikbn1 = 0, "0 = 0" holds and "0= 1" fails, so only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' are taken. With gikbn1 = 1, only rows whose insurer has SEL = 1 in 保険者マスタ are taken, for
        ' any HCD in the prefecture. Any other gikbn1 value selects no rows. NENDO is compared as
        ' a quoted string, while TCD, HCD and DIV are compared as numbers.
        SQLcmd = SQLcmd & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
                        & "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString _
                        & "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString _
                        & "  and   " & gikbn1.ToString & " = 0)" _
                        & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD" _
                        & "  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))" _
                        & "  and  tb1.DIV = 02 "
        'gikbn1 =0:異動あり　1:異動なし 
        '”76”で始まる保険者番号は、gikbn1 = 1 毎月自保険者が更新されます。
        '上記以外の保険者番号は gikbn1 = 0
        Try
            ' The updates below are issued through db.ExecuteSql while this reader is still open,
            ' one statement per row read.
            dr = db.ExecuteSql2(SQLcmd)

            ' When no row matches, the loop is skipped and the method still returns True, so zero
            ' matching rows counts as success.
            If dr.HasRows Then

                ' Read advances one row at a time, and the loop stops on the first call that
                ' returns False.
                Do Until dr.Read = False

                    ' SQLcmd is reassigned here rather than appended to, so each statement holds
                    ' only the current row and no text from the select or the previous update is
                    ' carried over.
                    SQLcmd = "UPDATE JISY07031 SET "

                    ' The key columns are written back with their own values, so they do not
                    ' change. NENDO and CHKKEY are quoted as strings, and the other values are
                    ' concatenated unquoted, so they must be numeric. A DBNull value concatenates
                    ' as an empty string, which leaves an unquoted column with no value and makes
                    ' the statement fail.
                    SQLcmd = SQLcmd & " NENDO =  '" & dr("tb1_NENDO") & "'"
                    SQLcmd = SQLcmd & ",TCD =  " & dr("tb1_TCD")
                    SQLcmd = SQLcmd & ",HCD =  " & dr("tb1_HCD")
                    SQLcmd = SQLcmd & ",DIV =  " & dr("tb1_DIV")
                    SQLcmd = SQLcmd & ",CHKKEY =  '" & dr("tb1_CHKKEY") & "'"
                    ' All thirty-six J2001 to J2004 columns and the nine J2040 columns are set to
                    ' an empty string, whatever they held before.
                    SQLcmd = SQLcmd & ",J200101 =  ''"
                    SQLcmd = SQLcmd & ",J200102 =  ''"
                    SQLcmd = SQLcmd & ",J200103 =  ''"
                    SQLcmd = SQLcmd & ",J200104 =  ''"
                    SQLcmd = SQLcmd & ",J200105 =  ''"
                    SQLcmd = SQLcmd & ",J200106 =  ''"
                    SQLcmd = SQLcmd & ",J200107 =  ''"
                    SQLcmd = SQLcmd & ",J200108 =  ''"
                    SQLcmd = SQLcmd & ",J200109 =  ''"
                    SQLcmd = SQLcmd & ",J200201 =  ''"
                    SQLcmd = SQLcmd & ",J200202 =  ''"
                    SQLcmd = SQLcmd & ",J200203 =  ''"
                    SQLcmd = SQLcmd & ",J200204 =  ''"
                    SQLcmd = SQLcmd & ",J200205 =  ''"
                    SQLcmd = SQLcmd & ",J200206 =  ''"
                    SQLcmd = SQLcmd & ",J200207 =  ''"
                    SQLcmd = SQLcmd & ",J200208 =  ''"
                    SQLcmd = SQLcmd & ",J200209 =  ''"
                    SQLcmd = SQLcmd & ",J200301 =  ''"
                    SQLcmd = SQLcmd & ",J200302 =  ''"
                    SQLcmd = SQLcmd & ",J200303 =  ''"
                    SQLcmd = SQLcmd & ",J200304 =  ''"
                    SQLcmd = SQLcmd & ",J200305 =  ''"
                    SQLcmd = SQLcmd & ",J200306 =  ''"
                    SQLcmd = SQLcmd & ",J200307 =  ''"
                    SQLcmd = SQLcmd & ",J200308 =  ''"
                    SQLcmd = SQLcmd & ",J200309 =  ''"
                    SQLcmd = SQLcmd & ",J200401 =  ''"
                    SQLcmd = SQLcmd & ",J200402 =  ''"
                    SQLcmd = SQLcmd & ",J200403 =  ''"
                    SQLcmd = SQLcmd & ",J200404 =  ''"
                    SQLcmd = SQLcmd & ",J200405 =  ''"
                    SQLcmd = SQLcmd & ",J200406 =  ''"
                    SQLcmd = SQLcmd & ",J200407 =  ''"
                    SQLcmd = SQLcmd & ",J200408 =  ''"
                    SQLcmd = SQLcmd & ",J200409 =  ''"
                    SQLcmd = SQLcmd & ",J204001 =  ''"
                    SQLcmd = SQLcmd & ",J204002 =  ''"
                    SQLcmd = SQLcmd & ",J204003 =  ''"
                    SQLcmd = SQLcmd & ",J204004 =  ''"
                    SQLcmd = SQLcmd & ",J204005 =  ''"
                    SQLcmd = SQLcmd & ",J204006 =  ''"
                    SQLcmd = SQLcmd & ",J204007 =  ''"
                    SQLcmd = SQLcmd & ",J204008 =  ''"
                    SQLcmd = SQLcmd & ",J204009 =  ''"
                    ' The nine J2041 columns are zeroed; & 0 appends the text "0", so these
                    ' columns receive a numeric literal, not a quoted string.
                    SQLcmd = SQLcmd & ",J204101 =  " & 0
                    SQLcmd = SQLcmd & ",J204102 =  " & 0
                    SQLcmd = SQLcmd & ",J204103 =  " & 0
                    SQLcmd = SQLcmd & ",J204104 =  " & 0
                    SQLcmd = SQLcmd & ",J204105 =  " & 0
                    SQLcmd = SQLcmd & ",J204106 =  " & 0
                    SQLcmd = SQLcmd & ",J204107 =  " & 0
                    SQLcmd = SQLcmd & ",J204108 =  " & 0
                    SQLcmd = SQLcmd & ",J204109 =  " & 0
                    ' The nine J2042 columns keep their current values, copied from the reader
                    ' without quotes.
                    SQLcmd = SQLcmd & ",J204201 =  " & dr("tb1_J204201")
                    SQLcmd = SQLcmd & ",J204202 =  " & dr("tb1_J204202")
                    SQLcmd = SQLcmd & ",J204203 =  " & dr("tb1_J204203")
                    SQLcmd = SQLcmd & ",J204204 =  " & dr("tb1_J204204")
                    SQLcmd = SQLcmd & ",J204205 =  " & dr("tb1_J204205")
                    SQLcmd = SQLcmd & ",J204206 =  " & dr("tb1_J204206")
                    SQLcmd = SQLcmd & ",J204207 =  " & dr("tb1_J204207")
                    SQLcmd = SQLcmd & ",J204208 =  " & dr("tb1_J204208")
                    SQLcmd = SQLcmd & ",J204209 =  " & dr("tb1_J204209")
                    ' Both the J2044 and the J2045 groups, nine columns each, are reset to 0.
                    SQLcmd = SQLcmd & ",J204401 =  " & 0
                    SQLcmd = SQLcmd & ",J204402 =  " & 0
                    SQLcmd = SQLcmd & ",J204403 =  " & 0
                    SQLcmd = SQLcmd & ",J204404 =  " & 0
                    SQLcmd = SQLcmd & ",J204405 =  " & 0
                    SQLcmd = SQLcmd & ",J204406 =  " & 0
                    SQLcmd = SQLcmd & ",J204407 =  " & 0
                    SQLcmd = SQLcmd & ",J204408 =  " & 0
                    SQLcmd = SQLcmd & ",J204409 =  " & 0
                    SQLcmd = SQLcmd & ",J204501 =  " & 0
                    SQLcmd = SQLcmd & ",J204502 =  " & 0
                    SQLcmd = SQLcmd & ",J204503 =  " & 0
                    SQLcmd = SQLcmd & ",J204504 =  " & 0
                    SQLcmd = SQLcmd & ",J204505 =  " & 0
                    SQLcmd = SQLcmd & ",J204506 =  " & 0
                    SQLcmd = SQLcmd & ",J204507 =  " & 0
                    SQLcmd = SQLcmd & ",J204508 =  " & 0
                    SQLcmd = SQLcmd & ",J204509 =  " & 0
                    ' The J2047 and J2048 groups, eighteen columns in total, are carried over
                    ' unchanged in the same way as J2042.
                    SQLcmd = SQLcmd & ",J204701 =  " & dr("tb1_J204701")
                    SQLcmd = SQLcmd & ",J204702 =  " & dr("tb1_J204702")
                    SQLcmd = SQLcmd & ",J204703 =  " & dr("tb1_J204703")
                    SQLcmd = SQLcmd & ",J204704 =  " & dr("tb1_J204704")
                    SQLcmd = SQLcmd & ",J204705 =  " & dr("tb1_J204705")
                    SQLcmd = SQLcmd & ",J204706 =  " & dr("tb1_J204706")
                    SQLcmd = SQLcmd & ",J204707 =  " & dr("tb1_J204707")
                    SQLcmd = SQLcmd & ",J204708 =  " & dr("tb1_J204708")
                    SQLcmd = SQLcmd & ",J204709 =  " & dr("tb1_J204709")
                    SQLcmd = SQLcmd & ",J204801 =  " & dr("tb1_J204801")
                    SQLcmd = SQLcmd & ",J204802 =  " & dr("tb1_J204802")
                    SQLcmd = SQLcmd & ",J204803 =  " & dr("tb1_J204803")
                    SQLcmd = SQLcmd & ",J204804 =  " & dr("tb1_J204804")
                    SQLcmd = SQLcmd & ",J204805 =  " & dr("tb1_J204805")
                    SQLcmd = SQLcmd & ",J204806 =  " & dr("tb1_J204806")
                    SQLcmd = SQLcmd & ",J204807 =  " & dr("tb1_J204807")
                    SQLcmd = SQLcmd & ",J204808 =  " & dr("tb1_J204808")
                    SQLcmd = SQLcmd & ",J204809 =  " & dr("tb1_J204809")
                    ' PKSEQ alone picks the row to change, so each statement touches exactly the
                    ' row that was read.
                    SQLcmd = SQLcmd & " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' Each row is sent as a separate statement. If one fails, the exception leaves
                    ' the loop, so rows already updated stay updated and later rows are not
                    ' processed.
                    db.ExecuteSql(SQLcmd)

                Loop

            End If
            ' This line is reached only after every selected row has been updated without an
            ' exception.
            J06031Z更22 = True

        Catch ex As Exception
            ' The method never returns False through this path. Any failure is rethrown with the
            ' method name prefixed to the message and the original exception kept as
            ' InnerException, so callers must catch exceptions rather than test the return value.
            Throw New Exception("J06031Z更22 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, releasing it before control
            ' returns to the caller.
            If dr IsNot Nothing Then
                dr.Dispose()
            End If
        End Try
    End Function
End Class
