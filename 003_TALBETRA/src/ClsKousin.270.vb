' Recomputes stored figures in two yearly tables for the year, prefecture number and insurer
' number held in globals, writing each result back row by row. J06012更33 copies per-division
' values from JISY07WK into the matching numbered column slots of JISY07012. J06012更51 fills the
' total columns of JISY07011 from sums over JISY0812A and over its own detail columns. Both
' methods scope their rows the same way: gikbn1 = 0 picks one insurer and gikbn1 = 1 picks every
' insurer flagged SEL = 1 in 保険者マスタ. Each method builds one UPDATE per fetched row, keyed by
' PKSEQ, while the reader stays open.
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' Returns True once every joined row has been written back, and throws otherwise, so callers
    ''' never see False. Any gikbn1 other than 0 or 1 makes both scope branches false, so nothing is
    ''' updated and True is returned.
    ''' </summary>
    Public Function J06012更33(gikbn1 As Integer) As Boolean
        '更新
        Dim r As OdbcDataReader = Nothing
        Dim ret As Boolean = False
        Dim sql As String
        Dim strsql As String
        ' Value taken from tb2.J0041 and written unchanged into the J3041nn slot.
        Dim J0041 As Decimal
        ' Value taken from tb2.J0044 and rounded before it is stored and before it is multiplied
        ' into the J3045nn slot.
        Dim J0044 As Decimal

        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J300101 as tb1_J300101"
        sql = sql & ",tb1.J300102 as tb1_J300102"
        sql = sql & ",tb1.J300103 as tb1_J300103"
        sql = sql & ",tb1.J300104 as tb1_J300104"
        sql = sql & ",tb1.J300105 as tb1_J300105"
        sql = sql & ",tb1.J300106 as tb1_J300106"
        sql = sql & ",tb1.J300107 as tb1_J300107"
        sql = sql & ",tb1.J300201 as tb1_J300201"
        sql = sql & ",tb1.J300202 as tb1_J300202"
        sql = sql & ",tb1.J300203 as tb1_J300203"
        sql = sql & ",tb1.J300204 as tb1_J300204"
        sql = sql & ",tb1.J300205 as tb1_J300205"
        sql = sql & ",tb1.J300206 as tb1_J300206"
        sql = sql & ",tb1.J300207 as tb1_J300207"
        sql = sql & ",tb1.J300301 as tb1_J300301"
        sql = sql & ",tb1.J300302 as tb1_J300302"
        sql = sql & ",tb1.J300303 as tb1_J300303"
        sql = sql & ",tb1.J300304 as tb1_J300304"
        sql = sql & ",tb1.J300305 as tb1_J300305"
        sql = sql & ",tb1.J300306 as tb1_J300306"
        sql = sql & ",tb1.J300307 as tb1_J300307"
        sql = sql & ",tb1.J300401 as tb1_J300401"
        sql = sql & ",tb1.J300402 as tb1_J300402"
        sql = sql & ",tb1.J300403 as tb1_J300403"
        sql = sql & ",tb1.J300404 as tb1_J300404"
        sql = sql & ",tb1.J300405 as tb1_J300405"
        sql = sql & ",tb1.J300406 as tb1_J300406"
        sql = sql & ",tb1.J300407 as tb1_J300407"
        sql = sql & ",tb1.J304001 as tb1_J304001"
        sql = sql & ",tb1.J304002 as tb1_J304002"
        sql = sql & ",tb1.J304003 as tb1_J304003"
        sql = sql & ",tb1.J304004 as tb1_J304004"
        sql = sql & ",tb1.J304005 as tb1_J304005"
        sql = sql & ",tb1.J304006 as tb1_J304006"
        sql = sql & ",tb1.J304007 as tb1_J304007"
        sql = sql & ",tb1.J304101 as tb1_J304101"
        sql = sql & ",tb1.J304102 as tb1_J304102"
        sql = sql & ",tb1.J304103 as tb1_J304103"
        sql = sql & ",tb1.J304104 as tb1_J304104"
        sql = sql & ",tb1.J304105 as tb1_J304105"
        sql = sql & ",tb1.J304106 as tb1_J304106"
        sql = sql & ",tb1.J304107 as tb1_J304107"
        sql = sql & ",tb1.J304401 as tb1_J304401"
        sql = sql & ",tb1.J304402 as tb1_J304402"
        sql = sql & ",tb1.J304403 as tb1_J304403"
        sql = sql & ",tb1.J304404 as tb1_J304404"
        sql = sql & ",tb1.J304405 as tb1_J304405"
        sql = sql & ",tb1.J304406 as tb1_J304406"
        sql = sql & ",tb1.J304407 as tb1_J304407"
        sql = sql & ",tb1.J304501 as tb1_J304501"
        sql = sql & ",tb1.J304502 as tb1_J304502"
        sql = sql & ",tb1.J304503 as tb1_J304503"
        sql = sql & ",tb1.J304504 as tb1_J304504"
        sql = sql & ",tb1.J304505 as tb1_J304505"
        sql = sql & ",tb1.J304506 as tb1_J304506"
        sql = sql & ",tb1.J304507 as tb1_J304507"
        sql = sql & ",tb2.DIV as tb2_DIV"
        sql = sql & ",tb2.J0001 as tb2_J0001"
        sql = sql & ",tb2.J0002 as tb2_J0002"
        sql = sql & ",tb2.J0003 as tb2_J0003"
        sql = sql & ",tb2.J0004 as tb2_J0004"
        sql = sql & ",tb2.J0040 as tb2_J0040"
        sql = sql & ",tb2.J0041 as tb2_J0041"
        sql = sql & ",tb2.J0044 as tb2_J0044"
        sql = sql & " from JISY07012 as tb1"
        ' The join can yield several JISY07WK rows, one per DIV, for a single JISY07012 row. Each
        ' one produces its own UPDATE against the same PKSEQ and fills a different column slot.
        sql = sql & " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' Year, prefecture number and insurer number come from globals that must be set before the
        ' call. NENDO is compared as quoted text, while TCD and HCD are compared as bare numbers.
        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        ' The gikbn1 literal is spliced into the SQL, so the database evaluates which branch
        ' applies. With 0, only the single insurer in gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies.
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        ' With 1, every insurer whose 保険者マスタ row for this TCD and HCD has SEL = 1 qualifies,
        ' regardless of gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
        sql = sql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1))"
        sql = sql & " and  tb1.NENDO = tb2.NENDO "
        sql = sql & " and  tb1.TCD = tb2.TCD "
        sql = sql & " and  tb1.HCD = tb2.HCD "
        ' Only DIV 01 rows of JISY07012 are target rows.
        sql = sql & " and  tb1.DIV = 01"
        ' Keeps the source DIV within the slot range 01 to 07 that the column names above cover,
        ' since that DIV becomes the two-digit column suffix below.
        sql = sql & " and tb2.DIV <= 7"

        Try
            r = CType(db.ExecuteSql2(sql), OdbcDataReader)
            ' An empty result skips the loop and still reaches ret = True.
            If r.HasRows = True Then

                Do Until r.Read = False

                    ' CDec throws on a null column, which aborts the whole run through the Catch
                    ' below.
                    J0041 = CDec(r("tb2_J0041"))  '罹患率
                    J0044 = cm.Round(CDec(r("tb2_J0044")), 4, 0)    '1件あたり日数

                    'レコード更新
                    strsql = "UPDATE JISY07012 SET "
                    ' The SET list writes the key and check columns back with their current
                    ' values. Text values are quoted, with apostrophes doubled so they stay inside
                    ' the literal.
                    strsql = strsql & " NENDO =  '" & Replace("" & r("tb1_NENDO"), "'", "''") & "'"
                    strsql = strsql & ",TCD =  " & r("tb1_TCD")
                    strsql = strsql & ",HCD =  " & r("tb1_HCD")
                    strsql = strsql & ",DIV =  " & r("tb1_DIV")
                    strsql = strsql & ",CHKKEY =  '" & Replace("" & r("tb1_CHKKEY"), "'", "''") & "'"

                    Dim i As Integer
                    ' The source division picks the target column slot. "d2" pads it to two
                    ' digits, so DIV 3 gives suffix "03".
                    i = CInt(r("tb2_DIV"))
                    ' For DIV 3, this line and the next three write J300103, J300203, J300303 and
                    ' J300403 from J0001 to J0004 of the source row.
                    strsql = strsql & ",J300" & "1" & i.ToString("d2") & "='" & Replace("" & r("tb2_J0001"), "'", "''") & "'"
                    strsql = strsql & ",J300" & "2" & i.ToString("d2") & "='" & Replace("" & r("tb2_J0002"), "'", "''") & "'"
                    strsql = strsql & ",J300" & "3" & i.ToString("d2") & "='" & Replace("" & r("tb2_J0003"), "'", "''") & "'"
                    strsql = strsql & ",J300" & "4" & i.ToString("d2") & "='" & Replace("" & r("tb2_J0004"), "'", "''") & "'"
                    ' J0040 is stored as a quoted literal, whereas the next three slots receive
                    ' unquoted numbers.
                    strsql = strsql & ",J304" & "0" & i.ToString("d2") & "='" & Replace("" & r("tb2_J0040"), "'", "''") & "'"
                    strsql = strsql & ",J304" & "1" & i.ToString("d2") & "=" & J0041
                    strsql = strsql & ",J304" & "4" & i.ToString("d2") & "=" & J0044
                    ' The J3045nn slot holds the product of J0041 and the rounded J0044, rounded
                    ' again. For example, DIV 5 writes J304505 from that product.
                    strsql = strsql & ",J304" & "5" & i.ToString("d2") & "=" & cm.Round(J0041 * J0044, 0, 1)

                    ' PKSEQ alone identifies the target row, so all the SET values above land on
                    ' exactly the row that was read.
                    strsql = strsql & " where PKSEQ = " & r("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strsql)

                Loop

            End If
            ' Reached only when every UPDATE ran without throwing.
            ret = True

        Catch ex As Exception
            ' Prefixes the method name to the message and keeps the original exception as
            ' InnerException, so the caller can tell which update step failed.
            Throw New Exception("J06012更33 " & ex.Message, ex)
        Finally
            ' The reader is disposed on both success and failure, because it was opened before the
            ' loop and stays open during every UPDATE.
            If r IsNot Nothing Then
                r.Dispose()
            End If
            r = Nothing
        End Try

        Return ret

    End Function

    ''' <summary>
    ''' Returns True after all matching JISY07011 rows are rewritten, and throws otherwise. The
    ''' insurer scope follows the same gikbn1 rule as J06012更33.
    ''' </summary>
    Public Function J06012更51(gikbn1 As Integer) As Boolean
        '更新
        Dim r As OdbcDataReader = Nothing
        Dim ret As Boolean = False

        Dim sql As String
        Dim strsql As String

        ' Receives the row's NENDO as a Date. CDate throws on text it cannot parse, which ends the
        ' run through the Catch.
        Dim lnendo As Date

        Dim J1001 As Decimal
        Dim J1002 As Decimal
        Dim J0182 As Decimal
        Dim J0183 As Decimal
        Dim J1005 As Decimal
        Dim J1006 As Decimal
        Dim J1007 As Decimal
        Dim J1008 As Decimal
        Dim J1050 As Decimal
        Dim J1011 As Decimal
        Dim J1012 As Decimal
        Dim K0182 As Decimal
        Dim K0183 As Decimal
        Dim K1005 As Decimal
        Dim K1006 As Decimal
        Dim K1007 As Decimal
        Dim K1008 As Decimal
        Dim K1050 As Decimal
        Dim K1011 As Decimal
        Dim K1012 As Decimal
        Dim J1015 As Decimal
        Dim J1016 As Decimal


        sql = "select "
        sql = sql & " tb1.PKSEQ as tb1_PKSEQ"
        sql = sql & ",tb1.NENDO as tb1_NENDO"
        sql = sql & ",tb1.TUKI as tb1_TUKI"
        sql = sql & ",tb1.TCD as tb1_TCD"
        sql = sql & ",tb1.HCD as tb1_HCD"
        sql = sql & ",tb1.DIV as tb1_DIV"
        sql = sql & ",tb1.CHKKEY as tb1_CHKKEY"
        sql = sql & ",tb1.J2021 as tb1_J2021"
        sql = sql & ",tb1.J2031 as tb1_J2031"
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

        sql = sql & ",tb1.J2201 as tb1_J2201"
        sql = sql & ",tb1.J2205 as tb1_J2205"
        sql = sql & ",tb1.J2211 as tb1_J2211"
        sql = sql & ",tb1.J2215 as tb1_J2215"

        ' No join here: the totals come from this table's own columns plus JISY0812A lookups made
        ' per row.
        sql = sql & " from JISY07011 as tb1"

        sql = sql & "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "'" & " "
        sql = sql & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " "
        sql = sql & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0)"
        sql = sql & " or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1  and   " & gikbn1.ToString & "= 1)) "
        ' Restricts HCD to the inclusive range 300 to 887 on top of the gikbn1 scope, so insurers
        ' outside it are skipped even when SEL = 1.
        sql = sql & " and  tb1.HCD between 300 and 887 "
        ' Only DIV 01 rows are recomputed.
        sql = sql & " and  tb1.DIV = 01 "

        Try
            r = CType(db.ExecuteSql2(sql), OdbcDataReader)
            If r.HasRows = True Then

                Do Until r.Read = False

                    lnendo = CDate(r("tb1_NENDO"))

                    '計算
                    J1001 = Refer2("JISY0812A", "J0011-J0015+J0071-J0075+J0171-J0175", "NENDO = '" & Replace("" & r("tb1_NENDO"), "'", "''") & "'" & " And " & "TCD" & " = " & r("tb1_TCD") & " And " & "HCD" & " = " & r("tb1_HCD"), "")
                    ' Same lookup with a five-pair expression over J0031 to J0165, giving J1002.
                    J1002 = Refer2("JISY0812A", "J0031-J0035+J0051-J0055+J0091-J0095+J0111-J0115+J0161-J0165", "NENDO = '" & Replace("" & r("tb1_NENDO"), "'", "''") & "'" & " And " & "TCD" & " = " & r("tb1_TCD") & " And " & "HCD" & " = " & r("tb1_HCD"), "")
                    ' The nine J20410n columns (n = 1 to 9) are read in order into J0182 through
                    ' J1012.
                    J0182 = CDec(r("tb1_J204101"))
                    J0183 = CDec(r("tb1_J204102"))
                    J1005 = CDec(r("tb1_J204103"))
                    J1006 = CDec(r("tb1_J204104"))
                    J1007 = CDec(r("tb1_J204105"))
                    J1008 = CDec(r("tb1_J204106"))
                    J1050 = CDec(r("tb1_J204107"))
                    J1011 = CDec(r("tb1_J204108"))
                    J1012 = CDec(r("tb1_J204109"))

                    ' The nine J20450n columns (n = 1 to 9) are read into the K-prefixed set,
                    ' which parallels the J set.
                    K0182 = CDec(r("tb1_J204501"))
                    K0183 = CDec(r("tb1_J204502"))
                    K1005 = CDec(r("tb1_J204503"))
                    K1006 = CDec(r("tb1_J204504"))
                    K1007 = CDec(r("tb1_J204505"))
                    K1008 = CDec(r("tb1_J204506"))
                    K1050 = CDec(r("tb1_J204507"))
                    K1011 = CDec(r("tb1_J204508"))
                    K1012 = CDec(r("tb1_J204509"))

                    ' J1015 sums the nine J20410n values.
                    J1015 = J0182 + J0183 + J1005 + J1006 + J1007 + J1008 + J1050 + J1011 + J1012
                    ' J1016 sums the nine J20450n values.
                    J1016 = K0182 + K0183 + K1005 + K1006 + K1007 + K1008 + K1050 + K1011 + K1012

                    'レコード更新
                    strsql = "UPDATE JISY07011 SET "
                    strsql = strsql & " NENDO =  '" & Replace("" & r("tb1_NENDO"), "'", "''") & "'"
                    strsql = strsql & ",TCD =  " & r("tb1_TCD")
                    strsql = strsql & ",HCD =  " & r("tb1_HCD")
                    strsql = strsql & ",DIV =  " & r("tb1_DIV")
                    strsql = strsql & ",CHKKEY =  '" & Replace("" & r("tb1_CHKKEY"), "'", "''") & "'"

                    ' Both JISY0812A results are written as plain numbers, together with their
                    ' sums with J1015 and J1016.
                    strsql = strsql & ",J2021 =  " & J1001
                    strsql = strsql & ",J2031 =  " & J1002
                    strsql = strsql & ",J2201 =  " & J1015
                    strsql = strsql & ",J2205 =  " & J1016
                    ' In Visual Basic, + binds tighter than &, so the sum is computed before it is
                    ' appended. For example, J1001 = 10, J1002 = 5 and J1015 = 20 write J2211 =
                    ' 35.
                    strsql = strsql & ",J2211 =  " & J1001 + J1002 + J1015
                    ' The same example with J1016 = 18 writes J2215 = 33. J2211 and J2215 share
                    ' J1001 + J1002 and differ only in the detail total added.
                    strsql = strsql & ",J2215 =  " & J1001 + J1002 + J1016


                    ' The statement is keyed by the PKSEQ that was read, so each fetched row
                    ' updates only itself.
                    strsql = strsql & " where PKSEQ = " & r("tb1_PKSEQ") & ";"
                    db.ExecuteSql(strsql)

                Loop

            End If
            ' Reached only when every row was recomputed and written without an exception.
            ret = True
        Catch ex As Exception
            ' Carries the method name and the original exception up to the caller; the reader is
            ' still disposed in Finally.
            Throw New Exception("J06012更51 " & ex.Message, ex)
        Finally
            If r IsNot Nothing Then
                r.Dispose()
            End If
            r = Nothing
        End Try

        Return ret

    End Function

End Class
