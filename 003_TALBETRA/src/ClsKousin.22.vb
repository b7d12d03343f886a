' Copies values from the work table JISY07WK into the DIV 06 rows of JISY07011 for year gﾈﾝﾄﾞ and
' code gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, and works out three products from them. One select joins the two tables on
' NENDO, TCD and HCD. For each joined row, one UPDATE writes into the JISY07011 column group whose
' two-digit suffix equals that row's tb2.DIV. These UPDATEs run through db.ExecuteSql while the
' reader from db.ExecuteSql2 is still open, and the reader is disposed in Finally. The method
' either returns True or throws an exception that carries its own name.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Data.Odbc

Partial Public Class ClsKousin
    ''' <summary>
    ''' 更23
    ''' </summary>
    Public Function J060112更23(ByVal gikbn1 As Integer) As Boolean
        ' Declared outside the Try so that the Finally block can still dispose the reader when the
        ' query or an update throws.
        Dim OdbcDataReader As OdbcDataReader = Nothing
        ' Set to True only after every row has been processed. Because every failure is rethrown,
        ' a caller never receives False.
        Dim jKekka As Boolean = False

        Dim sSql As String = "select "
        ' Each column gets an alias that starts with its table name, so that DIV, which exists in
        ' both tables, can be read by a distinct name (tb1_DIV or tb2_DIV).
        sSql = sSql + " tb1.PKSEQ as tb1_PKSEQ"
        sSql = sSql + ",tb1.NENDO as tb1_NENDO"
        sSql = sSql + ",tb1.TUKI as tb1_TUKI"
        sSql = sSql + ",tb1.TCD as tb1_TCD"
        sSql = sSql + ",tb1.HCD as tb1_HCD"
        sSql = sSql + ",tb1.DIV as tb1_DIV"
        sSql = sSql + ",tb1.CHKKEY as tb1_CHKKEY"
        sSql = sSql + ",tb1.J200101 as tb1_J200101"
        sSql = sSql + ",tb1.J200102 as tb1_J200102"
        sSql = sSql + ",tb1.J200103 as tb1_J200103"
        sSql = sSql + ",tb1.J200104 as tb1_J200104"
        sSql = sSql + ",tb1.J200105 as tb1_J200105"
        sSql = sSql + ",tb1.J200106 as tb1_J200106"
        sSql = sSql + ",tb1.J200107 as tb1_J200107"
        sSql = sSql + ",tb1.J200108 as tb1_J200108"
        sSql = sSql + ",tb1.J200109 as tb1_J200109"
        sSql = sSql + ",tb1.J200201 as tb1_J200201"
        sSql = sSql + ",tb1.J200202 as tb1_J200202"
        sSql = sSql + ",tb1.J200203 as tb1_J200203"
        sSql = sSql + ",tb1.J200204 as tb1_J200204"
        sSql = sSql + ",tb1.J200205 as tb1_J200205"
        sSql = sSql + ",tb1.J200206 as tb1_J200206"
        sSql = sSql + ",tb1.J200207 as tb1_J200207"
        sSql = sSql + ",tb1.J200208 as tb1_J200208"
        sSql = sSql + ",tb1.J200209 as tb1_J200209"
        sSql = sSql + ",tb1.J200301 as tb1_J200301"
        sSql = sSql + ",tb1.J200302 as tb1_J200302"
        sSql = sSql + ",tb1.J200303 as tb1_J200303"
        sSql = sSql + ",tb1.J200304 as tb1_J200304"
        sSql = sSql + ",tb1.J200305 as tb1_J200305"
        sSql = sSql + ",tb1.J200306 as tb1_J200306"
        sSql = sSql + ",tb1.J200307 as tb1_J200307"
        sSql = sSql + ",tb1.J200308 as tb1_J200308"
        sSql = sSql + ",tb1.J200309 as tb1_J200309"
        sSql = sSql + ",tb1.J200401 as tb1_J200401"
        sSql = sSql + ",tb1.J200402 as tb1_J200402"
        sSql = sSql + ",tb1.J200403 as tb1_J200403"
        sSql = sSql + ",tb1.J200404 as tb1_J200404"
        sSql = sSql + ",tb1.J200405 as tb1_J200405"
        sSql = sSql + ",tb1.J200406 as tb1_J200406"
        sSql = sSql + ",tb1.J200407 as tb1_J200407"
        sSql = sSql + ",tb1.J200408 as tb1_J200408"
        sSql = sSql + ",tb1.J200409 as tb1_J200409"
        sSql = sSql + ",tb1.J204001 as tb1_J204001"
        sSql = sSql + ",tb1.J204002 as tb1_J204002"
        sSql = sSql + ",tb1.J204003 as tb1_J204003"
        sSql = sSql + ",tb1.J204004 as tb1_J204004"
        sSql = sSql + ",tb1.J204005 as tb1_J204005"
        sSql = sSql + ",tb1.J204006 as tb1_J204006"
        sSql = sSql + ",tb1.J204007 as tb1_J204007"
        sSql = sSql + ",tb1.J204008 as tb1_J204008"
        sSql = sSql + ",tb1.J204009 as tb1_J204009"
        sSql = sSql + ",tb1.J204101 as tb1_J204101"
        sSql = sSql + ",tb1.J204102 as tb1_J204102"
        sSql = sSql + ",tb1.J204103 as tb1_J204103"
        sSql = sSql + ",tb1.J204104 as tb1_J204104"
        sSql = sSql + ",tb1.J204105 as tb1_J204105"
        sSql = sSql + ",tb1.J204106 as tb1_J204106"
        sSql = sSql + ",tb1.J204107 as tb1_J204107"
        sSql = sSql + ",tb1.J204108 as tb1_J204108"
        sSql = sSql + ",tb1.J204109 as tb1_J204109"
        sSql = sSql + ",tb1.J204401 as tb1_J204401"
        sSql = sSql + ",tb1.J204402 as tb1_J204402"
        sSql = sSql + ",tb1.J204403 as tb1_J204403"
        sSql = sSql + ",tb1.J204404 as tb1_J204404"
        sSql = sSql + ",tb1.J204405 as tb1_J204405"
        sSql = sSql + ",tb1.J204406 as tb1_J204406"
        sSql = sSql + ",tb1.J204407 as tb1_J204407"
        sSql = sSql + ",tb1.J204408 as tb1_J204408"
        sSql = sSql + ",tb1.J204409 as tb1_J204409"
        sSql = sSql + ",tb1.J204501 as tb1_J204501"
        sSql = sSql + ",tb1.J204502 as tb1_J204502"
        sSql = sSql + ",tb1.J204503 as tb1_J204503"
        sSql = sSql + ",tb1.J204504 as tb1_J204504"
        sSql = sSql + ",tb1.J204505 as tb1_J204505"
        sSql = sSql + ",tb1.J204506 as tb1_J204506"
        sSql = sSql + ",tb1.J204507 as tb1_J204507"
        sSql = sSql + ",tb1.J204508 as tb1_J204508"
        sSql = sSql + ",tb1.J204509 as tb1_J204509"
        sSql = sSql + ",tb1.J234101 as tb1_J234101"
        sSql = sSql + ",tb1.J234102 as tb1_J234102"
        sSql = sSql + ",tb1.J234103 as tb1_J234103"
        sSql = sSql + ",tb1.J234104 as tb1_J234104"
        sSql = sSql + ",tb1.J234105 as tb1_J234105"
        sSql = sSql + ",tb1.J234106 as tb1_J234106"
        sSql = sSql + ",tb1.J234107 as tb1_J234107"
        sSql = sSql + ",tb1.J234108 as tb1_J234108"
        sSql = sSql + ",tb1.J234109 as tb1_J234109"
        sSql = sSql + ",tb1.J234501 as tb1_J234501"
        sSql = sSql + ",tb1.J234502 as tb1_J234502"
        sSql = sSql + ",tb1.J234503 as tb1_J234503"
        sSql = sSql + ",tb1.J234504 as tb1_J234504"
        sSql = sSql + ",tb1.J234505 as tb1_J234505"
        sSql = sSql + ",tb1.J234506 as tb1_J234506"
        sSql = sSql + ",tb1.J234507 as tb1_J234507"
        sSql = sSql + ",tb1.J234508 as tb1_J234508"
        sSql = sSql + ",tb1.J234509 as tb1_J234509"
        sSql = sSql + ",tb1.J264101 as tb1_J264101"
        sSql = sSql + ",tb1.J264102 as tb1_J264102"
        sSql = sSql + ",tb1.J264103 as tb1_J264103"
        sSql = sSql + ",tb1.J264104 as tb1_J264104"
        sSql = sSql + ",tb1.J264105 as tb1_J264105"
        sSql = sSql + ",tb1.J264106 as tb1_J264106"
        sSql = sSql + ",tb1.J264107 as tb1_J264107"
        sSql = sSql + ",tb1.J264108 as tb1_J264108"
        sSql = sSql + ",tb1.J264109 as tb1_J264109"
        sSql = sSql + ",tb1.J264501 as tb1_J264501"
        sSql = sSql + ",tb1.J264502 as tb1_J264502"
        sSql = sSql + ",tb1.J264503 as tb1_J264503"
        sSql = sSql + ",tb1.J264504 as tb1_J264504"
        sSql = sSql + ",tb1.J264505 as tb1_J264505"
        sSql = sSql + ",tb1.J264506 as tb1_J264506"
        sSql = sSql + ",tb1.J264507 as tb1_J264507"
        sSql = sSql + ",tb1.J264508 as tb1_J264508"
        sSql = sSql + ",tb1.J264509 as tb1_J264509"
        ' The tb2 columns are the source values for the update, and tb2.DIV decides which suffixed
        ' column group of tb1 receives them.
        sSql = sSql + ",tb2.DIV as tb2_DIV"
        sSql = sSql + ",tb2.J0001 as tb2_J0001"
        sSql = sSql + ",tb2.J0002 as tb2_J0002"
        sSql = sSql + ",tb2.J0003 as tb2_J0003"
        sSql = sSql + ",tb2.J0004 as tb2_J0004"
        sSql = sSql + ",tb2.J0040 as tb2_J0040"
        sSql = sSql + ",tb2.J0041 as tb2_J0041"
        sSql = sSql + ",tb2.J0044 as tb2_J0044"
        sSql = sSql + ",tb2.J0341 as tb2_J0341"
        sSql = sSql + ",tb2.J0641 as tb2_J0641"
        sSql = sSql + " from JISY07011 as tb1"
        ' Being an inner join, it skips any tb1 row with no matching tb2 row. A tb1 row that
        ' matches several tb2 rows with different DIV values comes back once per match, so the
        ' same PKSEQ is updated several times, each time in a different column group.
        sSql = sSql + " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is written into the SQL as a literal, which turns each branch on or off. With
        ' gikbn1 = 0 the test is "HCD = gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and 0 = 0", and the second branch fails on "0
        ' = 1". With 1, every HCD whose 保険者マスタ SEL is 1 qualifies. Any other value matches no
        ' rows. tb2.DIV <= 9 keeps the target suffix within the selected range of 01 to 09.
        sSql = sSql + " " _
            + " where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" _
            + "  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            + "  and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & "  and   " & gikbn1.ToString() & " = 0)" _
            + " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1))" _
            + " and  tb1.NENDO = tb2.NENDO" _
            + "  and  tb1.TCD = tb2.TCD" _
            + "  and  tb1.HCD = tb2.HCD" _
            + "  and  tb2.DIV <= 9 " _
            + "  and  tb1.DIV = 06"
        Try
            ' Rows are read one at a time, and each update is sent before the next row is read.
            OdbcDataReader = db.ExecuteSql2(sSql)
            ' If nothing matches, the loop is skipped and the method still returns True.
            If OdbcDataReader.HasRows() Then
                While OdbcDataReader.Read()
                    ' Item returns Object. Option Strict Off lets it convert to Decimal
                    ' implicitly, and a value that cannot convert throws, which the Catch below
                    ' rethrows.
                    Dim max_kyufugassan As Decimal = OdbcDataReader.Item("tb2_J0041")
                    ' The ratio is passed through cm.Round with arguments 4 and 0 before it is
                    ' used. The stored J2044xx value and all three products therefore use the same
                    ' figure.
                    Dim kyufuwariai As Decimal = cm.Round(OdbcDataReader.Item("tb2_J0044"), 4, 0)
                    Dim kyufugassan As Decimal = OdbcDataReader.Item("tb2_J0341")
                    Dim kyufugassan_gendogaku As Decimal = OdbcDataReader.Item("tb2_J0641")
                    Dim tmpSql As String
                    tmpSql = "UPDATE JISY07011 SET "
                    ' The key columns are set to their own values, so the row's identity does not
                    ' change. Text values have single quotes doubled so that they fit inside the
                    ' quoted SQL literal.
                    tmpSql += " NENDO =  '" & Replace(OdbcDataReader.Item("tb1_NENDO") & "", "'", "''") & "'"
                    ' Numeric columns are concatenated without quotes.
                    tmpSql += ",TCD =  " & OdbcDataReader.Item("tb1_TCD")
                    tmpSql += ",HCD =  " & OdbcDataReader.Item("tb1_HCD")
                    tmpSql += ",DIV =  " & OdbcDataReader.Item("tb1_DIV")
                    tmpSql += ",CHKKEY =  '" & Replace(OdbcDataReader.Item("tb1_CHKKEY") & "", "'", "''") & "'"
                    ' stmp.ToString("d2") pads the DIV to two digits. For example, tb2_DIV = 3
                    ' gives "03", so "J2001" becomes column J200103, and DIV 9 gives J200109.
                    Dim stmp As Integer = OdbcDataReader.Item("tb2_DIV")
                    ' The five text values are copied into the group as-is, with their quotes
                    ' escaped.
                    tmpSql += ",J2001" + stmp.ToString("d2") + "='" & Replace(OdbcDataReader.Item("tb2_J0001") & "", "'", "''") & "'"
                    tmpSql += ",J2002" + stmp.ToString("d2") + "='" & Replace(OdbcDataReader.Item("tb2_J0002") & "", "'", "''") & "'"
                    tmpSql += ",J2003" + stmp.ToString("d2") + "='" & Replace(OdbcDataReader.Item("tb2_J0003") & "", "'", "''") & "'"
                    tmpSql += ",J2004" + stmp.ToString("d2") + "='" & Replace(OdbcDataReader.Item("tb2_J0004") & "", "'", "''") & "'"
                    tmpSql += ",J2040" + stmp.ToString("d2") + "='" & Replace(OdbcDataReader.Item("tb2_J0040") & "", "'", "''") & "'"
                    ' The stored amount is the value from tb2_J0041 as it was read, not rounded.
                    tmpSql += ",J2041" + stmp.ToString("d2") + "=" & max_kyufugassan & ""
                    tmpSql += ",J2044" + stmp.ToString("d2") + "=" & kyufuwariai & ""
                    ' The product of the amount and the ratio is passed to cm.Round with arguments
                    ' 0 and 1. For example, 100000 × 0.7 passes 70000.
                    tmpSql += ",J2045" + stmp.ToString("d2") + "=" & cm.Round(max_kyufugassan * kyufuwariai, 0, 1) & ""
                    tmpSql += ",J2341" + stmp.ToString("d2") + "=" & kyufugassan & ""
                    ' The same pattern as J2045xx: the tb2_J0341 amount is stored, and its product
                    ' with the ratio goes into J2345xx.
                    tmpSql += ",J2345" + stmp.ToString("d2") + "=" & cm.Round(kyufugassan * kyufuwariai, 0, 1) & ""
                    tmpSql += ",J2641" + stmp.ToString("d2") + "=" & kyufugassan_gendogaku & ""
                    ' The same pattern again for the tb2_J0641 amount and J2645xx.
                    tmpSql += ",J2645" + stmp.ToString("d2") + "=" & cm.Round(kyufugassan_gendogaku * kyufuwariai, 0, 1) & ""
                    ' The update is limited to the single JISY07011 row that this reader row came
                    ' from, identified by its PKSEQ.
                    tmpSql += " where PKSEQ = " & OdbcDataReader.Item("tb1_PKSEQ") & ";"
                    ' Each row is written by its own statement, in the order the reader returns
                    ' them.
                    db.ExecuteSql(tmpSql)
                End While
            End If
            jKekka = True
        Catch ex As Exception
            ' The exception is rethrown with the method name in front of the message, and the
            ' original is kept as the inner exception so the caller can see the real cause.
            Throw New Exception("J060112更23 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both the success path and the error path. It is Nothing
            ' only if ExecuteSql2 threw before returning.
            If OdbcDataReader IsNot Nothing Then
                OdbcDataReader.Dispose()
            End If
        End Try

        ' Execution reaches this line only on success, so the value returned here is True.
        Return jKekka
    End Function
End Class
