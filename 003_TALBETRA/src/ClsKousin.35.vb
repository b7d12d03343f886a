' Copies per-division figures from the work table JISY07WK into matching columns of JISY07011 rows
' for one NENDO and TCD. Insurers are chosen either by the single current HCD or by those flagged
' SEL = 1 in 保険者マスタ. J060113更23 first selects the joined rows, then issues one UPDATE per row,
' keyed on PKSEQ, through the same db helper. The work row's DIV picks the two-digit column suffix
' that is written. Three of the written values are a count multiplied by the rounded J0044 factor.
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ are pasted into the query, so they must hold the wanted
' year, TCD and HCD before the call.
Imports System.Data.Odbc

Partial Public Class ClsKousin

#Region "更新処理"

#Region "負担割合：　国保組合 HCD=0、 "

    ''' <summary>
    ''' 更新処理　医療費負担区分
    ''' </summary>
    Public Function J060113更23(gikbn1 As Integer) As Boolean

        ' The reader is declared outside Try so that the Finally block can dispose it even when
        ' the query fails.
        Dim r As OdbcDataReader = Nothing
        ' The result becomes True only after every selected row has been updated; an exception is
        ' rethrown rather than returned as False.
        J060113更23 = False
        ' Each column is aliased with a tb1_ or tb2_ prefix because both tables share names such
        ' as DIV, and the loop reads values by these aliases.
        Dim sql As String = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        ' The tb1 columns for suffixes 01 to 09 are listed, but the loop reads only tb1's key
        ' columns from the result.
        sql = sql & ",tb1.J200101 as tb1_J200101"
        sql = sql & ",tb1.J200102 as tb1_J200102"
        sql = sql & ",tb1.J200103 as tb1_J200103"
        sql = sql & ",tb1.J200104 as tb1_J200104"
        sql = sql & ",tb1.J200105 as tb1_J200105"
        sql = sql & ",tb1.J200106 as tb1_J200106"
        sql = sql & ",tb1.J200107 as tb1_J200107"
        sql = sql & ",tb1.J200108 as tb1_J200108"
        sql = sql & ",tb1.J200109 as tb1_J200109"
        sql = sql & ",tb1.J200201 as tb1_J200201"
        sql = sql & ",tb1.J200202 as tb1_J200202"
        sql = sql & ",tb1.J200203 as tb1_J200203"
        sql = sql & ",tb1.J200204 as tb1_J200204"
        sql = sql & ",tb1.J200205 as tb1_J200205"
        sql = sql & ",tb1.J200206 as tb1_J200206"
        sql = sql & ",tb1.J200207 as tb1_J200207"
        sql = sql & ",tb1.J200208 as tb1_J200208"
        sql = sql & ",tb1.J200209 as tb1_J200209"
        sql = sql & ",tb1.J200301 as tb1_J200301"
        sql = sql & ",tb1.J200302 as tb1_J200302"
        sql = sql & ",tb1.J200303 as tb1_J200303"
        sql = sql & ",tb1.J200304 as tb1_J200304"
        sql = sql & ",tb1.J200305 as tb1_J200305"
        sql = sql & ",tb1.J200306 as tb1_J200306"
        sql = sql & ",tb1.J200307 as tb1_J200307"
        sql = sql & ",tb1.J200308 as tb1_J200308"
        sql = sql & ",tb1.J200309 as tb1_J200309"
        sql = sql & ",tb1.J200401 as tb1_J200401"
        sql = sql & ",tb1.J200402 as tb1_J200402"
        sql = sql & ",tb1.J200403 as tb1_J200403"
        sql = sql & ",tb1.J200404 as tb1_J200404"
        sql = sql & ",tb1.J200405 as tb1_J200405"
        sql = sql & ",tb1.J200406 as tb1_J200406"
        sql = sql & ",tb1.J200407 as tb1_J200407"
        sql = sql & ",tb1.J200408 as tb1_J200408"
        sql = sql & ",tb1.J200409 as tb1_J200409"
        sql = sql & ",tb1.J204001 as tb1_J204001"
        sql = sql & ",tb1.J204002 as tb1_J204002"
        sql = sql & ",tb1.J204003 as tb1_J204003"
        sql = sql & ",tb1.J204004 as tb1_J204004"
        sql = sql & ",tb1.J204005 as tb1_J204005"
        sql = sql & ",tb1.J204006 as tb1_J204006"
        sql = sql & ",tb1.J204007 as tb1_J204007"
        sql = sql & ",tb1.J204008 as tb1_J204008"
        sql = sql & ",tb1.J204009 as tb1_J204009"
        sql = sql & ",tb1.J204101 as tb1_J204101"
        sql = sql & ",tb1.J204102 as tb1_J204102"
        sql = sql & ",tb1.J204103 as tb1_J204103"
        sql = sql & ",tb1.J204104 as tb1_J204104"
        sql = sql & ",tb1.J204105 as tb1_J204105"
        sql = sql & ",tb1.J204106 as tb1_J204106"
        sql = sql & ",tb1.J204107 as tb1_J204107"
        sql = sql & ",tb1.J204108 as tb1_J204108"
        sql = sql & ",tb1.J204109 as tb1_J204109"
        sql = sql & ",tb1.J204401 as tb1_J204401"
        sql = sql & ",tb1.J204402 as tb1_J204402"
        sql = sql & ",tb1.J204403 as tb1_J204403"
        sql = sql & ",tb1.J204404 as tb1_J204404"
        sql = sql & ",tb1.J204405 as tb1_J204405"
        sql = sql & ",tb1.J204406 as tb1_J204406"
        sql = sql & ",tb1.J204407 as tb1_J204407"
        sql = sql & ",tb1.J204408 as tb1_J204408"
        sql = sql & ",tb1.J204409 as tb1_J204409"
        sql = sql & ",tb1.J204501 as tb1_J204501"
        sql = sql & ",tb1.J204502 as tb1_J204502"
        sql = sql & ",tb1.J204503 as tb1_J204503"
        sql = sql & ",tb1.J204504 as tb1_J204504"
        sql = sql & ",tb1.J204505 as tb1_J204505"
        sql = sql & ",tb1.J204506 as tb1_J204506"
        sql = sql & ",tb1.J204507 as tb1_J204507"
        sql = sql & ",tb1.J204508 as tb1_J204508"
        sql = sql & ",tb1.J204509 as tb1_J204509"
        sql = sql & ",tb1.J234101 as tb1_J234101"
        sql = sql & ",tb1.J234102 as tb1_J234102"
        sql = sql & ",tb1.J234103 as tb1_J234103"
        sql = sql & ",tb1.J234104 as tb1_J234104"
        sql = sql & ",tb1.J234105 as tb1_J234105"
        sql = sql & ",tb1.J234106 as tb1_J234106"
        sql = sql & ",tb1.J234107 as tb1_J234107"
        sql = sql & ",tb1.J234108 as tb1_J234108"
        sql = sql & ",tb1.J234109 as tb1_J234109"
        sql = sql & ",tb1.J234501 as tb1_J234501"
        sql = sql & ",tb1.J234502 as tb1_J234502"
        sql = sql & ",tb1.J234503 as tb1_J234503"
        sql = sql & ",tb1.J234504 as tb1_J234504"
        sql = sql & ",tb1.J234505 as tb1_J234505"
        sql = sql & ",tb1.J234506 as tb1_J234506"
        sql = sql & ",tb1.J234507 as tb1_J234507"
        sql = sql & ",tb1.J234508 as tb1_J234508"
        sql = sql & ",tb1.J234509 as tb1_J234509"
        sql = sql & ",tb1.J264101 as tb1_J264101"
        sql = sql & ",tb1.J264102 as tb1_J264102"
        sql = sql & ",tb1.J264103 as tb1_J264103"
        sql = sql & ",tb1.J264104 as tb1_J264104"
        sql = sql & ",tb1.J264105 as tb1_J264105"
        sql = sql & ",tb1.J264106 as tb1_J264106"
        sql = sql & ",tb1.J264107 as tb1_J264107"
        sql = sql & ",tb1.J264108 as tb1_J264108"
        sql = sql & ",tb1.J264109 as tb1_J264109"
        sql = sql & ",tb1.J264501 as tb1_J264501"
        sql = sql & ",tb1.J264502 as tb1_J264502"
        sql = sql & ",tb1.J264503 as tb1_J264503"
        sql = sql & ",tb1.J264504 as tb1_J264504"
        sql = sql & ",tb1.J264505 as tb1_J264505"
        sql = sql & ",tb1.J264506 as tb1_J264506"
        sql = sql & ",tb1.J264507 as tb1_J264507"
        sql = sql & ",tb1.J264508 as tb1_J264508"
        sql = sql & ",tb1.J264509 as tb1_J264509"
        ' In the work row, DIV decides the target suffix and the J00xx columns are the source
        ' values.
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
        ' Each JISY07011 row is paired with every work row of the same NENDO, TCD and HCD, so one
        ' tb1 row can be updated once per work DIV, each time into a different suffix.
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO = " & " tb2.NENDO and tb1.TCD = " & " tb2.TCD and tb1.HCD = " & " tb2.HCD"
        ' gikbn1 is pasted in as a literal, which makes the filter a switch. With 0, the clause "0
        ' = 0" keeps only the current HCD. With 1, "1 = 1" keeps each HCD whose 保険者マスタ row has SEL
        ' = 1. Any other value matches neither branch, so nothing is selected and the function
        ' still returns True. In the SEL branch, an HCD with no 保険者マスタ row gives a null comparison
        ' and is left out. The unquoted 09 compares as the number 9.
        sql = sql & "  where tb1.NENDO = " & " '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD = " & " " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " _
            & " ((tb1.HCD = " & " " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and " _
            & "  " & gikbn1.ToString & " = 0) or ( " & "(select SEL from 保険者マスタ where  TCD = tb1.TCD " & " and " & " HCD = tb1.HCD) " & " = 1 " & " and " _
            & "  " & gikbn1.ToString & "= 1)) and " _
            & " tb1.NENDO = tb2.NENDO " & " and " _
            & " tb1.TCD = tb2.TCD " & " and " _
            & " tb1.HCD = tb2.HCD " & " and " _
            & " tb2.DIV" & " <= " & "9  " & " and " _
            & " tb1.DIV = " & "09"
        Try
            r = db.ExecuteSql2(sql)
            ' With no rows the loop is skipped and the result is still True.
            If r.HasRows = True Then
                While r.Read()
                    ' t調整額分子 is used as read, while J0044 is first rounded by cm.Round to four
                    ' decimals with mode 0. The same rounded factor is written back and used in
                    ' all three products below.
                    Dim t調整額分子 As Decimal = r("tb2_J0041")
                    Dim t調整額分母 As Decimal = cm.Round(r("tb2_J0044"), 4, 0)
                    ' These counts are scaled by the rounded factor in the same way as t調整額分子.
                    Dim t資格未取得分点数 As Decimal = r("tb2_J0341")
                    Dim t資格喪失後受診分点数 As Decimal = r("tb2_J0641")

                    ' The key columns are set back to the values just read, so in effect only the
                    ' DIV-suffixed columns change.
                    sql = "UPDATE JISY07011 SET "
                    ' Single quotes are doubled so the text can sit inside a quoted SQL literal;
                    ' appending "" makes the field a string before Replace.
                    sql += " NENDO = " & " '" & Replace(r("tb1_NENDO") & "", "'", "''") & "'"
                    sql += ",TCD = " & " " & r("tb1_TCD") & " "
                    sql += ",HCD = " & " " & r("tb1_HCD") & " "
                    sql += ",DIV = " & " " & r("tb1_DIV") & " "
                    sql += ",CHKKEY = " & " '" & Replace(r("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' Formatting with "d2" gives the column suffix. For example, DIV 3 writes
                    ' J200103, J204103, J204503 and so on, matching the 01 to 09 columns in the
                    ' select.
                    Dim tDIV As Integer = r("tb2_DIV")
                    sql += ",J2001" & tDIV.ToString("d2") & "=" & "'" & Replace(r("tb2_J0001") & "", "'", "''") & "'"
                    sql += ",J2002" & tDIV.ToString("d2") & "=" & "'" & Replace(r("tb2_J0002") & "", "'", "''") & "'"
                    sql += ",J2003" & tDIV.ToString("d2") & "=" & "'" & Replace(r("tb2_J0003") & "", "'", "''") & "'"
                    sql += ",J2004" & tDIV.ToString("d2") & "=" & "'" & Replace(r("tb2_J0004") & "", "'", "''") & "'"
                    sql += ",J2040" & tDIV.ToString("d2") & "=" & "'" & Replace(r("tb2_J0040") & "", "'", "''") & "'"
                    ' Numeric values are concatenated unquoted, so they enter the statement as the
                    ' decimal's text form.
                    sql += ",J2041" & tDIV.ToString("d2") & "=" & t調整額分子
                    sql += ",J2044" & tDIV.ToString("d2") & "=" & t調整額分母
                    ' The adjusted amount is t調整額分子 times the rounded factor, brought to zero
                    ' decimals by cm.Round with mode 1. For example, 1234 × 0.3000 = 370.2 before
                    ' that rounding, and the result lands in J2045NN.
                    sql += ",J2045" & tDIV.ToString("d2") & "=" & cm.Round(t調整額分子 * t調整額分母, 0, 1)
                    sql += ",J2341" & tDIV.ToString("d2") & "=" & t資格未取得分点数
                    ' The same factor turns the two counts into J2345NN and J2645NN.
                    sql += ",J2345" & tDIV.ToString("d2") & "=" & cm.Round(t資格未取得分点数 * t調整額分母, 0, 1)
                    sql += ",J2641" & tDIV.ToString("d2") & "=" & t資格喪失後受診分点数
                    sql += ",J2645" & tDIV.ToString("d2") & "=" & cm.Round(t資格喪失後受診分点数 * t調整額分母, 0, 1)

                    ' PKSEQ identifies the single JISY07011 row just read, so each UPDATE touches
                    ' only that row.
                    sql += " where PKSEQ = " & r("tb1_PKSEQ") & ";"

                    ' Each update runs while the reader is still open on the select, one statement
                    ' per joined row, with no transaction in this method.
                    db.ExecuteSql(sql)
                End While
            End If
            J060113更23 = True
        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' InnerException, so callers can see where the failure came from.
            Throw New Exception("J060113更23 " & ex.Message, ex)
        Finally
            ' Disposing here closes the reader on both success and failure.
            If r IsNot Nothing Then r.Dispose()
        End Try
    End Function

#End Region

#End Region

End Class
