' Blanks and then refills the nine numbered slot columns of JISY07001A rows for one NENDO (gﾈﾝﾄﾞ)
' and TCD (gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ). Rows are chosen either by the single HCD in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ (gikbn1 = 0)
' or by any HCD flagged SEL = 1 in 保険者マスタ (gikbn1 = 1). J06005更22 empties the text columns and
' zeroes the amount columns for slots 01 to 09, and J06005更23 then copies each matching JISY07WK
' row into the slot numbered by its DIV. Both methods read the matches through a reader and send
' one UPDATE per matched row, keyed by PKSEQ. Calling 22 before 23 matters: 23 writes only the
' slots that have a JISY07WK row, so only a prior clear keeps other slots from holding earlier
' figures.
Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once the loop finishes, including when nothing matches; every failure is
    ''' rethrown from the Catch, so callers never receive False.
    ''' </summary>
    Public Function J06005更22(gikbn1 As Integer) As Boolean
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sql As String
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"

        ' gikbn1 goes into the filter as a literal, so each branch becomes a constant test. With
        ' gikbn1 = 0 the SQL reads "0 = 0" and "0= 1", so only rows whose HCD equals gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ
        ' pass. With 1, only rows whose HCD has SEL = 1 in 保険者マスタ pass, and any other value
        ' matches no row. NENDO is compared as quoted text, TCD and HCD as bare numbers.
        sql += " from JISY07001A as tb1"

        '20220912101552 add end
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  " & " " & gikbn1.ToString & " = 0) or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)" & ") "
        '20220912101552 add end

        Try
            reader = db.ExecuteSql2(sql)
            ' With no rows the loop is skipped and flg still becomes True.
            If reader.HasRows Then
                While reader.Read()
                    Dim upt As String

                    ' Each column name is a field prefix followed by a two-digit slot 01 to 09,
                    ' the same suffix J06005更23 builds from DIV. J2001 to J2004 and J2040 are set
                    ' to empty strings, while J2041, J2044 and J2045 are set to the number 0, so
                    ' all 27 amount columns end as numeric zeros.
                    upt = "UPDATE JISY07001A SET "
                    upt &= " J200101 = ''"
                    upt &= ",J200102 = ''"
                    upt &= ",J200103 = ''"
                    upt &= ",J200104 = ''"
                    upt &= ",J200105 = ''"
                    upt &= ",J200106 = ''"
                    upt &= ",J200107 = ''"
                    upt &= ",J200108 = ''"
                    upt &= ",J200109 = ''"
                    upt &= ",J200201 = ''"
                    upt &= ",J200202 = ''"
                    upt &= ",J200203 = ''"
                    upt &= ",J200204 = ''"
                    upt &= ",J200205 = ''"
                    upt &= ",J200206 = ''"
                    upt &= ",J200207 = ''"
                    upt &= ",J200208 = ''"
                    upt &= ",J200209 = ''"
                    upt &= ",J200301 = ''"
                    upt &= ",J200302 = ''"
                    upt &= ",J200303 = ''"
                    upt &= ",J200304 = ''"
                    upt &= ",J200305 = ''"
                    upt &= ",J200306 = ''"
                    upt &= ",J200307 = ''"
                    upt &= ",J200308 = ''"
                    upt &= ",J200309 = ''"
                    upt &= ",J200401 = ''"
                    upt &= ",J200402 = ''"
                    upt &= ",J200403 = ''"
                    upt &= ",J200404 = ''"
                    upt &= ",J200405 = ''"
                    upt &= ",J200406 = ''"
                    upt &= ",J200407 = ''"
                    upt &= ",J200408 = ''"
                    upt &= ",J200409 = ''"
                    upt &= ",J204001 = ''"
                    upt &= ",J204002 = ''"
                    upt &= ",J204003 = ''"
                    upt &= ",J204004 = ''"
                    upt &= ",J204005 = ''"
                    upt &= ",J204006 = ''"
                    upt &= ",J204007 = ''"
                    upt &= ",J204008 = ''"
                    upt &= ",J204009 = ''"

                    '20221129114446 st ////////////////////////
                    '金額クリアは赤字にしない

                    upt &= ",J204101 =  " & 0
                    upt &= ",J204102 =  " & 0
                    upt &= ",J204103 =  " & 0
                    upt &= ",J204104 =  " & 0
                    upt &= ",J204105 =  " & 0
                    upt &= ",J204106 =  " & 0
                    upt &= ",J204107 =  " & 0
                    upt &= ",J204108 =  " & 0
                    upt &= ",J204109 =  " & 0
                    upt &= ",J204401 =  " & 0
                    upt &= ",J204402 =  " & 0
                    upt &= ",J204403 =  " & 0
                    upt &= ",J204404 =  " & 0
                    upt &= ",J204405 =  " & 0
                    upt &= ",J204406 =  " & 0
                    upt &= ",J204407 =  " & 0
                    upt &= ",J204408 =  " & 0
                    upt &= ",J204409 =  " & 0
                    upt &= ",J204501 =  " & 0
                    upt &= ",J204502 =  " & 0
                    upt &= ",J204503 =  " & 0
                    upt &= ",J204504 =  " & 0
                    upt &= ",J204505 =  " & 0
                    upt &= ",J204506 =  " & 0
                    upt &= ",J204507 =  " & 0
                    upt &= ",J204508 =  " & 0
                    upt &= ",J204509 =  " & 0

                    '20221129114446 ed ////////////////////////

                    upt += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    ' Runs inside the read loop, one statement per matched row, so five matched
                    ' rows give five UPDATEs, each limited to its own PKSEQ.
                    db.ExecuteSql(upt)
                End While
            End If
            flg = True
        Catch ex As Exception
            ' Prefixes the method name and keeps the original exception as the inner one, so the
            ' caller can tell which step failed.
            Throw New Exception("J06005更22 " & ex.Message, ex)
        Finally
            ' The check is needed because reader is still Nothing if ExecuteSql2 throws; otherwise
            ' the reader is disposed after both success and failure.
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        Return flg

    End Function
    ''' <summary>
    ''' Same filter, return rule and error handling as J06005更22, but each update writes only the
    ''' one slot given by a JISY07WK row's DIV and leaves the other eight untouched.
    ''' </summary>
    Public Function J06005更23(gikbn1 As Integer) As Boolean
        Dim reader As System.Data.Odbc.OdbcDataReader = Nothing
        Dim flg As Boolean = False
        Dim sql As String
        sql = "select "
        sql += " tb1.PKSEQ as tb1_PKSEQ"
        sql += ",tb1.NENDO as tb1_NENDO"
        sql += ",tb1.TUKI as tb1_TUKI"
        sql += ",tb1.TCD as tb1_TCD"
        sql += ",tb1.HCD as tb1_HCD"
        sql += ",tb1.DIV as tb1_DIV"
        sql += ",tb1.CHKKEY as tb1_CHKKEY"
        sql += ",tb1.J200101 as tb1_J200101"
        sql += ",tb1.J200102 as tb1_J200102"
        sql += ",tb1.J200103 as tb1_J200103"
        sql += ",tb1.J200104 as tb1_J200104"
        sql += ",tb1.J200105 as tb1_J200105"
        sql += ",tb1.J200106 as tb1_J200106"
        sql += ",tb1.J200107 as tb1_J200107"
        sql += ",tb1.J200108 as tb1_J200108"
        sql += ",tb1.J200109 as tb1_J200109"
        sql += ",tb1.J200201 as tb1_J200201"
        sql += ",tb1.J200202 as tb1_J200202"
        sql += ",tb1.J200203 as tb1_J200203"
        sql += ",tb1.J200204 as tb1_J200204"
        sql += ",tb1.J200205 as tb1_J200205"
        sql += ",tb1.J200206 as tb1_J200206"
        sql += ",tb1.J200207 as tb1_J200207"
        sql += ",tb1.J200208 as tb1_J200208"
        sql += ",tb1.J200209 as tb1_J200209"
        sql += ",tb1.J200301 as tb1_J200301"
        sql += ",tb1.J200302 as tb1_J200302"
        sql += ",tb1.J200303 as tb1_J200303"
        sql += ",tb1.J200304 as tb1_J200304"
        sql += ",tb1.J200305 as tb1_J200305"
        sql += ",tb1.J200306 as tb1_J200306"
        sql += ",tb1.J200307 as tb1_J200307"
        sql += ",tb1.J200308 as tb1_J200308"
        sql += ",tb1.J200309 as tb1_J200309"
        sql += ",tb1.J200401 as tb1_J200401"
        sql += ",tb1.J200402 as tb1_J200402"
        sql += ",tb1.J200403 as tb1_J200403"
        sql += ",tb1.J200404 as tb1_J200404"
        sql += ",tb1.J200405 as tb1_J200405"
        sql += ",tb1.J200406 as tb1_J200406"
        sql += ",tb1.J200407 as tb1_J200407"
        sql += ",tb1.J200408 as tb1_J200408"
        sql += ",tb1.J200409 as tb1_J200409"
        sql += ",tb1.J204001 as tb1_J204001"
        sql += ",tb1.J204002 as tb1_J204002"
        sql += ",tb1.J204003 as tb1_J204003"
        sql += ",tb1.J204004 as tb1_J204004"
        sql += ",tb1.J204005 as tb1_J204005"
        sql += ",tb1.J204006 as tb1_J204006"
        sql += ",tb1.J204007 as tb1_J204007"
        sql += ",tb1.J204008 as tb1_J204008"
        sql += ",tb1.J204009 as tb1_J204009"
        sql += ",tb1.J204101 as tb1_J204101"
        sql += ",tb1.J204102 as tb1_J204102"
        sql += ",tb1.J204103 as tb1_J204103"
        sql += ",tb1.J204104 as tb1_J204104"
        sql += ",tb1.J204105 as tb1_J204105"
        sql += ",tb1.J204106 as tb1_J204106"
        sql += ",tb1.J204107 as tb1_J204107"
        sql += ",tb1.J204108 as tb1_J204108"
        sql += ",tb1.J204109 as tb1_J204109"
        sql += ",tb1.J204401 as tb1_J204401"
        sql += ",tb1.J204402 as tb1_J204402"
        sql += ",tb1.J204403 as tb1_J204403"
        sql += ",tb1.J204404 as tb1_J204404"
        sql += ",tb1.J204405 as tb1_J204405"
        sql += ",tb1.J204406 as tb1_J204406"
        sql += ",tb1.J204407 as tb1_J204407"
        sql += ",tb1.J204408 as tb1_J204408"
        sql += ",tb1.J204409 as tb1_J204409"
        sql += ",tb1.J204501 as tb1_J204501"
        sql += ",tb1.J204502 as tb1_J204502"
        sql += ",tb1.J204503 as tb1_J204503"
        sql += ",tb1.J204504 as tb1_J204504"
        sql += ",tb1.J204505 as tb1_J204505"
        sql += ",tb1.J204506 as tb1_J204506"
        sql += ",tb1.J204507 as tb1_J204507"
        sql += ",tb1.J204508 as tb1_J204508"
        sql += ",tb1.J204509 as tb1_J204509"
        ' From tb2, DIV picks the slot; J0001 to J0004 and J0040 are copied as quoted text, J0041
        ' and J0044 as bare numbers, and their product fills J2045.
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"

        sql += " from JISY07001A as tb1"
        ' Because the join is on NENDO, TCD and HCD only, one JISY07001A row can pair with several
        ' JISY07WK rows, one per DIV. The same PKSEQ then receives several UPDATEs, each touching
        ' a different slot; if two JISY07WK rows share a DIV, the one read later wins.
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"

        '20220912101552 add st
        sql &= "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and  " & " " & gikbn1.ToString & " = 0) or ( " & "(select SEL from 保険者マスタ where " & " TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and  " & " " & gikbn1.ToString & "= 1)" & ") and "
        '20220912101552 add end

        sql += " tb1.NENDO = tb2.NENDO "
        '20221026094600 st ////////////////////////

        '支援は施設別内訳情報を参照していたが、マッチングキー保険者のデータを取り込ませる

        sql += " and  tb1.TCD = tb2.TCD"
        sql += "  and  tb1.HCD = tb2.HCD"
        ' DIV values above 9 are dropped, so the built suffix never goes past 09, the highest slot
        ' J06005更22 clears.
        sql += "  and  tb2.DIV <= 9"

        '20221026094600 ed ////////////////////////

        Try
            reader = db.ExecuteSql2(sql)
            If reader.HasRows Then
                While reader.Read()
                    ' ToString("d2") pads DIV to two digits: DIV 3 gives "03", so the columns
                    ' written are J200103, J200203, J200303, J200403, J204003, J204103, J204403
                    ' and J204503.
                    Dim ikw As Integer = reader("tb2_DIV")
                    Dim upt As String

                    upt = "UPDATE JISY07001A SET "
                    ' Each text value is wrapped in single quotes with any embedded quote doubled,
                    ' so the value ab'c is written as 'ab''c' and cannot end the literal early.
                    upt += " J2001" & ikw.ToString("d2") & "='" + reader("tb2_J0001").ToString.Replace("'", "''") + "'"
                    upt += ",J2002" & ikw.ToString("d2") & "='" + reader("tb2_J0002").ToString.Replace("'", "''") + "'"
                    upt += ",J2003" & ikw.ToString("d2") & "='" + reader("tb2_J0003").ToString.Replace("'", "''") + "'"
                    upt += ",J2004" & ikw.ToString("d2") & "='" + reader("tb2_J0004").ToString.Replace("'", "''") + "'"
                    upt += ",J2040" & ikw.ToString("d2") & "='" + reader("tb2_J0040").ToString.Replace("'", "''") + "'"
                    ' J0041 and J0044 are written unquoted in the reader's text form, so both must
                    ' hold non-null numeric values for the statement to parse.
                    upt += ",J2041" & ikw.ToString("d2") & "=" & reader("tb2_J0041")
                    upt += ",J2044" & ikw.ToString("d2") & "=" & reader("tb2_J0044")
                    ' J2045 is J0041 times J0044, passed through cm.Round and formatted with no
                    ' decimals or group separators, with at least one digit. For example, J0041 =
                    ' 120 and J0044 = 3 give 360, written as J204503=360 when DIV is 3; a product
                    ' of 0 is written as 0.
                    upt &= ",J2045" & ikw.ToString("d2") & "=" & String.Format("{0:###########0}", cm.Round(reader("tb2_J0041") * reader("tb2_J0044"), 0, 1))
                    upt += " where PKSEQ = " & reader("tb1_PKSEQ") & ";"
                    db.ExecuteSql(upt)
                End While
            End If
            ' Reached only when every UPDATE succeeded. An exception partway through stops the
            ' loop, and rows already updated keep their new values.
            flg = True

        Catch ex As Exception
            Throw New Exception("J06005更23 " & ex.Message, ex)
        Finally
            If reader IsNot Nothing Then reader.Dispose()
        End Try
        Return flg

    End Function
End Class
