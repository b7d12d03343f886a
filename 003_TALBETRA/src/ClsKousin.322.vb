' Copies one slot of figures from the work table JISY07WK into matching rows of the history table
' JISY07031. A single join query reads history rows with DIV 01 together with their work rows,
' limited to the current year and prefecture. It then takes either one insurer (gikbn1 = 0) or
' every insurer flagged SEL = 1 in 保険者マスタ (gikbn1 = 1). Each fetched row drives its own UPDATE
' keyed by PKSEQ, issued through db while the reader stays open. The work row's DIV chooses the
' two-digit column suffix that receives the values.
Option Strict Off
Imports System
Imports System.Data.Odbc

Partial Public Class ClsKousin

    ''' <summary>
    ''' 見込履歴（JISY07031）を更新 (((残し))) 2018(H30)年度から仕様変更 
    ''' </summary>
    Public Function J06032更23(gikbn1 As Integer) As Boolean

        ' Declared outside Try so the Finally block can dispose the reader even when the query or
        ' an update throws.
        Dim dtb As OdbcDataReader = Nothing
        ' Set to True only after the loop completes; any failure is rethrown instead, so a value
        ' that is returned is always True.
        Dim bln As Boolean = False
        '-----------------------------------------------------------------------------------------------------------
        '2018(H30)年度から見込み見込通知書交付（保険者欄）を追加。それらに伴い、下記のSELECTに仮定保険料からの追加を記載
        '-----------------------------------------------------------------------------------------------------------
        Dim selStr As String = "select "
        ' Every alias carries a tb1_ or tb2_ prefix because both tables have NENDO, TCD, HCD and
        ' DIV columns, and the reader is indexed by alias below.
        selStr &= " tb1.PKSEQ as tb1_PKSEQ"
        selStr &= ",tb1.NENDO as tb1_NENDO"
        selStr &= ",tb1.TUKI as tb1_TUKI"
        selStr &= ",tb1.TCD as tb1_TCD"
        selStr &= ",tb1.HCD as tb1_HCD"
        selStr &= ",tb1.DIV as tb1_DIV"
        selStr &= ",tb1.CHKKEY as tb1_CHKKEY"
        selStr &= ",tb1.J200101 as tb1_J200101"
        selStr &= ",tb1.J200102 as tb1_J200102"
        selStr &= ",tb1.J200103 as tb1_J200103"
        selStr &= ",tb1.J200104 as tb1_J200104"
        selStr &= ",tb1.J200105 as tb1_J200105"
        selStr &= ",tb1.J200106 as tb1_J200106"
        selStr &= ",tb1.J200107 as tb1_J200107"
        selStr &= ",tb1.J200201 as tb1_J200201"
        selStr &= ",tb1.J200202 as tb1_J200202"
        selStr &= ",tb1.J200203 as tb1_J200203"
        selStr &= ",tb1.J200204 as tb1_J200204"
        selStr &= ",tb1.J200205 as tb1_J200205"
        selStr &= ",tb1.J200206 as tb1_J200206"
        selStr &= ",tb1.J200207 as tb1_J200207"
        selStr &= ",tb1.J200301 as tb1_J200301"
        selStr &= ",tb1.J200302 as tb1_J200302"
        selStr &= ",tb1.J200303 as tb1_J200303"
        selStr &= ",tb1.J200304 as tb1_J200304"
        selStr &= ",tb1.J200305 as tb1_J200305"
        selStr &= ",tb1.J200306 as tb1_J200306"
        selStr &= ",tb1.J200307 as tb1_J200307"
        selStr &= ",tb1.J200401 as tb1_J200401"
        selStr &= ",tb1.J200402 as tb1_J200402"
        selStr &= ",tb1.J200403 as tb1_J200403"
        selStr &= ",tb1.J200404 as tb1_J200404"
        selStr &= ",tb1.J200405 as tb1_J200405"
        selStr &= ",tb1.J200406 as tb1_J200406"
        selStr &= ",tb1.J200407 as tb1_J200407"
        selStr &= ",tb1.J204001 as tb1_J204001"
        selStr &= ",tb1.J204002 as tb1_J204002"
        selStr &= ",tb1.J204003 as tb1_J204003"
        selStr &= ",tb1.J204004 as tb1_J204004"
        selStr &= ",tb1.J204005 as tb1_J204005"
        selStr &= ",tb1.J204006 as tb1_J204006"
        selStr &= ",tb1.J204007 as tb1_J204007"
        selStr &= ",tb1.J204101 as tb1_J204101"
        selStr &= ",tb1.J204102 as tb1_J204102"
        selStr &= ",tb1.J204103 as tb1_J204103"
        selStr &= ",tb1.J204104 as tb1_J204104"
        selStr &= ",tb1.J204105 as tb1_J204105"
        selStr &= ",tb1.J204106 as tb1_J204106"
        selStr &= ",tb1.J204107 as tb1_J204107"
        selStr &= ",tb1.J204201 as tb1_J204201"
        selStr &= ",tb1.J204202 as tb1_J204202"
        selStr &= ",tb1.J204203 as tb1_J204203"
        selStr &= ",tb1.J204204 as tb1_J204204"
        selStr &= ",tb1.J204205 as tb1_J204205"
        selStr &= ",tb1.J204206 as tb1_J204206"
        selStr &= ",tb1.J204207 as tb1_J204207"
        selStr &= ",tb1.J204401 as tb1_J204401"
        selStr &= ",tb1.J204402 as tb1_J204402"
        selStr &= ",tb1.J204403 as tb1_J204403"
        selStr &= ",tb1.J204404 as tb1_J204404"
        selStr &= ",tb1.J204405 as tb1_J204405"
        selStr &= ",tb1.J204406 as tb1_J204406"
        selStr &= ",tb1.J204407 as tb1_J204407"
        selStr &= ",tb1.J204501 as tb1_J204501"
        selStr &= ",tb1.J204502 as tb1_J204502"
        selStr &= ",tb1.J204503 as tb1_J204503"
        selStr &= ",tb1.J204504 as tb1_J204504"
        selStr &= ",tb1.J204505 as tb1_J204505"
        selStr &= ",tb1.J204506 as tb1_J204506"
        selStr &= ",tb1.J204507 as tb1_J204507"
        selStr &= ",tb1.J204701 as tb1_J204701"
        selStr &= ",tb1.J204702 as tb1_J204702"
        selStr &= ",tb1.J204703 as tb1_J204703"
        selStr &= ",tb1.J204704 as tb1_J204704"
        selStr &= ",tb1.J204705 as tb1_J204705"
        selStr &= ",tb1.J204706 as tb1_J204706"
        selStr &= ",tb1.J204707 as tb1_J204707"
        selStr &= ",tb1.J204801 as tb1_J204801"
        selStr &= ",tb1.J204802 as tb1_J204802"
        selStr &= ",tb1.J204803 as tb1_J204803"
        selStr &= ",tb1.J204804 as tb1_J204804"
        selStr &= ",tb1.J204805 as tb1_J204805"
        selStr &= ",tb1.J204806 as tb1_J204806"
        selStr &= ",tb1.J204807 as tb1_J204807"
        ' tb2.DIV is read into MKEY below and decides which suffixed column set the update writes.
        selStr &= ",tb2.DIV as tb2_DIV"
        selStr &= ",tb2.J0001 as tb2_J0001"
        selStr &= ",tb2.J0002 as tb2_J0002"
        selStr &= ",tb2.J0003 as tb2_J0003"
        selStr &= ",tb2.J0004 as tb2_J0004"
        selStr &= ",tb2.J0040 as tb2_J0040"
        selStr &= ",tb2.J0041 as tb2_J0041"
        '2018(H30)追加
        selStr &= ",tb2.J0044 as tb2_J0044"
        selStr &= ",tb2.J0045 as tb2_J0045"
        selStr &= " from JISY07031 as tb1"
        ' The join matches on year, prefecture code and insurer code; the where clause repeats
        ' these same conditions.
        selStr &= " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is embedded as a literal so SQL itself picks the branch: with 0 only rows for
        ' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ match, with 1 rows of any insurer whose 保険者マスタ SEL is 1 match, and any
        ' other value matches nothing. tb2.DIV <= 7 keeps the suffix from going past 07.
        selStr += "  where tb1.NENDO =  '" & gﾈﾝﾄﾞ & "' " & " and " & " tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString & " " & " and " & " (" & "(tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString & "  and   " & gikbn1.ToString & " = 0" & ") " & "or ( (select SEL from 保険者マスタ where  TCD = tb1.TCD  and  HCD = tb1.HCD)  = 1" & "  and   " & gikbn1.ToString & "= 1))" & " and " & " tb1.NENDO = tb2.NENDO  and  tb1.TCD = tb2.TCD  and  tb1.HCD = tb2.HCD  and  tb2.DIV <= 7  " & " and " & " tb1.DIV = 01"


        Try

            ' ExecuteSql2 returns a reader that the loop consumes row by row.
            dtb = db.ExecuteSql2(selStr)

            ' With no matching rows nothing is updated and the method still returns True.
            If dtb.HasRows = True Then

                Dim Setもじれつ As String = ""
                While dtb.Read()

                    ' Option Strict Off lets these Object values convert implicitly; a DBNull in
                    ' one of these columns throws here and is rethrown with the method name.
                    Dim wJ0041 As Decimal = dtb("tb2_J0041")
                    ' J0044 passes through cm.Round with arguments 4 and 0 before being stored,
                    ' while J0041 and J0045 are stored as read.
                    Dim wJ0044 As Decimal = cm.Round(dtb("tb2_J0044"), 4, 0)
                    Dim wJ0045 As Decimal = dtb("tb2_J0045")

                    ' The statement is rebuilt from scratch for each fetched row.
                    Setもじれつ = "UPDATE JISY07031 SET "
                    ' Key columns and the J2042, J2047 and J2048 groups are written back with the
                    ' values just read from this same row, so they keep their current contents;
                    ' only the DIV-specific columns below change.
                    Setもじれつ &= " NENDO =  " & "'" & dtb("tb1_NENDO") & "'"
                    Setもじれつ &= ",TCD =  " & dtb("tb1_TCD")
                    Setもじれつ &= ",HCD =  " & dtb("tb1_HCD")
                    Setもじれつ &= ",DIV =  " & dtb("tb1_DIV")
                    Setもじれつ &= ",CHKKEY =  " & "'" & dtb("tb1_CHKKEY") & "'"
                    Setもじれつ &= ",J204201 =  " & dtb("tb1_J204201")
                    Setもじれつ &= ",J204202 =  " & dtb("tb1_J204202")
                    Setもじれつ &= ",J204203 =  " & dtb("tb1_J204203")
                    Setもじれつ &= ",J204204 =  " & dtb("tb1_J204204")
                    Setもじれつ &= ",J204205 =  " & dtb("tb1_J204205")
                    Setもじれつ &= ",J204206 =  " & dtb("tb1_J204206")
                    Setもじれつ &= ",J204207 =  " & dtb("tb1_J204207")
                    Setもじれつ &= ",J204701 =  " & dtb("tb1_J204701")
                    Setもじれつ &= ",J204702 =  " & dtb("tb1_J204702")
                    Setもじれつ &= ",J204703 =  " & dtb("tb1_J204703")
                    Setもじれつ &= ",J204704 =  " & dtb("tb1_J204704")
                    Setもじれつ &= ",J204705 =  " & dtb("tb1_J204705")
                    Setもじれつ &= ",J204706 =  " & dtb("tb1_J204706")
                    Setもじれつ &= ",J204707 =  " & dtb("tb1_J204707")
                    Setもじれつ &= ",J204801 =  " & dtb("tb1_J204801")
                    Setもじれつ &= ",J204802 =  " & dtb("tb1_J204802")
                    Setもじれつ &= ",J204803 =  " & dtb("tb1_J204803")
                    Setもじれつ &= ",J204804 =  " & dtb("tb1_J204804")
                    Setもじれつ &= ",J204805 =  " & dtb("tb1_J204805")
                    Setもじれつ &= ",J204806 =  " & dtb("tb1_J204806")
                    Setもじれつ &= ",J204807 =  " & dtb("tb1_J204807")

                    ' Formatted with "d2", a DIV of 3 becomes suffix 03, so the following lines
                    ' target J200103, J200203, J200303, J200403, J204003, J204103, J204403 and
                    ' J204503.
                    Dim MKEY As Integer = dtb("tb2_DIV")

                    ' Text values are quoted with embedded single quotes doubled. Appending ""
                    ' turns a DBNull into an empty string before Replace runs.
                    Setもじれつ &= ",J2001" & MKEY.ToString("d2") & "=" & "'" & Replace(dtb("tb2_J0001") & "", "'", "''") & "'"
                    Setもじれつ &= ",J2002" & MKEY.ToString("d2") & "=" & "'" & Replace(dtb("tb2_J0002") & "", "'", "''") & "'"
                    Setもじれつ &= ",J2003" & MKEY.ToString("d2") & "=" & "'" & Replace(dtb("tb2_J0003") & "", "'", "''") & "'"
                    Setもじれつ &= ",J2004" & MKEY.ToString("d2") & "=" & "'" & Replace(dtb("tb2_J0004") & "", "'", "''") & "'"
                    Setもじれつ &= ",J2040" & MKEY.ToString("d2") & "=" & "'" & Replace(dtb("tb2_J0040") & "", "'", "''") & "'"

                    '2018(H30)追加
                    Setもじれつ &= ",J2041" & MKEY.ToString("d2") & "=" & wJ0041
                    ' Numeric values go in unquoted, in the Decimal's default string form.
                    Setもじれつ &= ",J2044" & MKEY.ToString("d2") & "=" & wJ0044
                    Setもじれつ &= ",J2045" & MKEY.ToString("d2") & "=" & wJ0045

                    ' The update is restricted to the history row whose PKSEQ was read in this
                    ' iteration.
                    Setもじれつ &= " where PKSEQ = " & dtb("tb1_PKSEQ") & ";"

                    ' Each update runs at once, one statement per fetched row, while dtb is still
                    ' open on the remaining rows.
                    db.ExecuteSql(Setもじれつ)

                End While

            End If
            bln = True

        Catch ex As Exception
            ' The message is prefixed with the method name, and the caught exception is kept as
            ' the inner exception for the caller.
            Throw New Exception("J06032更23 " & ex.Message, ex)

        Finally
            ' Runs on success and on failure alike, so the reader is released whichever way the
            ' Try block ends.
            If dtb IsNot Nothing Then dtb.Dispose()
        End Try
        Return bln

    End Function

End Class
