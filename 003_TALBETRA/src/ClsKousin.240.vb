' Clears and then refills numbered slot columns of JISY07011 rows for one NENDO, TCD and insurer
' selection. Both public methods select DIV 00 rows of JISY07011 with the same filter, built from
' gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ, gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ and gikbn1. For each row the reader returns, they send one
' UPDATE keyed by PKSEQ through db.ExecuteSql. J06011更22 blanks slots 01 to 09 of every column
' group, while J06011更23 writes only the slot named by each joined JISY07WK row's DIV. Slots with
' no work row keep what they held, which after J06011更22 is an empty string or zero.
Option Strict Off
Imports System.Data.Odbc
Partial Public Class ClsKousin


    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each apostrophe, e.g. a'b
    ''' becomes a''b; the caller adds the surrounding quotes. Convert.ToString turns Nothing and
    ''' DBNull into an empty string, so a null column is written as ''.
    ''' </summary>
    Private Shared Function QuoteLiteral(value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Resets the slot columns of every matching JISY07011 row: text groups J2001 to J2004 and
    ''' J2040 become empty strings, and numeric groups J2041, J2044 and J2045 become 0, for slots 01
    ''' to 09. gikbn1 selects the insurer filter: 0 keeps only HCD equal to gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1
    ''' keeps every HCD whose 保険者マスタ row has SEL = 1. Any other value matches no row, so nothing is
    ''' updated and True is still returned.
    ''' </summary>
    Public Function J06011更22(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim res As Boolean = False
        Dim sql As String
        Dim sqlup As String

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
        sql += " from JISY07011 as tb1"
        ' Both insurer modes sit in one OR, and the literal tests gikbn1 = 0 and gikbn1 = 1 switch
        ' exactly one branch on. For example, gikbn1 = 1 yields (HCD = x and 1 = 0) or (SEL = 1
        ' and 1 = 1). NENDO is compared as a quoted string, while TCD and HCD are inserted as bare
        ' numbers.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1))" & " and  tb1.DIV = 00 "

        Try
            dr = db.ExecuteSql2(sql)
            ' With no matching rows the loop is skipped, and the method still reports True.
            If (dr.HasRows) Then
                While dr.Read()
                    ' Key columns are written back with the values just read, so they stay as they
                    ' were. CHKKEY goes through QuoteLiteral so that an apostrophe in it cannot
                    ' end the literal early.
                    sqlup = "UPDATE JISY07011 SET "
                    sqlup += " NENDO =  '" & dr.Item("tb1_NENDO") & "'"
                    sqlup += ",TCD =  " & dr.Item("tb1_TCD")
                    sqlup += ",HCD =  " & dr.Item("tb1_HCD")
                    sqlup += ",DIV =  " & dr.Item("tb1_DIV")
                    sqlup += ",CHKKEY =  '" & QuoteLiteral(dr.Item("tb1_CHKKEY")) & "'"
                    ' Text slots of groups J2001 to J2004 and J2040 are emptied for suffixes 01 to
                    ' 09.
                    sqlup += ",J200101 =  ''"
                    sqlup += ",J200102 =  ''"
                    sqlup += ",J200103 =  ''"
                    sqlup += ",J200104 =  ''"
                    sqlup += ",J200105 =  ''"
                    sqlup += ",J200106 =  ''"
                    sqlup += ",J200107 =  ''"
                    sqlup += ",J200108 =  ''"
                    sqlup += ",J200109 =  ''"
                    sqlup += ",J200201 =  ''"
                    sqlup += ",J200202 =  ''"
                    sqlup += ",J200203 =  ''"
                    sqlup += ",J200204 =  ''"
                    sqlup += ",J200205 =  ''"
                    sqlup += ",J200206 =  ''"
                    sqlup += ",J200207 =  ''"
                    sqlup += ",J200208 =  ''"
                    sqlup += ",J200209 =  ''"
                    sqlup += ",J200301 =  ''"
                    sqlup += ",J200302 =  ''"
                    sqlup += ",J200303 =  ''"
                    sqlup += ",J200304 =  ''"
                    sqlup += ",J200305 =  ''"
                    sqlup += ",J200306 =  ''"
                    sqlup += ",J200307 =  ''"
                    sqlup += ",J200308 =  ''"
                    sqlup += ",J200309 =  ''"
                    sqlup += ",J200401 =  ''"
                    sqlup += ",J200402 =  ''"
                    sqlup += ",J200403 =  ''"
                    sqlup += ",J200404 =  ''"
                    sqlup += ",J200405 =  ''"
                    sqlup += ",J200406 =  ''"
                    sqlup += ",J200407 =  ''"
                    sqlup += ",J200408 =  ''"
                    sqlup += ",J200409 =  ''"
                    sqlup += ",J204001 =  ''"
                    sqlup += ",J204002 =  ''"
                    sqlup += ",J204003 =  ''"
                    sqlup += ",J204004 =  ''"
                    sqlup += ",J204005 =  ''"
                    sqlup += ",J204006 =  ''"
                    sqlup += ",J204007 =  ''"
                    sqlup += ",J204008 =  ''"
                    sqlup += ",J204009 =  ''"
                    ' Numeric slots of groups J2041, J2044 and J2045 are set to zero; & 0 just
                    ' appends the digit to the statement.
                    sqlup += ",J204101 =  " & 0
                    sqlup += ",J204102 =  " & 0
                    sqlup += ",J204103 =  " & 0
                    sqlup += ",J204104 =  " & 0
                    sqlup += ",J204105 =  " & 0
                    sqlup += ",J204106 =  " & 0
                    sqlup += ",J204107 =  " & 0
                    sqlup += ",J204108 =  " & 0
                    sqlup += ",J204109 =  " & 0
                    sqlup += ",J204401 =  " & 0
                    sqlup += ",J204402 =  " & 0
                    sqlup += ",J204403 =  " & 0
                    sqlup += ",J204404 =  " & 0
                    sqlup += ",J204405 =  " & 0
                    sqlup += ",J204406 =  " & 0
                    sqlup += ",J204407 =  " & 0
                    sqlup += ",J204408 =  " & 0
                    sqlup += ",J204409 =  " & 0
                    sqlup += ",J204501 =  " & 0
                    sqlup += ",J204502 =  " & 0
                    sqlup += ",J204503 =  " & 0
                    sqlup += ",J204504 =  " & 0
                    sqlup += ",J204505 =  " & 0
                    sqlup += ",J204506 =  " & 0
                    sqlup += ",J204507 =  " & 0
                    sqlup += ",J204508 =  " & 0
                    sqlup += ",J204509 =  " & 0
                    ' PKSEQ alone limits the update to the row the reader is currently on.
                    sqlup += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    ' Each UPDATE runs immediately, one statement per row, while the reader is
                    ' still being read.
                    db.ExecuteSql(sqlup)
                End While
            End If
            ' res becomes True only after the whole loop. Because the Catch always rethrows, the
            ' method either returns True or throws.
            res = True
        Catch ex As Exception
            ' The method name is prefixed to the message, and the original exception is kept as
            ' the inner exception. Updates already executed for earlier rows are not undone here.
            Throw New Exception("J06011更22 " + ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure. dr stays Nothing if ExecuteSql2
            ' threw before returning.
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Copies values from JISY07WK into the slot columns of matching DIV 00 JISY07011 rows. Each
    ''' work row with the same NENDO, TCD and HCD and a DIV of at most 9 yields one joined row and
    ''' one UPDATE. A JISY07011 row with several work rows therefore gets several slots filled, one
    ''' statement each. If two work rows share a DIV, both write the same slot and the one read last
    ''' wins.
    ''' </summary>
    Public Function J06011更23(gikbn1 As Integer) As Boolean
        Dim dr As OdbcDataReader = Nothing
        Dim res As Boolean = False
        Dim sql As String
        Dim sqlup As String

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
        sql += ",tb2.DIV as tb2_DIV"
        sql += ",tb2.J0001 as tb2_J0001"
        sql += ",tb2.J0002 as tb2_J0002"
        sql += ",tb2.J0003 as tb2_J0003"
        sql += ",tb2.J0004 as tb2_J0004"
        sql += ",tb2.J0040 as tb2_J0040"
        sql += ",tb2.J0041 as tb2_J0041"
        sql += ",tb2.J0044 as tb2_J0044"
        sql += " from JISY07011 as tb1"
        sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' The insurer filter behaves as in J06011更22. tb2.DIV <= 9 caps the slot number at 9, the
        ' highest suffix among the slot columns.
        sql += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & " " & " and   " & gikbn1.ToString & " = 0) or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD) " & " = 1 " & " and   " & gikbn1.ToString & "= 1))" & " and  tb1.NENDO = tb2.NENDO " & " and  tb1.TCD = tb2.TCD " & " and  tb1.HCD = tb2.HCD " & " and  tb2.DIV <= 9  " & " and  tb1.DIV = 00"

        Try
            dr = db.ExecuteSql2(sql)
            If (dr.HasRows) Then
                While dr.Read()
                    ' These locals are recomputed for every joined row. Option Strict Off lets
                    ' dr.Item values be assigned to Decimal and Integer without explicit casts.
                    Dim wkD4100 As Decimal
                    Dim wkD4300 As Decimal

                    Dim dv As Integer
                    wkD4100 = dr.Item("tb2_J0041")
                    ' J0044 is rounded by cm.Round once, and that same rounded figure is both
                    ' stored in J2044 and used in the product for J2045.
                    wkD4300 = cm.Round(CDec(dr.Item("tb2_J0044")), 4, 0) '小数点第四位　四捨五入

                    sqlup = "UPDATE JISY07011 SET "
                    sqlup += " NENDO =  '" & dr.Item("tb1_NENDO") & "'"
                    sqlup += ",TCD =  " & dr.Item("tb1_TCD")
                    sqlup += ",HCD =  " & dr.Item("tb1_HCD")
                    sqlup += ",DIV =  " & dr.Item("tb1_DIV")
                    sqlup += ",CHKKEY =  '" & QuoteLiteral(dr.Item("tb1_CHKKEY")) & "'"

                    ' dv picks the slot suffix: ToString("d2") pads to two digits. For example,
                    ' DIV 3 gives 03, so group J2001 maps to column J200103 and J2045 maps to
                    ' J204503.
                    dv = dr.Item("tb2_DIV")
                    ' Text values are escaped and quoted, while the three numeric values below are
                    ' inserted without quotes.
                    sqlup += ",J2001" & dv.ToString("d2") & "='" & QuoteLiteral(dr.Item("tb2_J0001")) & "'"
                    sqlup += ",J2002" & dv.ToString("d2") & "='" & QuoteLiteral(dr.Item("tb2_J0002")) & "'"
                    sqlup += ",J2003" & dv.ToString("d2") & "='" & QuoteLiteral(dr.Item("tb2_J0003")) & "'"
                    sqlup += ",J2004" & dv.ToString("d2") & "='" & QuoteLiteral(dr.Item("tb2_J0004")) & "'"
                    sqlup += ",J2040" & dv.ToString("d2") & "='" & QuoteLiteral(dr.Item("tb2_J0040")) & "'"
                    sqlup += ",J2041" & dv.ToString("d2") & "=" & wkD4100
                    sqlup += ",J2044" & dv.ToString("d2") & "=" & wkD4300
                    ' J2045 is J0041 times the rounded J0044, passed through cm.Round with
                    ' arguments 0 and 1. For example, 1200 and 0.125 give a product of 150 before
                    ' that call.
                    sqlup += ",J2045" & dv.ToString("d2") & "=" & cm.Round(wkD4100 * wkD4300, 0, 1)

                    sqlup += " where PKSEQ = " & dr.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(sqlup)
                End While
            End If


            ' Reaching this line means every joined row was updated, so the method either returns
            ' True or throws.
            res = True
        Catch ex As Exception
            ' The exception carries this method's name, so a caller running both methods can tell
            ' which step failed.
            Throw New Exception("J06011更23 " + ex.Message, ex)
        Finally
            If dr IsNot Nothing Then dr.Dispose()
        End Try
        Return res
    End Function

End Class
