' Clears a fixed block of result columns in table JISY07001 for one year, one prefecture and
' division 04, either for the current insurer or for every insurer marked as selected. J06001Z更22
' builds a select from the shared values gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and its own gikbn1
' argument. It reads the matching rows through db.ExecuteSql2 and sends one UPDATE per row, keyed
' on PKSEQ, through db.ExecuteSql. Those shared values and db must be set before the call, because
' the SQL text is built from whatever they hold at that moment.
Partial Public Class ClsKousin
    '20210119 add st
    '20210119 add ed

    '**************************************************************
    '	機能:データの更新
    '	引数:
    '		入力値1:gikbn1 0=指定保険者　1=選択保険者
    '          実績データ更新
    '	戻値:True=更新成功、False=更新失敗
    '**************************************************************
    Public Function J06001Z更22(gikbn1 As Integer) As Boolean

        ' The reader is declared outside the Try so that Finally can dispose it on every path.
        Dim dr As Odbc.OdbcDataReader = Nothing
        ' Failures leave through the Catch as an exception, so callers get either True or an
        ' exception.
        J06001Z更22 = False
        ' strSQL carries only the select. Each UPDATE is built in its own string inside the loop,
        ' so a change to the column groups has to be made in both places in step.
        Dim strSQL As String = ""
        '---------------------------------------------------------------
        '	更新準備　
        '   JISY07001
        '---------------------------------------------------------------
        strSQL = "select "
        ' Only tb1_PKSEQ is read back from each row; it is the key that each UPDATE targets.
        strSQL += " tb1.PKSEQ as tb1_PKSEQ"
        ' Each alias is tb1_ followed by the column name. A reader lookup such as dr("tb1_PKSEQ")
        ' has to use that alias, not the bare column name.
        strSQL += ",tb1.NENDO as tb1_NENDO"
        strSQL += ",tb1.TUKI as tb1_TUKI"
        strSQL += ",tb1.TCD as tb1_TCD"
        strSQL += ",tb1.HCD as tb1_HCD"
        strSQL += ",tb1.DIV as tb1_DIV"
        strSQL += ",tb1.CHKKEY as tb1_CHKKEY"
        ' Each column group runs from suffix 01 to 15, and the UPDATE below must name the same
        ' suffixes.
        strSQL += ",tb1.J200101 as tb1_J200101"
        strSQL += ",tb1.J200102 as tb1_J200102"
        strSQL += ",tb1.J200103 as tb1_J200103"
        strSQL += ",tb1.J200104 as tb1_J200104"
        strSQL += ",tb1.J200105 as tb1_J200105"
        strSQL += ",tb1.J200106 as tb1_J200106"
        strSQL += ",tb1.J200107 as tb1_J200107"
        strSQL += ",tb1.J200108 as tb1_J200108"
        strSQL += ",tb1.J200109 as tb1_J200109"
        strSQL += ",tb1.J200110 as tb1_J200110"
        strSQL += ",tb1.J200111 as tb1_J200111"
        strSQL += ",tb1.J200112 as tb1_J200112"
        strSQL += ",tb1.J200113 as tb1_J200113"
        strSQL += ",tb1.J200114 as tb1_J200114"
        strSQL += ",tb1.J200115 as tb1_J200115"
        strSQL += ",tb1.J200201 as tb1_J200201"
        strSQL += ",tb1.J200202 as tb1_J200202"
        strSQL += ",tb1.J200203 as tb1_J200203"
        strSQL += ",tb1.J200204 as tb1_J200204"
        strSQL += ",tb1.J200205 as tb1_J200205"
        strSQL += ",tb1.J200206 as tb1_J200206"
        strSQL += ",tb1.J200207 as tb1_J200207"
        strSQL += ",tb1.J200208 as tb1_J200208"
        strSQL += ",tb1.J200209 as tb1_J200209"
        strSQL += ",tb1.J200210 as tb1_J200210"
        strSQL += ",tb1.J200211 as tb1_J200211"
        strSQL += ",tb1.J200212 as tb1_J200212"
        strSQL += ",tb1.J200213 as tb1_J200213"
        strSQL += ",tb1.J200214 as tb1_J200214"
        strSQL += ",tb1.J200215 as tb1_J200215"
        strSQL += ",tb1.J200301 as tb1_J200301"
        strSQL += ",tb1.J200302 as tb1_J200302"
        strSQL += ",tb1.J200303 as tb1_J200303"
        strSQL += ",tb1.J200304 as tb1_J200304"
        strSQL += ",tb1.J200305 as tb1_J200305"
        strSQL += ",tb1.J200306 as tb1_J200306"
        strSQL += ",tb1.J200307 as tb1_J200307"
        strSQL += ",tb1.J200308 as tb1_J200308"
        strSQL += ",tb1.J200309 as tb1_J200309"
        strSQL += ",tb1.J200310 as tb1_J200310"
        strSQL += ",tb1.J200311 as tb1_J200311"
        strSQL += ",tb1.J200312 as tb1_J200312"
        strSQL += ",tb1.J200313 as tb1_J200313"
        strSQL += ",tb1.J200314 as tb1_J200314"
        strSQL += ",tb1.J200315 as tb1_J200315"
        strSQL += ",tb1.J200401 as tb1_J200401"
        strSQL += ",tb1.J200402 as tb1_J200402"
        strSQL += ",tb1.J200403 as tb1_J200403"
        strSQL += ",tb1.J200404 as tb1_J200404"
        strSQL += ",tb1.J200405 as tb1_J200405"
        strSQL += ",tb1.J200406 as tb1_J200406"
        strSQL += ",tb1.J200407 as tb1_J200407"
        strSQL += ",tb1.J200408 as tb1_J200408"
        strSQL += ",tb1.J200409 as tb1_J200409"
        strSQL += ",tb1.J200410 as tb1_J200410"
        strSQL += ",tb1.J200411 as tb1_J200411"
        strSQL += ",tb1.J200412 as tb1_J200412"
        strSQL += ",tb1.J200413 as tb1_J200413"
        strSQL += ",tb1.J200414 as tb1_J200414"
        strSQL += ",tb1.J200415 as tb1_J200415"
        ' J2040 is the fifth group after J2001 to J2004. Together these five groups are the 75
        ' columns that the UPDATE sets to empty text.
        strSQL += ",tb1.J204001 as tb1_J204001"
        strSQL += ",tb1.J204002 as tb1_J204002"
        strSQL += ",tb1.J204003 as tb1_J204003"
        strSQL += ",tb1.J204004 as tb1_J204004"
        strSQL += ",tb1.J204005 as tb1_J204005"
        strSQL += ",tb1.J204006 as tb1_J204006"
        strSQL += ",tb1.J204007 as tb1_J204007"
        strSQL += ",tb1.J204008 as tb1_J204008"
        strSQL += ",tb1.J204009 as tb1_J204009"
        strSQL += ",tb1.J204010 as tb1_J204010"
        strSQL += ",tb1.J204011 as tb1_J204011"
        strSQL += ",tb1.J204012 as tb1_J204012"
        strSQL += ",tb1.J204013 as tb1_J204013"
        strSQL += ",tb1.J204014 as tb1_J204014"
        strSQL += ",tb1.J204015 as tb1_J204015"
        strSQL += ",tb1.J204101 as tb1_J204101"
        strSQL += ",tb1.J204102 as tb1_J204102"
        strSQL += ",tb1.J204103 as tb1_J204103"
        strSQL += ",tb1.J204104 as tb1_J204104"
        strSQL += ",tb1.J204105 as tb1_J204105"
        strSQL += ",tb1.J204106 as tb1_J204106"
        strSQL += ",tb1.J204107 as tb1_J204107"
        strSQL += ",tb1.J204108 as tb1_J204108"
        strSQL += ",tb1.J204109 as tb1_J204109"
        strSQL += ",tb1.J204110 as tb1_J204110"
        strSQL += ",tb1.J204111 as tb1_J204111"
        strSQL += ",tb1.J204112 as tb1_J204112"
        strSQL += ",tb1.J204113 as tb1_J204113"
        strSQL += ",tb1.J204114 as tb1_J204114"
        strSQL += ",tb1.J204115 as tb1_J204115"
        strSQL += ",tb1.J204201 as tb1_J204201"
        strSQL += ",tb1.J204202 as tb1_J204202"
        strSQL += ",tb1.J204203 as tb1_J204203"
        strSQL += ",tb1.J204204 as tb1_J204204"
        strSQL += ",tb1.J204205 as tb1_J204205"
        strSQL += ",tb1.J204206 as tb1_J204206"
        strSQL += ",tb1.J204207 as tb1_J204207"
        strSQL += ",tb1.J204208 as tb1_J204208"
        strSQL += ",tb1.J204209 as tb1_J204209"
        strSQL += ",tb1.J204210 as tb1_J204210"
        strSQL += ",tb1.J204211 as tb1_J204211"
        strSQL += ",tb1.J204212 as tb1_J204212"
        strSQL += ",tb1.J204213 as tb1_J204213"
        strSQL += ",tb1.J204214 as tb1_J204214"
        strSQL += ",tb1.J204215 as tb1_J204215"
        ' J2044 follows J2042 directly, so there are no J2043 columns in the select or in the
        ' UPDATE.
        strSQL += ",tb1.J204401 as tb1_J204401"
        strSQL += ",tb1.J204402 as tb1_J204402"
        strSQL += ",tb1.J204403 as tb1_J204403"
        strSQL += ",tb1.J204404 as tb1_J204404"
        strSQL += ",tb1.J204405 as tb1_J204405"
        strSQL += ",tb1.J204406 as tb1_J204406"
        strSQL += ",tb1.J204407 as tb1_J204407"
        strSQL += ",tb1.J204408 as tb1_J204408"
        strSQL += ",tb1.J204409 as tb1_J204409"
        strSQL += ",tb1.J204410 as tb1_J204410"
        strSQL += ",tb1.J204411 as tb1_J204411"
        strSQL += ",tb1.J204412 as tb1_J204412"
        strSQL += ",tb1.J204413 as tb1_J204413"
        strSQL += ",tb1.J204414 as tb1_J204414"
        strSQL += ",tb1.J204415 as tb1_J204415"
        strSQL += ",tb1.J204501 as tb1_J204501"
        strSQL += ",tb1.J204502 as tb1_J204502"
        strSQL += ",tb1.J204503 as tb1_J204503"
        strSQL += ",tb1.J204504 as tb1_J204504"
        strSQL += ",tb1.J204505 as tb1_J204505"
        strSQL += ",tb1.J204506 as tb1_J204506"
        strSQL += ",tb1.J204507 as tb1_J204507"
        strSQL += ",tb1.J204508 as tb1_J204508"
        strSQL += ",tb1.J204509 as tb1_J204509"
        strSQL += ",tb1.J204510 as tb1_J204510"
        strSQL += ",tb1.J204511 as tb1_J204511"
        strSQL += ",tb1.J204512 as tb1_J204512"
        strSQL += ",tb1.J204513 as tb1_J204513"
        strSQL += ",tb1.J204514 as tb1_J204514"
        strSQL += ",tb1.J204515 as tb1_J204515"
        ' J2047 follows J2045 directly, so there are no J2046 columns in the select or in the
        ' UPDATE.
        strSQL += ",tb1.J204701 as tb1_J204701"
        strSQL += ",tb1.J204702 as tb1_J204702"
        strSQL += ",tb1.J204703 as tb1_J204703"
        strSQL += ",tb1.J204704 as tb1_J204704"
        strSQL += ",tb1.J204705 as tb1_J204705"
        strSQL += ",tb1.J204706 as tb1_J204706"
        strSQL += ",tb1.J204707 as tb1_J204707"
        strSQL += ",tb1.J204708 as tb1_J204708"
        strSQL += ",tb1.J204709 as tb1_J204709"
        strSQL += ",tb1.J204710 as tb1_J204710"
        strSQL += ",tb1.J204711 as tb1_J204711"
        strSQL += ",tb1.J204712 as tb1_J204712"
        strSQL += ",tb1.J204713 as tb1_J204713"
        strSQL += ",tb1.J204714 as tb1_J204714"
        strSQL += ",tb1.J204715 as tb1_J204715"
        strSQL += ",tb1.J204801 as tb1_J204801"
        strSQL += ",tb1.J204802 as tb1_J204802"
        strSQL += ",tb1.J204803 as tb1_J204803"
        strSQL += ",tb1.J204804 as tb1_J204804"
        strSQL += ",tb1.J204805 as tb1_J204805"
        strSQL += ",tb1.J204806 as tb1_J204806"
        strSQL += ",tb1.J204807 as tb1_J204807"
        strSQL += ",tb1.J204808 as tb1_J204808"
        strSQL += ",tb1.J204809 as tb1_J204809"
        strSQL += ",tb1.J204810 as tb1_J204810"
        strSQL += ",tb1.J204811 as tb1_J204811"
        strSQL += ",tb1.J204812 as tb1_J204812"
        strSQL += ",tb1.J204813 as tb1_J204813"
        strSQL += ",tb1.J204814 as tb1_J204814"
        strSQL += ",tb1.J204815 as tb1_J204815"
        ' The leading space keeps from apart from the last alias. In the where text that follows,
        ' NENDO is compared with a quoted value built from gﾈﾝﾄﾞ, while TCD, HCD and gikbn1 are
        ' written into the text as bare numbers.
        strSQL += " from JISY07001 as tb1"

        ' With gikbn1 = 0 only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ matches. With gikbn1 = 1 every insurer in
        ' the same TCD whose 保険者マスタ SEL is 1 matches, and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ is ignored. Any other value
        ' matches no rows, and the method still returns True.
        strSQL += "  where " _
            & "tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " _
            & " and " _
            & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " _
            & " and " _
            & " ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)" _
            & " or (" _
            & " (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)" _
            & "  = 1  and   " & gikbn1.ToString & "= 1)) " _
            & " and " _
            & " tb1.DIV = 04 "

        ' For example, with gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ = 5 and gikbn1 = 0, the condition reads ((tb1.HCD = 5 and
        ' 0 = 0) or (... and 0= 1)), so only HCD 5 passes. With gikbn1 = 1, the first half becomes
        ' HCD = 5 and 1 = 0, and the 保険者マスタ lookup decides on its own. A row with no matching
        ' 保険者マスタ entry gives NULL in the lookup, and NULL never equals 1, so that row is skipped
        ' when gikbn1 is 1.
        Try
            ' db is declared As Object, so ExecuteSql2 and ExecuteSql are bound late and only
            ' checked at run time; a wrong member name or signature fails when the code runs, not
            ' when it compiles.
            dr = db.ExecuteSql2(strSQL)

            ' When nothing matches, no UPDATE is sent, and the method still returns True.
            If dr.HasRows Then
                ' One UPDATE is sent per matching row while the reader is still open. A row
                ' already updated stays updated if a later statement throws.
                Do While dr.Read()

                    '20210331 update
                    Dim updateST As String = "UPDATE JISY07001 SET "
                    ' Groups J2001 to J2004 and J2040 are reset to empty text rather than zero, so
                    ' these columns must accept a string value.
                    updateST += " J200101 = ''"
                    ' Every entry after the first begins with a comma. A doubled or missing comma
                    ' makes the whole UPDATE text invalid, and then the first matched row already
                    ' fails at run time.
                    updateST += ",J200102 = ''"
                    updateST += ",J200103 = ''"
                    updateST += ",J200104 = ''"
                    updateST += ",J200105 = ''"
                    updateST += ",J200106 = ''"
                    updateST += ",J200107 = ''"
                    updateST += ",J200108 = ''"
                    updateST += ",J200109 = ''"
                    updateST += ",J200110 = ''"
                    updateST += ",J200111 = ''"
                    updateST += ",J200112 = ''"
                    updateST += ",J200113 = ''"
                    updateST += ",J200114 = ''"
                    updateST += ",J200115 = ''"
                    updateST += ",J200201 = ''"
                    updateST += ",J200202 = ''"
                    updateST += ",J200203 = ''"
                    updateST += ",J200204 = ''"
                    updateST += ",J200205 = ''"
                    updateST += ",J200206 = ''"
                    updateST += ",J200207 = ''"
                    updateST += ",J200208 = ''"
                    updateST += ",J200209 = ''"
                    updateST += ",J200210 = ''"
                    updateST += ",J200211 = ''"
                    updateST += ",J200212 = ''"
                    updateST += ",J200213 = ''"
                    updateST += ",J200214 = ''"
                    updateST += ",J200215 = ''"
                    updateST += ",J200301 = ''"
                    updateST += ",J200302 = ''"
                    updateST += ",J200303 = ''"
                    updateST += ",J200304 = ''"
                    updateST += ",J200305 = ''"
                    updateST += ",J200306 = ''"
                    updateST += ",J200307 = ''"
                    updateST += ",J200308 = ''"
                    updateST += ",J200309 = ''"
                    updateST += ",J200310 = ''"
                    updateST += ",J200311 = ''"
                    updateST += ",J200312 = ''"
                    updateST += ",J200313 = ''"
                    updateST += ",J200314 = ''"
                    updateST += ",J200315 = ''"
                    updateST += ",J200401 = ''"
                    updateST += ",J200402 = ''"
                    updateST += ",J200403 = ''"
                    updateST += ",J200404 = ''"
                    updateST += ",J200405 = ''"
                    updateST += ",J200406 = ''"
                    updateST += ",J200407 = ''"
                    updateST += ",J200408 = ''"
                    updateST += ",J200409 = ''"
                    updateST += ",J200410 = ''"
                    updateST += ",J200411 = ''"
                    updateST += ",J200412 = ''"
                    updateST += ",J200413 = ''"
                    updateST += ",J200414 = ''"
                    updateST += ",J200415 = ''"
                    ' The J2040 entries close the empty-text part of the SET list. The entries
                    ' after J204015 switch to numeric 0.
                    updateST += ",J204001 = ''"
                    updateST += ",J204002 = ''"
                    updateST += ",J204003 = ''"
                    updateST += ",J204004 = ''"
                    updateST += ",J204005 = ''"
                    updateST += ",J204006 = ''"
                    updateST += ",J204007 = ''"
                    updateST += ",J204008 = ''"
                    updateST += ",J204009 = ''"
                    updateST += ",J204010 = ''"
                    updateST += ",J204011 = ''"
                    updateST += ",J204012 = ''"
                    updateST += ",J204013 = ''"
                    updateST += ",J204014 = ''"
                    updateST += ",J204015 = ''"
                    ' Groups J2041, J2044 and J2045 are reset to numeric 0. Groups J2042, J2047
                    ' and J2048 are read by the select but not changed here, so their values
                    ' survive the reset.
                    updateST += ",J204101 =  " & 0
                    ' These 45 entries, three groups of 15, are the numeric part of the reset.
                    ' Appending the Integer 0 with & writes the digit into the text, so each entry
                    ' reads like J204102 =  0.
                    updateST += ",J204102 =  " & 0
                    updateST += ",J204103 =  " & 0
                    updateST += ",J204104 =  " & 0
                    updateST += ",J204105 =  " & 0
                    updateST += ",J204106 =  " & 0
                    updateST += ",J204107 =  " & 0
                    updateST += ",J204108 =  " & 0
                    updateST += ",J204109 =  " & 0
                    updateST += ",J204110 =  " & 0
                    updateST += ",J204111 =  " & 0
                    updateST += ",J204112 =  " & 0
                    updateST += ",J204113 =  " & 0
                    updateST += ",J204114 =  " & 0
                    updateST += ",J204115 =  " & 0
                    updateST += ",J204401 =  " & 0
                    updateST += ",J204402 =  " & 0
                    updateST += ",J204403 =  " & 0
                    updateST += ",J204404 =  " & 0
                    updateST += ",J204405 =  " & 0
                    updateST += ",J204406 =  " & 0
                    updateST += ",J204407 =  " & 0
                    updateST += ",J204408 =  " & 0
                    updateST += ",J204409 =  " & 0
                    updateST += ",J204410 =  " & 0
                    updateST += ",J204411 =  " & 0
                    updateST += ",J204412 =  " & 0
                    updateST += ",J204413 =  " & 0
                    updateST += ",J204414 =  " & 0
                    updateST += ",J204415 =  " & 0
                    updateST += ",J204501 =  " & 0
                    updateST += ",J204502 =  " & 0
                    updateST += ",J204503 =  " & 0
                    updateST += ",J204504 =  " & 0
                    updateST += ",J204505 =  " & 0
                    updateST += ",J204506 =  " & 0
                    updateST += ",J204507 =  " & 0
                    updateST += ",J204508 =  " & 0
                    updateST += ",J204509 =  " & 0
                    updateST += ",J204510 =  " & 0
                    updateST += ",J204511 =  " & 0
                    updateST += ",J204512 =  " & 0
                    updateST += ",J204513 =  " & 0
                    updateST += ",J204514 =  " & 0
                    updateST += ",J204515 =  " & 0

                    ' PKSEQ comes from the row the reader is on, so each statement changes exactly
                    ' the row just read and nothing else in JISY07001.
                    updateST += " where PKSEQ = " & dr("tb1_PKSEQ") & ";"

                    ' The statements run in reader order, one for each matched row. For example,
                    ' with gikbn1 = 1 and three selected insurers in the prefecture, ExecuteSql is
                    ' called three times. The reader is still open during each call, so db has to
                    ' accept a command while that reader is active.
                    db.ExecuteSql(updateST)
                Loop
            End If

            ' True is set only after every matching row has had its UPDATE run.
            J06001Z更22 = True

        Catch ex As Exception
            ' The method name is put in front of the message and the original exception is kept as
            ' InnerException, so callers can tell which reset failed.
            Throw New Exception("J06001Z更22 " & ex.Message, ex)

        Finally
            ' dr stays Nothing if ExecuteSql2 throws before returning, so it is checked before
            ' Dispose.
            If dr IsNot Nothing Then
                ' Dispose runs after the return value is set, or after the wrapped exception is
                ' raised. In the second case the exception still leaves the method once Finally
                ' ends, and the reader is closed either way.
                dr.Dispose()
            End If

        End Try

    End Function

End Class
