' Copies per-division figures from the work table JISY07WK into the matching column group of
' JISY07012 rows for the current year and prefecture. The single method selects the joined rows,
' and for each one builds and runs an UPDATE keyed by PKSEQ. It uses the class's shared db and cm
' members and the globals gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, so these must be set before it
' is called.
Option Explicit On

Imports System
Imports System.Data.Odbc
Imports Microsoft.VisualBasic
Partial Public Class ClsKousin


    ''' <summary>
    ''' gikbn1 picks the scope: 0 limits the update to the insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ, and 1 covers
    ''' every insurer whose 保険者マスタ SEL is 1.
    ''' </summary>
    Public Function J06011更43(ByVal gikbn1 As Integer) As Boolean

        Dim SQLCMD As String
        Dim HJTcmdB As String
        Dim HJTdrB As OdbcDataReader = Nothing
        ' The catch block rethrows, so a caller gets either True or an exception and never a False
        ' return.
        J06011更43 = False
        SQLCMD = "select "

        ' Every column is aliased with a tb1_ or tb2_ prefix because both tables have a DIV
        ' column, and the reader looks values up by these aliases.
        SQLCMD += " tb1.PKSEQ as tb1_PKSEQ"
        SQLCMD += ",tb1.NENDO as tb1_NENDO"
        SQLCMD += ",tb1.TUKI as tb1_TUKI"
        SQLCMD += ",tb1.TCD as tb1_TCD"
        SQLCMD += ",tb1.HCD as tb1_HCD"
        SQLCMD += ",tb1.DIV as tb1_DIV"
        SQLCMD += ",tb1.CHKKEY as tb1_CHKKEY"
        SQLCMD += ",tb1.J400101 as tb1_J400101"
        SQLCMD += ",tb1.J400102 as tb1_J400102"
        SQLCMD += ",tb1.J400103 as tb1_J400103"
        SQLCMD += ",tb1.J400104 as tb1_J400104"
        SQLCMD += ",tb1.J400105 as tb1_J400105"
        SQLCMD += ",tb1.J400106 as tb1_J400106"
        SQLCMD += ",tb1.J400107 as tb1_J400107"
        SQLCMD += ",tb1.J400201 as tb1_J400201"
        SQLCMD += ",tb1.J400202 as tb1_J400202"
        SQLCMD += ",tb1.J400203 as tb1_J400203"
        SQLCMD += ",tb1.J400204 as tb1_J400204"
        SQLCMD += ",tb1.J400205 as tb1_J400205"
        SQLCMD += ",tb1.J400206 as tb1_J400206"
        SQLCMD += ",tb1.J400207 as tb1_J400207"
        SQLCMD += ",tb1.J400301 as tb1_J400301"
        SQLCMD += ",tb1.J400302 as tb1_J400302"
        SQLCMD += ",tb1.J400303 as tb1_J400303"
        SQLCMD += ",tb1.J400304 as tb1_J400304"
        SQLCMD += ",tb1.J400305 as tb1_J400305"
        SQLCMD += ",tb1.J400306 as tb1_J400306"
        SQLCMD += ",tb1.J400307 as tb1_J400307"
        SQLCMD += ",tb1.J400401 as tb1_J400401"
        SQLCMD += ",tb1.J400402 as tb1_J400402"
        SQLCMD += ",tb1.J400403 as tb1_J400403"
        SQLCMD += ",tb1.J400404 as tb1_J400404"
        SQLCMD += ",tb1.J400405 as tb1_J400405"
        SQLCMD += ",tb1.J400406 as tb1_J400406"
        SQLCMD += ",tb1.J400407 as tb1_J400407"
        SQLCMD += ",tb1.J404001 as tb1_J404001"
        SQLCMD += ",tb1.J404002 as tb1_J404002"
        SQLCMD += ",tb1.J404003 as tb1_J404003"
        SQLCMD += ",tb1.J404004 as tb1_J404004"
        SQLCMD += ",tb1.J404005 as tb1_J404005"
        SQLCMD += ",tb1.J404006 as tb1_J404006"
        SQLCMD += ",tb1.J404007 as tb1_J404007"
        SQLCMD += ",tb1.J404101 as tb1_J404101"
        SQLCMD += ",tb1.J404102 as tb1_J404102"
        SQLCMD += ",tb1.J404103 as tb1_J404103"
        SQLCMD += ",tb1.J404104 as tb1_J404104"
        SQLCMD += ",tb1.J404105 as tb1_J404105"
        SQLCMD += ",tb1.J404106 as tb1_J404106"
        SQLCMD += ",tb1.J404107 as tb1_J404107"
        SQLCMD += ",tb1.J404401 as tb1_J404401"
        SQLCMD += ",tb1.J404402 as tb1_J404402"
        SQLCMD += ",tb1.J404403 as tb1_J404403"
        SQLCMD += ",tb1.J404404 as tb1_J404404"
        SQLCMD += ",tb1.J404405 as tb1_J404405"
        SQLCMD += ",tb1.J404406 as tb1_J404406"
        SQLCMD += ",tb1.J404407 as tb1_J404407"
        SQLCMD += ",tb1.J404501 as tb1_J404501"
        SQLCMD += ",tb1.J404502 as tb1_J404502"
        SQLCMD += ",tb1.J404503 as tb1_J404503"
        SQLCMD += ",tb1.J404504 as tb1_J404504"
        SQLCMD += ",tb1.J404505 as tb1_J404505"
        SQLCMD += ",tb1.J404506 as tb1_J404506"
        SQLCMD += ",tb1.J404507 as tb1_J404507"

        ' Only these work-table values are written back; the tb1 J-columns selected above are not
        ' read in the loop.
        SQLCMD += ",tb2.DIV as tb2_DIV"
        SQLCMD += ",tb2.J0001 as tb2_J0001"
        SQLCMD += ",tb2.J0002 as tb2_J0002"
        SQLCMD += ",tb2.J0003 as tb2_J0003"
        SQLCMD += ",tb2.J0004 as tb2_J0004"
        SQLCMD += ",tb2.J0040 as tb2_J0040"
        SQLCMD += ",tb2.J0041 as tb2_J0041"
        SQLCMD += ",tb2.J0044 as tb2_J0044"
        SQLCMD += " from JISY07012 as tb1"
        SQLCMD += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is pasted into the SQL as a literal comparison. For example, with gikbn1 = 1 the
        ' first branch becomes "1 = 0" and is false, so only insurers with SEL = 1 match. Only
        ' base rows with DIV 0 are updated, from work rows with DIV up to 7.
        SQLCMD += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'  and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & "  and  " &
                                  "((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString() & " = 0) or ( (select SEL from 保険者マスタ where " &
                                           " TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString() & "= 1)) and  tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb1.DIV = 00 and tb2.DIV <= 7"

        Try


            HJTdrB = db.ExecuteSql2(SQLCMD)

            If HJTdrB.HasRows Then
                ' Each joined row triggers its own UPDATE, run while the reader is still open.
                Do While HJTdrB.Read

                    ' CType throws on a DBNull value; the catch below then wraps that error.
                    Dim j41 As Decimal = CType(HJTdrB("tb2_J0041"), Decimal)
                    ' J0044 is rounded first, and that rounded value is both stored and used in
                    ' the J4045 product.
                    Dim j44 As Decimal = cm.Round(CType(HJTdrB("tb2_J0044"), Decimal), 4, 0)

                    HJTcmdB = "UPDATE JISY07012 SET "
                    ' The key columns are set to the values they already hold. String values have
                    ' single quotes doubled so the literal stays intact.
                    HJTcmdB += " NENDO =  '" & ("" & HJTdrB("tb1_NENDO")).Replace("'", "''") & "'"
                    HJTcmdB += ",TCD =  " & HJTdrB("tb1_TCD")
                    HJTcmdB += ",HCD =  " & HJTdrB("tb1_HCD")
                    HJTcmdB += ",DIV =  " & HJTdrB("tb1_DIV")
                    HJTcmdB += ",CHKKEY =  '" & ("" & HJTdrB("tb1_CHKKEY")).Replace("'", "''") & "'"

                    ' The work row's DIV picks the target column suffix: DIV 3 formats as "03", so
                    ' the values land in J400103, J400203 and so on through J404503.
                    Dim iDiv As Integer = HJTdrB("tb2_DIV")
                    HJTcmdB += ",J4001" & iDiv.ToString("d2") & "='" & ("" & HJTdrB("tb2_J0001")).Replace("'", "''") & "'"
                    HJTcmdB += ",J4002" & iDiv.ToString("d2") & "='" & ("" & HJTdrB("tb2_J0002")).Replace("'", "''") & "'"
                    HJTcmdB += ",J4003" & iDiv.ToString("d2") & "='" & ("" & HJTdrB("tb2_J0003")).Replace("'", "''") & "'"
                    HJTcmdB += ",J4004" & iDiv.ToString("d2") & "='" & ("" & HJTdrB("tb2_J0004")).Replace("'", "''") & "'"
                    HJTcmdB += ",J4040" & iDiv.ToString("d2") & "='" & ("" & HJTdrB("tb2_J0040")).Replace("'", "''") & "'"
                    HJTcmdB += ",J4041" & iDiv.ToString("d2") & "=" & j41
                    HJTcmdB += ",J4044" & iDiv.ToString("d2") & "=" & j44
                    ' J4045 is derived from the rounded J4044 and then passed to cm.Round again
                    ' with the arguments 0 and 1.
                    HJTcmdB += ",J4045" & iDiv.ToString("d2") & "=" & Me.cm.Round(j41 * j44, 0, 1)

                    ' PKSEQ makes each UPDATE touch only the one base row it was read from.
                    HJTcmdB += " where PKSEQ = " & HJTdrB("tb1_PKSEQ") & ";"
                    db.ExecuteSql(HJTcmdB)

                Loop
            End If

            J06011更43 = True

        Catch ex As Exception
            ' The method name is prefixed to the message and the original exception is kept as the
            ' inner exception.
            Throw New Exception("J06011更43 " & ex.Message, ex)
        Finally
            ' The reader is released on both the success and the failure path; it stays Nothing if
            ' ExecuteSql2 threw.
            If HJTdrB IsNot Nothing Then
                HJTdrB.Dispose()
            End If
        End Try


    End Function



End Class
