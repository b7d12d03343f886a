' Copies per-division values from the work table JISY07WK into the numbered columns of matching
' JISY07031 rows for one year and prefecture. A single query joins the two tables on NENDO, TCD
' and HCD. It keeps work rows with DIV 10 to 18 and target rows with DIV 02, and gikbn1 chooses
' whether one HCD or every HCD flagged in 保険者マスタ is covered. Each joined row then drives one
' UPDATE keyed on PKSEQ, whose column names carry a two-digit suffix derived from the work row's
' DIV. The year, prefecture and HCD are read at call time from gﾈﾝﾄﾞ, gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ and
' gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Data.Odbc
Imports Microsoft.VisualBasic

Partial Public Class ClsKousin

    '********************************************************************************
    '機能：市町村別データ更新
    '
    '引数：gikbn1 - 0: 区分1: 日 1: 国
    '
    '戻値：True-正常終了、False-異常終了
    '********************************************************************************
    Public Function J06031Z更23(gikbn1 As Integer) As Boolean
        ' Wk_sql holds the single select over the joined tables, while newsql is rebuilt from
        ' scratch for every row read.
        Dim Wk_sql, newsql As String
        ' Declared outside the Try so the Finally block can dispose the reader even when the query
        ' throws; Nothing marks that no reader was obtained.
        Dim ds As OdbcDataReader = Nothing
        ' The result starts as False and becomes True only after every row has been processed; any
        ' failure leaves through the Catch as an exception rather than as a False return.
        J06031Z更23 = False

        ' Each column is aliased with its table prefix (tb1_ or tb2_), so the reader can tell
        ' apart same-named columns such as DIV that exist in both tables. The target columns come
        ' in groups named J20xx plus a two-digit suffix 01 to 09.
        Wk_sql = "select "
        Wk_sql += " tb1.PKSEQ as tb1_PKSEQ"
        Wk_sql += ",tb1.NENDO as tb1_NENDO"
        Wk_sql += ",tb1.TUKI as tb1_TUKI"
        Wk_sql += ",tb1.TCD as tb1_TCD"
        Wk_sql += ",tb1.HCD as tb1_HCD"
        Wk_sql += ",tb1.DIV as tb1_DIV"
        Wk_sql += ",tb1.CHKKEY as tb1_CHKKEY"
        Wk_sql += ",tb1.J200101 as tb1_J200101"
        Wk_sql += ",tb1.J200102 as tb1_J200102"
        Wk_sql += ",tb1.J200103 as tb1_J200103"
        Wk_sql += ",tb1.J200104 as tb1_J200104"
        Wk_sql += ",tb1.J200105 as tb1_J200105"
        Wk_sql += ",tb1.J200106 as tb1_J200106"
        Wk_sql += ",tb1.J200107 as tb1_J200107"
        Wk_sql += ",tb1.J200108 as tb1_J200108"
        Wk_sql += ",tb1.J200109 as tb1_J200109"
        Wk_sql += ",tb1.J200201 as tb1_J200201"
        Wk_sql += ",tb1.J200202 as tb1_J200202"
        Wk_sql += ",tb1.J200203 as tb1_J200203"
        Wk_sql += ",tb1.J200204 as tb1_J200204"
        Wk_sql += ",tb1.J200205 as tb1_J200205"
        Wk_sql += ",tb1.J200206 as tb1_J200206"
        Wk_sql += ",tb1.J200207 as tb1_J200207"
        Wk_sql += ",tb1.J200208 as tb1_J200208"
        Wk_sql += ",tb1.J200209 as tb1_J200209"
        Wk_sql += ",tb1.J200301 as tb1_J200301"
        Wk_sql += ",tb1.J200302 as tb1_J200302"
        Wk_sql += ",tb1.J200303 as tb1_J200303"
        Wk_sql += ",tb1.J200304 as tb1_J200304"
        Wk_sql += ",tb1.J200305 as tb1_J200305"
        Wk_sql += ",tb1.J200306 as tb1_J200306"
        Wk_sql += ",tb1.J200307 as tb1_J200307"
        Wk_sql += ",tb1.J200308 as tb1_J200308"
        Wk_sql += ",tb1.J200309 as tb1_J200309"
        Wk_sql += ",tb1.J200401 as tb1_J200401"
        Wk_sql += ",tb1.J200402 as tb1_J200402"
        Wk_sql += ",tb1.J200403 as tb1_J200403"
        Wk_sql += ",tb1.J200404 as tb1_J200404"
        Wk_sql += ",tb1.J200405 as tb1_J200405"
        Wk_sql += ",tb1.J200406 as tb1_J200406"
        Wk_sql += ",tb1.J200407 as tb1_J200407"
        Wk_sql += ",tb1.J200408 as tb1_J200408"
        Wk_sql += ",tb1.J200409 as tb1_J200409"
        Wk_sql += ",tb1.J204001 as tb1_J204001"
        Wk_sql += ",tb1.J204002 as tb1_J204002"
        Wk_sql += ",tb1.J204003 as tb1_J204003"
        Wk_sql += ",tb1.J204004 as tb1_J204004"
        Wk_sql += ",tb1.J204005 as tb1_J204005"
        Wk_sql += ",tb1.J204006 as tb1_J204006"
        Wk_sql += ",tb1.J204007 as tb1_J204007"
        Wk_sql += ",tb1.J204008 as tb1_J204008"
        Wk_sql += ",tb1.J204009 as tb1_J204009"
        Wk_sql += ",tb1.J204101 as tb1_J204101"
        Wk_sql += ",tb1.J204102 as tb1_J204102"
        Wk_sql += ",tb1.J204103 as tb1_J204103"
        Wk_sql += ",tb1.J204104 as tb1_J204104"
        Wk_sql += ",tb1.J204105 as tb1_J204105"
        Wk_sql += ",tb1.J204106 as tb1_J204106"
        Wk_sql += ",tb1.J204107 as tb1_J204107"
        Wk_sql += ",tb1.J204108 as tb1_J204108"
        Wk_sql += ",tb1.J204109 as tb1_J204109"
        Wk_sql += ",tb1.J204201 as tb1_J204201"
        Wk_sql += ",tb1.J204202 as tb1_J204202"
        Wk_sql += ",tb1.J204203 as tb1_J204203"
        Wk_sql += ",tb1.J204204 as tb1_J204204"
        Wk_sql += ",tb1.J204205 as tb1_J204205"
        Wk_sql += ",tb1.J204206 as tb1_J204206"
        Wk_sql += ",tb1.J204207 as tb1_J204207"
        Wk_sql += ",tb1.J204208 as tb1_J204208"
        Wk_sql += ",tb1.J204209 as tb1_J204209"
        Wk_sql += ",tb1.J204401 as tb1_J204401"
        Wk_sql += ",tb1.J204402 as tb1_J204402"
        Wk_sql += ",tb1.J204403 as tb1_J204403"
        Wk_sql += ",tb1.J204404 as tb1_J204404"
        Wk_sql += ",tb1.J204405 as tb1_J204405"
        Wk_sql += ",tb1.J204406 as tb1_J204406"
        Wk_sql += ",tb1.J204407 as tb1_J204407"
        Wk_sql += ",tb1.J204408 as tb1_J204408"
        Wk_sql += ",tb1.J204409 as tb1_J204409"
        Wk_sql += ",tb1.J204501 as tb1_J204501"
        Wk_sql += ",tb1.J204502 as tb1_J204502"
        Wk_sql += ",tb1.J204503 as tb1_J204503"
        Wk_sql += ",tb1.J204504 as tb1_J204504"
        Wk_sql += ",tb1.J204505 as tb1_J204505"
        Wk_sql += ",tb1.J204506 as tb1_J204506"
        Wk_sql += ",tb1.J204507 as tb1_J204507"
        Wk_sql += ",tb1.J204508 as tb1_J204508"
        Wk_sql += ",tb1.J204509 as tb1_J204509"
        Wk_sql += ",tb1.J204701 as tb1_J204701"
        Wk_sql += ",tb1.J204702 as tb1_J204702"
        Wk_sql += ",tb1.J204703 as tb1_J204703"
        Wk_sql += ",tb1.J204704 as tb1_J204704"
        Wk_sql += ",tb1.J204705 as tb1_J204705"
        Wk_sql += ",tb1.J204706 as tb1_J204706"
        Wk_sql += ",tb1.J204707 as tb1_J204707"
        Wk_sql += ",tb1.J204708 as tb1_J204708"
        Wk_sql += ",tb1.J204709 as tb1_J204709"
        Wk_sql += ",tb1.J204801 as tb1_J204801"
        Wk_sql += ",tb1.J204802 as tb1_J204802"
        Wk_sql += ",tb1.J204803 as tb1_J204803"
        Wk_sql += ",tb1.J204804 as tb1_J204804"
        Wk_sql += ",tb1.J204805 as tb1_J204805"
        Wk_sql += ",tb1.J204806 as tb1_J204806"
        Wk_sql += ",tb1.J204807 as tb1_J204807"
        Wk_sql += ",tb1.J204808 as tb1_J204808"
        Wk_sql += ",tb1.J204809 as tb1_J204809"
        ' From the work table only what is copied below is selected: its DIV, which picks the
        ' target suffix, and the eight value columns J0001 to J0004, J0040, J0041, J0044 and
        ' J0045.
        Wk_sql += ",tb2.DIV as tb2_DIV"
        Wk_sql += ",tb2.J0001 as tb2_J0001"
        Wk_sql += ",tb2.J0002 as tb2_J0002"
        Wk_sql += ",tb2.J0003 as tb2_J0003"
        Wk_sql += ",tb2.J0004 as tb2_J0004"
        Wk_sql += ",tb2.J0040 as tb2_J0040"
        Wk_sql += ",tb2.J0041 as tb2_J0041"
        Wk_sql += ",tb2.J0044 as tb2_J0044"
        Wk_sql += ",tb2.J0045 as tb2_J0045"
        Wk_sql += " from JISY07031 as tb1"
        ' A target row matched by several work rows with different DIV values comes back once per
        ' work row, and the join conditions are repeated in the where clause.
        Wk_sql += " inner join JISY07WK as tb2 on tb1.NENDO =  tb2.NENDO and tb1.TCD =  tb2.TCD and tb1.HCD =  tb2.HCD"
        ' gikbn1 is tested inside the SQL itself. With 0 only the row for gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ qualifies,
        ' and with 1 every HCD whose 保険者マスタ entry has SEL = 1 qualifies. Any other value matches
        ' neither branch, so no rows are read and the function still returns True. The DIV range
        ' 10 to 18 keeps the derived suffix within 01 to 09.
        Wk_sql += " " & " where tb1.NENDO =  " & "'" & gﾈﾝﾄﾞ & "'" _
            & " " & " and  tb1.TCD =  " & gﾄﾄﾞｳﾌｹﾝﾊﾞﾝｺﾞｳ.ToString() _
            & " " & " and  ((tb1.HCD =  " & gﾎｹﾝｼｬﾊﾞﾝｺﾞｳ.ToString() & " " & " and  " & " " & gikbn1.ToString() & " = 0)" _
            & " or ( (select SEL from 保険者マスタ" & " where  TCD = tb1.TCD" & " " & " and  HCD = tb1.HCD)" & " " & " = 1" _
            & " " & " and  " & " " & gikbn1.ToString() & "= 1))" _
            & " and  tb1.NENDO = tb2.NENDO" & " " & " and  tb1.TCD = tb2.TCD" & " " & " and  tb1.HCD = tb2.HCD" & " " & " and  tb2.DIV >= 10" & " " & " and  tb2.DIV <= 18" _
            & " " & " and  tb1.DIV = 02"

        Try
            ' The reader stays open while an UPDATE is issued for each row it yields.
            ds = db.ExecuteSql2(Wk_sql)
            ' With no matching rows the loop is skipped and nothing is updated.
            If ds.HasRows Then
                While ds.Read
                    ' 適用期間：22年4月～23年3月
                    Dim vJ0041 As Decimal = ds.Item("tb2_J0041")
                    ' Only J0044 goes through cm.Round before being written; J0041 and J0045 are
                    ' copied exactly as read.
                    Dim vJ0044 As Decimal = cm.Round(ds.Item("tb2_J0044"), 4, 0)
                    Dim vJ0045 As Decimal = ds.Item("tb2_J0045")

                    ' NENDO, TCD, HCD, DIV and CHKKEY are written back with the values just read
                    ' from the same row, so these columns keep their values. Text columns are
                    ' wrapped in single quotes after SqlLiteralSafe, and numeric ones are
                    ' concatenated directly.
                    newsql = "UPDATE JISY07031 SET "
                    newsql += " NENDO =  " & "'" & SqlLiteralSafe(ds.Item("tb1_NENDO")) & "'"
                    newsql += "," & "TCD =  " & ds.Item("tb1_TCD")
                    newsql += "," & "HCD =  " & ds.Item("tb1_HCD")
                    newsql += "," & "DIV =  " & ds.Item("tb1_DIV")
                    newsql += "," & "CHKKEY =  " & "'" & SqlLiteralSafe(ds.Item("tb1_CHKKEY")) & "'"
                    ' The J2042, J2047 and J2048 groups are rewritten with their current values
                    ' for all nine suffixes, leaving them as they were read.
                    newsql += "," & "J204201 =  " & ds.Item("tb1_J204201")
                    newsql += "," & "J204202 =  " & ds.Item("tb1_J204202")
                    newsql += "," & "J204203 =  " & ds.Item("tb1_J204203")
                    newsql += "," & "J204204 =  " & ds.Item("tb1_J204204")
                    newsql += "," & "J204205 =  " & ds.Item("tb1_J204205")
                    newsql += "," & "J204206 =  " & ds.Item("tb1_J204206")
                    newsql += "," & "J204207 =  " & ds.Item("tb1_J204207")
                    newsql += "," & "J204208 =  " & ds.Item("tb1_J204208")
                    newsql += "," & "J204209 =  " & ds.Item("tb1_J204209")

                    newsql += "," & "J204701 =  " & ds.Item("tb1_J204701")
                    newsql += "," & "J204702 =  " & ds.Item("tb1_J204702")
                    newsql += "," & "J204703 =  " & ds.Item("tb1_J204703")
                    newsql += "," & "J204704 =  " & ds.Item("tb1_J204704")
                    newsql += "," & "J204705 =  " & ds.Item("tb1_J204705")
                    newsql += "," & "J204706 =  " & ds.Item("tb1_J204706")
                    newsql += "," & "J204707 =  " & ds.Item("tb1_J204707")
                    newsql += "," & "J204708 =  " & ds.Item("tb1_J204708")
                    newsql += "," & "J204709 =  " & ds.Item("tb1_J204709")
                    newsql += "," & "J204801 =  " & ds.Item("tb1_J204801")
                    newsql += "," & "J204802 =  " & ds.Item("tb1_J204802")
                    newsql += "," & "J204803 =  " & ds.Item("tb1_J204803")
                    newsql += "," & "J204804 =  " & ds.Item("tb1_J204804")
                    newsql += "," & "J204805 =  " & ds.Item("tb1_J204805")
                    newsql += "," & "J204806 =  " & ds.Item("tb1_J204806")
                    newsql += "," & "J204807 =  " & ds.Item("tb1_J204807")
                    newsql += "," & "J204808 =  " & ds.Item("tb1_J204808")
                    newsql += "," & "J204809 =  " & ds.Item("tb1_J204809")

                    Dim Wk_DIV As Integer
                    ' Work-table DIV 10 to 18 maps to 1 to 9, and formatting with "d2" turns that
                    ' into the suffix 01 to 09. For example DIV 12 gives 3, so this row fills
                    ' J200103, J200203, J200303, J200403, J204003, J204103, J204403 and J204503.
                    Wk_DIV = ds.Item("tb2_DIV") - 9

                    ' J2001 to J2004 and J2040 receive the work values as quoted text, while
                    ' J2041, J2044 and J2045 take the decimals unquoted.
                    newsql += "," & "J2001" & Wk_DIV.ToString("d2") & "='" & SqlLiteralSafe(ds.Item("tb2_J0001")) & "'"
                    newsql += "," & "J2002" & Wk_DIV.ToString("d2") & "='" & SqlLiteralSafe(ds.Item("tb2_J0002")) & "'"
                    newsql += "," & "J2003" & Wk_DIV.ToString("d2") & "='" & SqlLiteralSafe(ds.Item("tb2_J0003")) & "'"
                    newsql += "," & "J2004" & Wk_DIV.ToString("d2") & "='" & SqlLiteralSafe(ds.Item("tb2_J0004")) & "'"
                    newsql += "," & "J2040" & Wk_DIV.ToString("d2") & "='" & SqlLiteralSafe(ds.Item("tb2_J0040")) & "'"
                    newsql += "," & "J2041" & Wk_DIV.ToString("d2") & "=" & vJ0041
                    newsql += "," & "J2044" & Wk_DIV.ToString("d2") & "=" & vJ0044
                    newsql += "," & "J2045" & Wk_DIV.ToString("d2") & "=" & vJ0045

                    ' PKSEQ alone identifies the target row. When several work rows join to the
                    ' same PKSEQ, each UPDATE fills a different suffix, so together they complete
                    ' that row's numbered columns.
                    newsql += " where PKSEQ = " & ds.Item("tb1_PKSEQ") & ";"
                    db.ExecuteSql(newsql)

                End While
            End If
            ' Reached only when every row read has been updated without an exception.
            J06031Z更23 = True

        Catch ex As Exception
            ' The function name is prefixed to the message and the original exception is kept as
            ' the inner exception, so callers can see which step failed.
            Throw New Exception("J06031Z更23 " & ex.Message, ex)
        Finally
            ' Runs on success and on failure alike; ds is still Nothing if the query threw before
            ' returning a reader.
            If ds IsNot Nothing Then ds.Dispose()
        End Try

    End Function


End Class
