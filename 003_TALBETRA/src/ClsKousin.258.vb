' Copies per-division figures from the work table JISY07WK into numbered slot columns of JISY07011
' for one fiscal year and one prefecture code. A single joined select gathers the target rows,
' then one UPDATE per row, keyed by PKSEQ, is sent while the reader is still open. The work row's
' DIV picks which slot columns change, and each derived amount multiplies a base figure by the
' work row's rate. The year, prefecture and insurer numbers come from the shared fields gﾈﾝﾄﾞ,
' gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, which must already hold the wanted values before the call.
Option Explicit On
Imports System.Data.Odbc

Partial Public Class ClsKousin
#Region "更新電給４"
    ''' <summary>
    ''' Returns True once every selected row has been updated, and also when nothing matches. Any
    ''' failure is rethrown, so a caller never receives False from this method.
    ''' </summary>
    Public Function J060111Z更23(gikbn1 As Integer) As Boolean
        Dim dr1 As Odbc.OdbcDataReader = Nothing
        Dim rtn As Boolean = False
        '更新対象の取得
        Dim strSql As String = "select "
        strSql += " tb1.PKSEQ as tb1_PKSEQ"
        strSql += ",tb1.NENDO as tb1_NENDO"
        strSql += ",tb1.TUKI as tb1_TUKI"
        strSql += ",tb1.TCD as tb1_TCD"
        strSql += ",tb1.HCD as tb1_HCD"
        strSql += ",tb1.DIV as tb1_DIV"
        strSql += ",tb1.CHKKEY as tb1_CHKKEY"
        strSql += ",tb1.J200101 as tb1_J200101"
        strSql += ",tb1.J200102 as tb1_J200102"
        strSql += ",tb1.J200103 as tb1_J200103"
        strSql += ",tb1.J200104 as tb1_J200104"
        strSql += ",tb1.J200105 as tb1_J200105"
        strSql += ",tb1.J200106 as tb1_J200106"
        strSql += ",tb1.J200107 as tb1_J200107"
        strSql += ",tb1.J200108 as tb1_J200108"
        strSql += ",tb1.J200109 as tb1_J200109"
        strSql += ",tb1.J200201 as tb1_J200201"
        strSql += ",tb1.J200202 as tb1_J200202"
        strSql += ",tb1.J200203 as tb1_J200203"
        strSql += ",tb1.J200204 as tb1_J200204"
        strSql += ",tb1.J200205 as tb1_J200205"
        strSql += ",tb1.J200206 as tb1_J200206"
        strSql += ",tb1.J200207 as tb1_J200207"
        strSql += ",tb1.J200208 as tb1_J200208"
        strSql += ",tb1.J200209 as tb1_J200209"
        strSql += ",tb1.J200301 as tb1_J200301"
        strSql += ",tb1.J200302 as tb1_J200302"
        strSql += ",tb1.J200303 as tb1_J200303"
        strSql += ",tb1.J200304 as tb1_J200304"
        strSql += ",tb1.J200305 as tb1_J200305"
        strSql += ",tb1.J200306 as tb1_J200306"
        strSql += ",tb1.J200307 as tb1_J200307"
        strSql += ",tb1.J200308 as tb1_J200308"
        strSql += ",tb1.J200309 as tb1_J200309"
        strSql += ",tb1.J200401 as tb1_J200401"
        strSql += ",tb1.J200402 as tb1_J200402"
        strSql += ",tb1.J200403 as tb1_J200403"
        strSql += ",tb1.J200404 as tb1_J200404"
        strSql += ",tb1.J200405 as tb1_J200405"
        strSql += ",tb1.J200406 as tb1_J200406"
        strSql += ",tb1.J200407 as tb1_J200407"
        strSql += ",tb1.J200408 as tb1_J200408"
        strSql += ",tb1.J200409 as tb1_J200409"
        strSql += ",tb1.J204001 as tb1_J204001"
        strSql += ",tb1.J204002 as tb1_J204002"
        strSql += ",tb1.J204003 as tb1_J204003"
        strSql += ",tb1.J204004 as tb1_J204004"
        strSql += ",tb1.J204005 as tb1_J204005"
        strSql += ",tb1.J204006 as tb1_J204006"
        strSql += ",tb1.J204007 as tb1_J204007"
        strSql += ",tb1.J204008 as tb1_J204008"
        strSql += ",tb1.J204009 as tb1_J204009"
        strSql += ",tb1.J204101 as tb1_J204101"
        strSql += ",tb1.J204102 as tb1_J204102"
        strSql += ",tb1.J204103 as tb1_J204103"
        strSql += ",tb1.J204104 as tb1_J204104"
        strSql += ",tb1.J204105 as tb1_J204105"
        strSql += ",tb1.J204106 as tb1_J204106"
        strSql += ",tb1.J204107 as tb1_J204107"
        strSql += ",tb1.J204108 as tb1_J204108"
        strSql += ",tb1.J204109 as tb1_J204109"
        strSql += ",tb1.J204401 as tb1_J204401"
        strSql += ",tb1.J204402 as tb1_J204402"
        strSql += ",tb1.J204403 as tb1_J204403"
        strSql += ",tb1.J204404 as tb1_J204404"
        strSql += ",tb1.J204405 as tb1_J204405"
        strSql += ",tb1.J204406 as tb1_J204406"
        strSql += ",tb1.J204407 as tb1_J204407"
        strSql += ",tb1.J204408 as tb1_J204408"
        strSql += ",tb1.J204409 as tb1_J204409"
        strSql += ",tb1.J204501 as tb1_J204501"
        strSql += ",tb1.J204502 as tb1_J204502"
        strSql += ",tb1.J204503 as tb1_J204503"
        strSql += ",tb1.J204504 as tb1_J204504"
        strSql += ",tb1.J204505 as tb1_J204505"
        strSql += ",tb1.J204506 as tb1_J204506"
        strSql += ",tb1.J204507 as tb1_J204507"
        strSql += ",tb1.J204508 as tb1_J204508"
        strSql += ",tb1.J204509 as tb1_J204509"
        strSql += ",tb1.J234101 as tb1_J234101"
        strSql += ",tb1.J234102 as tb1_J234102"
        strSql += ",tb1.J234103 as tb1_J234103"
        strSql += ",tb1.J234104 as tb1_J234104"
        strSql += ",tb1.J234105 as tb1_J234105"
        strSql += ",tb1.J234106 as tb1_J234106"
        strSql += ",tb1.J234107 as tb1_J234107"
        strSql += ",tb1.J234108 as tb1_J234108"
        strSql += ",tb1.J234109 as tb1_J234109"
        strSql += ",tb1.J234501 as tb1_J234501"
        strSql += ",tb1.J234502 as tb1_J234502"
        strSql += ",tb1.J234503 as tb1_J234503"
        strSql += ",tb1.J234504 as tb1_J234504"
        strSql += ",tb1.J234505 as tb1_J234505"
        strSql += ",tb1.J234506 as tb1_J234506"
        strSql += ",tb1.J234507 as tb1_J234507"
        strSql += ",tb1.J234508 as tb1_J234508"
        strSql += ",tb1.J234509 as tb1_J234509"
        strSql += ",tb1.J264101 as tb1_J264101"
        strSql += ",tb1.J264102 as tb1_J264102"
        strSql += ",tb1.J264103 as tb1_J264103"
        strSql += ",tb1.J264104 as tb1_J264104"
        strSql += ",tb1.J264105 as tb1_J264105"
        strSql += ",tb1.J264106 as tb1_J264106"
        strSql += ",tb1.J264107 as tb1_J264107"
        strSql += ",tb1.J264108 as tb1_J264108"
        strSql += ",tb1.J264109 as tb1_J264109"
        strSql += ",tb1.J264501 as tb1_J264501"
        strSql += ",tb1.J264502 as tb1_J264502"
        strSql += ",tb1.J264503 as tb1_J264503"
        strSql += ",tb1.J264504 as tb1_J264504"
        strSql += ",tb1.J264505 as tb1_J264505"
        strSql += ",tb1.J264506 as tb1_J264506"
        strSql += ",tb1.J264507 as tb1_J264507"
        strSql += ",tb1.J264508 as tb1_J264508"
        strSql += ",tb1.J264509 as tb1_J264509"
        strSql += ",tb2.DIV as tb2_DIV"
        strSql += ",tb2.J0001 as tb2_J0001"
        strSql += ",tb2.J0002 as tb2_J0002"
        strSql += ",tb2.J0003 as tb2_J0003"
        strSql += ",tb2.J0004 as tb2_J0004"
        strSql += ",tb2.J0040 as tb2_J0040"
        strSql += ",tb2.J0041 as tb2_J0041"
        strSql += ",tb2.J0044 as tb2_J0044"
        strSql += ",tb2.J0341 as tb2_J0341"
        strSql += ",tb2.J0641 as tb2_J0641"
        strSql += " from JISY07011 as tb1"
        strSql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 picks the insurer scope: 0 limits rows to HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 takes every
        ' HCD whose 保険者マスタ row for the same TCD has SEL = 1. Any other value matches nothing, so
        ' the loop never runs and the result is True. Only work rows with DIV 10 to 18 and target
        ' rows with DIV 04 qualify.
        strSql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV >= 10  and  tb2.DIV <= 18  and  tb1.DIV = 04"
        Try
            dr1 = db.ExecuteSql2(strSql)
            If dr1.HasRows Then
                While dr1.Read

                    ' The base figures are converted straight to Decimal. The rate is passed
                    ' through cm.Round with 4, and that value is both stored in J2044 and used as
                    ' the multiplier below.
                    Dim J0041_1 As Decimal = CType(dr1("tb2_J0041"), Decimal)      '人数
                    Dim J0044_1 As Decimal = cm.Round(CType(dr1("tb2_J0044"), Decimal), 4)      '交付率
                    Dim J0341_1 As Decimal = CType(dr1("tb2_J0341"), Decimal)   '交付必要額

                    Dim J0641_1 As Decimal = CType(dr1("tb2_J0641"), Decimal)     '交付可能額
                    ' The key columns NENDO, TCD, HCD, DIV and CHKKEY are written back with the
                    ' values just read for this same row.
                    Dim strUpdSql As String = "UPDATE JISY07011 SET "
                    strUpdSql += " NENDO =  '" & dr1("tb1_NENDO") & "'"
                    strUpdSql += ",TCD =  " & dr1("tb1_TCD")
                    strUpdSql += ",HCD =  " & dr1("tb1_HCD")
                    strUpdSql += ",DIV =  " & dr1("tb1_DIV")
                    strUpdSql += ",CHKKEY =  '" & dr1("tb1_CHKKEY") & "'"
                    ' Work DIV 10 to 18 maps to slot 1 to 9, formatted as two digits. For example,
                    ' DIV 12 gives 3, so J200103, J204103, J234503 and the other columns ending in
                    ' 03 are set, and the other eight slots of the row keep their contents.
                    Dim intJ2001 As Integer = dr1("tb2_DIV") - 9
                    ' Each text field is concatenated with an empty string and has its single
                    ' quotes doubled so it fits inside the quoted SQL literal.
                    strUpdSql += ",J2001" & intJ2001.ToString("d2") & "='" & Replace(dr1("tb2_J0001") & "", "'", "''") & "'"
                    strUpdSql += ",J2002" & intJ2001.ToString("d2") & "='" & Replace(dr1("tb2_J0002") & "", "'", "''") & "'"
                    strUpdSql += ",J2003" & intJ2001.ToString("d2") & "='" & Replace(dr1("tb2_J0003") & "", "'", "''") & "'"
                    strUpdSql += ",J2004" & intJ2001.ToString("d2") & "='" & Replace(dr1("tb2_J0004") & "", "'", "''") & "'"
                    strUpdSql += ",J2040" & intJ2001.ToString("d2") & "='" & Replace(dr1("tb2_J0040") & "", "'", "''") & "'"     '人数区分
                    strUpdSql += ",J2041" & intJ2001.ToString("d2") & "=" & CType(J0041_1, String)       '人数
                    strUpdSql += ",J2044" & intJ2001.ToString("d2") & "=" & CType(J0044_1, String)       '交付率
                    ' Each amount column is its base times the rate, passed through cm.Round with
                    ' 0 and 1: J2045 comes from J0041, J2345 from J0341 and J2645 from J0641. Each
                    ' base is also stored in the matching 41 column. For example, a base of 120
                    ' and a rate of 0.5 give 60 before cm.Round.
                    strUpdSql += ",J2045" & intJ2001.ToString("d2") & "=" & CType(cm.Round(CType(J0041_1 * J0044_1, Decimal), 0, 1), String)            '交付額
                    strUpdSql += ",J2341" & intJ2001.ToString("d2") & "=" & CType(J0341_1, String)
                    strUpdSql += ",J2345" & intJ2001.ToString("d2") & "=" & CType(cm.Round(CType(J0341_1 * J0044_1, Decimal), 0, 1), String)
                    strUpdSql += ",J2641" & intJ2001.ToString("d2") & "=" & CType(J0641_1, String)
                    strUpdSql += ",J2645" & intJ2001.ToString("d2") & "=" & CType(cm.Round(CType(J0641_1 * J0044_1, Decimal), 0, 1), String)
                    ' PKSEQ from the joined row picks the single JISY07011 row that this statement
                    ' changes.
                    strUpdSql += " where PKSEQ = " & dr1("tb1_PKSEQ") & ";"

                    ' Each update is sent while dr1 is still positioned on the current row, so the
                    ' select and the updates overlap.
                    db.ExecuteSql(strUpdSql)

                End While
            End If
            ' Reached only when the loop ends without an exception, including when HasRows is
            ' False.
            rtn = True
        Catch ex As Exception
            ' The caught exception is kept as the inner exception. Updates already sent before the
            ' failure are not undone in this method.
            Throw New Exception("J060111Z更23 " & ex.Message, ex)
        Finally
            ' Disposing in Finally releases the reader on both the success and the failure path.
            If dr1 IsNot Nothing Then dr1.Dispose()
        End Try
        Return rtn
    End Function
#End Region

End Class
